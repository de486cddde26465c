' Builds the column layout of two read-only search grids and, on first load, highlights the rows
' that match the current supplier, order type and order fields in three selection grids. Both grid
' builders clear the grid, configure eight text-box columns bound by DataPropertyName to the same
' source fields, add them in a fixed order and disable sorting. They differ only in whether the
' description or the supplier code comes first. The highlighting routine first calls two setup
' methods, then resets and recolors rows by comparing cell values with _codFornitore, _tipoOrdine
' and _codOrdine, and finishes by calling impostaLayoutGrigliaProdotti. Each routine reports any
' exception through GestioneErrori.TraceErr and Msg.Err instead of rethrowing.
Partial Public Class A190_New_Ordini
    Inherits System.Windows.Forms.Form

#Region "Variabili"

#End Region

#Region "Subs"

    '-------------------------------------------------------------
    '	  	FORMATTAZIONE GRIGLIA CERCA PER CODICE FORNITORE
    '-------------------------------------------------------------
    Private Sub formattagrigliaRicercaXCodiceFornitore()
        Try
            ' Columns.Clear() removes the columns left by an earlier call, so the method can run
            ' again without duplicating columns. With MultiSelect off and FullRowSelect on, a
            ' selection is one whole row at a time.
            With _dgv_ListaXCodiceFornitore
                .RowHeadersVisible = False
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With

            ' Each column binds through DataPropertyName to the source field of the same name, and
            ' its Name lets code read the cell by key, as in Cells("CODICEFORNITORE"). Cells take
            ' their alignment and format from CellTemplate.Style when they are created.
            Dim colCodice As New DataGridViewTextBoxColumn
            With colCodice
                .Visible = True
                .HeaderText = "Codice"
                .DataPropertyName = "CODICEFORNITORE"
                .Name = "CODICEFORNITORE"
                .Width = 100
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim colFornitore As New DataGridViewTextBoxColumn
            With colFornitore
                .Visible = True
                .HeaderText = "Fornitore"
                .DataPropertyName = "NOMEFORNITORE"
                .Name = "NOMEFORNITORE"
                .Width = 100
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            ' Price and stock declare Double as ValueType and are centered; unlike the string
            ' columns, they leave the template Format unset.
            Dim colPrezzo As New DataGridViewTextBoxColumn
            With colPrezzo
                .Visible = True
                .HeaderText = "Prezzo"
                .DataPropertyName = "PREZZO"
                .Name = "PREZZO"
                .Width = 70
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(System.Double)
            End With

            Dim colDescrizione As New DataGridViewTextBoxColumn
            With colDescrizione
                .Visible = True
                .HeaderText = "Descrizione"
                .DataPropertyName = "DESCRIZIONE"
                .Name = "DESCRIZIONE"
                .Width = 230
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim colGiacenza As New DataGridViewTextBoxColumn
            With colGiacenza
                .Visible = True
                .HeaderText = "Giacenza"
                .DataPropertyName = "GIACENZA"
                .Name = "GIACENZA"
                .Width = 70
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(System.Double)
            End With

            ' The last three columns are hidden and shrunk to MinimumWidth. Because they are still
            ' bound, each row carries ORDGENERALE and VANTAGGIOSO (both Int64) and CODICE,
            ' reachable through the row's cells by name without being displayed.
            Dim colOrdinario As New DataGridViewTextBoxColumn
            With colOrdinario
                .Visible = False
                .HeaderText = "ORDGENERALE"
                .DataPropertyName = "ORDGENERALE"
                .Name = "ORDGENERALE"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(System.Int64)
            End With

            Dim colvantaggioso As New DataGridViewTextBoxColumn
            With colvantaggioso
                .Visible = False
                .HeaderText = "VANTAGGIOSO"
                .DataPropertyName = "VANTAGGIOSO"
                .Name = "VANTAGGIOSO"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(System.Int64)
            End With

            Dim colCodiceArticolo As New DataGridViewTextBoxColumn
            With colCodiceArticolo
                .Visible = False
                .HeaderText = "CODICE"
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            ' Add order is display order: supplier code is leftmost, description is fourth, and
            ' the hidden columns come last. Nothing is added until every column is configured, so
            ' an exception during configuration leaves the grid cleared and empty.
            _dgv_ListaXCodiceFornitore.Columns.Add(colCodice)
            _dgv_ListaXCodiceFornitore.Columns.Add(colFornitore)
            _dgv_ListaXCodiceFornitore.Columns.Add(colPrezzo)
            _dgv_ListaXCodiceFornitore.Columns.Add(colDescrizione)
            _dgv_ListaXCodiceFornitore.Columns.Add(colGiacenza)
            _dgv_ListaXCodiceFornitore.Columns.Add(colOrdinario)
            _dgv_ListaXCodiceFornitore.Columns.Add(colvantaggioso)
            _dgv_ListaXCodiceFornitore.Columns.Add(colCodiceArticolo)

            ' This loop runs after all Add calls, so it covers all eight columns, hidden ones
            ' included. Header clicks then never reorder the rows, which keep the order in which
            ' they were bound.
            Dim Col As DataGridViewColumn
            For Each Col In _dgv_ListaXCodiceFornitore.Columns
                Col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            ' The exception, together with _VG_errRoot and _VG_errMode, goes to
            ' GestioneErrori.TraceErr, and its result goes to Msg.Err. The method then returns
            ' normally, so the caller carries on without knowing the layout failed.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    '-------------------------------------------------------------
    '	  	FORMATTAZIONE GRIGLIA CERCA PER DESCIRZIONE
    '-------------------------------------------------------------
    Private Sub formattagrigliaRicercaXDescrizione()
        ' These are the same grid settings as the supplier-code grid; clearing first keeps
        ' repeated calls from stacking columns.
        Try
            With _dgv_ListaXDescrizione
                .RowHeadersVisible = False
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With

            ' The eight columns match the supplier-code grid in binding, width, type and
            ' visibility; only the add order below differs.
            Dim colDescrizione As New DataGridViewTextBoxColumn
            With colDescrizione
                .Visible = True
                .HeaderText = "Descrizione"
                .DataPropertyName = "DESCRIZIONE"
                .Name = "DESCRIZIONE"
                .Width = 230
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim colCodice As New DataGridViewTextBoxColumn
            With colCodice
                .Visible = True
                .HeaderText = "Codice"
                .DataPropertyName = "CODICEFORNITORE"
                .Name = "CODICEFORNITORE"
                .Width = 100
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim colFornitore As New DataGridViewTextBoxColumn
            With colFornitore
                .Visible = True
                .HeaderText = "Fornitore"
                .DataPropertyName = "NOMEFORNITORE"
                .Name = "NOMEFORNITORE"
                .Width = 100
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With


            Dim colPrezzo As New DataGridViewTextBoxColumn
            With colPrezzo
                .Visible = True
                .HeaderText = "Prezzo"
                .DataPropertyName = "PREZZO"
                .Name = "PREZZO"
                .Width = 70
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(System.Double)
            End With

            Dim colGiacenza As New DataGridViewTextBoxColumn
            With colGiacenza
                .Visible = True
                .HeaderText = "Giacenza"
                .DataPropertyName = "GIACENZA"
                .Name = "GIACENZA"
                .Width = 70
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(System.Double)
            End With

            Dim colOrdinario As New DataGridViewTextBoxColumn
            With colOrdinario
                .Visible = False
                .HeaderText = "ORDGENERALE"
                .DataPropertyName = "ORDGENERALE"
                .Name = "ORDGENERALE"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(System.Int64)
            End With

            Dim colvantaggioso As New DataGridViewTextBoxColumn
            With colvantaggioso
                .Visible = False
                .HeaderText = "VANTAGGIOSO"
                .DataPropertyName = "VANTAGGIOSO"
                .Name = "VANTAGGIOSO"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(System.Int64)
            End With

            Dim colCodiceArticolo As New DataGridViewTextBoxColumn
            With colCodiceArticolo
                .Visible = False
                .HeaderText = "CODICE"
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            ' Description is added first, so it becomes the leftmost visible column, followed by
            ' supplier code and supplier name. Price, stock and the three hidden columns keep the
            ' same relative order as in the other grid.
            _dgv_ListaXDescrizione.Columns.Add(colDescrizione)

            _dgv_ListaXDescrizione.Columns.Add(colCodice)
            _dgv_ListaXDescrizione.Columns.Add(colFornitore)

            _dgv_ListaXDescrizione.Columns.Add(colPrezzo)
            _dgv_ListaXDescrizione.Columns.Add(colGiacenza)
            _dgv_ListaXDescrizione.Columns.Add(colOrdinario)
            _dgv_ListaXDescrizione.Columns.Add(colvantaggioso)
            _dgv_ListaXDescrizione.Columns.Add(colCodiceArticolo)

            ' Sorting is disabled on every column here too, after all of them have been added.
            Dim Col As DataGridViewColumn
            For Each Col In _dgv_ListaXDescrizione.Columns
                Col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            ' Errors are handled as in the supplier-code grid: reported, not rethrown.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    '-----------------------------------------------------------------
    '	  PRIMO CARICAMENTO: SELEZIONO AUTOMATICAMENTE GLI ULTIMI
    '		  FORNITORE - ORDINI E TIPO ORDINE UTILIZZATI
    '-----------------------------------------------------------------
    Private Sub selezionaOrdineAutomaticamente()

        Try


            ' These two calls run before any highlighting, so the comparisons below read
            ' _codFornitore, _tipoOrdine and _codOrdine only after both have returned.
            setImpostazionivarie()

            riempiGrigliaRigheOrdine()

            ' The supplier grid is passed DarkGray and -1 before the matching loop, so the
            ' LemonChiffon coloring below is applied after it.
            decoloraRowsGrid(_dgv_fornitori, Color.DarkGray, -1)

            ' The header background marks the mode. Any specific supplier code gives DarkGray
            ' headers, while the value "TUTTI" gives LemonChiffon, the same color used for
            ' highlighted rows.
            If _codFornitore <> "TUTTI" Then
                _dgv_fornitori.ColumnHeadersDefaultCellStyle.BackColor = Color.DarkGray
            Else
                _dgv_fornitori.ColumnHeadersDefaultCellStyle.BackColor = Color.LemonChiffon
            End If


            ' Each row whose CODFORNITORE text equals _codFornitore is colored and scrolled to the
            ' top; Rows(Riga.Index) is the same row as Riga. With several matches the last one
            ' wins the scroll position: if rows 3 and 7 both match, both are colored and row 7 is
            ' shown first. With no match, nothing is colored and the scroll position is untouched.
            For Each Riga As DataGridViewRow In _dgv_fornitori.Rows
                If CStr(_dgv_fornitori.Rows(Riga.Index).Cells("CODFORNITORE").Value) = _codFornitore Then
                    coloraRigheGriglia(_dgv_fornitori, Color.LemonChiffon, Riga.Index)
                    _dgv_fornitori.FirstDisplayedScrollingRowIndex = Riga.Index
                End If
            Next

            ' Order types get the same reset and highlight, but the ID cell is compared as Object
            ' with _tipoOrdine without CStr, so Visual Basic's runtime conversion rules decide
            ' equality. Matching rows are colored but not scrolled into view.
            decoloraRowsGrid(_dgv_TipoOrdini, Color.DarkGray, -1)
            For Each Riga As DataGridViewRow In _dgv_TipoOrdini.Rows
                If _dgv_TipoOrdini.Rows(Riga.Index).Cells("ID").Value = _tipoOrdine Then
                    coloraRigheGriglia(_dgv_TipoOrdini, Color.LemonChiffon, Riga.Index)
                End If
            Next

            'modifico al volame lo sfondo degli ordini per cambiare fornitore
            decoloraRowsGrid(_dgv_numero, Color.DarkGray, -1)
            ' Every order row whose CODORDINE equals _codOrdine is colored, again without
            ' scrolling.
            For Each Riga As DataGridViewRow In _dgv_numero.Rows
                If _dgv_numero.Rows(Riga.Index).Cells("CODORDINE").Value = _codOrdine Then
                    coloraRigheGriglia(_dgv_numero, Color.LemonChiffon, Riga.Index)
                End If
            Next

            ' This call runs last, after all three grids are highlighted. If any earlier step
            ' throws, control jumps to the Catch and this call is skipped.
            impostaLayoutGrigliaProdotti()

        Catch ex As Exception
            ' Errors follow the same path as in the grid builders: reported through Msg.Err, not
            ' rethrown, so the form stays open.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

#End Region

End Class
