' Sets up the column layouts of four DataGridViews on this form: the product lines grid, two
' search-result grids (one led by supplier code, one led by description) and a unit-of-measure
' list. Each method follows the same steps. It clears the grid's columns and sets base styles,
' builds DataGridViewTextBoxColumn objects bound to source fields through DataPropertyName, adds
' them in display order, and turns off header sorting on every column. Each column's Name equals
' its DataPropertyName, so other code can read cells by field name instead of by position. Any
' exception is traced through GestioneErrori.TraceErr, using the form-level _VG_errRoot and
' _VG_errMode, and then shown through Msg.Err.
Partial Public Class A207_ResoFornitore
    Inherits System.Windows.Forms.Form

#Region " Griglia prodotti"

    ''' <summary>
    ''' Builds 13 columns for the product lines grid. Nine are visible and four are hidden
    ''' (ELIMINATO_LOGICO, CODPRODOTTO, IDRIGA, MODIFICATO). QTA is the only column the user can
    ''' edit. Call it before binding data, because the column set is replaced on every call.
    ''' </summary>
    Private Sub formattagrigliaProdotti()
        Try
            With _dgv_Prodotti
                ' Clearing first means a second call rebuilds the layout instead of adding a
                ' second copy of every column after the first thirteen.
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .RowHeadersVisible = False
                ' With automatic generation off, binding a source shows only the columns defined
                ' below. Source fields with no matching DataPropertyName stay out of the grid
                ' instead of appearing as extra columns.
                .AutoGenerateColumns = False
                'FORMATTAZIONE COLONNE
            End With

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '               colonna  codice prodotto
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim dgvC_codice As New DataGridViewTextBoxColumn
            With dgvC_codice
                .Visible = True
                .HeaderText = "Codice"
                ' DataPropertyName links the column to the source field of the same name. The
                ' matching Name lets code use row.Cells("CODPRODFORNITORE") without relying on the
                ' column's index.
                .DataPropertyName = "CODPRODFORNITORE"
                .Name = "CODPRODFORNITORE"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                ' An empty format string applies no formatting, so the string value is shown
                ' exactly as the source holds it.
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '               colonna  Prodotto
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim dgvC_Denominazione As New DataGridViewTextBoxColumn
            With dgvC_Denominazione
                .Visible = True
                ' The header is the only place the grid tells the user about the double-click
                ' action, so keep this text in step with whatever the grid does on a double-click.
                .HeaderText = "Denominazione (Doppio Click per Eliminare)"
                .DataPropertyName = "DENOMINAZIONE"
                .Name = "DENOMINAZIONE"
                .Width = 200
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)

            End With

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '               colonna  quantita
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim dgvC_quantita As New DataGridViewTextBoxColumn
            ' This is the only product column created with ReadOnly False, so a quantity cell is
            ' the only cell a user can type into.
            With dgvC_quantita
                .Visible = True
                .HeaderText = "Qta"
                .DataPropertyName = "QTA"
                .Name = "QTA"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                ' A Decimal value type means the typed text must parse as a Decimal when the cell
                ' is committed. Text that does not parse, such as "abc", fails conversion and the
                ' DataGridView reports it through its DataError event instead of storing it.
                .ValueType = GetType(Decimal)
                ' The format shows up to nine decimals and drops trailing zeros. For example,
                ' 2.5000 shows as 2.5, 3 shows as 3, and 0.1234567891 is rounded to 0.123456789.
                ' The format is set on the column's DefaultCellStyle, so it applies to every cell
                ' in this column.
                .DefaultCellStyle.Format = "0.#########"

            End With
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '               colonna  Unita di misura
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim dgvC_unitaMisura As New DataGridViewTextBoxColumn
            With dgvC_unitaMisura
                .Visible = True
                .HeaderText = "Udm Riordino"
                .DataPropertyName = "UDMR"
                .Name = "UDMR"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                ' Read-only like every product column except QTA, so the reorder unit can change
                ' only through the bound data.
                .ReadOnly = True
                .ValueType = GetType(String)

            End With

            ''''''''''''''''''''''''''''''''''''''''''''''''''''
            '               colonna  PREZZO DI ACQUISTO
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim dgvC_prz_acq As New DataGridViewTextBoxColumn
            With dgvC_prz_acq
                .Visible = True
                .HeaderText = "Prezzo"
                .DataPropertyName = "PRZ_ACQ"
                .Name = "PRZ_ACQ"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Decimal)
                ' Uses the same nine-decimal format as QTA, so a price of 12.50 shows as 12.5.
                .DefaultCellStyle.Format = "0.#########"

            End With

            ''''''''''''''''''''''''''''''''''''''''''''''''''''
            '               colonna  Aliquota attuale
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim dgvC_iva As New DataGridViewTextBoxColumn
            With dgvC_iva
                .Visible = True
                .HeaderText = "Iva Attuale"
                .DataPropertyName = "IVA"
                .Name = "IVA"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                ' No format string is set, so the Decimal's own text is shown and any trailing
                ' zeros the value carries are kept. This differs from the QTA and PRZ_ACQ columns.
                .ValueType = GetType(Decimal)
            End With
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '                colonna imponibile
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim dgvC_imponibile As New DataGridViewTextBoxColumn
            With dgvC_imponibile
                .Visible = True
                .HeaderText = "Imponibile"
                .DataPropertyName = "IMPONIBILE"
                .Name = "IMPONIBILE"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                ' Like IVA, there is no format string, so the amount appears as the Decimal's
                ' default text. It is wider (70) than the other numeric columns.
                .ValueType = GetType(Decimal)

            End With
            ''''''''''''''''''''''''''''''''''''''''''''''''''''
            '               colonna  giacenza attuale
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim dgvC_giacenza As New DataGridViewTextBoxColumn
            With dgvC_giacenza
                .Visible = True
                .HeaderText = "Giacenza Attuale"
                .DataPropertyName = "GIACENZA"
                .Name = "GIACENZA"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                ' Typed String in this grid, so no numeric formatting applies and the stock value
                ' is shown as text. In the two search grids, the same GIACENZA field is typed
                ' Double.
                .ValueType = GetType(String)

            End With
            '''''''''''''''''''''''''''''''''''''''''''''''
            '       riferimento ordine
            '''''''''''''''''''''''''''''''''''''''''''''''
            Dim dgvC_note As New DataGridViewTextBoxColumn
            ' Visible is not set here, so the column keeps the default of visible. At 270 it is
            ' the widest column in the product grid.
            With dgvC_note
                .HeaderText = "Riferimento Ordine"
                .DataPropertyName = "NOTE"
                .Name = "NOTE"
                .Width = 270
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)

            End With
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '               colonna  elimina riga (nascosta)
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim dgvC_eliminato As New DataGridViewTextBoxColumn
            ' Hidden columns are still bound, so each row carries this Boolean value. Code can
            ' read it through Cells("ELIMINATO_LOGICO") even though the user never sees it.
            With dgvC_eliminato
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "ELIMINATO_LOGICO"
                .Name = "ELIMINATO_LOGICO"
                ' The width is set to the column's own minimum width, the smallest it can be. That
                ' has no effect while the column is hidden, but it keeps the column narrow if it
                ' is ever made visible.
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Boolean)

            End With
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '               colonna  codice prodotto (nascosta)
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim dgvC_codprodotto As New DataGridViewTextBoxColumn
            ' Holds CODPRODOTTO as a hidden String next to the visible supplier product code
            ' (CODPRODFORNITORE), so each row carries both codes.
            With dgvC_codprodotto
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODPRODOTTO"
                .Name = "CODPRODOTTO"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)

            End With
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '               colonna  IDRIGA (nascosta)
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim dgvC_idriga As New DataGridViewTextBoxColumn
            ' IDRIGA is typed Int64 and hidden. It is kept in the row so code can read it by the
            ' name IDRIGA.
            With dgvC_idriga
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "IDRIGA"
                .Name = "IDRIGA"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(Int64)
            End With

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '               colonna   MODIFICATO
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim dgvC_modificat As New DataGridViewTextBoxColumn
            ' A hidden Boolean for MODIFICATO. Like the other hidden columns, it is read-only to
            ' the user, so only code or the bound source can change it.
            With dgvC_modificat
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "MODIFICATO"
                .Name = "MODIFICATO"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Boolean)
            End With

            'aggiunge tutto
            With _dgv_Prodotti
                ' The order of Add sets both the left-to-right display order and the column
                ' indexes. CODPRODFORNITORE is index 0, NOTE is index 8, and the four hidden
                ' columns take indexes 9 to 12. Reordering these calls changes any index-based
                ' access.
                .Columns.Add(dgvC_codice)
                .Columns.Add(dgvC_Denominazione)
                .Columns.Add(dgvC_quantita)
                .Columns.Add(dgvC_unitaMisura)
                .Columns.Add(dgvC_prz_acq)
                .Columns.Add(dgvC_iva)
                .Columns.Add(dgvC_imponibile)
                .Columns.Add(dgvC_giacenza)
                .Columns.Add(dgvC_note)
                .Columns.Add(dgvC_eliminato)
                .Columns.Add(dgvC_codprodotto)
                .Columns.Add(dgvC_idriga)
                .Columns.Add(dgvC_modificat)


            End With

            'settaggio generale
            For Each colonnagriglia As DataGridViewColumn In _dgv_Prodotti.Columns
                ' NotSortable stops header clicks from reordering rows, so rows stay in the order
                ' the bound source supplies them.
                colonnagriglia.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            ' Columns are added only after all of them are built. An exception thrown before the
            ' Add calls therefore leaves the grid with no columns at all, because Clear has
            ' already run.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region
