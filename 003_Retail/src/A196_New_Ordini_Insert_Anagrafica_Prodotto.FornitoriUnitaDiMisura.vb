' Drives three lookup pickers on the product entry form: category, supplier and the two
' unit-of-measure fields. Dropping down a combo loads the full list from a stored procedure. The
' combo items and a `_lista*` array are filled in the same loop, so the same index refers to the
' same record in both. Typing in a combo instead runs a prefix-search procedure into a shared
' DataTable, which is bound to a grid shown only while it has rows. The Down key moves focus into
' that grid. A click, or Enter, copies the row's code into `_codCategoria`, `_codFornitore`,
' `_uma` or `_umr` and its text into the combo, then hides the grid and empties its table. A
' category pick is accepted only when its VAT and agio values were found, which gates
' `_bnInserisci` and the price fields.
Imports System.Math

Partial Public Class A196_New_Ordini_Insert_Anagrafica_Prodotto
    Inherits System.Windows.Forms.Form

#Region "Variabili "
    'CAMBIO CATEGORIA:

#End Region


#Region "CambioCategoria"
    ''' <summary>
    ''' Accepts the clicked search row as the product category. The code and name come from the row
    ''' of the grid's current cell. When `_calcoloPrezzi` is nonzero, VAT and agio are re-read for
    ''' the new category. If either is still the -1 sentinel, insertion is disabled and the price
    ''' fields are left as they were.
    ''' </summary>
    Private Sub _dgv_ListaXDescrizione_CellMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgv_ListaXDescrizione.CellMouseClick
        ' Clicks on the column header row report -1 and are ignored, so the grid stays open.
        If e.RowIndex = -1 Then Exit Sub

        Dim datagrd As DataGridView = Nothing
        Try
            datagrd = sender
            _codCategoria = datagrd.Item("CODCATEGORIA", datagrd.CurrentCell.RowIndex).Value
            _cmb_Categoria.Text = datagrd.Item("DENOMINAZIONE", datagrd.CurrentCell.RowIndex).Value

            'SE IVA E AGIO VANNO CALCOLATI
            If _calcoloPrezzi <> 0 Then recuperaValoreIvaAgioFromCategoria()

            ' `_codCategoria` and the combo text are already changed at this point. When
            ' `_calcoloPrezzi` is 0, the values checked here are whatever earlier code left in
            ' `_valoreIva` and `_agio`.
            If _valoreIva = -1 Then
                Msg.Err("Aliquota Iva non trovata per la Categoria Selezionata !", True)
                _bnInserisci.Enabled = False
                ' Exit Sub inside Try still runs the Finally block, so the grid is hidden and its
                ' rows cleared even when the category is rejected.
                Exit Sub
            End If

            If _agio = -1 Then
                Msg.Err("Agio Vuoto per la Categoria Selezionata !", True)
                _bnInserisci.Enabled = False
                Exit Sub
            End If

            _bnInserisci.Enabled = True
            _prz_Ven.Enabled = True
            _txt_przacq.Enabled = True

            ' Arguments are forward, tab-stop controls only, not nested, wrap at the end. Focus
            ' therefore goes to the next tab stop after the grid.
            SelectNextControl(sender, True, True, False, True)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            If Not IsNothing(datagrd) Then
                datagrd.Visible = False
                datagrd = Nothing
                ' The row clear is posted with BeginInvoke, so it runs after this mouse event has
                ' finished rather than while the grid is still handling the click.
                BeginInvoke(New MethodInvoker(AddressOf TABELLARICERCA.Rows.Clear))
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Keyboard counterpart of the click handler: Enter accepts the current row and applies the
    ''' same VAT/agio checks; any other key does nothing here.
    ''' </summary>
    Private Sub _dgv_ListaXDescrizione_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _dgv_ListaXDescrizione.KeyDown
        Dim datagrd As DataGridView = Nothing
        Try
            If e.KeyData = Keys.Enter Then
                datagrd = sender
                _codCategoria = datagrd.Item("CODCATEGORIA", datagrd.CurrentCell.RowIndex).Value
                _cmb_Categoria.Text = datagrd.Item("DENOMINAZIONE", datagrd.CurrentCell.RowIndex).Value

                'SE IVA E AGIO VANNO CALCOLATI
                If _calcoloPrezzi <> 0 Then recuperaValoreIvaAgioFromCategoria()

                If _valoreIva = -1 Then
                    Msg.Err("Aliquota Iva non trovata per la Categoria Selezionata !", True)
                    _bnInserisci.Enabled = False
                    Exit Sub
                End If

                If _agio = -1 Then
                    Msg.Err("Agio Vuoto per la Categoria Selezionata !", True)
                    _bnInserisci.Enabled = False
                    Exit Sub
                End If

                _bnInserisci.Enabled = True
                _prz_Ven.Enabled = True
                _txt_przacq.Enabled = True

                SelectNextControl(sender, True, True, False, True)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            ' The cleanup is limited to Enter, so arrow keys used to move through the rows leave
            ' the grid open. The clear here runs immediately, unlike the deferred clear in the
            ' click handler.
            If e.KeyData = Keys.Enter Then
                If Not IsNothing(datagrd) Then
                    datagrd.Visible = False
                    datagrd = Nothing
                    TABELLARICERCA.Rows.Clear()
                End If
            End If
        End Try
    End Sub
