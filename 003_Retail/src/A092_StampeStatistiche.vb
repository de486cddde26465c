''' <summary>
''' A Windows Forms window where the operator picks a time period and one statistic: sales, stock,
''' or movements for one product, one reason or all reasons. The result is shown in a modal report
''' viewer. The constructor lays out three grids and binds the two product-search tables, Load fills
''' the company list, and each company checkbox click is written to the database at once for the
''' current workstation. The Esegui click handler builds the period into `_dataInizio`/`_dataFine`
''' and dispatches. Sales and stock drop a named buffer table, run a preparation procedure, read
''' rows into a report, then drop the table again. Movements read their rows directly and get totals
''' back through output parameters. Product and reason choices are stored in `_codProdotto` and
''' `_codCausale`, and the movement paths refuse to run while the relevant one is still empty.
''' </summary>
Public Class A092_StampeStatistiche

    ''' <summary>
    ''' Created in the constructor from this form and the library scaling settings, then disposed
    ''' and set to Nothing in FormClosed, so it lives exactly as long as the window.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    ''' <summary>
    ''' When a container is given it becomes the MdiParent. When it is Nothing the two offsets below
    ''' are forced to zero before they reach the rescaler.
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    ''' <summary>
    ''' Decimal fields initialised with Nothing start at 0. The constructor overwrites them, and
    ''' they are added only to the title height and border width passed to the rescaler.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing

    Private Const NOMEFORM As String = "A092_StampeStatistiche"
    Private Const MSGPREFX As String = "XXXX"

    ''' <summary>
    ''' Built by the Esegui handler from the date picker plus the hour and minute boxes, with
    ''' seconds fixed at 0. Every procedure call and every report header reads these two fields, so
    ''' no statistic method may run before the handler has set them.
    ''' </summary>
    Private _dataInizio As Date
    Private _dataFine As Date

    ''' <summary>
    ''' Filled in Load and used as the company grid's data source. The handlers read its SELEZIONATO
    ''' and CODAZIENDA columns back through the grid by column name.
    ''' </summary>
    Private TABELLARIGHEAZIENDE As New DataTable("TABELLARIGHEAZIENDE")
    ''' <summary>
    ''' Parallel to the reason combo's items: index i here holds the code for the item at index i in
    ''' the combo. Both start with an empty placeholder at index 0, so SelectedIndex can be used
    ''' directly as an index into this array.
    ''' </summary>
    Private _listaCausali() As String = Nothing
    ''' <summary>
    ''' Empty means no reason is chosen. It is set only by the combo selection handler and is
    ''' cleared whenever a different statistic option is checked.
    ''' </summary>
    Private _codCausale As String = String.Empty

    ''' <summary>
    ''' Internal product code taken from the hidden CODICE column of the chosen search row. It is
    ''' not the supplier code shown in `_txt_codice`. Empty means no product is chosen, and
    ''' Movimenti then does nothing for the single-product option.
    ''' </summary>
    Private _codProdotto As String = String.Empty
    ''' <summary>
    ''' This and the next flag keep their initial values everywhere in this class and are passed
    ''' unchanged as parameters to every product search.
    ''' </summary>
    Private _codFornitore As String = String.Empty
    Private _abilitaMultiFornitori As Boolean = False

    Private _lastNameControlFocus As TextBox = Nothing
    Private _buttonPressedOnCellGridForFocus As Integer = 13

    ''' <summary>
    ''' Each table is bound once in the constructor as the DataSource of its search grid, then
    ''' cleared and refilled in place by the search methods, so the binding never has to be redone.
    ''' </summary>
    Private TABELLARICERCADESC As New DataTable("TABELLARICDESC")
    Private TABELLARICERCACOD As New DataTable("TABELLARICCOD")

#Region " Dich. new "


    ''' <summary>
    ''' Order matters: `InitializeComponent` must create the grid controls before they are
    ''' formatted. Formatting happens before any data is bound, so rows later map onto the prepared
    ''' columns by DataPropertyName.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        Dim newFont As Decimal

        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            ' Each formatting method clears the grid's columns first, so the designer's columns
            ' are replaced, not added to.
            formattagrigliaAziende()
            formattagrigliaRicercaXCodiceFornitore()
            formattagrigliaRicercaXDescrizione()

            _chiamante = chiamante

            ' Setting dinamici dell'ambiente gestionale.
            _contenitoreMDI = contenitoreMDI


            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY


            With Me
                ' 691x404 is also passed as the last two arguments of the rescaler, so the design
                ' size and the starting size match.
                .Width = 691
                .Height = 404

                newFont = 8.25D

                .Font = New Font(.Font.FontFamily, CType(newFont, Single), .Font.Style)
                .Location = New Point(0, 0)

                ' Without an MDI container the window is a normal top-level form, and the offsets
                ' are zeroed so the rescaler gets only the library title and border values.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' The rescaler receives a 1024x768 reference size and the title height and border
            ' width with the MDI offsets added. Example: a title height of 20 with an offsetMDIY
            ' of 30 gives 50. It also gets the border height, font offset and overflow setting
            ' unchanged, plus the 691x404 design size.
            _CLSrescaleForm = New RidimensionamentoForm(Me, New Decimal(1024), New Decimal(768), (Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY), (Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX), Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, Libreria_Impostazioni._VG_SCALING_offsetFonts, Libreria_Impostazioni._VG_SCALING_antisbordo, New Decimal(691), New Decimal(404))

            ' Caricamento in-mem delle immagini
            CaricaImmagini()

            ' Carica delle scritte sulla form.
            CaricaTesti()

            ' Bound once here. `LoadGridRicercaForCode` and `LoadGridRicercaForDesc` refill these
            ' same tables and, after a result, set the same source again.
            _dgv_ListaXDescrizione.DataSource = TABELLARICERCADESC
            _dgv_ListaXCodiceFornitore.DataSource = TABELLARICERCACOD

        Catch ex As Exception
            ' A failure in any setup step is reported, and construction still completes, so the
            ' window can open partly initialised.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

        ' Placed outside the Try so the Esegui button is wired even when a setup step above has
        ' thrown.
        AddHandler _bnEsegui.Click, AddressOf _bnEsegui_Click

    End Sub

#Region " Immagini e testi "

    Private Sub CaricaImmagini()

        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub CaricaTesti()

        Try


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

#End Region

#Region " rescale Form "

#End Region

#Region " Windows Form control "

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

    End Sub

    ''' <summary>
    ''' Releases the rescaler and forces a garbage collection. Any error, including a failed
    ''' collection, is reported, not propagated, so closing always completes.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try

            '   Chiusura e Rilascio delle risorse dinamiche.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            '   Force CleanGC()
            If Not F_Application.Clean_GC() Then

                Throw New Exception("Error on cleaning GC.")

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

#End Region

#End Region

