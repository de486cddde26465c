' Defines the columns of the order-lines grid _dgv_righe on the A190_New_Ordini form.
' formattagrigliaRighe empties the grid and turns off automatic column generation. It then builds
' 23 columns, each tied by DataPropertyName to a field of whatever data source the grid is bound
' to, and adds them in a fixed display order. Only qta, prezzo, prezzoVen, scontoValore and
' scontoPerc accept edits; the others are read-only, and id, codProdotto, modificato and
' eliminato_logico are hidden. Any exception is passed to the shared error tracer and reported
' through Msg.Err.
Imports System.Data.SQLite
Imports System.io
Imports System.Web.HttpUtility
Imports System.Object
Imports System.Windows.Forms
Imports System.Runtime.InteropServices

Partial Public Class A190_New_Ordini
    Inherits System.Windows.Forms.Form

#Region "Formattazione Griglia Righe"
    ''' <summary>
    ''' Rebuilds the line grid from scratch. Because the first step clears the collection, calling
    ''' it again replaces the columns instead of duplicating them, and every column Name stays
    ''' unique so code can look cells up by name.
    ''' </summary>
    Private Sub formattagrigliaRighe()
        Try

            With _dgv_righe

                ' Clearing first also drops any designer or earlier columns, so the set and order
                ' below are the complete layout of the grid.
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .RowHeadersVisible = False
                ' With automatic generation off, binding a data source adds no columns of its own.
                ' Only the fields named in the DataPropertyName values below appear, and any other
                ' fields of the source stay out of the grid.
                .AutoGenerateColumns = False

            End With

            ' Hidden key column. It keeps the row identifier in each grid row so it can be read
            ' back by name without showing it.
            Dim _colonnaId As New System.Windows.Forms.DataGridViewTextBoxColumn

            With _colonnaId
                .Visible = False
                .HeaderText = "id"
                .DataPropertyName = "id"
                .Name = "id"
                ' MinimumWidth is used because the column is never displayed, so its width only
                ' matters if Visible is later switched on.
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                ' ValueType sets the type the grid uses to format and parse the cell value; here
                ' it is a 64-bit integer.
                .ValueType = GetType(Long)
            End With
            '****************************
            Dim _colonnaCodProdotto As New System.Windows.Forms.DataGridViewTextBoxColumn

            ' Hidden product code bound to codProdotto. The visible code column that follows binds
            ' to a different field, codProdottoFornitore.
            With _colonnaCodProdotto
                .Visible = False
                .HeaderText = "codProdotto"
                .DataPropertyName = "codProdotto"
                .Name = "codProdotto"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            '****************************
            Dim _colonnaCodProdottoFornitore As New System.Windows.Forms.DataGridViewTextBoxColumn

            ' The visible "Codice" column shows codProdottoFornitore, not codProdotto, so the code
            ' users see comes from a different field than the hidden one above.
            With _colonnaCodProdottoFornitore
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
            '****************************
            '****************************
            Dim _colonnadescrizione As New System.Windows.Forms.DataGridViewTextBoxColumn

            ' Widest column at 290 pixels. The header text tells users that double-clicking
            ' removes a line; this method only sets the text and adds no handler.
            With _colonnadescrizione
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
            '****************************
            Dim _colonnaQta As New System.Windows.Forms.DataGridViewTextBoxColumn

            ' Quantity column, one of the five editable ones. Because ValueType is Decimal, typed
            ' text must parse as a decimal under the current culture, and text that does not parse
            ' raises the grid's DataError event instead of being stored.
            With _colonnaQta
                .Visible = True
                .HeaderText = "Qta"
                .DataPropertyName = "qta"
                .Name = "qta"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .ValueType = GetType(Decimal)
                ' "0.#########" shows up to nine decimals with no trailing zeros: 2.50 displays as
                ' "2.5", 3 as "3", and 0.125 as "0.125". The decimal separator follows the current
                ' culture, so in Italian it appears as "2,5".
                .DefaultCellStyle.Format = "0.#########"
            End With

            ' Read-only unit-of-measure text next to the quantity. It has no number format because
            ' the value is a string.
            Dim _colonnaUDM As New System.Windows.Forms.DataGridViewTextBoxColumn

            With _colonnaUDM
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


            ' Editable purchase unit price, bound to the field prezzo and formatted like the
            ' quantity.
            Dim _colonnaPrezzoAcq As New System.Windows.Forms.DataGridViewTextBoxColumn

            With _colonnaPrezzoAcq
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
            '****************************
            Dim _colonnaTotaleRiga As New System.Windows.Forms.DataGridViewTextBoxColumn

            ' Line purchase total, bound to rigo. It is read-only, so its value comes only from
            ' the bound data and cannot be typed.
            With _colonnaTotaleRiga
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
            '****************************
            Dim _colonnaNote As New System.Windows.Forms.DataGridViewTextBoxColumn

            With _colonnaNote
                .Visible = True
                ' The header reads "Giac. Totale" but the column is bound to the field named note,
                ' so changing either the header or the binding must not assume they match.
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
            '****************************
            Dim _colonnaCliente As New System.Windows.Forms.DataGridViewTextBoxColumn

            ' Customer text, left-aligned like the other descriptive text columns. It is
            ' read-only.
            With _colonnaCliente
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

            Dim _colonnaPrezzoVen As New System.Windows.Forms.DataGridViewTextBoxColumn

            ' Editable sale price, bound to prezzoVen. It is the third editable numeric column
            ' after qta and prezzo.
            With _colonnaPrezzoVen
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
            '****************************
            Dim _colonnaKg As New System.Windows.Forms.DataGridViewTextBoxColumn

            ' Read-only KG and CONF columns both show decimals in the same trimmed format, so
            ' whole values display without a decimal part.
            With _colonnaKg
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
            '****************************
            Dim _colonnaConf As New System.Windows.Forms.DataGridViewTextBoxColumn

            With _colonnaConf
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
            '****************************
            Dim _colonnaAutomatico As New DatagridViewColonnaWithImmagine(0)

            ' Image column built with argument 0 and bound to the Boolean field automatico. It has
            ' no header text and is 20 pixels wide. In display order it is added third, right
            ' after the two hidden code columns, even though it is declared later.
            With _colonnaAutomatico
                .Visible = True
                .HeaderText = ""
                .DataPropertyName = "automatico"
                .Name = "automatico"
                .Width = 20
                .ReadOnly = True
                .ValueType = GetType(Boolean)
            End With
            '***************
            Dim _colonnaModificato As New System.Windows.Forms.DataGridViewTextBoxColumn

            ' Hidden Boolean flag bound to modificato. It travels with each row without being
            ' shown.
            With _colonnaModificato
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

            '****************************
            Dim _colonnaEliminati As New System.Windows.Forms.DataGridViewTextBoxColumn

            ' Hidden Boolean bound to eliminato_logico. The header alignment is left while the
            ' cell alignment is centered, which only matters if the column is made visible.
            With _colonnaEliminati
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
            '****************************


            '*********************************
            Dim _colonnaVenAcq As New System.Windows.Forms.DataGridViewTextBoxColumn

            ' Read-only text bound to statVenduto under the header "Venduto". It is 100 pixels
            ' wide, the same as the stock column.
            With _colonnaVenAcq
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
            '****************************
            Dim _colonnaAnteprima As New System.Windows.Forms.DataGridViewButtonColumn

            ' Button column with no fixed Width. DisplayedCells sizing fits it to the buttons
            ' currently on screen, and the Honeydew back color applies to the cells created from
            ' the template.
            With _colonnaAnteprima
                .HeaderText = ""
                .Text = " Anagrafica "
                .DataPropertyName = "btnAnagrafica"
                .Name = "btnAnagrafica"
                ' With UseColumnTextForButtonValue on, every button shows " Anagrafica " whatever
                ' the btnAnagrafica field holds, so the bound value never changes the caption.
                .UseColumnTextForButtonValue = True
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .FlatStyle = FlatStyle.Standard
                .CellTemplate.Style.BackColor = Color.Honeydew
            End With
            '****************************
            Dim _colonnaSconto As New System.Windows.Forms.DataGridViewTextBoxColumn

            ' Editable absolute discount bound to scontoValore. The next column holds the
            ' percentage discount as a separate editable value.
            With _colonnaSconto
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

            Dim _colonnaScPerc As New System.Windows.Forms.DataGridViewTextBoxColumn

            ' Editable percentage discount bound to scontoPerc. It uses the same Decimal type and
            ' format as the absolute discount.
            With _colonnaScPerc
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

            '****************************
            Dim _colonnaValNetto As New System.Windows.Forms.DataGridViewTextBoxColumn

            ' Net purchase price bound to prezzoAcqNetto. It is read-only, so the grid only
            ' displays whatever value the data source supplies.
            With _colonnaValNetto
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
            '****************************

            Dim _colonnaIsMultiForn As New DatagridViewColonnaWithImmagine(1)

            ' Second image column, built with argument 1 instead of 0 and bound to the Boolean
            ' IsMultiFornitore. It is 50 pixels wide, unlike the 20-pixel automatico column.
            With _colonnaIsMultiForn
                .Visible = True
                .HeaderText = "Prz Acq Multiplo"
                .DataPropertyName = "IsMultiFornitore"
                .Name = "IsMultiFornitore"
                .Width = 50
                .ReadOnly = True
                .ValueType = GetType(Boolean)
            End With
            '***************

            Dim _colonnaTotaleRigaVen As New System.Windows.Forms.DataGridViewTextBoxColumn

            ' Line sale total bound to rigoVendita. It is read-only and matches the purchase total
            ' column in width and format.
            With _colonnaTotaleRigaVen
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
            '****************************

            With _dgv_righe
                ' Add order sets the left-to-right display order, which differs from declaration
                ' order. Adding happens only after every column is built, so an exception during
                ' construction leaves the grid with no columns rather than a partial set.
                .Columns.Add(_colonnaId)
                .Columns.Add(_colonnaCodProdotto)
                ' automatico is placed third here. The first two columns are hidden, so it is the
                ' first visible column, before the product code.
                .Columns.Add(_colonnaAutomatico)
                .Columns.Add(_colonnaCodProdottoFornitore)
                .Columns.Add(_colonnadescrizione)
                .Columns.Add(_colonnaQta)
                .Columns.Add(_colonnaUDM)
                .Columns.Add(_colonnaPrezzoAcq)
                .Columns.Add(_colonnaTotaleRiga)
                .Columns.Add(_colonnaNote)
                .Columns.Add(_colonnaCliente)
                .Columns.Add(_colonnaPrezzoVen)
                .Columns.Add(_colonnaKg)
                .Columns.Add(_colonnaConf)
                .Columns.Add(_colonnaModificato)
                .Columns.Add(_colonnaEliminati)
                .Columns.Add(_colonnaVenAcq)
                .Columns.Add(_colonnaAnteprima)
                .Columns.Add(_colonnaSconto)
                .Columns.Add(_colonnaScPerc)
                .Columns.Add(_colonnaValNetto)
                .Columns.Add(_colonnaIsMultiForn)
                .Columns.Add(_colonnaTotaleRigaVen)

                ' Every column, including the button column, is made non-sortable. Clicking a
                ' header therefore never reorders the rows, and the rows keep the order of the
                ' bound data.
                For Each _colonna As DataGridViewColumn In .Columns
                    _colonna.SortMode = DataGridViewColumnSortMode.NotSortable
                Next
            End With

        Catch ex As Exception
            ' Any exception in the method is traced with the form-wide root and mode values
            ' _VG_errRoot and _VG_errMode and then shown through Msg.Err. The method does not
            ' rethrow, so callers continue even if the grid was left empty.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region
End Class