#End Region

#Region "FORNITORI"

    ''' <summary>
    ''' Formatta la griglia per la ricerca dei Fornitori
    ''' </summary>
    Private Sub formattagrigliaRicercaFornitori()
        Try

            ' Headers, sorting and multi-select are switched off and a click selects the whole
            ' row, so the grid behaves as a plain pick list under the combo.
            With _dgv_ListaFornitori
                .RowHeadersVisible = False
                .ColumnHeadersVisible = False
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With

            ' Hidden CODICE column; only the name column (width 230) is visible.
            Dim _VisibleColum As New DataGridViewTextBoxColumn
            With _VisibleColum
                .Visible = False
                .HeaderText = "CODICE"
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim _datacolumn As New DataGridViewTextBoxColumn
            With _datacolumn
                .Visible = True
                .HeaderText = "Descrizione"
                .DataPropertyName = "DENOMINAZIONE"
                .Name = "DENOMINAZIONE"
                .Width = 230
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            _dgv_ListaFornitori.Columns.Add(_VisibleColum)
            _dgv_ListaFornitori.Columns.Add(_datacolumn)

            ' Sorting is disabled, so rows keep the order the stored procedure returns.
            For Each dgvc As DataGridViewColumn In _dgv_ListaFornitori.Columns
                dgvc.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the full supplier list each time the combo opens. Any open search grid is hidden
    ''' and its table emptied first, so the two ways of picking are not shown together.
    ''' </summary>
    Private Sub _cmbFornitori_DropDown(sender As Object, e As System.EventArgs) Handles _cmbFornitori.DropDown
        If _dgv_ListaFornitori.Visible Then
            _dgv_ListaFornitori.Visible = False
            TABELLAFORNITORI.Rows.Clear()
        End If

        Dim CNS As New SqlClient.SqlConnection
        Dim myReaderArt As SqlClient.SqlDataReader = Nothing

        ' Resetting the array and the items together keeps index i of `_listaFornitori` pointing
        ' to combo item i; `_cmbFornitori_selected` relies on this.
        _listaFornitori = Nothing
        _cmbFornitori.Items.Clear()

        Try
            CNS.ConnectionString = GestioneDB.CNS
            CNS.Open()

            GestioneDB.FillReaderBySPInTransazione(CNS, Nothing, "SP_NEW_ORDINI_SELECT_FORNITORI", Nothing, myReaderArt)

            While myReaderArt.Read

                ' The array grows by one slot per row and the code goes in the new last slot. With
                ' three rows, for example, the array ends with indexes 0–2, matching items 0–2.
                aggiungiElementoMatriceStringhe(_listaFornitori)
                _listaFornitori(UBound(_listaFornitori)) = myReaderArt(0)
                _cmbFornitori.Items.Add(myReaderArt(1).trim)

            End While

            myReaderArt.Close()
            myReaderArt = Nothing


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            ' The connection is released in Finally whether or not the read succeeded.
            GestioneDB.KillConn(CNS)
        End Try

    End Sub


    ''' <summary>
    ''' Translates the chosen combo index into a supplier code through the parallel array. Index -1,
    ''' meaning no item, leaves `_codFornitore` unchanged.
    ''' </summary>
    Private Sub _cmbFornitori_selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbFornitori.SelectedIndexChanged
        Try
            If Not _cmbFornitori.SelectedIndex = -1 Then
                _codFornitore = _listaFornitori(_cmbFornitori.SelectedIndex)
            End If

            ' Insertion is enabled even when no item is selected.
            _bnInserisci.Enabled = True

            SelectNextControl(sender, True, True, False, True)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Each key release closes the drop-down list so the typed text drives the search grid. Down
    ''' with the grid already visible moves focus into it; any other key, or Down with the grid
    ''' hidden, reruns the search.
    ''' </summary>
    Private Sub _cmbFornitori_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _cmbFornitori.KeyUp
        Try
            _cmbFornitori.DroppedDown = False
            Dim spostaSuGriglia As Boolean = False

            If e.KeyData = Keys.Down Then spostaSuGriglia = True

            LoadGridRicercaFornitori(_cmbFornitori, spostaSuGriglia)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the supplier search grid for the text in `c`, or hands focus to the grid when
    ''' `spostaSuGriglia` is set and the grid is already visible.
    ''' </summary>
    Private Sub LoadGridRicercaFornitori(c As Control, spostaSuGriglia As Boolean)
        Dim cn As New SqlClient.SqlConnection

        Dim datagrdModelli As DataGridView = Nothing

        Try
            datagrdModelli = _dgv_ListaFornitori

            If spostaSuGriglia And datagrdModelli.Visible Then
                'CAMBIA RIGA ATTUALE
                datagrdModelli.ClearSelection()
                ' Selects the first row and focuses the grid, so the next Enter is handled by
                ' `_dgv_ListaFornitori_KeyDown`.
                datagrdModelli.Rows(0).Cells(0).Selected = True
                datagrdModelli.Select()
            Else
                TABELLARICERCA.Rows.Clear()

                cn.ConnectionString = GestioneDB.CNS
                cn.Open()

                'CREO I PARAMETRI NECESSARI ALLA QUERY
                If c.Text.Length > 0 And Not (c.Text.Equals("")) Then

                    Dim _par(0) As SqlClient.SqlParameter

                    ' The typed text is passed as the `@prefx` VarChar parameter with size 200.
                    _par(0) = GestioneDB.GetPar__IN("@prefx", c.Text, SqlDbType.VarChar, 200)

                    Dim risultato As Integer = GestioneDB.FillDataTableBySPInTransazione(cn,
                                                                                         Nothing,
                                                                                         "SP_NEW_ORDINI_SELECT_FORNITORI_WITH_WRITE",
                                                                                         _par,
                                                                                         TABELLAFORNITORI)

                    ' With zero rows the grid keeps its previous state and contents. With rows it
                    ' is rebound and shown with no row selected.
                    If TABELLAFORNITORI.Rows.Count > 0 Then
                        datagrdModelli.Visible = False
                        datagrdModelli.DataSource = TABELLAFORNITORI
                        datagrdModelli.Visible = True
                        datagrdModelli.ClearSelection()
                    End If

                Else
                    If Not IsNothing(datagrdModelli) Then
                        datagrdModelli.Visible = False
                        ' Only the local reference is cleared; the grid itself stays on the form,
                        ' hidden.
                        datagrdModelli = Nothing
                    End If
                End If
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Accepts the clicked supplier row: the code is read from the CODFORNITORE column of the bound
    ''' row and the name goes into the combo. The table clear is deferred until the click has
    ''' finished, as in the category grid.
    ''' </summary>
    Private Sub _dgv_ListaFornitori_CellMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgv_ListaFornitori.CellMouseClick
        If e.RowIndex = -1 Then Exit Sub

        Dim datagrd As DataGridView = Nothing

        Try
            datagrd = sender
            _codFornitore = datagrd.Item("CODFORNITORE", datagrd.CurrentCell.RowIndex).Value
            _cmbFornitori.Text = datagrd.Item("DENOMINAZIONE", datagrd.CurrentCell.RowIndex).Value
            _bnInserisci.Enabled = True
            SelectNextControl(sender, True, True, False, True)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            If Not IsNothing(datagrd) Then
                datagrd.Visible = False
                datagrd = Nothing
                BeginInvoke(New MethodInvoker(AddressOf TABELLAFORNITORI.Rows.Clear))
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Enter on the supplier grid does what a click does. The clear happens immediately, and only
    ''' for Enter, so arrow navigation keeps the grid open.
    ''' </summary>
    Private Sub _dgv_ListaFornitori_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _dgv_ListaFornitori.KeyDown
        Dim datagrd As DataGridView = Nothing
        Try
            If e.KeyData = Keys.Enter Then
                datagrd = sender
                _codFornitore = datagrd.Item("CODFORNITORE", datagrd.CurrentCell.RowIndex).Value
                _cmbFornitori.Text = datagrd.Item("DENOMINAZIONE", datagrd.CurrentCell.RowIndex).Value
                _bnInserisci.Enabled = True
                SelectNextControl(sender, True, True, False, True)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            If e.KeyData = Keys.Enter Then
                If Not IsNothing(datagrd) Then
                    datagrd.Visible = False
                    datagrd = Nothing
                    TABELLAFORNITORI.Rows.Clear()
                End If
            End If
        End Try
    End Sub

#End Region

#Region "UnitaDiMisura"
    ''' <summary>
    ''' Formatta la griglia contenete le descrizioni delle UDM caricate dal DB
    ''' </summary>
    Private Sub formattagrigliaUnita()
        Try
            ' Same pick-list layout as the supplier grid: no headers, single full-row selection.
            With _dgv_unita
                .RowHeadersVisible = False
                .ColumnHeadersVisible = False
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With

            Dim _datacolumn As New DataGridViewTextBoxColumn
            With _datacolumn
                .Visible = True
                .HeaderText = "VALORE"
                .DataPropertyName = "VALORE"
                .Name = "VALORE"
                .Width = 50
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            ' The hidden ID column is typed Short, unlike the string code columns of the other
            ' grids.
            Dim _VisibleColum As New DataGridViewTextBoxColumn
            With _VisibleColum
                .Visible = False
                .HeaderText = "ID"
                .DataPropertyName = "ID"
                .Name = "ID"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(Short)
            End With

            _dgv_unita.Columns.Add(_datacolumn)
            _dgv_unita.Columns.Add(_VisibleColum)

            For Each dgvc As DataGridViewColumn In _dgv_unita.Columns
                dgvc.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Gives `_dgv_unita2` the same layout as `_dgv_unita`: visible VALORE (width 50) and hidden
    ''' ID.
    ''' </summary>
    Private Sub formattagrigliaUnitaRiordino()
        Try
            With _dgv_unita2
                .RowHeadersVisible = False
                .ColumnHeadersVisible = False
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With

            Dim _datacolumn As New DataGridViewTextBoxColumn
            With _datacolumn
                .Visible = True
                .HeaderText = "VALORE"
                .DataPropertyName = "VALORE"
                .Name = "VALORE"
                .Width = 50
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim _VisibleColum As New DataGridViewTextBoxColumn
            With _VisibleColum
                .Visible = False
                .HeaderText = "ID"
                .DataPropertyName = "ID"
                .Name = "ID"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(Short)
            End With

            _dgv_unita2.Columns.Add(_datacolumn)
            _dgv_unita2.Columns.Add(_VisibleColum)

            For Each dgvc As DataGridViewColumn In _dgv_unita2.Columns
                dgvc.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by both unit combos: loads the full unit list into whichever combo was opened. Both
    ''' grids are hidden and the shared TABELLAUNITA emptied first.
    ''' </summary>
    Private Sub _cmb_uma_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_uma.DropDown, _cmb_umr.DropDown
        _dgv_unita.Visible = False
        _dgv_unita2.Visible = False

        TABELLAUNITA.Rows.Clear()

        Dim CNS As New SqlClient.SqlConnection
        Dim myReaderArt As SqlClient.SqlDataReader = Nothing

        ' Both combos are emptied, but only the sender is refilled. Only one unit combo therefore
        ' holds items at a time, and the single `_listaUnita` array stays index-aligned with it.
        _listaUnita = Nothing
        _cmb_uma.Items.Clear()
        _cmb_umr.Items.Clear()

        Try
            CNS.ConnectionString = GestioneDB.CNS
            CNS.Open()

            GestioneDB.FillReaderBySPInTransazione(CNS, Nothing, "SP_NEW_ORDINI_SELECT_UDM_FOR_RIGHE_ORDINE", Nothing, myReaderArt)

            While myReaderArt.Read

                aggiungiElementoMatriceStringhe(_listaUnita)
                _listaUnita(UBound(_listaUnita)) = myReaderArt("ID")
                ' The target combo is chosen by comparing the sender's Name string, so renaming
                ' either control would send every list to `_cmb_umr`.
                If CType(sender, ComboBox).Name = "_cmb_uma" Then
                    _cmb_uma.Items.Add(myReaderArt("VALORE").trim)
                Else
                    _cmb_umr.Items.Add(myReaderArt("VALORE").trim)
                End If

            End While

            myReaderArt.Close()
            myReaderArt = Nothing


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.KillConn(CNS)
        End Try

    End Sub

    ''' <summary>
    ''' Maps the chosen index of either unit combo to an ID through `_listaUnita`, which matches the
    ''' combo that was last dropped down. Index -1 leaves `_uma` or `_umr` unchanged.
    ''' </summary>
    Private Sub _cmb_uma_selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_uma.SelectedIndexChanged, _cmb_umr.SelectedIndexChanged
        Try
            If CType(sender, ComboBox).Name = "_cmb_uma" Then
                If Not (_cmb_uma.SelectedIndex = -1) Then _uma = _listaUnita(_cmb_uma.SelectedIndex)
            Else
                If Not (_cmb_umr.SelectedIndex = -1) Then _umr = _listaUnita(_cmb_umr.SelectedIndex)
            End If

            SelectNextControl(sender, True, True, False, True)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Routes typing in either unit combo to the search. Both drop-downs are closed, and the tipo
    ''' argument selects the grid: 1 for `_cmb_uma`, 2 for `_cmb_umr`.
    ''' </summary>
    Private Sub _cmb_UDM_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _cmb_uma.KeyUp, _cmb_umr.KeyUp
        Try
            _cmb_uma.DroppedDown = False
            _cmb_umr.DroppedDown = False
            Dim spostaSuGriglia As Boolean = False

            If e.KeyData = Keys.Down Then spostaSuGriglia = True

            If CType(sender, ComboBox).Name = "_cmb_uma" Then
                LoadGridRicercaUnita(_cmb_uma, spostaSuGriglia, 1)
            Else
                LoadGridRicercaUnita(_cmb_umr, spostaSuGriglia, 2)
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Unit-of-measure version of the supplier search. Both grids bind the same TABELLAUNITA, so a
    ''' search for one combo replaces the rows shown for the other.
    ''' </summary>
    Private Sub LoadGridRicercaUnita(c As Control, spostaSuGriglia As Boolean, tipo As Byte)
        Dim cn As New SqlClient.SqlConnection

        Dim datagrdModelli As DataGridView = Nothing

        Try
            datagrdModelli = New DataGridView
            ' Any tipo other than 1 uses `_dgv_unita2`.
            If tipo = 1 Then
                datagrdModelli = _dgv_unita
            Else
                datagrdModelli = _dgv_unita2
            End If
            If spostaSuGriglia And datagrdModelli.Visible Then
                'CAMBIA RIGA ATTUALE
                datagrdModelli.ClearSelection()
                ' Selects the first row and moves focus into the grid.
                datagrdModelli.Rows(0).Cells(0).Selected = True
                datagrdModelli.Select()
            Else
                TABELLAUNITA.Rows.Clear()

                cn.ConnectionString = GestioneDB.CNS
                cn.Open()

                'CREO I PARAMETRI NECESSARI ALLA QUERY
                If c.Text.Length > 0 And Not (c.Text.Equals("")) Then

                    Dim _par(0) As SqlClient.SqlParameter

                    ' The prefix parameter is limited to 20 characters here, against 200 for
                    ' suppliers.
                    _par(0) = GestioneDB.GetPar__IN("@prefx", c.Text, SqlDbType.VarChar, 20)

                    Dim risultato As Integer = GestioneDB.FillDataTableBySPInTransazione(cn,
                                                                                         Nothing,
                                                                                         "SP_NEW_ORDINI_SELECT_UDM_FOR_RIGHE_ORDINE_WITH_WRITE",
                                                                                         _par,
                                                                                         TABELLAUNITA)

                    If TABELLAUNITA.Rows.Count > 0 Then
                        ' The grid is hidden while the data source is swapped and then shown. When
                        ' no rows come back, it is hidden.
                        datagrdModelli.Visible = False
                        datagrdModelli.DataSource = TABELLAUNITA
                        datagrdModelli.Visible = True
                        datagrdModelli.ClearSelection()
                    Else
                        datagrdModelli.Visible = False
                    End If

                Else
                    If Not IsNothing(datagrdModelli) Then
                        datagrdModelli.Visible = False
                        datagrdModelli = Nothing
                    End If
                End If
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Shared click handler for both unit grids. The grid's Name decides whether the ID goes to
    ''' `_uma` with text in `_cmb_uma`, or to `_umr` with text in `_cmb_umr`.
    ''' </summary>
    Private Sub _dgv_UDM_CellMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgv_unita.CellMouseClick, _dgv_unita2.CellMouseClick
        If e.RowIndex = -1 Then Exit Sub

        Dim datagrd As DataGridView = Nothing

        Try
            datagrd = sender

            If datagrd.Name = "_dgv_unita" Then
                _uma = datagrd.Item("ID", datagrd.CurrentCell.RowIndex).Value
                _cmb_uma.Text = datagrd.Item("VALORE", datagrd.CurrentCell.RowIndex).Value
            Else
                _umr = datagrd.Item("ID", datagrd.CurrentCell.RowIndex).Value
                _cmb_umr.Text = datagrd.Item("VALORE", datagrd.CurrentCell.RowIndex).Value
            End If

            SelectNextControl(sender, True, True, False, True)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            If Not IsNothing(datagrd) Then
                datagrd.Visible = False
                datagrd = Nothing
                ' Clearing TABELLAUNITA empties both unit grids, since they share it; it is
                ' deferred until the click event has finished.
                BeginInvoke(New MethodInvoker(AddressOf TABELLAUNITA.Rows.Clear))
            End If
        End Try
    End Sub
#End Region
End Class