#Region " Windows Form Event "

    Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click

        Try
            ' Closing raises FormClosed, where the rescaler is disposed.
            Me.Close()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub A092_StampeStatistiche_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Try

            ' Refills `TABELLARIGHEAZIENDE` from the database, then binds it. If the fill fails,
            ' the error is already reported inside `riempiGrigliaAziende`, and the grid is bound
            ' to whatever rows the table holds.
            riempiGrigliaAziende()
            _dgvListaAziende.DataSource = TABELLARIGHEAZIENDE

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Defines four columns in a fixed order: checkbox, company name, and two hidden codes. Only
    ''' the checkbox is editable. The hidden CODAZIENDA column must stay, because `selezioneAzienda`
    ''' reads it by name to know which company to update.
    ''' </summary>
    Private Sub formattagrigliaAziende()

        Dim colCODAZIENDA As DataGridViewTextBoxColumn
        Dim colCODPOSTAZIONE As DataGridViewTextBoxColumn
        Dim colDENOMINAZIONE As DataGridViewTextBoxColumn
        Dim colSELEZIONATO As DataGridViewCheckBoxColumn

        Try
            With _dgvListaAziende
                ' Clearing first makes the method repeatable without duplicating columns.
                .Columns.Clear()

                .DefaultCellStyle.BackColor = Color.DarkGray
                .DefaultCellStyle.ForeColor = Color.Black
            End With

            ' SELEZIONATO is the only column with ReadOnly False. Its clicks are caught in
            ' CellContentClick and written to the database immediately.
            colSELEZIONATO = New DataGridViewCheckBoxColumn
            With colSELEZIONATO
                .Visible = True
                .HeaderText = ""
                .DataPropertyName = "SELEZIONATO"
                .Name = "SELEZIONATO"
                .Width = 20
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .ValueType = GetType(Boolean)
            End With

            colDENOMINAZIONE = New DataGridViewTextBoxColumn
            With colDENOMINAZIONE
                .Visible = True
                .HeaderText = "Denominazione"
                .DataPropertyName = "DENOMINAZIONE"
                .Name = "DENOMINAZIONE"
                .Width = 200
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            ' Hidden, but it supplies the three-character company code sent as @CODAZIENDA.
            colCODAZIENDA = New DataGridViewTextBoxColumn
            With colCODAZIENDA
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODAZIENDA"
                .Name = "CODAZIENDA"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            colCODPOSTAZIONE = New DataGridViewTextBoxColumn
            With colCODPOSTAZIONE
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODPOSTAZIONE"
                .Name = "CODPOSTAZIONE"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Me._dgvListaAziende.Columns.Add(colSELEZIONATO)
            Me._dgvListaAziende.Columns.Add(colDENOMINAZIONE)
            Me._dgvListaAziende.Columns.Add(colCODAZIENDA)
            Me._dgvListaAziende.Columns.Add(colCODPOSTAZIONE)

            ' Sorting is turned off on every column so row order stays as the procedure returned
            ' it.
            For Each coldgv As DataGridViewColumn In Me._dgvListaAziende.Columns
                coldgv.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub


    ''' <summary>
    ''' Loads the companies visible to the current workstation, with their saved selection state,
    ''' into `TABELLARIGHEAZIENDE`. The connection is closed in Finally whether or not the fill
    ''' succeeds.
    ''' </summary>
    Private Sub riempiGrigliaAziende()
        Dim cnAziende As New SqlClient.SqlConnection
        Dim param() As SqlClient.SqlParameter
        Try
            ' Rows are cleared first so a second load replaces the list instead of appending to
            ' it.
            TABELLARIGHEAZIENDE.Rows.Clear()
            cnAziende.ConnectionString = GestioneDB.CNS(0)
            cnAziende.Open()

            ReDim param(0)
            ' The workstation code is the only filter, so each station sees and saves its own
            ' selection list.
            param(0) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)

            GestioneDB.FillDataTableBySPInTransazione(cnAziende, Nothing, "SP_REPORT_AZIENDE_SELECT", param, TABELLARIGHEAZIENDE)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Exit Sub
        Finally
            GestioneDB.KillConn(cnAziende)
        End Try
    End Sub

    Private Sub selezioneAzienda(ALL As Boolean, STATOSELEZIONE As Boolean)
        Dim cnAziende As New SqlClient.SqlConnection
        Dim param() As SqlClient.SqlParameter
        Try
            cnAziende.ConnectionString = GestioneDB.CNS(0)
            cnAziende.Open()

            ReDim param(3)
            param(0) = GestioneDB.GetPar__IN("@SELEZIONATO", STATOSELEZIONE, SqlDbType.Bit, 0)
            param(1) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", AppParameters.Postazione, SqlDbType.NChar, 10)
            ' Reads CODAZIENDA from the current row, so a current cell is required. Without one,
            ' the access throws and the error is reported below without any update.
            param(2) = GestioneDB.GetPar__IN("@CODAZIENDA", CStr(_dgvListaAziende.Item("CODAZIENDA", _dgvListaAziende.CurrentCell.RowIndex).Value), SqlDbType.NChar, 3)
            param(3) = GestioneDB.GetPar__IN("@ALL", ALL, SqlDbType.Bit, 0)

            GestioneDB.EseguiSPInTransazione(cnAziende, Nothing, "SP_REPORT_AZIENDE_UPDATE", param, 0)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Exit Sub
        Finally
            GestioneDB.KillConn(cnAziende)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the current cell's column instead of the event arguments to decide whether the checkbox
    ''' was hit.
    ''' </summary>
    Private Sub _dgvListaAziende_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles _dgvListaAziende.CellContentClick

        Dim colObjName As String

        Try
            colObjName = _dgvListaAziende.Columns(_dgvListaAziende.CurrentCell.ColumnIndex).DataPropertyName
            If colObjName = "SELEZIONATO" Then
                ' `EndEdit` commits the pending checkbox edit. Without it, the cell's Value would
                ' still hold the state from before the click, and the opposite value would be
                ' saved.
                Me._dgvListaAziende.EndEdit()
                selezioneAzienda(False, CBool(_dgvListaAziende.Item("SELEZIONATO", _dgvListaAziende.CurrentCell.RowIndex).Value))
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub _chkSelezionaTutte_CheckedChanged(sender As Object, e As System.EventArgs) Handles _chkSelezionaTutte.CheckedChanged
        Dim dgv As DataGridViewRow
        Try
            For Each dgv In _dgvListaAziende.Rows
                _dgvListaAziende.Item("SELEZIONATO", dgv.Index).Value = _chkSelezionaTutte.Checked
                selezioneAzienda(True, _chkSelezionaTutte.Checked)
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Shared by all five statistic options. A RadioButton raises CheckedChanged both when it loses
    ''' and when it gains the check, so one click runs this twice.
    ''' </summary>
    Private Sub _rbS_CheckedChanged(sender As Object, e As System.EventArgs) Handles _rbGiacenze.CheckedChanged, _rbVendite.CheckedChanged, _rbMovimenti.CheckedChanged, _rbCausale.CheckedChanged, _rbCausali.CheckedChanged
        Try
            ' Only the newly checked button continues, so the reset below runs once per change of
            ' option.
            If Not (CType(sender, RadioButton).Checked) Then
                Exit Sub
            End If

            ' Changing statistic clears any chosen product and its two text boxes. A stale product
            ' code therefore cannot carry over into another movement run.
            _codProdotto = String.Empty
            _txt_descrizione.Text = _codProdotto
            _txt_codice.Text = _codProdotto
            ' The product search fields appear only for the single-product movements option.
            _gbprodotti.Visible = _rbMovimenti.Checked
            _txt_codice.Visible = _rbMovimenti.Checked
            _txt_descrizione.Visible = _rbMovimenti.Checked
            _lbl_codfornitore.Visible = _rbMovimenti.Checked
            _lbl_descrizione.Visible = _rbMovimenti.Checked

            ' The chosen reason is cleared the same way, and its combo appears only for the
            ' single-reason option.
            _codCausale = String.Empty
            _cmbCausali.Text = _codCausale
            _gb_Causali.Visible = _rbCausale.Checked
            _cmbCausali.Visible = _rbCausale.Checked

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the statistic of the checked option: sales, stock, or movements (one product, one
    ''' reason or all reasons, which Movimenti tells apart). Attached in the constructor.
    ''' </summary>
    Private Sub _bnEsegui_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' the period chosen on the screen, day and hour, is the one every statistic's procedures receive
            _dataInizio = New DateTime(Year(_dtpDalladata.Value), Month(_dtpDalladata.Value), DateAndTime.Day(_dtpDalladata.Value), Integer.Parse(_txtBoxOraIn.Text), Integer.Parse(_txtBoxMinIn.Text), 0)
            ' `Integer.Parse` throws on an empty or non-numeric box, and the DateTime constructor
            ' throws for an hour above 23 or a minute above 59. Either way the exception is caught
            ' below and nothing runs. Example: hour 14 and minute 30 on the picked date give
            ' 14:30:00.
            _dataFine = New DateTime(Year(_dtpAlladata.Value), Month(_dtpAlladata.Value), DateAndTime.Day(_dtpAlladata.Value), Integer.Parse(_txtBoxOraFi.Text), Integer.Parse(_txtBoxMinFi.Text), 0)
            ' The radio buttons share one handler and one group. If none of the five is checked,
            ' the click only rebuilds the two dates.
            If _rbVendite.Checked Then
                Vendite()
            ElseIf _rbGiacenze.Checked Then
                Giacenze()
            ElseIf _rbMovimenti.Checked OrElse _rbCausale.Checked OrElse _rbCausali.Checked Then
                Movimenti()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region " Vendite "

    ''' <summary>
    ''' Sales statistic: checks permission and product version, then rebuilds and reads the buffer
    ''' table through the steps below. Each database step reports its own failure, and this method
    ''' then shows a localized error and stops before the next step.
    ''' </summary>
    Private Sub Vendite()

        Dim pErr As Short

        Try

            ' Without the sales permission the method returns without any message.
            If Operatore._permessi.STATISTICHE_FILTRO_VENDITE Then


                If Guardian._Versione = Guardian.Versioni.Standard Then

                    ' Solo verticali.
                    Msg.Info(Localizzazione._DG("88880602") & vbNewLine & _
                                Localizzazione._DG("88880603") & vbNewLine & _
                                Localizzazione._DG("88880604"), True, 0)
                    Exit Sub

                End If

                ' The called methods only ever set `pErr` to -1 and never reset it, so it must
                ' start at 0 for a success to read as 0.
                pErr = 0
                ' Dropping first ensures no table of this name is left from an earlier run before
                ' the procedure runs.
                DropTablesBuffer("REPORT_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE", pErr)

                If (pErr <> 0) Then

                    Msg.Err(Localizzazione._DG("XXXX0501"), True, 0)
                    Exit Sub

                End If

                ' Runs the preparation procedure for the period, with every other filter left
                ' empty.
                ExecSpVenditaArticoliConfezioniInData(pErr)

                If (pErr <> 0) Then

                    Msg.Err(Localizzazione._DG("XXXX0502"), True, 0)
                    Exit Sub

                End If

                ' `caricaVendite` reports its own errors and does not rethrow, so the final drop
                ' below still runs if the report fails.
                caricaVendite()

                ' Dropping again after the report has been shown removes the table, so it is not
                ' left behind between runs.
                DropTablesBuffer("REPORT_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE", pErr)

                If (pErr <> 0) Then

                    Msg.Err(Localizzazione._DG("XXXX0501"), True, 0)
                    Exit Sub

                End If


            End If

        Catch ex As Exception

            ' Rethrown to the Esegui handler, which reports it.
            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Drops a user table in the dbo schema if it exists. Failure is signalled by setting
    ''' `pErrCode` to -1, and the error is reported. On success `pErrCode` is left untouched.
    ''' </summary>
    Private Sub DropTablesBuffer(ByVal tabella As String, ByRef pErrCode As Short)

        Dim cn As New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand

        Try

            If IsNothing(cn) Then

                cn = New SqlClient.SqlConnection

            End If

            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            cmd = cn.CreateCommand()

            With cmd

                ' The table name travels as a parameter and is wrapped with QUOTENAME before being
                ' spliced into the dynamic DROP. The existence check looks only for user tables in
                ' dbo, so a missing table is not an error. Size check: a 128-character name quotes
                ' to at most 258 characters, plus 11 for "DROP TABLE ", which is 269 and fits the
                ' 300 declared.
                .CommandText = "DECLARE @sql NVARCHAR(300)" & vbNewLine & _
                                "SET @sql = N'DROP TABLE ' + QUOTENAME(@tabella)" & vbNewLine & _
                                "IF  EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].' + QUOTENAME(@tabella)) AND type in (N'U'))" & vbNewLine & _
                                "EXEC (@sql)"

                .CommandType = CommandType.Text

                ' 128 is the SQL Server identifier length limit, and QUOTENAME returns NULL for
                ' longer input.
                .Parameters.Add("@tabella", SqlDbType.NVarChar, 128).Value = tabella

                .ExecuteNonQuery()

            End With


        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            ' -1 is the only failure value the callers test against 0.
            pErrCode = -1
            Exit Sub

        Finally

            GestioneDB.KillConn(cn)

        End Try

    End Sub

    ''' <summary>
    ''' Runs the sales preparation procedure for `_dataInizio` to `_dataFine`. Errors set `pErrCode`
    ''' to -1 and are reported here. The connection is always closed in Finally.
    ''' </summary>
    Private Sub ExecSpVenditaArticoliConfezioniInData(ByRef pErrCode As Short)

        Dim cn As New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand

        Try

            If IsNothing(cn) Then

                cn = New SqlClient.SqlConnection

            End If

            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            cmd = cn.CreateCommand()

            With cmd

                ' A CommandTimeout of 0 means ADO.NET waits for the procedure without limit, which
                ' a long period may need.
                .CommandTimeout = 0
                .CommandText = "SP_REPORT_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_ALL_LISTINI"
                .CommandType = CommandType.StoredProcedure

                ' All code filters are passed as empty strings, so no company, sector, product,
                ' operator or similar filter is applied by this screen.
                AddParameter(cmd, "@codazienda", ParameterDirection.Input, String.Empty, SqlDbType.VarChar, 100)
                ' The period goes in as smalldatetime, which keeps minutes. Seconds are already 0
                ' in the two fields, so nothing is truncated.
                AddParameter(cmd, "@initdate", ParameterDirection.Input, _dataInizio, SqlDbType.SmallDateTime, 2)
                AddParameter(cmd, "@enddate", ParameterDirection.Input, _dataFine, SqlDbType.SmallDateTime, 2)

                AddParameter(cmd, "@codSettore", ParameterDirection.Input, String.Empty, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codProdotto", ParameterDirection.Input, String.Empty, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codPostazione", ParameterDirection.Input, String.Empty, SqlDbType.NChar, 10)
                AddParameter(cmd, "@codOperatore", ParameterDirection.Input, String.Empty, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codAliquotaIva", ParameterDirection.Input, String.Empty, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codGruppo", ParameterDirection.Input, String.Empty, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codCategoria", ParameterDirection.Input, String.Empty, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codCliente", ParameterDirection.Input, String.Empty, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codFornitore", ParameterDirection.Input, String.Empty, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codReparto", ParameterDirection.Input, String.Empty, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codTurno", ParameterDirection.Input, String.Empty, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codScontrino", ParameterDirection.Input, String.Empty, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codListino", ParameterDirection.Input, String.Empty, SqlDbType.NChar, 2)
                AddParameter(cmd, "@codMarca", ParameterDirection.Input, String.Empty, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codTipoCliente", ParameterDirection.Input, String.Empty, SqlDbType.NChar, 16)

                ' Evaluated while the parameters are being built, so the operator may see a
                ' question box before the command executes. The answer becomes the
                ' @noVenditeWsMachines bit.
                AddParameter(cmd, "@noVenditeWsMachines", ParameterDirection.Input, escludiVenditeVendingMachineWithWs(), SqlDbType.Bit, 0)

                ' The value filter is switched off and its amount is passed as 0.
                AddParameter(cmd, "@abilitaFiltroValoreSc", ParameterDirection.Input, False, SqlDbType.Bit, 0)
                AddParameterDEC(cmd, "@filtroValoreSc", ParameterDirection.Input, 0, SqlDbType.Decimal, 18, 2)

                .ExecuteNonQuery()

            End With


        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            pErrCode = -1
            Exit Sub

        Finally

            GestioneDB.KillConn(cn)

        End Try

    End Sub


    ''' <summary>
    ''' Builds the four header parameters and the data set for the sales report, then shows the
    ''' report modally. Errors are reported here and not rethrown, so the caller continues with its
    ''' cleanup.
    ''' </summary>
    Private Sub caricaVendite()

        ' The array has four entries, indices 0 to 3. The dates are passed as `ToString` text, so
        ' their format follows the current culture.
        Dim paramrpt(3) As _Strutture.ParametroReport

        Dim ds As DataSet
        Dim param As SqlClient.SqlParameter
        Dim nwViewReport As NuovaReportViewer

        Try
            paramrpt(0).NomeCampo = "dataInizioVendita"
            paramrpt(0).Valore = _dataInizio.ToString

            paramrpt(1).NomeCampo = "dataFineVendita"
            paramrpt(1).Valore = _dataFine.ToString

            paramrpt(2).NomeCampo = "nomeRagioneSociale"
            paramrpt(2).Valore = AppParameters.Proprietario

            paramrpt(3).NomeCampo = "depositoAzienda"
            paramrpt(3).Valore = String.Empty

            Dim pathrpt As String

            ds = New DataSet("SETDATI_2")
            param = Nothing

            ' `GetDatiForVendite` rethrows its errors, and they land in this method's Catch before
            ' any viewer is created.
            ds.Tables.Add(GetDatiForVendite)

            nwViewReport = New NuovaReportViewer()

            pathrpt = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\ListaArticoliConfezioniInData.rpt"
            ' The report file path, parameters and data set are handed over together. The data
            ' set's name and the table's name are the ones the viewer receives.
            nwViewReport.VisualizzaReport(pathrpt, paramrpt, ds, "")

            ' `ShowDialog` blocks until the operator closes the viewer. Only then is it disposed
            ' and the buffer table dropped by the caller.
            nwViewReport.ShowDialog(Me)
            nwViewReport.Dispose()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try


    End Sub

    ''' <summary>
    ''' Reads the prepared sales rows into a new table named after the read procedure. Errors are
    ''' rethrown after the connection is closed in Finally, so the caller never gets a partly filled
    ''' table.
    ''' </summary>
    Private Function GetDatiForVendite() As DataTable

        Dim cn As New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim dt As New DataTable("SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE")
        Dim da As SqlClient.SqlDataAdapter = Nothing

        Try

            If IsNothing(cn) Then

                cn = New SqlClient.SqlConnection

            End If


            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            cmd = cn.CreateCommand()

            With cmd
                .CommandTimeout = 0
                .CommandText = "SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_MULTIAZ"
                .CommandType = CommandType.StoredProcedure

                .Parameters.Clear()

                ' The workstation code selects which companies' rows are read, matching the
                ' selections saved from the company grid.
                AddParameter(cmd, "@codPostazione", ParameterDirection.Input, _
                                    AppParameters.Postazione, SqlDbType.NChar, 10)

                ' A fixed False is sent as @parametro.
                AddParameter(cmd, "@parametro", ParameterDirection.Input, _
                             False, SqlDbType.Bit, 0)

                da = New SqlClient.SqlDataAdapter(cmd)
                da.Fill(dt)
            End With


        Catch ex As Exception

            Throw ex

        Finally

            GestioneDB.KillConn(cn)

        End Try

        Return dt

    End Function

#End Region

#Region " Giacenze "

    ''' <summary>
    ''' Stock statistic: the same drop, prepare, report, drop sequence as the sales statistic on the
    ''' REPORT_GIACENZE buffer table, without the version check.
    ''' </summary>
    Private Sub Giacenze()

        Dim pErr As Short

        Try
            ' Without the stock permission the method returns silently.
            If Operatore._permessi.STATISTICHE_FILTRO_GIACENZE Then

                ' Reset before the first call, because the callees only ever set -1.
                pErr = 0
                DropTablesBuffer("REPORT_GIACENZE", pErr)

                If (pErr <> 0) Then

                    Msg.Err(Localizzazione._DG("XXXX0503"), True, 0)
                    Exit Sub

                End If

                ExecSpGiacenze(pErr)

                If (pErr <> 0) Then

                    Msg.Err(Localizzazione._DG("XXXX0504"), True, 0)
                    Exit Sub

                End If

                ' `caricaGiacenze` reports its own errors, so the final drop still runs.
                caricaGiacenze()

                DropTablesBuffer("REPORT_GIACENZE", pErr)

                If (pErr <> 0) Then

                    Msg.Err(Localizzazione._DG("XXXX0503"), True, 0)
                    Exit Sub

                End If

            End If

        Catch ex As Exception

            ' Rethrown to the Esegui handler for reporting.
            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Runs the stock preparation procedure for the period with all code filters empty. Failure
    ''' sets `pErrCode` to -1 after reporting, and the connection is closed in Finally.
    ''' </summary>
    Private Sub ExecSpGiacenze(ByRef pErrCode As Short)

        Dim cn As New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand

        Try

            If IsNothing(cn) Then

                cn = New SqlClient.SqlConnection

            End If

            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            cmd = cn.CreateCommand()

            With cmd

                ' No time limit on the procedure.
                .CommandTimeout = 0
                .CommandText = "SP_REPORT_GIACENZE"
                .CommandType = CommandType.StoredProcedure

                AddParameter(cmd, "@codazienda", ParameterDirection.Input, "", SqlDbType.VarChar, 100)
                AddParameter(cmd, "@initdate", ParameterDirection.Input, _dataInizio, SqlDbType.SmallDateTime, 2)
                AddParameter(cmd, "@enddate", ParameterDirection.Input, _dataFine, SqlDbType.SmallDateTime, 2)

                AddParameter(cmd, "@codSettore", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                AddParameter(cmd, "@codProdotto", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                AddParameter(cmd, "@codAliquotaIva", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                AddParameter(cmd, "@codGruppo", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                AddParameter(cmd, "@codCategoria", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                AddParameter(cmd, "@codFornitore", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                AddParameter(cmd, "@codReparto", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                ' The mode is fixed at 1 and is the only non-empty, non-date argument.
                AddParameter(cmd, "@modalita", ParameterDirection.Input, 1, SqlDbType.Int, 0)
                AddParameter(cmd, "@codMarca", ParameterDirection.Input, "", SqlDbType.NChar, 16)


                .ExecuteNonQuery()

            End With


        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            pErrCode = -1
            Exit Sub

        Finally

            GestioneDB.KillConn(cn)

        End Try

    End Sub

    ''' <summary>
    ''' Same report header parameters as the sales report, including the sales-date field names,
    ''' which the stock report receives under those names. The rows come from `GetDatiForGiacenze`.
    ''' </summary>
    Private Sub caricaGiacenze()

        Dim paramrpt(3) As _Strutture.ParametroReport

        Dim ds As DataSet
        Dim param As SqlClient.SqlParameter
        Dim nwViewReport As NuovaReportViewer

        Try
            paramrpt(0).NomeCampo = "dataInizioVendita"
            paramrpt(0).Valore = _dataInizio.ToString

            paramrpt(1).NomeCampo = "dataFineVendita"
            paramrpt(1).Valore = _dataFine.ToString

            paramrpt(2).NomeCampo = "nomeRagioneSociale"
            paramrpt(2).Valore = AppParameters.Proprietario

            paramrpt(3).NomeCampo = "depositoAzienda"
            paramrpt(3).Valore = String.Empty

            Dim pathrpt As String

            ds = New DataSet("SETDATI_2")
            param = Nothing

            ' A read error from `GetDatiForGiacenze` is rethrown there and reported in this Catch.
            ds.Tables.Add(GetDatiForGiacenze)

            nwViewReport = New NuovaReportViewer()

            pathrpt = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\Lista_Giacenze.rpt"
            nwViewReport.VisualizzaReport(pathrpt, paramrpt, ds, "")

            nwViewReport.ShowDialog(Me)
            ' Disposed only after the modal viewer has been closed.
            nwViewReport.Dispose()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try


    End Sub

    ''' <summary>
    ''' Reads the prepared stock rows for the current workstation. The connection is closed in
    ''' Finally, and any error propagates to the caller.
    ''' </summary>
    Private Function GetDatiForGiacenze() As DataTable
        Dim cn As New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim dt As New DataTable("SP_READ_GIACENZE")
        Dim da As SqlClient.SqlDataAdapter = Nothing

        Try
            If IsNothing(cn) Then
                cn = New SqlClient.SqlConnection
            End If

            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            cmd = cn.CreateCommand()

            With cmd
                .CommandTimeout = 0
                .CommandText = "SP_READ_GIACENZE_MULTIAZ"
                .CommandType = CommandType.StoredProcedure

                .Parameters.Clear()

                AddParameter(cmd, "@codPostazione", ParameterDirection.Input, _
                                    AppParameters.Postazione, SqlDbType.NChar, 10)
                da = New SqlClient.SqlDataAdapter(cmd)
                da.Fill(dt)
            End With
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try
        Return dt
    End Function

#End Region

#Region " Movimenti "
    ''' <summary>
    ''' Chooses between the three movement reports. It exits silently, with no message, when the
    ''' permission tested here is missing, when the single-product option has no chosen product, or
    ''' when the single-reason option has no chosen reason.
    ''' </summary>
    Private Sub Movimenti()
        Try
            If Not (Operatore._permessi.STATISTICHE_FILTRO_GIACENZE) Then
                Exit Sub
            End If
            If _rbMovimenti.Checked Then
                ' `_codProdotto` is set only by picking a row in a search grid. Typing a code in
                ' the box is not enough.
                If _codProdotto = String.Empty Then
                    Exit Sub
                End If
            End If

            If _rbCausale.Checked Then
                ' `_codCausale` stays empty until a non-placeholder combo item is selected.
                If _codCausale = String.Empty Then
                    Exit Sub
                End If
            End If

            ' The all-reasons report has its own data method and template, so the method returns
            ' here and skips the single-selection path.
            If _rbCausali.Checked Then
                caricaTuttiMovimenti()
                Exit Sub
            End If

            ' Reached only for the single-product or single-reason option, with the matching code
            ' present.
            caricaMovimenti()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the single-product and single-reason reports, which `_rbCausale` tells apart. The
    ''' two totals come back from the data method and are added as the last two header parameters.
    ''' </summary>
    Private Sub caricaMovimenti()
        Dim paramrpt() As _Strutture.ParametroReport
        Dim ds As DataSet

        Try
            ' Seven entries, indices 0 to 6. Entries 5 and 6 are filled only after the data call
            ' has produced the totals.
            ReDim paramrpt(6)
            paramrpt(0).NomeCampo = "dataInizioVendita"
            paramrpt(0).Valore = _dataInizio.ToString

            paramrpt(1).NomeCampo = "dataFineVendita"
            paramrpt(1).Valore = _dataFine.ToString

            paramrpt(2).NomeCampo = "nomeRagioneSociale"
            paramrpt(2).Valore = AppParameters.Proprietario

            paramrpt(3).NomeCampo = "prodotto"
            ' For a reason report the product field is blank and the description is the reason
            ' text shown in the combo. For a product report they are the supplier code and
            ' description from the text boxes.
            paramrpt(3).Valore = CStr(IIf(_rbCausale.Checked, String.Empty, _txt_codice.Text.Trim))

            paramrpt(4).NomeCampo = "descrizione"
            paramrpt(4).Valore = CStr(IIf(_rbCausale.Checked, _cmbCausali.Text.Trim, _txt_descrizione.Text))

            ' Passed by reference so `GetDatiForMovimenti` can overwrite them with the procedure's
            ' output totals.
            Dim totIntero As Double = 0
            Dim totSfuso As Double = 0

            ds = New DataSet("SETDATI_2")
            ds.Tables.Add(GetDatiForMovimenti(totIntero, totSfuso))

            ' This must come after the data call. Before it, both totals would still be 0.
            paramrpt(5).NomeCampo = "totIntero"
            paramrpt(5).Valore = CStr(totIntero)

            paramrpt(6).NomeCampo = "totSfuso"
            paramrpt(6).Valore = CStr(totSfuso)

            ' Using disposes the viewer even if showing it throws.
            Using nwViewReport As New NuovaReportViewer()
                With nwViewReport
                    .VisualizzaReport("C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\MOVIMENTI_CAUSALI_ON_DEMAND.rpt", paramrpt, ds, "")
                    .ShowDialog(Me)
                End With
            End Using

        Catch ex As Exception
            ' Rethrown through Movimenti to the Esegui handler.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Runs the single-reason or single-product movement procedure and returns its rows. Through
    ''' the ByRef arguments it also returns the two totals the procedure writes to its output
    ''' parameters.
    ''' </summary>
    Private Function GetDatiForMovimenti(ByRef totIntero As Double, ByRef totSfuso As Double) As DataTable
        Dim dt As DataTable = Nothing
        Dim params() As SqlClient.SqlParameter

        Try
            dt = New DataTable("REPORT_MOVIMENTICAUSALIONDEMAND")
            Using cn As New SqlClient.SqlConnection(GestioneDB.CNS(0))
                ' Seven parameters. Slot 1 changes name and value with the option, and slots 4 to
                ' 6 are outputs.
                ReDim params(6)
                params(0) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
                ' The reason procedure takes @codCausale and the product procedure takes
                ' @codProdotto, both as nchar(16).
                If _rbCausale.Checked Then
                    params(1) = GestioneDB.GetPar__IN("@codCausale", _codCausale, SqlDbType.NChar, 16)
                Else
                    params(1) = GestioneDB.GetPar__IN("@codProdotto", _codProdotto, SqlDbType.NChar, 16)
                End If
                params(2) = GestioneDB.GetPar__IN("@dal", _dataInizio, SqlDbType.SmallDateTime, 0)
                params(3) = GestioneDB.GetPar__IN("@al", _dataFine, SqlDbType.SmallDateTime, 0)
                ' The procedure reports its own failures as text in @msg. The check below treats
                ' any non-empty text as an error, which relies on @msg coming back as a string and
                ' not NULL.
                params(4) = GestioneDB.GetPar_OUT("@msg", String.Empty, SqlDbType.NVarChar, 4000)
                params(5) = GestioneDB.GetPar_OUT("@totIntero", 0, SqlDbType.Float, 0)
                params(6) = GestioneDB.GetPar_OUT("@totSfuso", 0, SqlDbType.Float, 0)

                ' The procedure name is chosen with the same test as slot 1, so the parameter name
                ' and the procedure always match.
                GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, CStr(IIf(_rbCausale.Checked, "SP_REPORT_MOVIMENTI_CAUSALI_ON_DEMAND", "SP_REPORT_MOVIMENTI_PRODOTTI_CAUSALI_ON_DEMAND")), params, dt)
                If CStr(params(4).Value) <> String.Empty Then
                    ' The procedure's message becomes the exception text, and the caller reports
                    ' it.
                    Throw New Exception(CStr(params(4).Value))
                End If
                ' `CDbl` converts the float outputs. These values replace the 0s the caller passed
                ' in.
                totIntero = CDbl(params(5).Value)
                totSfuso = CDbl(params(6).Value)
            End Using
        Catch ex As Exception
            Throw ex
        End Try
        Return dt
    End Function
    
    ''' <summary>
    ''' All-reasons movement report: four header parameters, the last being the company name
    ''' returned by the data call.
    ''' </summary>
    Private Sub caricaTuttiMovimenti()
        'SP_REPORT_MOVIMENTI_ALL_CAUSALI_ON_DEMAND
        Dim paramrpt() As _Strutture.ParametroReport
        Dim ds As DataSet

        Try
            ' Four entries, indices 0 to 3.
            ReDim paramrpt(3)
            paramrpt(0).NomeCampo = "dataInizioVendita"
            paramrpt(0).Valore = _dataInizio.ToString

            paramrpt(1).NomeCampo = "dataFineVendita"
            paramrpt(1).Valore = _dataFine.ToString

            paramrpt(2).NomeCampo = "nomeRagioneSociale"
            paramrpt(2).Valore = AppParameters.Proprietario

            ' Only the name is set here. The value is written by the data call below through its
            ' ByRef argument.
            paramrpt(3).NomeCampo = "azienda"

            ds = New DataSet("SETDATI_2")
            ' Passing `paramrpt(3).Valore` ByRef lets the overload store the company name straight
            ' into the report parameter.
            ds.Tables.Add(GetDatiForMovimenti(paramrpt(3).Valore))

            Using nwViewReport As New NuovaReportViewer()
                With nwViewReport
                    .VisualizzaReport("C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\MOVIMENTI_ALL_CAUSALI_ON_DEMAND.rpt", paramrpt, ds, "")
                    .ShowDialog(Me)
                End With
            End Using

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Overload for the all-reasons report: workstation and period only, with an error message and
    ''' the company name as outputs. The name is written to `DenAz`.
    ''' </summary>
    Private Function GetDatiForMovimenti(ByRef DenAz As String) As DataTable
        Dim dt As DataTable = Nothing
        Dim params() As SqlClient.SqlParameter

        Try
            dt = New DataTable("REPORT_MOVIMENTICAUSALIONDEMAND")
            Using cn As New SqlClient.SqlConnection(GestioneDB.CNS(0))
                ' Five parameters: three inputs, then @msg and @denAz as nvarchar(4000) outputs.
                ReDim params(4)
                params(0) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
                params(1) = GestioneDB.GetPar__IN("@dal", _dataInizio, SqlDbType.SmallDateTime, 0)
                params(2) = GestioneDB.GetPar__IN("@al", _dataFine, SqlDbType.SmallDateTime, 0)
                params(3) = GestioneDB.GetPar_OUT("@msg", String.Empty, SqlDbType.NVarChar, 4000)
                params(4) = GestioneDB.GetPar_OUT("@denAz", String.Empty, SqlDbType.NVarChar, 4000)

                GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_REPORT_MOVIMENTI_ALL_CAUSALI_ON_DEMAND", params, dt)
                ' A non-empty @msg becomes an exception, handled like the other overload.
                If CStr(params(3).Value) <> String.Empty Then
                    Throw New Exception(CStr(params(3).Value))
                End If
                ' Written only when no error was returned.
                DenAz = CStr(params(4).Value)
            End Using
        Catch ex As Exception
            Throw ex
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Reloads the reason list each time the combo opens, so it reflects the current database
    ''' contents. The combo's items and `_listaCausali` are rebuilt together so their indexes stay
    ''' aligned.
    ''' </summary>
    Private Sub _cmbCausali_DropDown(sender As Object, e As System.EventArgs) Handles _cmbCausali.DropDown
        Dim cn As New SqlClient.SqlConnection
        Dim dr As SqlClient.SqlDataReader = Nothing

        ' Both lists are reset before the query, so on failure they still agree: each holds only
        ' the empty placeholder.
        _listaCausali = Nothing
        _cmbCausali.Items.Clear()
        _cmbCausali.Items.Add(String.Empty)
        aggiungiElementoMatriceStringhe(_listaCausali)
        ' The placeholder at index 0 of both lists lets the operator pick nothing, and it matches
        ' the selection handler's index-0 check.
        _listaCausali(0) = String.Empty
        Try

            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()
            GestioneDB.FillReaderBySPInTransazione(cn, Nothing, "SP_CAUSALI_ON_DEMAND_SELECT", Nothing, dr)
            ' Column 1 is stored as the code and column 0, trimmed, is shown. Example: two rows
            ' give combo items ["", name0, name1] and codes ["", code0, code1], so picking index 2
            ' yields code1.
            While dr.Read
                aggiungiElementoMatriceStringhe(_listaCausali)
                _listaCausali(UBound(_listaCausali)) = CStr(dr.Item(1))
                ' `dr(0).trim` is a late-bound call on the returned object.
                _cmbCausali.Items.Add(dr(0).trim)
            End While
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' The reader is closed before the connection is released.
            If dr IsNot Nothing Then
                dr.Close()
            End If
            dr = Nothing
            GestioneDB.KillConn(cn)
        End Try
    End Sub
    ''' <summary>
    ''' Maps the combo position to a code through the parallel array.
    ''' </summary>
    Private Sub _cmbCausali_selected(sender As Object, e As System.EventArgs) Handles _cmbCausali.SelectedIndexChanged
        Try
            _codCausale = String.Empty
            ' Index 0 is the empty placeholder and -1 means no selection. Both leave `_codCausale`
            ' empty, which Movimenti treats as no reason chosen.
            If _cmbCausali.SelectedIndex <= 0 Then
                'Su empty
                Exit Sub
            End If
            _codCausale = _listaCausali(_cmbCausali.SelectedIndex)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Grows a string array by one slot, keeping its contents. A Nothing array becomes one empty
    ''' slot. Example: UBound 2 (three items) becomes UBound 3, and the caller writes the new last
    ''' slot. Each call copies the whole array.
    ''' </summary>
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe() As String)
        Dim elementoDaAggiungere As Integer = 0

        If Not IsNothing(matriceStringhe) Then
            elementoDaAggiungere = UBound(matriceStringhe) + 1
        End If

        ReDim Preserve matriceStringhe(elementoDaAggiungere)
    End Sub

    ''' <summary>
    ''' Linear search returning the index of the first exact, case-sensitive match, or -1 when the
    ''' array is Nothing or has no match.
    ''' </summary>
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal elementoDaCercare As String) As Integer
        Dim esito As Integer = -1

        If Not IsNothing(matriceStringhe) Then
            For i As Integer = 0 To UBound(matriceStringhe)
                If matriceStringhe(i) = elementoDaCercare Then
                    esito = i
                    Exit For
                End If
            Next
        End If
        Return esito
    End Function


