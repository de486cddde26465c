' Loads per-supplier order settings, finishes the form's first layout, colours the order grids,
' sets which controls show for each order type, and runs the product search and barcode entry. The
' settings come from one stored procedure's output parameters into form fields. Those fields,
' together with _codFornitore, _codOrdine and _tipoOrdine, then steer the search and visibility
' code. A one-shot start timer runs the setup in a fixed order: hide key columns, load settings,
' fill the order lines, then select an order if one is preset. Every method here catches its own
' exceptions and reports them through Msg.Err instead of passing them on.
Imports System.Data.SqlClient

Partial Public Class A190_New_Ordini
    Inherits System.Windows.Forms.Form

    'SETTA AUTOMATICAMENTE LE IMPOSTAZIONI VARIE
    Private Function setImpostazionivarie() As Boolean
        ' Stays False unless the procedure call and every field assignment below finish, so a
        ' caller can tell a full load from a failed one.
        Dim _ret As Boolean = False
        ' The connection is created outside the Try so the Finally can always release it through
        ' KillConn, even when Open throws.
        Dim _cn As SqlConnection = New SqlConnection
        Try
            _cn.ConnectionString = GestioneDB.CNS(0)
            _cn.Open()
            ' An upper bound of 18 gives 19 slots (0 to 18): one input and eighteen outputs. The
            ' indexes read back after the call must match these positions exactly.
            Dim _VECTparamIN() As SqlParameter = New SqlParameter(18) {}

            ' Only the supplier code is sent in. Every other slot is an output that the procedure
            ' fills and the code below reads back by index.
            _VECTparamIN(0) = GestioneDB.GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
            _VECTparamIN(1) = GestioneDB.GetPar_OUT("@decimalacq", 0, SqlDbType.Int, 0)
            _VECTparamIN(2) = GestioneDB.GetPar_OUT("@decimalqta", 0, SqlDbType.Int, 0)
            _VECTparamIN(3) = GestioneDB.GetPar_OUT("@percorsoPDF", "", SqlDbType.VarChar, 4000)
            _VECTparamIN(4) = GestioneDB.GetPar_OUT("@ggvendita", 0, SqlDbType.Int, 0)
            _VECTparamIN(5) = GestioneDB.GetPar_OUT("@tipoGgVendita", False, SqlDbType.Bit, 0)
            _VECTparamIN(6) = GestioneDB.GetPar_OUT("@gestioneFocusRicerca", False, SqlDbType.Bit, 0)
            _VECTparamIN(7) = GestioneDB.GetPar_OUT("@tastoFocus", 0, SqlDbType.Int, 0)
            _VECTparamIN(8) = GestioneDB.GetPar_OUT("@rigaMultipla", 0, SqlDbType.Int, 0)
            _VECTparamIN(9) = GestioneDB.GetParDecimal_OUT("@aumentoPerc", 0, 18, 9, 0)
            _VECTparamIN(10) = GestioneDB.GetPar_OUT("@onlyNumbers", False, SqlDbType.Bit, 0)
            _VECTparamIN(11) = GestioneDB.GetPar_OUT("@calcoloPrezzi", 0, SqlDbType.Int, 0)
            _VECTparamIN(12) = GestioneDB.GetParDecimal_OUT("@calcoloPrezziPerc", 0, 18, 9, 0)
            _VECTparamIN(13) = GestioneDB.GetPar_OUT("@abilitaMultiFornitori", True, SqlDbType.Bit, 0)
            _VECTparamIN(14) = GestioneDB.GetPar_OUT("@rigaMultiplaGestioneQTA", 0, SqlDbType.TinyInt, 0)
            _VECTparamIN(15) = GestioneDB.GetPar_OUT("@disabilitaRicInsNewProdotti", False, SqlDbType.Bit, 0)
            _VECTparamIN(16) = GestioneDB.GetPar_OUT("@selezionaConfByEanSingolo", False, SqlDbType.Bit, 0)
            _VECTparamIN(17) = GestioneDB.GetPar_OUT("@Ordinamento", 0, SqlDbType.TinyInt, 0)
            _VECTparamIN(18) = GestioneDB.GetPar_OUT("@OrdinamentoCrescente", False, SqlDbType.Bit, 0)


            ' Nothing is passed where a transaction is expected. All results come back through the
            ' output parameters, not a result set.
            GestioneDB.EseguiSPInTransazione(
                _cn,
                Nothing,
                "SP_NEW_ORDINI_SELECT_IMPO_VARIE_FOR_FORNITORE",
                _VECTparamIN, 0
            )
            ' Assignments run in order. If a later conversion throws (for example on a NULL
            ' output), the fields already set keep their new values, the rest keep their old ones,
            ' and the function returns False.
            _decimaliPrz = _VECTparamIN(1).Value
            _decimaliQta = _VECTparamIN(2).Value
            _cartellaPDF = _VECTparamIN(3).Value
            _ggVenditaStatistica = _VECTparamIN(4).Value
            _tipoGgVenditaStatistica = _VECTparamIN(5).Value
            _focusOnRicercaEnable = _VECTparamIN(6).Value
            _buttonPressedOnCellGridForFocus = _VECTparamIN(7).Value
            _rigaMultipla = _VECTparamIN(8).Value
            _aumentoOrdinePerc = _VECTparamIN(9).Value
            _codFornitoreOnlyNumeric = _VECTparamIN(10).Value
            ' The percentage goes through two-decimal text and back, which rounds it. For example,
            ' 12.345678 becomes "12.35" and then 12.35. Both the formatting and CDec use the
            ' current culture, so the decimal separator survives the round trip.
            _calcoloPrezziPerc = CDec(String.Format("{0:F2}", CDec(_VECTparamIN(12).Value)))
            _calcoloPrezzi = _VECTparamIN(11).Value
            _abilitaMultiFornitori = _VECTparamIN(13).Value
            _rigaMultiplaGestioneQTA = _VECTparamIN(14).Value
            _disabilitaRicInsNewProdotti = _VECTparamIN(15).Value
            _selezionaConfByEanSingolo = _VECTparamIN(16).Value
            _ordinamento = _VECTparamIN(17).Value
            _ordinamentoCrescente = _VECTparamIN(18).Value
            ' Both add-product buttons follow the same flag that, in the search methods, skips the
            ' "create new product" prompt when a search finds nothing.
            _bn_addProdottoDesc.Visible = _disabilitaRicInsNewProdotti
            _bn_addProdottoCod.Visible = _disabilitaRicInsNewProdotti

            _ret = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(_cn)
        End Try
        Return _ret
    End Function

    'METTE INVISIBILI LE COLONNE
    Private Sub TimerInvisibleColumnsOnStart_Tick(sender As Object, e As EventArgs) Handles TimerInvisibleColumnsOnStart.Tick
        ' Columns are hidden by name. If a name is missing, an exception skips the settings load
        ' and grid fill, but the Finally still stops the timer and still runs the automatic order
        ' selection.
        Try
            _dgv_fornitori.Columns.Item("CODFORNITORE").Visible = False
            _dgv_TipoOrdini.Columns.Item("ID").Visible = False
            _dgv_numero.Columns.Item("CODORDINE").Visible = False
            _dgv_righe.Columns.Item("id").Visible = False
            _dgv_righe.Columns.Item("codProdotto").Visible = False
            _dgv_righe.Columns.Item("eliminato_logico").Visible = False
            _dgv_righeMAXI.Columns.Item("id").Visible = False
            _dgv_righeMAXI.Columns.Item("codProdotto").Visible = False
            _dgv_righeMAXI.Columns.Item("eliminato_logico").Visible = False
            _dgv_clienti.Columns.Item("CODICE").Visible = False
            _dgv_unita.Columns.Item("ID").Visible = False
            _dgv_ListaXDescrizione.Columns.Item("ORDGENERALE").Visible = False
            _dgv_ListaXDescrizione.Columns.Item("VANTAGGIOSO").Visible = False
            _dgv_ListaXDescrizione.Columns.Item("CODICE").Visible = False
            _dgv_ListaXCodiceFornitore.Columns.Item("ORDGENERALE").Visible = False
            _dgv_ListaXCodiceFornitore.Columns.Item("VANTAGGIOSO").Visible = False
            _dgv_ListaXCodiceFornitore.Columns.Item("CODICE").Visible = False


            ' The settings load first, so the supplier-dependent fields are in place before the
            ' order lines are filled and laid out. The return value of setImpostazionivarie is not
            ' checked.
            setImpostazionivarie()
            riempiGrigliaRigheOrdine()
            impostaLayoutGrigliaProdotti()
            _dgv_numero.ClearSelection()
            _dgv_fornitori.ClearSelection()
        Catch ex As Exception
            ' The timer is stopped here and again in the Finally. The Finally alone is what
            ' ensures the tick runs only once on both paths.
            TimerInvisibleColumnsOnStart.Enabled = False
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            TimerInvisibleColumnsOnStart.Enabled = False
            ' An order code that is already set when the form starts is selected automatically,
            ' even if the setup above failed.
            If _codOrdine <> "" Then
                selezionaOrdineAutomaticamente()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' With nRiga = -1 every row is painted. Any other value paints only that row index, and an
    ''' out-of-range index is reported through the Catch. The same style instance is assigned to
    ''' every row it touches.
    ''' </summary>
    Private Sub coloraRigheGriglia(griglia As DataGridView, colore As Color, nRiga As Integer)
        Dim style As New DataGridViewCellStyle
        Try
            If (nRiga = -1) Then
                For Each row As DataGridViewRow In griglia.Rows
                    style.BackColor = colore
                    griglia.Rows(row.Index).DefaultCellStyle = style
                Next
            Else
                style.BackColor = colore
                griglia.Rows(nRiga).DefaultCellStyle = style
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' This clears only the local variable. The rows that received the style still hold it.
            style = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' With backcolor True, only the cell background is set from the RGB bytes, and carattere,
    ''' altezza and bold are ignored. With backcolor False, the font and text colour are set
    ''' instead. Note the indexer order: column first, then row.
    ''' </summary>
    Private Sub stileCellaGriglia(griglia As DataGridView, nRiga As Integer, ncol As Integer, carattere As String, altezza As Single, bold As FontStyle, red As Byte, green As Byte, blue As Byte, backcolor As Boolean)
        Try
            ' Copying the cell's current style into a new instance keeps its other properties. It
            ' also means the change affects only this cell, not any style object it shared.
            griglia(ncol, nRiga).Style = New DataGridViewCellStyle(griglia(ncol, nRiga).Style)
            If backcolor Then
                griglia(ncol, nRiga).Style.BackColor = System.Drawing.Color.FromArgb(red, green, blue)
            Else
                griglia(ncol, nRiga).Style.Font = New System.Drawing.Font(carattere, altezza, bold)
                griglia(ncol, nRiga).Style.ForeColor = System.Drawing.Color.FromArgb(red, green, blue)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Only one cell is highlighted at a time. The previous cell, remembered in
    ''' _indexRowForBackColorCell and _indexColumnForBackColorCell (-1 means none), is put back to
    ''' RGB EE,E8,AA. That is the same PaleGoldenrod used for the row below, so it blends in with
    ''' its row.
    ''' </summary>
    Private Sub coloraRigaGrigliaModificata(griglia As DataGridView, nRiga As Integer, ncol As Integer)
        Try
            If (_indexRowForBackColorCell <> -1) Then
                ' The restore uses the griglia argument, so the remembered coordinates are applied
                ' to whichever grid is passed now.
                stileCellaGriglia(griglia, _indexRowForBackColorCell, _indexColumnForBackColorCell, "", 0, FontStyle.Regular, &HEE, &HE8, &HAA, True)
            End If
            ' The whole edited row gets the row colour first; the cell style set next then
            ' overrides it for the edited cell alone.
            coloraRigheGriglia(griglia, System.Drawing.Color.PaleGoldenrod, nRiga)
            stileCellaGriglia(griglia, nRiga, ncol, "", 0, FontStyle.Regular, &H0, &HC0, &HC0, True)
            _indexRowForBackColorCell = nRiga
            _indexColumnForBackColorCell = ncol
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Selection is cleared before recolouring; passing nRiga = -1 repaints every row of the grid.
    ''' </summary>
    Private Sub decoloraRowsGrid(griglia As DataGridView, colore As Color, nRiga As Integer)
        Try
            griglia.ClearSelection()
            coloraRigheGriglia(griglia, colore, nRiga)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The three search boxes are cleared and both result grids hidden before the order type is
    ''' checked, so this happens even for type -1 or a value no case matches.
    ''' </summary>
    Private Sub abilitaControlli()
        Try

            _dgv_ListaXDescrizione.Visible = False
            _dgv_ListaXCodiceFornitore.Visible = False
            _txt_ricercaFornitore.Visible = False
            _txt_codice.Text = ""
            _txt_descrizione.Text = ""
            _txt_ricercaFornitore.Text = ""

            ' Each case sets only the controls it lists; any control a case leaves out keeps its
            ' previous state. Cases 0 to 3 are handled. A text that CInt cannot convert ends in
            ' the Catch.
            Select Case CInt(_tipoOrdine)
                Case -1
                    Exit Sub
                ' Type 0 hides all editing and insertion controls but leaves the line grids'
                ' ReadOnly and the new-order button unchanged.
                Case 0
                    _bn_easy_control.Visible = False
                    _bn_ricevi.Visible = False
                    _bn_spedisci.Visible = False
                    _gb_elimina.Visible = False
                    _bnGenera.Visible = False
                    _bn_EliminaOrdine.Visible = False
                    _txt_codice.Visible = False
                    _txt_descrizione.Visible = False
                    _txt_barcode.Visible = False
                    _gb_inserimentoProdotto.Visible = False
                    _chkGeneraVendita.Visible = False
                    _lblGeneraVendita.Visible = False
                Case 1
                    _bn_EliminaOrdine.Visible = True
                    _bn_eliminaRigheOrdine.Visible = True
                    _bnGenera.Visible = True
                    _bn_ricevi.Visible = False
                    _bn_nuovoOrdine.Visible = True
                    _bn_spedisci.Visible = True
                    _txt_codice.Visible = True
                    _txt_descrizione.Visible = True
                    _txt_barcode.Visible = True
                    _gb_inserimentoProdotto.Visible = True
                    _dgv_righe.ReadOnly = False
                    _dgv_righeMAXI.ReadOnly = False
                    _gb_elimina.Visible = True
                    _bn_azioniSuOrdini.Visible = True
                    _bn_easy_control.Visible = False
                    ' The old-orders button is only ever shown here, never hidden, so once visible
                    ' it stays visible.
                    If _VG_NEW_ORDINI_I_ORDINI_OLD.ToUpper = "SI" Then
                        _btn_ordini_old.Visible = True
                    End If
                    If _VG_NEW_ORDINI_ABILITA_VENDITA Then
                        _chkGeneraVendita.Visible = False
                        _lblGeneraVendita.Visible = False
                    End If
                ' Type 2 is the only type that shows the receive button and the easy-control
                ' button. When the sale option is on, it is also the only type that shows the
                ' generate-sale checkbox and label.
                Case 2
                    _bn_EliminaOrdine.Visible = True
                    _bn_eliminaRigheOrdine.Visible = True
                    _bnGenera.Visible = False
                    _bn_ricevi.Visible = True
                    _bn_nuovoOrdine.Visible = True
                    _bn_spedisci.Visible = False
                    _txt_codice.Visible = True
                    _txt_descrizione.Visible = True
                    _txt_barcode.Visible = True
                    _gb_inserimentoProdotto.Visible = True
                    _dgv_righe.ReadOnly = False
                    _dgv_righeMAXI.ReadOnly = False
                    _gb_elimina.Visible = True
                    _bn_azioniSuOrdini.Visible = True
                    _bn_easy_control.Visible = True
                    If _VG_NEW_ORDINI_I_ORDINI_OLD.ToUpper = "SI" Then
                        _btn_ordini_old.Visible = True
                    End If
                    If _VG_NEW_ORDINI_ABILITA_VENDITA Then
                        _chkGeneraVendita.Visible = True
                        _lblGeneraVendita.Visible = True
                    End If
                ' Type 3 makes both line grids read-only and hides every insertion and deletion
                ' control, leaving only new order and order actions.
                Case 3
                    _bn_EliminaOrdine.Visible = False
                    _bn_eliminaRigheOrdine.Visible = False
                    _bnGenera.Visible = False
                    _bn_ricevi.Visible = False
                    _bn_nuovoOrdine.Visible = True
                    _bn_spedisci.Visible = False
                    _txt_codice.Visible = False
                    _txt_descrizione.Visible = False
                    _txt_barcode.Visible = False
                    _gb_inserimentoProdotto.Visible = False
                    _dgv_righe.ReadOnly = True
                    _dgv_righeMAXI.ReadOnly = True
                    _gb_elimina.Visible = False
                    _bn_azioniSuOrdini.Visible = True
                    _bn_easy_control.Visible = False
                    If _VG_NEW_ORDINI_I_ORDINI_OLD.ToUpper = "SI" Then
                        _btn_ordini_old.Visible = True
                    End If
                    If _VG_NEW_ORDINI_ABILITA_VENDITA Then
                        _chkGeneraVendita.Visible = False
                        _lblGeneraVendita.Visible = False
                    End If
            End Select


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The button caption is the only record of which grid is active. The literal compared here
    ''' must match the text set in both branches.
    ''' </summary>
    Private Sub _bn_cambiaGrigliaRighe_Click(sender As Object, e As EventArgs) Handles _bn_cambiaGrigliaRighe.Click
        Try
            ' Both branches swap which line grid is visible and enabled, then refill and relayout,
            ' so the newly shown grid holds current data.
            If _bn_cambiaGrigliaRighe.Text = "GRIGLIA ZOOM +" Then 'METTO IL MAXI
                _bn_azioniSuOrdini.Visible = False
                _dgv_righe.Visible = False
                _dgv_righe.Enabled = False
                _dgv_righeMAXI.Visible = True
                _dgv_righeMAXI.Enabled = True
                _bn_cambiaGrigliaRighe.Text = "GRIGLIA ZOOM -"
                riempiGrigliaRigheOrdine()
                impostaLayoutGrigliaProdotti()
            Else 'TORNO AL NORMALE
                _bn_azioniSuOrdini.Visible = True
                _dgv_righe.Visible = True
                _dgv_righe.Enabled = True
                _dgv_righeMAXI.Visible = False
                _dgv_righeMAXI.Enabled = False
                _bn_cambiaGrigliaRighe.Text = "GRIGLIA ZOOM +"
                riempiGrigliaRigheOrdine()
                impostaLayoutGrigliaProdotti()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    'IMPOSTO IL LAST OBJ FOCUSED + CHIAMO LE VARIE MATHODY PER AUTOCOMPLETE PROD
    Private Sub _txt_KeyUp(sender As Object, e As KeyEventArgs) Handles _txt_codice.KeyUp, _txt_descrizione.KeyUp
        Try
            ' The cast assumes the handler is wired only to text boxes; the box is remembered as
            ' the last one the user typed in.
            _lastNameControlFocus = CType(sender, TextBox)
            ' Searching needs a selected order. Without one, all three entry boxes are cleared and
            ' nothing is queried.
            If (_codOrdine = "") Then
                Msg.Info("PRIMA, Selezionare l'Ordine desiderato nel Riquadro alla Sua Sinistra.", True, 0)
                _txt_codice.Text = ""
                _txt_descrizione.Text = ""
                _txt_barcode.Text = ""
                Exit Sub
            End If
            Dim spostaSuGriglia As Boolean = False
            ' Down arrow means "move into the result list" rather than "search again". Any other
            ' key, arrows included, starts a new query.
            If (e.KeyData = Keys.Down) Then
                spostaSuGriglia = True
            End If
            ' After a search by one field, the other fields are cleared and the other list hidden,
            ' so only one search criterion is active at a time.
            If (CType(sender, Control).Name = "_txt_codice") Then
                LoadGridRicercaForCode(spostaSuGriglia)
                _dgv_ListaXDescrizione.Visible = False
                _txt_descrizione.Text = ""
                _txt_barcode.Text = ""
            Else
                LoadGridRicercaForDesc(spostaSuGriglia)
                _dgv_ListaXCodiceFornitore.Visible = False
                _txt_codice.Text = ""
                _txt_barcode.Text = ""
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub LoadGridRicercaForCode(spostaSuGriglia As Boolean)
        Dim _cn As SqlConnection = New SqlConnection
        Try
            'SE CI SIAMO GIA' POSIZIONATI SULLA LISTA DI PRODOTTI E VOGLIAMO CHE LA TRATTENGA
            If (spostaSuGriglia And _dgv_ListaXCodiceFornitore.Visible) Then
                _dgv_ListaXCodiceFornitore.ClearSelection()
                ' Down arrow only reaches here when the list is already showing. It selects the
                ' third cell of the first row and moves focus into the grid without running a
                ' query.
                _dgv_ListaXCodiceFornitore.Rows(0).Cells(2).Selected = True
                _dgv_ListaXCodiceFornitore.Select()
                Exit Sub
            End If
            ' The cached table is emptied before each query, and also when the box is empty, so
            ' stale results never remain bound.
            TABELLARICERCACOD.Rows.Clear()
            _cn.ConnectionString = GestioneDB.CNS(0)
            _cn.Open()
            ' An empty box skips the query and just hides the list, though the connection has
            ' already been opened.
            If (_txt_codice.Text.Length > 0 And Not _txt_codice.Text.Equals("")) Then
                Dim _VECTparamIN() As SqlParameter = New SqlParameter(4) {}
                _VECTparamIN(0) = GestioneDB.GetPar__IN("@prefx", _txt_codice.Text, SqlDbType.VarChar, 200)
                ' Modalita 1 asks the procedure to match the typed text as a code prefix; topN
                ' caps how many rows come back.
                _VECTparamIN(1) = GestioneDB.GetPar__IN("@modalita", 1, SqlDbType.TinyInt, 0)
                _VECTparamIN(2) = GestioneDB.GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
                _VECTparamIN(3) = GestioneDB.GetPar__IN("@abilitaMultiFornitori", _abilitaMultiFornitori, SqlDbType.Bit, 0)
                _VECTparamIN(4) = GestioneDB.GetPar__IN("@topN", _VG_NEW_ORDINI_TOPN_RICERCA, SqlDbType.Int, 0)
                GestioneDB.FillDataTableBySPInTransazione(_cn, Nothing, "SP_NEW_ORDINI_SELECT_PRODOTTO_BYPREFISSO", _VECTparamIN, TABELLARICERCACOD)
                If (TABELLARICERCACOD.Rows.Count > 0) Then
                    _dgv_ListaXCodiceFornitore.DataSource = TABELLARICERCACOD
                    _dgv_ListaXCodiceFornitore.Visible = True
                    _dgv_ListaXCodiceFornitore.ClearSelection()
                    ' Rows whose VANTAGGIOSO value is 1 get their PREZZO cell in bold Tahoma 10
                    ' and salmon (255,128,128). The style is copied first, so other cells are not
                    ' affected.
                    For Each _row As DataGridViewRow In _dgv_ListaXCodiceFornitore.Rows
                        If (CLng(_dgv_ListaXCodiceFornitore.Rows(_row.Index).Cells("VANTAGGIOSO").Value) = 1) Then
                            _dgv_ListaXCodiceFornitore.Rows(_row.Index).Cells("PREZZO").Style = New DataGridViewCellStyle(_dgv_ListaXCodiceFornitore.Rows(_row.Index).Cells("PREZZO").Style)
                            _dgv_ListaXCodiceFornitore.Rows(_row.Index).Cells("PREZZO").Style.Font = New System.Drawing.Font("Tahoma", 10, FontStyle.Bold)
                            _dgv_ListaXCodiceFornitore.Rows(_row.Index).Cells("PREZZO").Style.ForeColor = System.Drawing.Color.FromArgb(255, 128, 128)
                        End If
                    Next
                Else
                    ' When nothing matches, the list is hidden. With the prompt disabled, the
                    ' typed text is left as it is. Otherwise the user is offered a new product,
                    ' and all three boxes are cleared whatever the answer.
                    _dgv_ListaXCodiceFornitore.Visible = False
                    If _disabilitaRicInsNewProdotti Then
                        Exit Sub
                    End If
                    If Msg.Question("Creare un Nuovo Prodotto in Anagrafica?", True, 0) Then
                        creaNuovoProdottoAnagrafica()
                    End If
                    _txt_descrizione.Text = ""
                    _txt_barcode.Text = ""
                    _txt_codice.Text = ""
                End If
            Else
                If (Not IsNothing(_dgv_ListaXCodiceFornitore)) Then
                    _dgv_ListaXCodiceFornitore.Visible = False
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(_cn)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the code search, but it reads the description box, sends modalita 2 and fills
    ''' its own table. That keeps the two result lists from overwriting each other.
    ''' </summary>
    Private Sub LoadGridRicercaForDesc(spostaSuGriglia As Boolean)
        Dim _cn As SqlConnection = New SqlConnection
        Try
            'SE CI SIAMO GIA' POSIZIONATI SULLA LISTA DI PRODOTTI E VOGLIAMO CHE LA TRATTENGA
            If (spostaSuGriglia And _dgv_ListaXDescrizione.Visible) Then
                _dgv_ListaXDescrizione.ClearSelection()
                ' As with the code list, Down arrow on a visible list focuses the third cell of
                ' the first row without querying again.
                _dgv_ListaXDescrizione.Rows(0).Cells(2).Selected = True
                _dgv_ListaXDescrizione.Select()
                Exit Sub
            End If

            TABELLARICERCADESC.Rows.Clear()
            _cn.ConnectionString = GestioneDB.CNS(0)
            _cn.Open()
            If (_txt_descrizione.Text.Length > 0 And Not _txt_descrizione.Text.Equals("")) Then
                Dim _VECTparamIN() As SqlParameter = New SqlParameter(4) {}
                _VECTparamIN(0) = GestioneDB.GetPar__IN("@prefx", _txt_descrizione.Text, SqlDbType.VarChar, 200)
                _VECTparamIN(1) = GestioneDB.GetPar__IN("@modalita", 2, SqlDbType.TinyInt, 0)
                _VECTparamIN(2) = GestioneDB.GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
                _VECTparamIN(3) = GestioneDB.GetPar__IN("@abilitaMultiFornitori", _abilitaMultiFornitori, SqlDbType.Bit, 0)
                _VECTparamIN(4) = GestioneDB.GetPar__IN("@topN", _VG_NEW_ORDINI_TOPN_RICERCA, SqlDbType.Int, 0)
                GestioneDB.FillDataTableBySPInTransazione(_cn, Nothing, "SP_NEW_ORDINI_SELECT_PRODOTTO_BYPREFISSO", _VECTparamIN, TABELLARICERCADESC)
                If (TABELLARICERCADESC.Rows.Count > 0) Then
                    _dgv_ListaXDescrizione.DataSource = TABELLARICERCADESC
                    _dgv_ListaXDescrizione.Visible = True
                    _dgv_ListaXDescrizione.ClearSelection()
                    For Each _row As DataGridViewRow In _dgv_ListaXDescrizione.Rows
                        If (CLng(_dgv_ListaXDescrizione.Rows(_row.Index).Cells("VANTAGGIOSO").Value) = 1) Then
                            _dgv_ListaXDescrizione.Rows(_row.Index).Cells("PREZZO").Style = New DataGridViewCellStyle(_dgv_ListaXDescrizione.Rows(_row.Index).Cells("PREZZO").Style)
                            _dgv_ListaXDescrizione.Rows(_row.Index).Cells("PREZZO").Style.Font = New System.Drawing.Font("Tahoma", 10, FontStyle.Bold)
                            _dgv_ListaXDescrizione.Rows(_row.Index).Cells("PREZZO").Style.ForeColor = System.Drawing.Color.FromArgb(255, 128, 128)
                        End If
                    Next
                Else
                    ' A description with no match follows the same no-result path as a code with
                    ' no match: hide the list, then either stop or prompt and clear.
                    _dgv_ListaXDescrizione.Visible = False
                    If _disabilitaRicInsNewProdotti Then
                        Exit Sub
                    End If
                    If Msg.Question("Creare un Nuovo Prodotto in Anagrafica?", True, 0) Then
                        creaNuovoProdottoAnagrafica()
                    End If
                    _txt_descrizione.Text = ""
                    _txt_barcode.Text = ""
                    _txt_codice.Text = ""
                End If
            Else
                If (Not IsNothing(_dgv_ListaXDescrizione)) Then
                    _dgv_ListaXDescrizione.Visible = False
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(_cn)
        End Try
    End Sub

    'AGGIUNGE PRODOTTO PER CODICE A BARRE
    Private Sub _txtBarcode_KeyDown(sender As Object, e As KeyEventArgs) Handles _txt_barcode.KeyDown
        Try
            ' Any key in the barcode box, not only Enter, clears the code and description searches
            ' and hides both lists. This keeps barcode entry exclusive.
            _lastNameControlFocus = CType(sender, TextBox)
            _txt_codice.Text = ""
            _txt_descrizione.Text = ""
            _dgv_ListaXDescrizione.Visible = False
            _dgv_ListaXCodiceFornitore.Visible = False
            If (_codOrdine = "") Then
                Msg.Info("PRIMA, Selezionare l'ordine desiderato nel Riquadro a Sinistra", True, 0)
                _txt_codice.Text = ""
                _txt_descrizione.Text = ""
                _txt_barcode.Text = ""
                Exit Sub
            End If
            ' Only Enter inserts. The scanned text is trimmed first, so trailing spaces or padding
            ' do not reach the lookup.
            If (e.KeyCode = Keys.Enter) Then
                InsertProdottoByBarcode(_txt_barcode.Text.Trim, False)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            ' On any failure all three entry boxes are emptied, so the next scan or search starts
            ' from blank fields.
            _txt_descrizione.Text = ""
            _txt_codice.Text = ""
            _txt_barcode.Text = ""
        End Try
    End Sub


End Class
