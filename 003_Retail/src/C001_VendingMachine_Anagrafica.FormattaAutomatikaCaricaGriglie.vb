' Defines the column layout of the Automatika settings grid and loads the settings tables for five
' grids (LSRV, EVX, AM, TECNOD, Automatika) from stored procedures. Each Aggiorna method binds the
' table returned by its Riempi counterpart to its grid, then calls CambiaValoriCampiGriglie with
' the customer, operator and station grids, and for LSRV also the IdTouch grid, before redrawing.
' Each Riempi function opens its own connection from GestioneDB.CNS and fills a new DataTable
' through GestioneDB.FillDataTableBySPInTransazione, with no transaction and no parameters. It
' shows any error through Msg.Err and still returns the table. The Automatika grid shows bound
' fields only through the columns formattagrigliaAutomatika adds, because that method turns column
' auto-generation off.
Imports System.Data.SqlClient

Partial Public Class C001_VendingMachine_Anagrafica
    Inherits System.Windows.Forms.Form

#Region "grid autoMatika"

    ''' <summary>
    ''' Rebuilds the columns of _dgvAutoMatika: six visible data columns (station, customer,
    ''' operator, serial, gate, alert mail), a delete button column, then hidden columns bound to
    ''' further settings fields. An exception anywhere in the setup goes to Msg.Err and is not
    ''' rethrown. The grid then keeps only the columns added before the failure, which is none if
    ''' the failure comes before the final Add block.
    ''' </summary>
    Private Sub formattagrigliaAutomatika()
        'grigliavendting
        Try
            With _dgvAutoMatika
                ' Clearing first lets the method run more than once: a second call replaces the
                ' layout instead of appending a second copy of each column.
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                ' With row headers hidden, the first data column starts at the grid's left edge.
                .RowHeadersVisible = False
                ' With auto-generation off, only the columns added below appear. A field that the
                ' stored procedure returns but no column names through DataPropertyName stays in
                ' the bound table without being shown.
                .AutoGenerateColumns = False
            End With


            ' DataPropertyName must match a field name of the bound DataTable exactly. Name is set
            ' to the same string, so cells can also be read by that field name.
            Dim col0 As New DataGridViewTextBoxColumn()
            With col0
                .Visible = True
                .HeaderText = "Distributore"
                .DataPropertyName = "COD_POSTAZIONE"
                .Name = "COD_POSTAZIONE"
                .Width = 200
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                ' Station, customer and operator are read-only in the grid. Of the visible data
                ' columns, only serial, gate and alert mail accept edits.
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim col1 As New DataGridViewTextBoxColumn()
            With col1
                .Visible = True
                .HeaderText = "Cliente"
                .DataPropertyName = "COD_CLIENTE"
                .Name = "COD_CLIENTE"
                .Width = 150
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim col2 As New DataGridViewTextBoxColumn()
            With col2
                .Visible = True
                .HeaderText = "Operatore"
                .DataPropertyName = "COD_OPERATORE"
                .Name = "COD_OPERATORE"
                .Width = 130
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            ' Serial is editable (ReadOnly False). An edit here changes only the bound DataTable
            ' row, and nothing in this file writes it back to the database.
            Dim col3 As New DataGridViewTextBoxColumn()
            With col3
                .Visible = True
                .HeaderText = "Seriale"
                .DataPropertyName = "IDMACHINE"
                .Name = "IDMACHINE"
                .Width = 150
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = False
                .ValueType = GetType(System.String)
            End With

            Dim col4 As New DataGridViewTextBoxColumn()
            With col4
                .Visible = True
                .HeaderText = "Porta"
                .DataPropertyName = "GATE"
                .Name = "GATE"
                .Width = 40
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = False
                ' GATE is typed Int32, so edited text must convert to an integer. Text that does
                ' not convert fails the edit and raises the grid's DataError event instead of
                ' reaching the row.
                .ValueType = GetType(System.Int32)
            End With

            Dim col5 As New DataGridViewTextBoxColumn()
            With col5
                .Visible = True
                .HeaderText = "Mail per Avvisi"
                .DataPropertyName = "MDESTINATARIO"
                .Name = "MDESTINATARIO"
                .Width = 130
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = False
                .ValueType = GetType(System.String)
            End With


            ' UseColumnTextForButtonValue makes every row's button show the fixed caption "
            ' Elimina " regardless of any bound value. A click raises the grid's cell click
            ' events, and this method attaches no handler to them.
            Dim col6 As New DataGridViewButtonColumn()
            With col6
                .HeaderText = ""
                .Text = " Elimina "
                .DataPropertyName = "btnElimina"
                .Name = "btnElimina"
                .UseColumnTextForButtonValue = True
                ' DisplayedCells fits the button column to its caption in the rows on screen, so
                ' unlike the text columns it gets no fixed Width.
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .FlatStyle = FlatStyle.Standard
                .CellTemplate.Style.BackColor = Color.Honeydew
            End With

            ' This and each column after it are hidden. Each still binds its field, so the value
            ' sits in the row's cell and can be read by Name without taking screen space.
            Dim col7 As New DataGridViewTextBoxColumn()
            With col7
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "IDRIGA"
                .Name = "IDRIGA"
                ' Width is set to the column's MinimumWidth, which has no visual effect while
                ' Visible is False.
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(System.Int64)
            End With

            Dim col10 As New DataGridViewTextBoxColumn()
            With col10
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "LAST_CHECKPOINT"
                .Name = "LAST_CHECKPOINT"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(System.Int32)
            End With

            Dim col23 As New DataGridViewTextBoxColumn()
            With col23
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "TYPELOG"
                .Name = "TYPELOG"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim col24 As New DataGridViewTextBoxColumn()
            With col24
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "PATHLOG"
                .Name = "PATHLOG"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim col25 As New DataGridViewTextBoxColumn()
            With col25
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "NAMELOG"
                .Name = "NAMELOG"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim col26 As New DataGridViewTextBoxColumn()
            With col26
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "NUMEROMAXINVIIMAIL"
                .Name = "NUMEROMAXINVIIMAIL"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(System.Int32)
            End With

            Dim col27 As New DataGridViewTextBoxColumn()
            With col27
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "MSMTP"
                .Name = "MSMTP"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim col28 As New DataGridViewTextBoxColumn()
            With col28
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "MMITTENTE"
                .Name = "MMITTENTE"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim col29 As New DataGridViewTextBoxColumn()
            With col29
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "MBCC"
                .Name = "MBCC"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim col30 As New DataGridViewTextBoxColumn()
            With col30
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "MUSR"
                .Name = "MUSR"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim col31 As New DataGridViewTextBoxColumn()
            With col31
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "MPWD"
                .Name = "MPWD"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim col32 As New DataGridViewTextBoxColumn()
            With col32
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "MOGGETTO"
                .Name = "MOGGETTO"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim col33 As New DataGridViewTextBoxColumn()
            With col33
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "MBODY"
                .Name = "MBODY"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim col34 As New DataGridViewTextBoxColumn()
            With col34
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "MAILSCDSERVINVIATA"
                .Name = "MAILSCDSERVINVIATA"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim col8 As New DataGridViewTextBoxColumn()
            With col8
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "URIREG"
                .Name = "URIREG"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = False
                .ValueType = GetType(System.String)
            End With

            Dim col14 As New DataGridViewTextBoxColumn()
            With col14
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "TIMER"
                .Name = "TIMER"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(System.Int32)
            End With

            Dim col15 As New DataGridViewTextBoxColumn()
            With col15
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "STOPJOB"
                .Name = "STOPJOB"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(System.Boolean)
            End With

            ' Add order sets display order: the six visible data columns first, then the delete
            ' button, then the hidden ones.
            With _dgvAutoMatika
                .Columns.Add(col0)
                .Columns.Add(col1)
                .Columns.Add(col2)
                .Columns.Add(col3)
                .Columns.Add(col4)
                .Columns.Add(col5)
                .Columns.Add(col6)
                .Columns.Add(col7)
                .Columns.Add(col10)
                .Columns.Add(col23)
                .Columns.Add(col24)
                .Columns.Add(col26)
                .Columns.Add(col27)
                .Columns.Add(col28)
                .Columns.Add(col29)
                .Columns.Add(col30)
                .Columns.Add(col31)
                .Columns.Add(col32)
                .Columns.Add(col33)
                .Columns.Add(col34)
                .Columns.Add(col14)
                .Columns.Add(col15)
                ' The loop runs after every Add, so it covers all columns. With NotSortable,
                ' clicking a header does not reorder the rows.
                For Each col As DataGridViewColumn In _dgvAutoMatika.Columns
                    col.SortMode = DataGridViewColumnSortMode.NotSortable
                Next
            End With
        Catch ex As Exception
            ' The error is traced with the form's _VG_errRoot and _VG_errMode and then shown.
            ' Because nothing is rethrown, the caller continues with whatever layout was built.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
#End Region

#Region "carica griglia LSRV "
    ' -----------------------------------------------------------------------------------------------------------------
    Private Sub AggiornaGrigliaLSRV()
        ' Rebinds _dgvLSRV to a freshly loaded settings table, then makes four
        ' CambiaValoriCampiGriglie calls with the customer, operator, station and IdTouch grids.
        ' Each call passes "CODICE", a code column of _dgvLSRV and a description column name. Load
        ' errors are already shown inside RiempiGrigliaLSRV, so this Try mostly sees failures from
        ' binding or from the lookup calls.
        Try
            ' Binding comes first because the calls below receive _dgvLSRV and work on the rows
            ' this assignment has just loaded.
            _dgvLSRV.DataSource = RiempiGrigliaLSRV()
            CambiaValoriCampiGriglie(_dgv_clienti, _dgvLSRV, "CODICE", "COD_CLIENTE", "CLIENTE")
            CambiaValoriCampiGriglie(_dgv_operatori, _dgvLSRV, "CODICE", "COD_OPERATORE", "DENOMINAZIONE")
            CambiaValoriCampiGriglie(_dgv_postazioni, _dgvLSRV, "CODICE", "COD_POSTAZIONE", "DENOMINAZIONE")
            ' Only the LSRV refresh makes the IDTOUCH call. The EVX, AM, TECNOD and Automatika
            ' refreshes pass just the customer, operator and station grids.
            CambiaValoriCampiGriglie(_dgv_IdTouch, _dgvLSRV, "CODICE", "IDTOUCH", "DENOMINAZIONE")
            ' Refresh forces a redraw once binding and all lookup calls are done.
            _dgvLSRV.Refresh()
        Catch ex As Exception
            ' The exception goes back to the caller, so a failure here stops the calling routine
            ' unless that routine catches it.
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Returns a new DataTable named T, filled by SP_LSRV_SELECT_SETTINGS. On any failure,
    ''' including a failed Open, the error is shown and the table is returned as it stands. It is
    ''' empty if the fill never ran, so the caller binds an empty grid rather than receiving an
    ''' exception.
    ''' </summary>
    Private Function RiempiGrigliaLSRV() As DataTable


        ' The table is created before the Try, so it exists for the Return even when the
        ' connection cannot be opened.
        Dim Dtb As New DataTable("T")
        ' The connection object is also created outside the Try, so the Finally block can pass it
        ' to KillConn whether or not Open succeeded.
        Dim CN0 As New SqlClient.SqlConnection

        Try
            ' The connection string is read from GestioneDB.CNS on every call. Each loader in this
            ' file opens its own connection and releases it in its own Finally block.
            CN0.ConnectionString = GestioneDB.CNS
            CN0.Open()

            '--------------------------------------------------------------------------
            Dim sSQL As String
            ' TRN and PARS both stay Nothing, so the procedure runs without a transaction and with
            ' no parameters.
            Dim TRN As SqlTransaction = Nothing

            Dim PARS As SqlParameter()

            sSQL = "SP_LSRV_SELECT_SETTINGS"
            PARS = Nothing

            ' The field names of the filled table come from the procedure's result set. The lookup
            ' calls in AggiornaGrigliaLSRV pass names such as COD_CLIENTE and IDTOUCH that are
            ' expected among them.
            Call GestioneDB.FillDataTableBySPInTransazione(CN0, TRN, sSQL, PARS, Dtb)

            'non ho parametri!

            '-----------------------------------------------------------------------------------------------

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            ' KillConn in the Finally block runs after both the success path and the Catch, so the
            ' connection is handed back even when Open or the fill throws.
            GestioneDB.KillConn(CN0)
        End Try

        ' The Return sits after the Try, so the table comes back on both the success path and the
        ' error path.
        Return Dtb
    End Function
    ''' <summary>
    ''' Same sequence as the LSRV refresh, applied to _dgvEVX: bind the table from RiempiGrigliaEVX,
    ''' make the three lookup calls for customer, operator and station, then redraw. Exceptions are
    ''' passed to the caller.
    ''' </summary>
    Private Sub AggiornaGrigliaEVX()
        Try
            _dgvEVX.DataSource = RiempiGrigliaEVX()
            CambiaValoriCampiGriglie(_dgv_clienti, _dgvEVX, "CODICE", "COD_CLIENTE", "CLIENTE")
            CambiaValoriCampiGriglie(_dgv_operatori, _dgvEVX, "CODICE", "COD_OPERATORE", "DENOMINAZIONE")
            CambiaValoriCampiGriglie(_dgv_postazioni, _dgvEVX, "CODICE", "COD_POSTAZIONE", "DENOMINAZIONE")
            _dgvEVX.Refresh()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Loads SP_EVX_SELECT_SETTINGS the same way as the other loaders, then rewrites each row's
    ''' URIREG in the table before the table is returned for binding.
    ''' </summary>
    Private Function RiempiGrigliaEVX() As DataTable


        Dim Dtb As New DataTable("T")
        Dim CN0 As New SqlClient.SqlConnection

        Try
            CN0.ConnectionString = GestioneDB.CNS
            CN0.Open()
            '--------------------------------------------------------------------------
            Dim sSQL As String
            Dim TRN As SqlTransaction = Nothing

            Dim PARS As SqlParameter()
            Dim T As Integer

            sSQL = "SP_EVX_SELECT_SETTINGS"
            PARS = Nothing

            ' The URIREG loop below works on the filled table and runs only if this fill returned
            ' without throwing; a failed fill jumps straight to the Catch.
            Call GestioneDB.FillDataTableBySPInTransazione(CN0, TRN, sSQL, PARS, Dtb)
            ' With zero rows, Count - 1 is -1 and the loop body does not run. Each row is edited
            ' in place in Dtb, with no copy made.
            For T = 0 To Dtb.Rows.Count - 1
                ' Strips the registration page path so only the base address is left. For example,
                ' "<base>/gestionale_belneza/registrazione.php" becomes "<base>". Replace is
                ' case-sensitive and removes every occurrence. A value without the path is kept as
                ' is, and a DBNull becomes "" through ToString. The result must have a URIREG
                ' field; otherwise the first row throws into the Catch below and the table is
                ' returned untouched.
                Dtb.Rows(T).Item("URIREG") = Dtb.Rows(T).Item("URIREG").ToString.Replace("/gestionale_belneza/registrazione.php", "")

            Next


            'non ho parametri!

            '-----------------------------------------------------------------------------------------------


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.KillConn(CN0)
        End Try

        Return Dtb

    End Function
    ''' <summary>
    ''' Same refresh pattern for _dgvAM: bind the table from RiempiGrigliaAM, make the customer,
    ''' operator and station lookup calls, then redraw. Any exception goes back to the caller.
    ''' </summary>
    Private Sub AggiornaGrigliaAM()
        Try
            _dgvAM.DataSource = RiempiGrigliaAM()
            CambiaValoriCampiGriglie(_dgv_clienti, _dgvAM, "CODICE", "COD_CLIENTE", "CLIENTE")
            CambiaValoriCampiGriglie(_dgv_operatori, _dgvAM, "CODICE", "COD_OPERATORE", "DENOMINAZIONE")
            CambiaValoriCampiGriglie(_dgv_postazioni, _dgvAM, "CODICE", "COD_POSTAZIONE", "DENOMINAZIONE")
            _dgvAM.Refresh()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Fills a new table from SP_AM_SELECT_SETTINGS with no transaction and no parameters. Errors
    ''' are shown through Msg.Err, the connection is released in Finally, and the possibly empty
    ''' table is still returned.
    ''' </summary>
    Private Function RiempiGrigliaAM() As DataTable


        Dim Dtb As New DataTable("T")
        Dim CN0 As New SqlClient.SqlConnection

        Try
            CN0.ConnectionString = GestioneDB.CNS
            CN0.Open()
            '--------------------------------------------------------------------------
            Dim sSQL As String
            Dim TRN As SqlTransaction = Nothing

            Dim PARS As SqlParameter()

            sSQL = "SP_AM_SELECT_SETTINGS"
            PARS = Nothing

            Call GestioneDB.FillDataTableBySPInTransazione(CN0, TRN, sSQL, PARS, Dtb)
            'non ho parametri!

            '-----------------------------------------------------------------------------------------------

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.KillConn(CN0)
        End Try

        Return Dtb
    End Function

    ''' <summary>
    ''' Same refresh pattern for _dgvTecnoD: bind the table from RiempiGrigliaTECNOD, then make the
    ''' three lookup calls for customer, operator and station before redrawing.
    ''' </summary>
    Private Sub AggiornaGrigliaTECNOD()
        Try
            _dgvTecnoD.DataSource = RiempiGrigliaTECNOD()
            CambiaValoriCampiGriglie(_dgv_clienti, _dgvTecnoD, "CODICE", "COD_CLIENTE", "CLIENTE")
            CambiaValoriCampiGriglie(_dgv_operatori, _dgvTecnoD, "CODICE", "COD_OPERATORE", "DENOMINAZIONE")
            CambiaValoriCampiGriglie(_dgv_postazioni, _dgvTecnoD, "CODICE", "COD_POSTAZIONE", "DENOMINAZIONE")

            _dgvTecnoD.Refresh()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Loads SP_TECNOD_SELECT_SETTINGS into a new table named T, following the same connection,
    ''' error and release steps as the other loaders in this file.
    ''' </summary>
    Private Function RiempiGrigliaTECNOD() As DataTable


        Dim Dtb As New DataTable("T")
        Dim CN0 As New SqlClient.SqlConnection

        Try
            CN0.ConnectionString = GestioneDB.CNS
            CN0.Open()
            '--------------------------------------------------------------------------
            Dim sSQL As String
            Dim TRN As SqlTransaction = Nothing

            Dim PARS As SqlParameter()

            sSQL = "SP_TECNOD_SELECT_SETTINGS"
            PARS = Nothing

            Call GestioneDB.FillDataTableBySPInTransazione(CN0, TRN, sSQL, PARS, Dtb)
            'non ho parametri!

            '-----------------------------------------------------------------------------------------------

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.KillConn(CN0)
        End Try

        Return Dtb
    End Function


    ''' <summary>
    ''' Refreshes _dgvAutoMatika, whose columns come from formattagrigliaAutomatika. Those columns
    ''' bind by DataPropertyName, so a column whose field is absent from the loaded table shows no
    ''' data.
    ''' </summary>
    Private Sub AggiornaGrigliaAutomatika()
        Try
            ' The assignment replaces the previous table. Edits made in the editable columns but
            ' not saved elsewhere are lost with the old rows.
            _dgvAutoMatika.DataSource = RiempiGrigliaAutomatika()
            CambiaValoriCampiGriglie(_dgv_clienti, _dgvAutoMatika, "CODICE", "COD_CLIENTE", "CLIENTE")
            CambiaValoriCampiGriglie(_dgv_operatori, _dgvAutoMatika, "CODICE", "COD_OPERATORE", "DENOMINAZIONE")
            CambiaValoriCampiGriglie(_dgv_postazioni, _dgvAutoMatika, "CODICE", "COD_POSTAZIONE", "DENOMINAZIONE")
            _dgvAutoMatika.Refresh()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Loads SP_AUTOMATIKA_SELECT_SETTINGS into a new table named T. An error is shown rather than
    ''' thrown, and the table is returned, empty if the fill never ran.
    ''' </summary>
    Private Function RiempiGrigliaAutomatika() As DataTable


        Dim Dtb As New DataTable("T")
        Dim CN0 As New SqlClient.SqlConnection

        Try
            CN0.ConnectionString = GestioneDB.CNS
            CN0.Open()

            '--------------------------------------------------------------------------
            Dim sSQL As String
            Dim TRN As SqlTransaction = Nothing

            Dim PARS As SqlParameter()

            ' The procedure's field names must include those named by the grid's columns, such as
            ' COD_POSTAZIONE, IDMACHINE, GATE and MDESTINATARIO, for the visible cells to show
            ' values.
            sSQL = "SP_AUTOMATIKA_SELECT_SETTINGS"
            PARS = Nothing

            Call GestioneDB.FillDataTableBySPInTransazione(CN0, TRN, sSQL, PARS, Dtb)
            'non ho parametri!

            '-----------------------------------------------------------------------------------------------

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.KillConn(CN0)
        End Try

        Return Dtb
    End Function
#End Region

#Region "carica griglia "

#End Region
End Class