#End Region

#Region " RicercaProdotti "

    ''' <summary>
    ''' Runs on every key release in the code or description box. Down arrow moves focus into the
    ''' visible result grid. Any other key re-runs the search for that box, hides the other box's
    ''' grid and clears the other box.
    ''' </summary>
    Private Sub _txt_KeyUpProdotti(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles _txt_codice.KeyUp, _txt_descrizione.KeyUp
        Try
            _lastNameControlFocus = CType(sender, TextBox)

            Dim spostaSuGriglia As Boolean = False
            ' Only the Down arrow alone, with no modifier keys, counts, because `KeyData` includes
            ' modifiers.
            If e.KeyData = Keys.Down Then
                spostaSuGriglia = True
            End If

            ' The box is told apart by control name, so renaming `_txt_codice` would send its
            ' searches down the description path.
            If CType(sender, Control).Name = "_txt_codice" Then
                LoadGridRicercaForCode(spostaSuGriglia)
                _dgv_ListaXDescrizione.Visible = False
                ' Setting Text in code does not raise KeyUp, so clearing the other box does not
                ' start a second search.
                _txt_descrizione.Text = ""
            Else
                LoadGridRicercaForDesc(spostaSuGriglia)
                _dgv_ListaXCodiceFornitore.Visible = False
                _txt_codice.Text = ""
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    ''' <summary>
    ''' Prefix search by supplier code into `TABELLARICERCACOD`. The grid is shown only when rows
    ''' come back, and rows flagged VANTAGGIOSO = 1 get a highlighted price.
    ''' </summary>
    Private Sub LoadGridRicercaForCode(spostaSuGriglia As Boolean)
        Dim cn As New SqlClient.SqlConnection
        Dim param() As SqlClient.SqlParameter
        Try

            ' Down arrow only moves focus into an already visible grid. The grid is made visible
            ' only after a search returned rows, so row 0 exists here.
            If spostaSuGriglia And _dgv_ListaXCodiceFornitore.Visible Then
                _dgv_ListaXCodiceFornitore.ClearSelection()
                ' Cell 2 is selected, and with FullRowSelect the whole first row is selected. In
                ' this grid, column 2 is PREZZO because of the column order set in the formatting
                ' method.
                _dgv_ListaXCodiceFornitore.Rows.Item(0).Cells(2).Selected = True
                _dgv_ListaXCodiceFornitore.Select()
                Exit Sub
            End If

            ' The old results are cleared before any new query, so an empty or failed search
            ' leaves nothing stale in the table.
            TABELLARICERCACOD.Rows.Clear()
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            ' Both tests check for a non-empty box. Whitespace-only text still runs a search.
            If _txt_codice.Text.Length > 0 And Not (_txt_codice.Text.Equals("")) Then
                ReDim param(4)
                param(0) = GestioneDB.GetPar__IN("@prefx", _txt_codice.Text, SqlDbType.VarChar, 200)
                ' Mode 1 is used here and mode 2 in the description search, with the same
                ' procedure and the same other parameters.
                param(1) = GestioneDB.GetPar__IN("@modalita", 1, SqlDbType.TinyInt, 0)
                param(2) = GestioneDB.GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
                param(3) = GestioneDB.GetPar__IN("@abilitaMultiFornitori", _abilitaMultiFornitori, SqlDbType.Bit, 0)
                ' The number of results is capped by the shared `_VG_NEW_ORDINI_TOPN_RICERCA`
                ' setting.
                param(4) = GestioneDB.GetPar__IN("@topN", _VG_NEW_ORDINI_TOPN_RICERCA, SqlDbType.Int, 0)

                GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_NEW_ORDINI_SELECT_PRODOTTO_BYPREFISSO", param, TABELLARICERCACOD)

                If TABELLARICERCACOD.Rows.Count > 0 Then
                    _dgv_ListaXCodiceFornitore.DataSource = TABELLARICERCACOD
                    _dgv_ListaXCodiceFornitore.Visible = True

                    _dgv_ListaXCodiceFornitore.ClearSelection()

                    For Each dgv As DataGridViewRow In _dgv_ListaXCodiceFornitore.Rows
                        ' A row is highlighted when its hidden VANTAGGIOSO value is 1.
                        If CLng(_dgv_ListaXCodiceFornitore.Rows(dgv.Index).Cells("VANTAGGIOSO").Value) = 1 Then
                            ' The cell gets a fresh copy of its own style before its font and
                            ' colour change, so only this cell is restyled.
                            _dgv_ListaXCodiceFornitore.Rows(dgv.Index).Cells("PREZZO").Style = New DataGridViewCellStyle(_dgv_ListaXCodiceFornitore.Rows(dgv.Index).Cells("PREZZO").Style)
                            _dgv_ListaXCodiceFornitore.Rows(dgv.Index).Cells("PREZZO").Style.Font = New Font("Tahoma", 10, FontStyle.Bold)
                            _dgv_ListaXCodiceFornitore.Rows(dgv.Index).Cells("PREZZO").Style.ForeColor = Color.FromArgb(255, 128, 128)
                        End If
                    Next

                Else
                    _dgv_ListaXCodiceFornitore.Visible = False
                End If
            Else ' txt.length>0
                ' An empty box hides the grid instead of showing an empty list.
                If Not (IsNothing(_dgv_ListaXCodiceFornitore)) Then
                    _dgv_ListaXCodiceFornitore.Visible = False
                End If
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the supplier-code search, applied to the description box and
    ''' `TABELLARICERCADESC` with mode 2.
    ''' </summary>
    Private Sub LoadGridRicercaForDesc(spostaSuGriglia As Boolean)
        Dim cn As New SqlClient.SqlConnection
        Dim param() As SqlClient.SqlParameter

        Try

            If spostaSuGriglia And _dgv_ListaXDescrizione.Visible Then
                _dgv_ListaXDescrizione.ClearSelection()
                ' In this grid, column 2 is NOMEFORNITORE, since description comes first in its
                ' column order.
                _dgv_ListaXDescrizione.Rows.Item(0).Cells(2).Selected = True
                _dgv_ListaXDescrizione.Select()
                Exit Sub
            End If

            TABELLARICERCADESC.Rows.Clear()
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            ' Whitespace-only text still runs a search.
            If _txt_descrizione.Text.Length > 0 And Not (_txt_descrizione.Text.Equals("")) Then
                ReDim param(4)
                param(0) = GestioneDB.GetPar__IN("@prefx", _txt_descrizione.Text, SqlDbType.VarChar, 200)
                param(1) = GestioneDB.GetPar__IN("@modalita", 2, SqlDbType.TinyInt, 0)
                param(2) = GestioneDB.GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
                param(3) = GestioneDB.GetPar__IN("@abilitaMultiFornitori", _abilitaMultiFornitori, SqlDbType.Bit, 0)
                param(4) = GestioneDB.GetPar__IN("@topN", _VG_NEW_ORDINI_TOPN_RICERCA, SqlDbType.Int, 0)

                GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_NEW_ORDINI_SELECT_PRODOTTO_BYPREFISSO", param, TABELLARICERCADESC)

                If TABELLARICERCADESC.Rows.Count > 0 Then
                    _dgv_ListaXDescrizione.DataSource = TABELLARICERCADESC
                    _dgv_ListaXDescrizione.Visible = True

                    _dgv_ListaXDescrizione.ClearSelection()

                    For Each dgv As DataGridViewRow In _dgv_ListaXDescrizione.Rows
                        If CLng(_dgv_ListaXDescrizione.Rows(dgv.Index).Cells("VANTAGGIOSO").Value) = 1 Then
                            _dgv_ListaXDescrizione.Rows(dgv.Index).Cells("PREZZO").Style = New DataGridViewCellStyle(_dgv_ListaXDescrizione.Rows(dgv.Index).Cells("PREZZO").Style)
                            _dgv_ListaXDescrizione.Rows(dgv.Index).Cells("PREZZO").Style.Font = New Font("Tahoma", 10, FontStyle.Bold)
                            _dgv_ListaXDescrizione.Rows(dgv.Index).Cells("PREZZO").Style.ForeColor = Color.FromArgb(255, 128, 128)
                        End If
                    Next

                Else
                    _dgv_ListaXDescrizione.Visible = False
                End If
            Else ' txt.length>0
                If Not (IsNothing(_dgv_ListaXDescrizione)) Then
                    _dgv_ListaXDescrizione.Visible = False
                End If
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Picking a row with the mouse copies its internal code into `_codProdotto` and fills both
    ''' text boxes, then hides the grid and empties both result tables.
    ''' </summary>
    Private Sub _dgv_ListeRicerca_CellMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgv_ListaXCodiceFornitore.CellMouseClick, _dgv_ListaXDescrizione.CellMouseClick
        ' A click on the header row has RowIndex -1 and is ignored.
        If e.RowIndex = -1 Then
            Exit Sub
        End If

        Dim _NameGriglia As DataGridView = Nothing
        Try
            _NameGriglia = New DataGridView()
            _NameGriglia = CType(sender, DataGridView)

            ' The row comes from `CurrentCell`, which the click has just moved to the clicked row.
            ' The hidden CODICE column supplies the internal code.
            _codProdotto = CStr(_NameGriglia.Item("CODICE", _NameGriglia.CurrentCell.RowIndex).Value)
            ' Setting the boxes in code raises no KeyUp, so no new search starts.
            _txt_codice.Text = CStr(_NameGriglia.Item("CODICEFORNITORE", _NameGriglia.CurrentCell.RowIndex).Value).Trim
            _txt_descrizione.Text = CStr(_NameGriglia.Item("DESCRIZIONE", _NameGriglia.CurrentCell.RowIndex).Value).Trim

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Both result tables are cleared in any case, even if reading the row failed.
            If Not IsNothing(_NameGriglia) Then
                _NameGriglia.Visible = False
                _NameGriglia = Nothing
                ' BeginInvoke defers clearing the tables until the grid has finished handling this
                ' click, so the rows are not removed while the grid is still processing its own
                ' event.
                BeginInvoke(New MethodInvoker(AddressOf TABELLARICERCADESC.Rows.Clear))
                BeginInvoke(New MethodInvoker(AddressOf TABELLARICERCACOD.Rows.Clear))
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Enter in a result grid picks the current row like a mouse click, but clears the tables
    ''' immediately. Other keys do nothing here.
    ''' </summary>
    Private Sub _dgv_ListeRicerca_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _dgv_ListaXDescrizione.KeyDown, _dgv_ListaXCodiceFornitore.KeyDown
        Dim _NameGriglia As DataGridView = Nothing
        Try
            If e.KeyData = Keys.Enter Then
                _NameGriglia = New DataGridView()
                _NameGriglia = CType(sender, DataGridView)

                _codProdotto = CStr(_NameGriglia.Item("CODICE", _NameGriglia.CurrentCell.RowIndex).Value)
                _txt_codice.Text = CStr(_NameGriglia.Item("CODICEFORNITORE", _NameGriglia.CurrentCell.RowIndex).Value).Trim
                _txt_descrizione.Text = CStr(_NameGriglia.Item("DESCRIZIONE", _NameGriglia.CurrentCell.RowIndex).Value).Trim
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Cleanup runs only for Enter, matching the selection above.
            If e.KeyData = Keys.Enter Then
                If Not IsNothing(_NameGriglia) Then
                    _NameGriglia.Visible = False
                    _NameGriglia = Nothing
                    TABELLARICERCADESC.Rows.Clear()
                    TABELLARICERCACOD.Rows.Clear()
                End If
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Column order and names matter: handlers read CODICE, CODICEFORNITORE, DESCRIZIONE,
    ''' VANTAGGIOSO and PREZZO by name, and the Down-arrow path selects cell index 2. CODICE,
    ''' VANTAGGIOSO and ORDGENERALE are hidden but must stay bound to their result columns.
    ''' </summary>
    Private Sub formattagrigliaRicercaXCodiceFornitore()

        Dim colCODICEFORNITORE As DataGridViewTextBoxColumn
        Dim colNOMEFORNITORE As DataGridViewTextBoxColumn
        Dim colDESCRIZIONE As DataGridViewTextBoxColumn
        Dim colPrezzo As DataGridViewTextBoxColumn
        Dim colGiacenza As DataGridViewTextBoxColumn
        Dim colOrdGene As DataGridViewTextBoxColumn
        Dim colVantaggioso As DataGridViewTextBoxColumn
        Dim colCODICE As DataGridViewTextBoxColumn

        Try
            With _dgv_ListaXCodiceFornitore
                ' Without row headers and with single full-row selection, picking a cell always
                ' means picking one whole row.
                .RowHeadersVisible = False

                .Columns.Clear()

                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black

                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With

            colCODICEFORNITORE = New DataGridViewTextBoxColumn
            With colCODICEFORNITORE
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

            colNOMEFORNITORE = New DataGridViewTextBoxColumn
            With colNOMEFORNITORE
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

            colPrezzo = New DataGridViewTextBoxColumn
            With colPrezzo
                .Visible = True
                .HeaderText = "Prezzo"
                .DataPropertyName = "PREZZO"
                .Name = "PREZZO"
                .Width = 70
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Double)
            End With

            colDESCRIZIONE = New DataGridViewTextBoxColumn
            With colDESCRIZIONE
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


            colGiacenza = New DataGridViewTextBoxColumn
            With colGiacenza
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

            colOrdGene = New DataGridViewTextBoxColumn
            With colOrdGene
                .Visible = False
                .HeaderText = "ORDGENERALE"
                .DataPropertyName = "ORDGENERALE"
                .Name = "ORDGENERALE"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Long)
            End With

            colVantaggioso = New DataGridViewTextBoxColumn
            With colVantaggioso
                .Visible = False
                .HeaderText = "VANTAGGIOSO"
                .DataPropertyName = "VANTAGGIOSO"
                .Name = "VANTAGGIOSO"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Long)
            End With

            colCODICE = New DataGridViewTextBoxColumn
            With colCODICE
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

            ' The order of these Add calls fixes the column indexes. Here PREZZO lands at index 2,
            ' the cell the Down-arrow path selects.
            _dgv_ListaXCodiceFornitore.Columns.Add(colCODICEFORNITORE)
            _dgv_ListaXCodiceFornitore.Columns.Add(colNOMEFORNITORE)
            _dgv_ListaXCodiceFornitore.Columns.Add(colPrezzo)
            _dgv_ListaXCodiceFornitore.Columns.Add(colDESCRIZIONE)
            _dgv_ListaXCodiceFornitore.Columns.Add(colGiacenza)
            _dgv_ListaXCodiceFornitore.Columns.Add(colOrdGene)
            _dgv_ListaXCodiceFornitore.Columns.Add(colVantaggioso)
            _dgv_ListaXCodiceFornitore.Columns.Add(colCODICE)

            For Each coldgv As DataGridViewColumn In _dgv_ListaXCodiceFornitore.Columns
                coldgv.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Same columns as the supplier-code grid, but description comes first. The handlers read every
    ''' column by name, so only the Down-arrow cell index depends on this order.
    ''' </summary>
    Private Sub formattagrigliaRicercaXDescrizione()

        Dim colCODICEFORNITORE As DataGridViewTextBoxColumn
        Dim colNOMEFORNITORE As DataGridViewTextBoxColumn
        Dim colDESCRIZIONE As DataGridViewTextBoxColumn
        Dim colPrezzo As DataGridViewTextBoxColumn
        Dim colGiacenza As DataGridViewTextBoxColumn
        Dim colOrdGene As DataGridViewTextBoxColumn
        Dim colVantaggioso As DataGridViewTextBoxColumn
        Dim colCODICE As DataGridViewTextBoxColumn
        Try
            With _dgv_ListaXDescrizione
                .RowHeadersVisible = False

                .Columns.Clear()

                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black

                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With

            colDESCRIZIONE = New DataGridViewTextBoxColumn
            With colDESCRIZIONE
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


            colCODICEFORNITORE = New DataGridViewTextBoxColumn
            With colCODICEFORNITORE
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


            colNOMEFORNITORE = New DataGridViewTextBoxColumn
            With colNOMEFORNITORE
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

            colPrezzo = New DataGridViewTextBoxColumn
            With colPrezzo
                .Visible = True
                .HeaderText = "Prezzo"
                .DataPropertyName = "PREZZO"
                .Name = "PREZZO"
                .Width = 70
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            colGiacenza = New DataGridViewTextBoxColumn
            With colGiacenza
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

            colOrdGene = New DataGridViewTextBoxColumn
            With colOrdGene
                .Visible = False
                .HeaderText = "ORDGENERALE"
                .DataPropertyName = "ORDGENERALE"
                .Name = "ORDGENERALE"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Long)
            End With

            colVantaggioso = New DataGridViewTextBoxColumn
            With colVantaggioso
                .Visible = False
                .HeaderText = "VANTAGGIOSO"
                .DataPropertyName = "VANTAGGIOSO"
                .Name = "VANTAGGIOSO"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Long)
            End With

            colCODICE = New DataGridViewTextBoxColumn
            With colCODICE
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


            ' In this order index 2 is NOMEFORNITORE.
            _dgv_ListaXDescrizione.Columns.Add(colDESCRIZIONE)
            _dgv_ListaXDescrizione.Columns.Add(colCODICEFORNITORE)
            _dgv_ListaXDescrizione.Columns.Add(colNOMEFORNITORE)
            _dgv_ListaXDescrizione.Columns.Add(colPrezzo)
            _dgv_ListaXDescrizione.Columns.Add(colGiacenza)
            _dgv_ListaXDescrizione.Columns.Add(colOrdGene)
            _dgv_ListaXDescrizione.Columns.Add(colVantaggioso)
            _dgv_ListaXDescrizione.Columns.Add(colCODICE)

            For Each coldgv As DataGridViewColumn In _dgv_ListaXDescrizione.Columns
                coldgv.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

#End Region

#Region " Report Multi Azienda "
    ''' <summary>
    ''' Returns True only when at least one machine is listed and the operator answers yes. Any
    ''' error is reported and gives False, so machine sales are then included.
    ''' </summary>
    Private Function escludiVenditeVendingMachineWithWs() As Boolean
        Try
            If checkVendingMachinesWithWS() Then
                If Msg.Question("Si desidera escludere eventuali vendite importate dai distributori?", True, 0) Then
                    Return True
                End If
            End If
            Return False
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' True when the machine-list procedure returns at least one row. Errors are reported and
    ''' treated as no machines, so the caller does not ask the question.
    ''' </summary>
    Private Function checkVendingMachinesWithWS() As Boolean
        Dim dtRes As DataTable = Nothing
        Try
            dtRes = New DataTable("T")
            Using cn As New SqlClient.SqlConnection(GestioneDB.CNS(0))
                cn.Open()
                GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_VENDING_MACHINES_LIST_MACHINES", Nothing, dtRes)
            End Using
            If dtRes.Rows.Count > 0 Then
                Return True
            End If
            Return False
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Return False
        End Try
    End Function
#End Region

End Class
