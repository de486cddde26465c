' Builds the column layouts of four DataGridViews on the goods-movement form: the movement rows
' grid, the unit list, the departure/destination list and the supplier-code search list. Each
' routine first clears the grid's columns and sets white-on-black cells with no row headers. It
' then creates typed columns whose DataPropertyName ties them to fields of the data the form binds
' later, adds them in a fixed order and turns off sorting on every column. Because Columns.Clear
' runs first, calling a routine again rebuilds the layout instead of stacking duplicate columns.
' Any exception is caught and reported through Msg.Err with TraceErr, so none of these routines
' throws to its caller.
Imports System.Data.SqlClient
Imports System.Drawing.Color
Imports System.Drawing.Printing
Imports System.Data.DataSet

Partial Public Class A206_SpostamentiMerci
    Inherits System.Windows.Forms.Form

#Region "Formattazione griglia"
    ''' <summary>
    ''' Builds the movement rows grid: twelve visible read-only text columns except QTA, a delete
    ''' button column, and five hidden columns. The hidden columns carry keys and codes with each
    ''' row. The order in which the columns are declared and configured is not the display order;
    ''' only the Columns.Add sequence further down decides where each column appears.
    ''' </summary>
    Private Sub formattagrigliaRighe()

        Dim colDestinazione As New DataGridViewTextBoxColumn
        Dim colDescrizioneDestinazione As New DataGridViewTextBoxColumn
        Dim colNumeroFattDDT As New DataGridViewTextBoxColumn

        Dim colSegno As New DataGridViewTextBoxColumn
        Dim colQuantita As New DataGridViewTextBoxColumn
        Dim colPrezzo As New DataGridViewTextBoxColumn

        Dim colImponibile As New DataGridViewTextBoxColumn
        Dim colUnitaMisura As New DataGridViewTextBoxColumn
        Dim colPrezzoUMAcq As New DataGridViewTextBoxColumn
        Dim colTotRigoAcq As New DataGridViewTextBoxColumn
        Dim colPartenza As New DataGridViewTextBoxColumn

        Dim colDataRiga As New DataGridViewTextBoxColumn
        Dim colEliminaRiga As New DataGridViewButtonColumn
        Dim colCODICETGS As New DataGridViewTextBoxColumn
        Dim Col7 As New DataGridViewTextBoxColumn
        Dim Col8 As New DataGridViewTextBoxColumn

        Dim col_EUM_Articolo As New DataGridViewTextBoxColumn
        Dim colIDRiga As New DataGridViewTextBoxColumn

        Try
            ' Clearing comes before anything else so that a repeated call starts from an empty
            ' grid. With AutoGenerateColumns off, a later DataSource only fills these hand-made
            ' columns, matched by DataPropertyName, and any extra fields in the source are not
            ' shown.
            With _dgv_righe
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .RowHeadersVisible = False
                .AutoGenerateColumns = False
            End With

            ' Each column's Name is set equal to its DataPropertyName, so other code can read a
            ' cell by field name, e.g. row.Cells("DESTINAZIONE"), whatever position the column
            ' ends up in.
            With colDestinazione
                .Visible = True
                .HeaderText = "Destinazione"
                .DataPropertyName = "DESTINAZIONE"
                .Name = "DESTINAZIONE"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            ' This column shows the CODFORNITORE field under the header "Codice"; code that looks
            ' it up by name must use "CODFORNITORE", not the header text.
            With colNumeroFattDDT
                .Visible = True
                .HeaderText = "Codice"
                .DataPropertyName = "CODFORNITORE"
                .Name = "CODFORNITORE"
                .Width = 80
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            With colDescrizioneDestinazione
                .Visible = True
                .HeaderText = "Denominazione"
                .DataPropertyName = "DESCRIZIONE"
                .Name = "DESCRIZIONE"
                .Width = 250
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            With colSegno
                .Visible = True
                .HeaderText = "Segno"
                .DataPropertyName = "SEGNO"
                .Name = "SEGNO"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            ' QTA is the only text column in this grid left editable; every other text column is
            ' ReadOnly, so quantity is the one value the user can type into a row. Its value type
            ' is Decimal, so typed input is parsed as a number.
            With colQuantita
                .Visible = True
                .HeaderText = "Qta"
                .DataPropertyName = "QTA"
                .Name = "QTA"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .ValueType = GetType(System.Decimal)
                ' The format "0.#########" always shows the integer part and up to nine decimals,
                ' dropping trailing zeros: a stored 2.500 displays as 2.5 and 3 displays as 3. A
                ' value with more than nine decimals is rounded for display only; the stored value
                ' is unchanged.
                .DefaultCellStyle.Format = "0.#########"
            End With

            ' The price and row-total columns use Decimal with the same nine-decimal format as
            ' QTA. This keeps display and stored precision aligned for amounts that can carry many
            ' decimals.
            With colPrezzo
                .Visible = True
                .HeaderText = "PrZ. Ven."
                .DataPropertyName = "PRZ_VEN"
                .Name = "PRZ_VEN"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(System.Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With

            With colImponibile
                .Visible = True
                .HeaderText = "Tot. Riga"
                .DataPropertyName = "RIGOVENDITA"
                .Name = "RIGOVENDITA"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(System.Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With

            With colUnitaMisura
                .Visible = True
                .HeaderText = "U.M."
                .DataPropertyName = "UM"
                .Name = "UM"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            ' Purchase-side price and total sit next to the selling-side ones (PRZ_VEN,
            ' RIGOVENDITA) with identical width, alignment and format. The two sides differ only
            ' in the field they bind to.
            With colPrezzoUMAcq
                .Visible = True
                .HeaderText = "PrZ. UmAcq"
                .DataPropertyName = "PRZ_ACQ"
                .Name = "PRZ_ACQ"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(System.Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With

            With colTotRigoAcq
                .Visible = True
                .HeaderText = "Tot. Riga Acq"
                .DataPropertyName = "RIGO"
                .Name = "RIGO"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(System.Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With

            With colPartenza
                .Visible = True
                .HeaderText = "Partenza"
                .DataPropertyName = "PARTENZA"
                .Name = "PARTENZA"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            ' DATARIGA is typed as String, not DateTime, so the cell shows whatever text the
            ' source provides. No date format string applies here.
            With colDataRiga
                .Visible = True
                .HeaderText = "Data Riga"
                .DataPropertyName = "DATARIGA"
                .Name = "DATARIGA"
                .Width = 130
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            ' UseColumnTextForButtonValue makes every cell in this column display the column's
            ' Text " Elimina riga ", whatever value the bound btnElimina field holds.
            ' DisplayedCells auto-sizing fits the width to that caption, so no fixed Width is set.
            With colEliminaRiga
                .HeaderText = ""
                .Text = " Elimina riga "
                .DataPropertyName = "btnElimina"
                .Name = "btnElimina"
                .UseColumnTextForButtonValue = True
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .FlatStyle = FlatStyle.Standard
                .CellTemplate.Style.BackColor = Color.Honeydew

            End With

            ' Hidden columns still hold their bound values, so code can read CODICETGS from a
            ' row's cells even though the user never sees it. MinimumWidth keeps the column as
            ' narrow as possible in case it is ever made visible.
            With colCODICETGS
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODICETGS"
                .Name = "CODICETGS"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            ' Col7 and Col8 carry the departure and destination codes bound from COD_PARTENZA and
            ' COD_DESTINAZIONE. They sit alongside the visible PARTENZA and DESTINAZIONE text
            ' columns.
            With Col7
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "COD_PARTENZA"
                .Name = "COD_PARTENZA"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            With Col8
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "COD_DESTINAZIONE"
                .Name = "COD_DESTINAZIONE"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            ' CODEUM is typed Int16, so it expects a small integer from the source rather than the
            ' text shown in the visible UM column.
            With col_EUM_Articolo
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODEUM"
                .Name = "CODEUM"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.Int16)
            End With

            ' IDRIGA is typed Int64 and hidden; it is the row key carried alongside each displayed
            ' line.
            With colIDRiga
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "IDRIGA"
                .Name = "IDRIGA"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(System.Int64)
            End With

            ' This sequence fixes the on-screen order: Destinazione, Segno, Qta, PrZ. Ven., Tot.
            ' Riga, U.M., Denominazione, Codice, PrZ. UmAcq, Tot. Riga Acq, Partenza, Data Riga,
            ' the delete button, then the hidden columns. Reordering these Add calls changes the
            ' layout and column indexes, but it does not change lookups by Name.
            _dgv_righe.Columns.Add(colDestinazione)
            _dgv_righe.Columns.Add(colSegno)
            _dgv_righe.Columns.Add(colQuantita)
            _dgv_righe.Columns.Add(colPrezzo)
            _dgv_righe.Columns.Add(colImponibile)
            _dgv_righe.Columns.Add(colUnitaMisura)
            _dgv_righe.Columns.Add(colDescrizioneDestinazione)
            _dgv_righe.Columns.Add(colNumeroFattDDT)
            _dgv_righe.Columns.Add(colPrezzoUMAcq)
            _dgv_righe.Columns.Add(colTotRigoAcq)
            _dgv_righe.Columns.Add(colPartenza)
            _dgv_righe.Columns.Add(colDataRiga)
            _dgv_righe.Columns.Add(colEliminaRiga)
            _dgv_righe.Columns.Add(colCODICETGS)
            _dgv_righe.Columns.Add(col_EUM_Articolo)
            _dgv_righe.Columns.Add(Col7)
            _dgv_righe.Columns.Add(Col8)
            _dgv_righe.Columns.Add(colIDRiga)

            ' SortMode is an enum and False converts to 0, which is
            ' DataGridViewColumnSortMode.NotSortable. Clicking a header therefore never reorders
            ' rows, so row positions keep matching the order of the bound data.
            For Each column As DataGridViewColumn In _dgv_righe.Columns
                column.SortMode = False
            Next
        Catch ex As Exception
            ' Columns are added only after every column is configured. If an exception occurs
            ' before that point, the grid is left cleared and empty, and the error is shown
            ' through Msg.Err.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Lays out the unit list as a single-choice picker. A hidden Int16 ID travels with each row
    ''' next to the visible VALORE text, so a selected row yields both the displayed value and its
    ''' ID.
    ''' </summary>
    Private Sub formattagrigliaUnita()

        Dim ColIDunita As New DataGridViewTextBoxColumn
        Dim colDes As New DataGridViewTextBoxColumn

        Try
            With _dgv_unita
                .RowHeadersVisible = False
                ' Column headers are hidden because this grid is a bare list of values; the header
                ' texts set below are kept only as column metadata.
                .ColumnHeadersVisible = False
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                ' MultiSelect off with FullRowSelect means at most one whole row is selected at a
                ' time. Code reading the current row therefore gets a single unit.
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With

            ' ID is added first, so it sits at index 0 while hidden and VALORE is at index 1. Code
            ' reading cells by index depends on this order.
            With ColIDunita
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "ID"
                .Name = "ID"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(System.Int16)
            End With


            With colDes
                .Visible = True
                .HeaderText = "VALORE"
                .DataPropertyName = "VALORE"
                .Name = "VALORE"
                .Width = 70
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            _dgv_unita.Columns.Add(ColIDunita)
            _dgv_unita.Columns.Add(colDes)

            For Each column As DataGridViewColumn In _dgv_unita.Columns
                column.SortMode = False
            Next
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    'formattazione griglia  dell'elenco solo P o T o D
    Private Sub formattagrigliaPartenza_destinazione()

        ' Lays out the departure/destination list with the same picker setup as the unit list: no
        ' headers, single full-row selection. It shows the visible VALORE text and hides a CODE
        ' string for the selected entry.
        Dim colDes As New DataGridViewTextBoxColumn
        Dim colCODE As New DataGridViewTextBoxColumn
        Try
            With _dgv_PartDest
                .RowHeadersVisible = False
                .ColumnHeadersVisible = False
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With

            ' VALORE is 150 wide here, against 70 in the unit list, because the names shown are
            ' longer.
            With colDes
                .Visible = True
                .HeaderText = "VALORE"
                .DataPropertyName = "VALORE"
                .Name = "VALORE"
                .Width = 150
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            ' CODE stays hidden but bound, so the code of the chosen entry can be read from the
            ' selected row's cells by the name "CODE".
            With colCODE
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODE"
                .Name = "CODE"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            ' Unlike the unit list, the visible column is added first here. VALORE is index 0 and
            ' CODE is index 1, the opposite of the unit grid's order.
            _dgv_PartDest.Columns.Add(colDes)
            _dgv_PartDest.Columns.Add(colCODE)
            For Each column As DataGridViewColumn In _dgv_PartDest.Columns
                column.SortMode = False
            Next
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    'formattazione griglia ricerca in base al codice fornitore nelle fatture
    Private Sub formattagrigliaRicercaXCodiceFornitore()
        ' Lays out the supplier-code search results. Its column headers stay visible, unlike the
        ' two picker grids. It shows code, supplier, price, description and stock, and hides
        ' ORDGENERALE, VANTAGGIOSO and CODICE, all with single full-row selection.
        Dim ColFornitore As New DataGridViewTextBoxColumn
        Dim ColCodiceFornitore As New DataGridViewTextBoxColumn
        Dim ColDescrizione As New DataGridViewTextBoxColumn
        Dim ColGiacenza As New DataGridViewTextBoxColumn
        Dim ColPrezzo As New DataGridViewTextBoxColumn
        Dim colOrdGenerale As New DataGridViewTextBoxColumn
        Dim ColVantaggioso As New DataGridViewTextBoxColumn
        Dim ColCODE As New DataGridViewTextBoxColumn

        Try
            With _dgv_ListaXCodiceFornitore
                .RowHeadersVisible = False
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With

            With ColCodiceFornitore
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

            With ColFornitore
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

            ' PREZZO is typed Double and, unlike the Decimal amounts in the rows grid, has no
            ' Format set. It therefore shows with the default numeric formatting of the current
            ' culture, e.g. 12.5 as 12.5 or 12,5.
            With ColPrezzo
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

            With ColDescrizione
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

            ' GIACENZA is also a Double with no format, so fractional stock values display with
            ' all their significant decimals.
            With ColGiacenza
                .Visible = True
                .HeaderText = "Giacenza (in Pezzi)"
                .DataPropertyName = "GIACENZA"
                .Name = "GIACENZA"
                .Width = 80
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(System.Double)
            End With

            ' ORDGENERALE and VANTAGGIOSO are hidden Int64 columns. Their values remain available
            ' in each row's cells by name even though they are not displayed.
            With colOrdGenerale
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

            With ColVantaggioso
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

            ' CODICE is a separate hidden column from the visible CODICEFORNITORE. The two bind to
            ' different fields, so code must pick the right name when reading the selected row.
            With ColCODE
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

            ' The Add order sets the display order: Codice, Fornitore, Prezzo, Descrizione,
            ' Giacenza (in Pezzi), followed by the three hidden columns at indexes 5 to 7.
            _dgv_ListaXCodiceFornitore.Columns.Add(ColCodiceFornitore)
            _dgv_ListaXCodiceFornitore.Columns.Add(ColFornitore)
            _dgv_ListaXCodiceFornitore.Columns.Add(ColPrezzo)
            _dgv_ListaXCodiceFornitore.Columns.Add(ColDescrizione)
            _dgv_ListaXCodiceFornitore.Columns.Add(ColGiacenza)
            _dgv_ListaXCodiceFornitore.Columns.Add(colOrdGenerale)
            _dgv_ListaXCodiceFornitore.Columns.Add(ColVantaggioso)
            _dgv_ListaXCodiceFornitore.Columns.Add(ColCODE)

            ' Sorting is disabled here too (False becomes NotSortable). The result list therefore
            ' keeps the order in which its data source delivers the rows.
            For Each column As DataGridViewColumn In _dgv_ListaXCodiceFornitore.Columns
                column.SortMode = False
            Next
        Catch ex As Exception
            ' As in the other routines, a failure before the Add calls leaves this grid cleared
            ' with no columns, and the error goes to Msg.Err instead of reaching the caller.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub
#End Region

End Class