#Region "griglia ricerca per codice fornitore assegnato"
    ''' <summary>
    ''' Builds 8 columns for the search results led by the supplier code: 5 visible and 3 hidden
    ''' (ORDGENERALE, VANTAGGIOSO, CODICE). All columns are read-only.
    ''' </summary>
    Private Sub formattagrigliaRicercaXCodiceFornitore()
        Try


            With Me._dgv_ListaXCodiceFornitore
                .RowHeadersVisible = False
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                ' Turning off multi-select together with full-row selection means the user picks
                ' one whole row at a time, so SelectedRows holds at most one entry.
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            End With
            ''''''''''''''''''''''''''''''''''''''''''''''''''
            ' colonna codice articolo
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim dgvC_Codice As New DataGridViewTextBoxColumn
            With dgvC_Codice
                .Visible = True
                .HeaderText = "Codice"
                .DataPropertyName = "CODICEFORNITORE"
                .Name = "CODICEFORNITORE"
                .Width = 100
                ' Only the header text color is changed here. Header alignment is not set, unlike
                ' in the product grid, so headers keep the grid's default alignment.
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)

            End With
            ''''''''''''''''''''''''''''''''''''''''''''''''''
            ' colonna Fornitore
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim dgvC_NomeFornitore As New DataGridViewTextBoxColumn
            With dgvC_NomeFornitore
                .Visible = True
                .HeaderText = "Fornitore"
                .DataPropertyName = "NOMEFORNITORE"
                .Name = "NOMEFORNITORE"
                .Width = 100
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)

            End With
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '                   prezzo       
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim dgvC_PREZZO As New DataGridViewTextBoxColumn
            With dgvC_PREZZO
                .Visible = True
                .HeaderText = "Prezzo"
                .DataPropertyName = "PREZZO"
                .Name = "PREZZO"
                .Width = 70
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                ' PREZZO is typed Double in this grid but String in the description search grid.
                ' Code that reads the cell's Value should not assume the same type on both grids.
                .ValueType = GetType(Double)


            End With
            ''''''''''''''''''''''''''''''''''''''''''''''''''
            ' colonna  descrizione
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim dgvC_DESCRIZIONE As New DataGridViewTextBoxColumn
            With dgvC_DESCRIZIONE
                .Visible = True
                .HeaderText = "Descrizione"
                .DataPropertyName = "DESCRIZIONE"
                .Name = "DESCRIZIONE"
                .Width = 230
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)


            End With
            ''''''''''''''''''''''''''''''''''''''''''''''''''
            ' colonna giacenza
            ''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim dgvC_GIACENZA As New DataGridViewTextBoxColumn
            ' GIACENZA is typed Double here, with no format string, so the value is shown with the
            ' Double's default text.
            With dgvC_GIACENZA
                .Visible = True
                .HeaderText = "Giacenza"
                .DataPropertyName = "GIACENZA"
                .Name = "GIACENZA"
                .Width = 70
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Double)

            End With
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '       ordinamento generale della griglia
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim dgvC_ordgenerale As New DataGridViewTextBoxColumn
            ' Hidden and typed Int64. Because header sorting is turned off below, the row order
            ' shown comes only from how the source orders its rows.
            With dgvC_ordgenerale
                .Visible = False
                .HeaderText = "ORDGENERALE"
                .DataPropertyName = "ORDGENERALE"
                .Name = "ORDGENERALE"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Int64)
            End With
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '       voce più vantaggiosa
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim dgvC_vantaggioso As New DataGridViewTextBoxColumn
            ' VANTAGGIOSO is a hidden Int64 column, not a Boolean. Code that checks it must
            ' compare numbers.
            With dgvC_vantaggioso
                .Visible = False
                .HeaderText = "VANTAGGIOSO"
                .DataPropertyName = "VANTAGGIOSO"
                .Name = "VANTAGGIOSO"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Int64)
            End With
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '       codice prodotto
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim dgvC_codiceprodotto As New DataGridViewTextBoxColumn
            ' Keeps CODICE hidden alongside the visible CODICEFORNITORE, so a selected row can
            ' provide the product code as well as the supplier's code.
            With dgvC_codiceprodotto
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

            With Me._dgv_ListaXCodiceFornitore
                ' Display order here is supplier code, supplier name, price, description, stock,
                ' then the three hidden columns at indexes 5 to 7.
                .Columns.Add(dgvC_Codice)
                .Columns.Add(dgvC_NomeFornitore)
                .Columns.Add(dgvC_PREZZO)
                .Columns.Add(dgvC_DESCRIZIONE)
                .Columns.Add(dgvC_GIACENZA)
                .Columns.Add(dgvC_ordgenerale)
                .Columns.Add(dgvC_vantaggioso)
                .Columns.Add(dgvC_codiceprodotto)
            End With
            'settaggio generale
            For Each colonnagriglia As DataGridViewColumn In _dgv_ListaXCodiceFornitore.Columns
                ' Sorting is turned off on all eight columns, including the hidden ones. Users
                ' cannot re-sort the results from the headers.
                colonnagriglia.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            ' As in the other methods, the error is traced with the form-level root and mode and
            ' then shown. The grid stays cleared if the failure happens before the Add calls.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region
