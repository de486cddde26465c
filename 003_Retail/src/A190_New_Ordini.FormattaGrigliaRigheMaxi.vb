' Builds the column layouts of three grids on the order form: the order-line grid _dgv_righeMAXI,
' the customer list _dgv_clienti and the unit list _dgv_unita. Each method clears the grid's
' columns, sets base styling, creates typed columns whose DataPropertyName ties them to fields of
' the data source bound later, adds them in display order, then turns off sorting on every column.
' Because Columns.Clear runs first, each method can be called again to rebuild a layout without
' duplicating columns. An exception is handed to Msg.Err through TraceErr rather than thrown, so a
' failure leaves only the columns added before it.
Imports System.ComponentModel
Imports BusinessLogic.Ordini
Imports DataLayer
Imports Retail.DatagridViewColonnaWithImmagine
Imports Retail.Listino_New
Imports Retail.SupportClass
Imports System.Drawing.Printing
Imports Retail.Condivise
Partial Public Class A190_New_Ordini
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lays out 23 columns for the order lines: four hidden (id, codProdotto, modificato,
    ''' eliminato_logico), five editable (qta, prezzo, prezzoVen, scontoValore, scontoPerc), and the
    ''' rest shown read-only, including one button column and two image columns.
    ''' </summary>
    Private Sub formattagrigliaRigheMaxi()


        Try

            ' Clearing first makes the method repeatable, and with AutoGenerateColumns off,
            ' binding a data source adds no extra columns for unmapped fields, so only the columns
            ' built below appear.
            With _dgv_righeMAXI
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .RowHeadersVisible = False
                .AutoGenerateColumns = False
            End With

            ' Hidden row key, typed Int64; Width = .MinimumWidth keeps it as narrow as the column
            ' allows should it ever be made visible.
            Dim colId As New DataGridViewTextBoxColumn()
            With colId
                .Visible = False
                .HeaderText = "id"
                .DataPropertyName = "id"
                .Name = "id"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(Int64)
            End With

            ' Hidden product code carried with each row, while the visible code column below shows
            ' codProdottoFornitore instead.
            Dim colIdProdotto As New DataGridViewTextBoxColumn()
            With colIdProdotto
                .Visible = False
                .HeaderText = "codProdotto"
                .DataPropertyName = "codProdotto"
                .Name = "codProdotto"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                ' An empty format string means the string value is shown exactly as the source
                ' holds it.
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim colIdProdottoFornitore As New DataGridViewTextBoxColumn()
            With colIdProdottoFornitore
                .Visible = True
                .HeaderText = "Codice"
                .DataPropertyName = "codProdottoFornitore"
                .Name = "codProdottoFornitore"
                .Width = 80
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            ' The header invites a double-click to delete the row; ReadOnly only stops in-cell
            ' editing, and the delete itself must come from the grid's event handling, not from
            ' this layout.
            Dim colDescrizione As New DataGridViewTextBoxColumn()
            With colDescrizione
                .Visible = True
                .HeaderText = "Denominazione (Doppio Click per Eliminare)"
                .DataPropertyName = "descrizione"
                .Name = "descrizione"
                .Width = 290
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            ' One of the five editable columns. The format "0.#########" shows up to nine decimals
            ' with no trailing zeros: 3 shows as "3", 2.50 as "2.5", and 0.1234567891 is rounded
            ' to "0.123456789".
            Dim colQta As New DataGridViewTextBoxColumn()
            With colQta
                .Visible = True
                .HeaderText = "Qta"
                .DataPropertyName = "qta"
                .Name = "qta"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With

            ' Read-only text of the reorder unit, shown centred like the numeric columns around
            ' it.
            Dim colUdM As New DataGridViewTextBoxColumn()
            With colUdM
                .Visible = True
                .HeaderText = "Udm Riordino"
                .DataPropertyName = "udm"
                .Name = "udm"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            ' Editable purchase price in the purchase unit, using the same nine-decimal format as
            ' qta.
            Dim colPrezzo As New DataGridViewTextBoxColumn()
            With colPrezzo
                .Visible = True
                .HeaderText = "PrZ UmAcq"
                .DataPropertyName = "prezzo"
                .Name = "prezzo"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With

            ' Read-only line total bound to "rigo"; nothing in this layout computes it, so the
            ' value shown is whatever the bound source supplies.
            Dim colRigaTot As New DataGridViewTextBoxColumn()

            With colRigaTot
                .Visible = True
                .HeaderText = "Totale Acq. Rigo"
                .DataPropertyName = "rigo"
                .Name = "rigo"
                .Width = 60
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With

            ' Bound to the "note" field while headed "Giac. Totale", so the cell shows whatever
            ' text the note field holds under that header.
            Dim colNote As New DataGridViewTextBoxColumn()
            With colNote
                .Visible = True
                .HeaderText = "Giac. Totale"
                .DataPropertyName = "note"
                .Name = "note"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            ' Customer name shown per line, left-aligned like the other text columns.
            Dim colCliente As New DataGridViewTextBoxColumn()
            With colCliente
                .Visible = True
                .HeaderText = "Cliente"
                .DataPropertyName = "Cliente"
                .Name = "Cliente"
                .Width = 95
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            ' Editable sale price, so the user can change both purchase and sale prices on the
            ' same row.
            Dim colPrezzoVen As New DataGridViewTextBoxColumn()
            With colPrezzoVen
                .Visible = True
                .HeaderText = "PrZ Ven"
                .DataPropertyName = "prezzoVen"
                .Name = "prezzoVen"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With

            ' KG and CONF are read-only decimals; they share the nine-decimal format, so whole
            ' values show without a decimal part.
            Dim colKG As New DataGridViewTextBoxColumn()
            With colKG
                .Visible = True
                .HeaderText = "KG"
                .DataPropertyName = "KG"
                .Name = "KG"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With

            Dim colConf As New DataGridViewTextBoxColumn()
            With colConf
                .Visible = True
                .HeaderText = "CONF"
                .DataPropertyName = "Conf"
                .Name = "Conf"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With


            ' Hidden Boolean flag kept in the grid so code reading the rows can test it without
            ' the user seeing it.
            Dim colModificato As New DataGridViewTextBoxColumn()
            With colModificato
                .Visible = False
                .HeaderText = "modificato"
                .DataPropertyName = "modificato"
                .Name = "modificato"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(Boolean)
            End With

            ' Column of type DatagridViewColonnaWithImmagine built with argument 0 and bound to
            ' the Boolean "automatico"; no alignment or format is set on it, unlike the text
            ' columns, and its header is left blank.
            Dim colAutomatico As New DatagridViewColonnaWithImmagine(0)
            With colAutomatico
                .Visible = True
                .HeaderText = ""
                .DataPropertyName = "automatico"
                .Name = "automatico"
                .Width = 20
                .ReadOnly = True
                .ValueType = GetType(Boolean)
            End With


            ' Hidden Boolean bound to eliminato_logico; a row flagged here still exists in the
            ' bound source.
            Dim colEliminato_logico As New DataGridViewTextBoxColumn()
            With colEliminato_logico
                .Visible = False
                .HeaderText = "eliminato"
                .DataPropertyName = "eliminato_logico"
                .Name = "eliminato_logico"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Boolean)
            End With

            ' Read-only text bound to statVenduto, shown under the header "Venduto".
            Dim colStatVenduto As New DataGridViewTextBoxColumn()
            With colStatVenduto
                .Visible = True
                .HeaderText = "Venduto"
                .DataPropertyName = "statVenduto"
                .Name = "statVenduto"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            ' With UseColumnTextForButtonValue set, every button shows " Anagrafica " whatever
            ' btnAnagrafica holds; AutoSizeMode DisplayedCells sizes the column to the shown
            ' cells, so no Width is set, and Visible and ReadOnly stay at their defaults.
            Dim colAnagrafica As New DataGridViewButtonColumn()
            With colAnagrafica
                .HeaderText = ""
                .Text = " Anagrafica "
                .DataPropertyName = "btnAnagrafica"
                .Name = "btnAnagrafica"
                .UseColumnTextForButtonValue = True
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .FlatStyle = FlatStyle.Standard
                .CellTemplate.Style.BackColor = Color.Honeydew
            End With

            ' Editable absolute discount, kept as a column separate from the percentage discount
            ' that follows.
            Dim colSconto As New DataGridViewTextBoxColumn()
            With colSconto
                .Visible = True
                .HeaderText = "Sconto Assoluto"
                .DataPropertyName = "scontoValore"
                .Name = "scontoValore"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With

            ' Editable percentage discount, typed Decimal and shown with up to nine decimals.
            Dim colPerc As New DataGridViewTextBoxColumn()
            With colPerc
                .Visible = True
                .HeaderText = "Sconto %"
                .DataPropertyName = "scontoPerc"
                .Name = "scontoPerc"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With

            ' Net purchase price is read-only; as with the totals, its value comes from the bound
            ' source rather than from anything in this method.
            Dim colPrezzoNetto As New DataGridViewTextBoxColumn()
            With colPrezzoNetto
                .Visible = True
                .HeaderText = "Prz Acq Netto"
                .DataPropertyName = "prezzoAcqNetto"
                .Name = "prezzoAcqNetto"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With

            ' Second image column, built with argument 1 and bound to the Boolean
            ' IsMultiFornitore, so it can be told apart from the column built with 0.
            Dim colIsMulti As New DatagridViewColonnaWithImmagine(1)
            With colIsMulti
                .Visible = True
                .HeaderText = "Prz Acq Multiplo"
                .DataPropertyName = "IsMultiFornitore"
                .Name = "IsMultiFornitore"
                .Width = 50
                .ReadOnly = True
                .ValueType = GetType(Boolean)
            End With

            ' Read-only sale total per line, paired with the purchase total "rigo".
            Dim colPrezzoVenT As New DataGridViewTextBoxColumn()
            With colPrezzoVenT
                .Visible = True
                .HeaderText = "Totale Ven. Rigo"
                .DataPropertyName = "rigoVendita"
                .Name = "rigoVendita"
                .Width = 60
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With


            ' Add order, not creation order, fixes each column's index and position: automatico is
            ' created late but added third, giving indexes id 0, codProdotto 1, automatico 2,
            ' codProdottoFornitore 3, and so on, so it is the first visible column. Code that
            ' reads cells by index depends on this order.
            With _dgv_righeMAXI
                .Columns.Add(colId)
                .Columns.Add(colIdProdotto)
                .Columns.Add(colAutomatico)
                .Columns.Add(colIdProdottoFornitore)
                .Columns.Add(colDescrizione)
                .Columns.Add(colQta)
                .Columns.Add(colUdM)
                .Columns.Add(colPrezzo)
                .Columns.Add(colRigaTot)
                .Columns.Add(colNote)
                .Columns.Add(colCliente)
                .Columns.Add(colPrezzoVen)
                .Columns.Add(colKG)
                .Columns.Add(colConf)
                .Columns.Add(colModificato)
                .Columns.Add(colEliminato_logico)
                .Columns.Add(colStatVenduto)

                ' The button column lands at index 17, between statVenduto and the two discount
                ' columns.
                .Columns.Add(colAnagrafica)
                .Columns.Add(colSconto)
                .Columns.Add(colPerc)

                .Columns.Add(colPrezzoNetto)
                .Columns.Add(colIsMulti)
                .Columns.Add(colPrezzoVenT)

            End With

            ' Runs after every Add, so the button and image columns are covered too; clicking a
            ' header never reorders the rows.
            For Each dataGridViewColumn As DataGridViewColumn In _dgv_righeMAXI.Columns
                dataGridViewColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            ' The exception is reported instead of propagated; the grid keeps whatever columns
            ' were added before the failure.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Customer picker with two columns and no headers; MultiSelect off with FullRowSelect means
    ''' exactly one whole row is selected at a time, so a selection yields a single customer code.
    ''' </summary>
    Private Sub formattagrigliaClienti()
        Try

            With _dgv_clienti
                .RowHeadersVisible = False
                .ColumnHeadersVisible = False
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With

            ' Hidden code kept in the row, while only the name column below is shown.
            Dim colCodice As New DataGridViewTextBoxColumn()
            With colCodice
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

            ' The only visible column, 95 wide, bound to the CLIENTE field.
            Dim colDescrizione As New DataGridViewTextBoxColumn()
            With colDescrizione
                .Visible = True
                .HeaderText = "CLIENTE"
                .DataPropertyName = "CLIENTE"
                .Name = "CLIENTE"
                .Width = 95
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            ' Code first, name second, so the hidden code sits at index 0 and the name at index 1.
            With _dgv_clienti
                .Columns.Add(colCodice)
                .Columns.Add(colDescrizione)
            End With

            ' As in the order-line grid, every column is made unsortable once all of them are
            ' added.
            For Each dataGridViewColumn As DataGridViewColumn In _dgv_clienti.Columns
                dataGridViewColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
            ' Errors here are reported the same way as in the order-line grid.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Unit picker built like the customer picker: headers hidden, single full-row selection, a
    ''' hidden key and one visible text column.
    ''' </summary>
    Private Sub formattagrigliaUnita()

        Try

            With _dgv_unita
                .RowHeadersVisible = False
                .ColumnHeadersVisible = False
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With

            ' Hidden key typed Short, unlike the Int64 id of the order lines.
            Dim colID As New DataGridViewTextBoxColumn()
            With colID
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

            ' The one visible column, showing the unit's text value.
            Dim colVALORE As New DataGridViewTextBoxColumn()
            With colVALORE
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

            ' ID goes in at index 0 and VALORE at index 1.
            With _dgv_unita
                .Columns.Add(colID)
                .Columns.Add(colVALORE)
            End With

            ' All columns in this grid are also made unsortable.
            For Each dataGridViewColumn As DataGridViewColumn In _dgv_unita.Columns
                dataGridViewColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
            ' Failures are reported through the same Msg.Err and TraceErr call as the other two
            ' grids.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


End Class