#Region "griglia ricerca per descrizione"
    ''' <summary>
    ''' Builds the same eight columns, with the same Names, as the supplier-code search grid, but
    ''' puts DESCRIZIONE first. Reading cells by Name works the same on both grids. Reading them by
    ''' index does not, because the visible columns sit in a different order.
    ''' </summary>
    Private Sub formattagrigliaRicercaXDescrizione()
        Try


            With Me._dgv_ListaXDescrizione
                .RowHeadersVisible = False
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .MultiSelect = False
                ' Single full-row selection, as in the code search grid, so the current choice is
                ' always one complete row.
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            End With
            ''''''''''''''''''''''''''''''''''''''''''''''''''
            ' colonna  descrizione
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim dgvC_DESCRIZIONE As New DataGridViewTextBoxColumn
            With dgvC_DESCRIZIONE
                .Visible = True
                .HeaderText = "Descrizione"
                .DataPropertyName = "DESCRIZIONE"
                .Name = "DESCRIZIONE"
                .Width = 230
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)

            End With
            ''''''''''''''''''''''''''''''''''''''''''''''''''
            ' colonna codice articolo
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim dgvC_Codice As New DataGridViewTextBoxColumn
            With dgvC_Codice
                .Visible = True
                .HeaderText = "Codice"
                .DataPropertyName = "CODICEFORNITORE"
                .Name = "CODICEFORNITORE"
                .Width = 100
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)

            End With

            ''''''''''''''''''''''''''''''''''''''''''''''''''
            ' colonna Fornitore
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim dgvC_NomeFornitore As New DataGridViewTextBoxColumn
            With dgvC_NomeFornitore
                .Visible = True
                .HeaderText = "Fornitore"
                .DataPropertyName = "NOMEFORNITORE"
                .Name = "NOMEFORNITORE"
                .Width = 100
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)

            End With

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '                   prezzo       
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim dgvC_PREZZO As New DataGridViewTextBoxColumn
            With dgvC_PREZZO
                .Visible = True
                .HeaderText = "Prezzo"
                .DataPropertyName = "PREZZO"
                .Name = "PREZZO"
                .Width = 70
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                ' Typed String here, while the code search grid types PREZZO as Double. The price
                ' is therefore shown as plain text, with no numeric formatting.
                .ValueType = GetType(String)


            End With
            ''''''''''''''''''''''''''''''''''''''''''''''''''
            ' colonna giacenza
            ''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim dgvC_GIACENZA As New DataGridViewTextBoxColumn
            With dgvC_GIACENZA
                .Visible = True
                .HeaderText = "Giacenza"
                .DataPropertyName = "GIACENZA"
                .Name = "GIACENZA"
                .Width = 70
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                ' Stock is typed Double, matching the code search grid. Only PREZZO differs in
                ' type between the two search grids.
                .ValueType = GetType(Double)

            End With
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '       ordinamento generale della griglia
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim dgvC_ordgenerale As New DataGridViewTextBoxColumn
            With dgvC_ordgenerale
                .Visible = False
                .HeaderText = "ORDGENERALE"
                .DataPropertyName = "ORDGENERALE"
                .Name = "ORDGENERALE"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Int64)
            End With
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '       vantaggioso
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim dgvC_vantaggioso As New DataGridViewTextBoxColumn
            With dgvC_vantaggioso
                .Visible = False
                .HeaderText = "VANTAGGIOSO"
                .DataPropertyName = "VANTAGGIOSO"
                .Name = "VANTAGGIOSO"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Int64)
            End With

            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '       codice prodotto
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim dgvC_codiceprodotto As New DataGridViewTextBoxColumn
            With dgvC_codiceprodotto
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


            ' The Add order puts DESCRIZIONE at index 0 and CODICEFORNITORE at index 1, the
            ' reverse of the code search grid. The hidden columns again take indexes 5 to 7.
            With Me._dgv_ListaXDescrizione
                .Columns.Add(dgvC_DESCRIZIONE)
                .Columns.Add(dgvC_Codice)
                .Columns.Add(dgvC_NomeFornitore)
                .Columns.Add(dgvC_PREZZO)
                .Columns.Add(dgvC_GIACENZA)
                .Columns.Add(dgvC_ordgenerale)
                .Columns.Add(dgvC_vantaggioso)
                .Columns.Add(dgvC_codiceprodotto)

            End With
            'settaggio generale
            For Each colonnagriglia As DataGridViewColumn In _dgv_ListaXDescrizione.Columns
                colonnagriglia.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            ' Exceptions are handled the same way as in the other methods: traced, shown, and the
            ' method returns with the grid possibly left without columns.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region
#Region "griglia unità di misura"
    ''' <summary>
    ''' Builds a headerless list with one visible column, VALORE, and one hidden column, ID.
    ''' Selection is limited to one full row at a time.
    ''' </summary>
    Private Sub formattagrigliaUnita()
        Try


            With Me._dgv_unita
                .RowHeadersVisible = False
                ' With column headers hidden, the list shows only its values. The HeaderText set
                ' below never appears on screen.
                .ColumnHeadersVisible = False
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With
            ''''''''''''''''''''''''''''''''''''''''''''''''''
            ' colonna valore
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim dgvC_Dimensione As New DataGridViewTextBoxColumn
            With dgvC_Dimensione
                .Visible = True
                .HeaderText = "VALORE"
                .DataPropertyName = "VALORE"
                .Name = "VALORE"
                ' At width 50, longer VALORE text is clipped, because wrapping and auto-sizing are
                ' not set here.
                .Width = 50
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)

            End With

            ''''''''''''''''''''''''''''''''''''''''''''''''''
            ' colonna id
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim dgvC_ID As New DataGridViewTextBoxColumn
            With dgvC_ID
                ' ID is hidden but bound, so the selected row's ID can be read through
                ' Cells("ID").
                .Visible = False
                .HeaderText = "ID"
                .DataPropertyName = "ID"
                .Name = "ID"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                ' The value type is Int16, so values are expected within -32768 to 32767.
                .ValueType = GetType(Int16)

            End With

            ' VALORE is index 0 and ID is index 1.
            With Me._dgv_unita
                .Columns.Add(dgvC_Dimensione)
                .Columns.Add(dgvC_ID)
            End With
            'settaggio generale
            For Each colonnagriglia As DataGridViewColumn In _dgv_unita.Columns
                ' As in the other grids, sorting is turned off, so the list keeps the order its
                ' source supplies.
                colonnagriglia.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            ' An error here is reported the same way as in the other three methods.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region


End Class
