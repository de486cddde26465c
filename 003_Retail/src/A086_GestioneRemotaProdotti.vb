''' <summary>
''' Back-office form for linking products to update groups, browsing downloaded insert and update
''' operations with their details, deleting an operation, and reading the full operations log. Every
''' grid is filled from a stored procedure on the connection string GestioneDB.CNS(0).
''' </summary>
Public Class A086_GestioneRemotaProdotti

#Region " CONST & VARS"
    ''' <summary>
    ''' Resizes this form's controls from a 1024x768 reference layout and a 566x633 design size. It
    ''' is built in the constructor and disposed and cleared in FormClosed, so nothing may use it
    ''' after the form has closed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A086_GestioneRemotaProdotti"
    Private Const MSGPREFX As String = "XXXX"

    ''' <summary>
    ''' When set, this container becomes the form's MdiParent in the constructor. When it is
    ''' Nothing, the form is a top-level window and both MDI offsets are forced to 0.
    ''' </summary>
    Private _contenitoreMDI As System.Windows.Forms.Form = Nothing
    Private _chiamante As System.Windows.Forms.Form = Nothing

    ''' <summary>
    ''' Decimal initialised to Nothing starts at 0. The constructor adds the Y offset to the
    ''' title-bar height and the X offset to the border width passed to RidimensionamentoForm, so
    ''' they take effect only when an MDI container is supplied.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing

    ''' <summary>
    ''' The placeholder group with id 0 that LoadComboGruppi creates. Gruppo does not override
    ''' Equals, so combo selection and dictionary keys compare by reference. Resetting the combo
    ''' only works by assigning this same instance back to SelectedValue; a new Gruppo with id 0
    ''' would not match. LoadComboGruppi replaces it on each call.
    ''' </summary>
    Private _emptyKey As Gruppo

    ''' <summary>
    ''' A single table instance that stays bound to the search list from the constructor onward.
    ''' Searches clear it and refill it in place, and picking a product empties it again, so the
    ''' grid always shows the latest prefix result.
    ''' </summary>
    Private TABELLARICERCADESC As New DataTable("TABELLARICDESC")
    Private _codProdotto As String = String.Empty
#End Region

    ''' <summary>
    ''' Order matters here. InitializeComponent must create the grids before the format methods add
    ''' their columns. Each column's DataPropertyName is set before any DataTable is bound, so later
    ''' loads fill those columns by field name. The detail grid starts with the insert layout until
    ''' a file row is clicked.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Try
            ' This call is required by the Windows Form Designer.
            InitializeComponent()
            formatGridLink()
            formatGridFiles()
            formatGridDettagliINS()
            formatGridLOG()
            formattagrigliaRicercaXDescrizione()
            ' Add any initialization after the InitializeComponent() call.
            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI

            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY

            With Me
                ' These match the 566x633 design size given to RidimensionamentoForm below, so the
                ' rescaler starts from the size the layout was built for.
                .Width = 566
                .Height = 633
                ' Only the size changes to 8.25 points; the designer's font family and style are
                ' kept.
                .Font = New Font(.Font.FontFamily, CSng(8.25D), .Font.Style)
                .Location = New Point(0, 0)

                'Aggiunta del supporto MDI
                If Not IsNothing(._contenitoreMDI) Then
                    ' Setting MdiParent makes the form a child window inside the supplied
                    ' container, which is why the MDI offsets are kept and passed on to the
                    ' rescaler.
                    .MdiParent = ._contenitoreMDI
                Else
                    ' With no container there is no MDI frame to allow for. Zeroing both offsets
                    ' makes the rescaler use only the standard title and border sizes.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If

            End With

            'Inizializzo
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + Me._offsetMDIY, _VG_SCALING_bordoWidthFTW + Me._offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 566, 633)

            'CARICAMENTO IMMAGINI E TESTI
            CaricaImmagini()
            CaricaTesti()
            ' The DataSource is bound once here. LoadGridRicercaForDesc later assigns the same
            ' table again, which leaves the binding unchanged.
            _dgv_ListaXDescrizione.DataSource = TABELLARICERCADESC
        Catch ex As Exception
            ' Every handler in this form reports exceptions the same way: GestioneErrori.TraceErr
            ' builds the trace and Msg.Err shows it. The exception is swallowed, so the caller
            ' carries on after the message.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me
            End With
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

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' FormClosed runs after the close is final, so this is where the rescaler is released. If
    ''' Clean_GC returns False, the code throws on purpose so the failure is reported through the
    ''' shared error message instead of being ignored.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            'Chiudo le connessioni aperte con il getResoultion Custom
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            'Chiamato al fine di pulizia dei componenti non distrutti dal chiamante, non bloccante in quanto
            'tutto in try catch. Il parametro a True nasconde in maniera automatica gli errori generati dalle
            'Componenti con classi COM CKEEPERLIB,CGActivex
            If Not F_Application.Clean_GC Then Throw New Exception("Error on cleaning GC.")
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' This handler is also called directly from the Load handler with Nothing arguments when the
    ''' group list cannot be loaded, so it must not use sender or e.
    ''' </summary>
    Private Sub bnEsci_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _bnEsci.Click
        Try
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' A plain holder for one combo entry: the group id from ID_GRUPPO and its description. Without
    ''' Equals or GetHashCode overrides, two instances with the same id are still different keys and
    ''' different combo values.
    ''' </summary>
    Private Class Gruppo
        Public id As Integer
        Public descrizione As String
    End Class

#Region " GESTIONE FORM "
    ''' <summary>
    ''' Startup sequence. The group combo is filled first, and the form closes itself if that fails.
    ''' The links, files and full log grids are then loaded. The detail grid gets no data until a
    ''' file row is clicked. Selections are cleared at the end so no row looks chosen.
    ''' </summary>
    Private Sub A086_GestioneRemotaProdotti_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' False comes back in two cases: the group table returned no rows, or an exception was
            ' already reported inside LoadComboGruppi. In the second case the user sees the error
            ' message and then this info message.
            If Not LoadComboGruppi() Then
                Msg.Info("Tentativo caricamento Gruppi non riuscito", True, 0)
                bnEsci_Click(Nothing, Nothing)
                ' Close only marks the form to close. Exit Sub keeps the grid loads below from
                ' running against a form that is shutting down.
                Exit Sub
            End If
            loadGridCollegamenti()
            loadGridFiles()
            loadGridLogCompleto()
            _dgvCollegamenti.ClearSelection()
            _dgvListaFiles.ClearSelection()
            _dgvDettaglioFile.ClearSelection()
            _dgvLogGenerale.ClearSelection()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region "GESTIONE GRIGLIE"
    ''' <summary>
    ''' Each group row becomes a new Gruppo key whose display text is the id in braces followed by
    ''' the description. For example, id 3 with description Bevande shows as "{3} Bevande". The
    ''' placeholder is added only when at least one group exists. The combo then shows the text and
    ''' returns the Gruppo as SelectedValue.
    ''' </summary>
    Private Function LoadComboGruppi() As Boolean
        Dim dic As New Generic.Dictionary(Of Gruppo, String)
        Try
            Using CN As New System.Data.SqlClient.SqlConnection(GestioneDB.CNS(0))
                CN.Open()
                Dim RD As SqlClient.SqlDataReader = Nothing
                ' FillRDByCMD returns the open reader through the RD argument. The reader is
                ' closed explicitly below, and the Using block closes the connection even when
                ' reading throws.
                Call GestioneDB.FillRDByCMD(CN, Nothing, "SELECT * FROM AGGTAB2016_IDGRUPPI_LINK ORDER BY ID_GRUPPO", RD)
                While RD.Read
                    Dim el As New Gruppo
                    el.id = CInt(RD.Item("ID_GRUPPO"))
                    el.descrizione = RD.Item("DESCRIZIONE_CATEGORIA_RIFERIMENTO").ToString
                    ' Each row gets a fresh Gruppo instance, so Add never sees the same key twice.
                    ' A duplicated ID_GRUPPO in the table would simply appear twice in the combo.
                    dic.Add(el, "{" + CInt(RD.Item("ID_GRUPPO")).ToString + "} " + RD.Item("DESCRIZIONE_CATEGORIA_RIFERIMENTO").ToString)
                End While
                RD.Close()
            End Using
            ' The count is checked before the placeholder is added. An empty group table therefore
            ' counts as failure instead of showing a combo that holds only the placeholder.
            If dic.Count = 0 Then
                Return False
            End If
            'Aggiungo elemento vuoto
            Dim gruppoVuoto As New Gruppo
            gruppoVuoto.id = 0
            gruppoVuoto.descrizione = "Seleziona il Gruppo di Appartenenza...."
            _emptyKey = gruppoVuoto
            ' The placeholder goes in after the real groups. The code selects it explicitly
            ' through SelectedValue below rather than relying on its position in the list.
            dic.Add(_emptyKey, _emptyKey.descrizione)
            With _cmbListaGruppi
                ' A BindingSource over the dictionary exposes its KeyValuePair entries.
                ' DisplayMember Value shows the formatted text, and ValueMember Key makes
                ' SelectedValue the Gruppo object itself. The pick handlers and SaveChanges read
                ' .id from it through late binding.
                .DataSource = New System.Windows.Forms.BindingSource(dic, Nothing)
                .DisplayMember = "Value"
                .ValueMember = "Key"
                ' The selection matches by reference against the placeholder added above, so the
                ' combo opens on the prompt and not on the first real group.
                .SelectedValue = _emptyKey
            End With
            Return True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The configured links come from a parameterless procedure into a fresh DataTable. The table
    ''' keeps its rows after the Using block closes the connection, so it can be bound afterwards.
    ''' The predefined columns pick up DESCRIZIONE_CATEGORIA_RIFERIMENTO, DENOMINAZIONE and the
    ''' hidden ID_GRUPPO by name.
    ''' </summary>
    Private Sub loadGridCollegamenti()
        Try
            Dim dt As New DataTable("T")
            Using CN As New System.Data.SqlClient.SqlConnection(GestioneDB.CNS(0))
                CN.Open()
                Call GestioneDB.FillDataTableBySPInTransazione(CN, Nothing, "SP_AGGTAB2016_MANAGE_CFG_SELECT", Nothing, dt)
            End Using
            ' A new table replaces the old DataSource on every reload, so after a save or delete
            ' the grid shows only what the procedure currently returns.
            _dgvCollegamenti.DataSource = dt
            _dgvCollegamenti.ClearSelection()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The downloaded operations list is loaded the same way as the links grid. Rows fill the
    ''' NOMEFILE, DATA and STATO columns, and NOMEFILE is the key the click handlers read.
    ''' </summary>
    Private Sub loadGridFiles()
        Try
            Dim dt As New DataTable("T")
            Using CN As New System.Data.SqlClient.SqlConnection(GestioneDB.CNS(0))
                CN.Open()
                Call GestioneDB.FillDataTableBySPInTransazione(CN, Nothing, "SP_AGGTAB2016_MANAGE_FILES_SELECT", Nothing, dt)
            End Using
            _dgvListaFiles.DataSource = dt
            _dgvListaFiles.ClearSelection()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The rows of one operation are loaded by file name, passed as a 200-character NVarChar.
    ''' Callers must already have chosen the insert or update column layout, because this method
    ''' only binds data and leaves the columns as they are.
    ''' </summary>
    Private Sub loadGridDettagliFile(ByVal file As String)
        Try
            Dim dt As New DataTable("T")
            Using CN As New System.Data.SqlClient.SqlConnection(GestioneDB.CNS(0))
                CN.Open()
                Dim par(0) As SqlClient.SqlParameter
                par(0) = GestioneDB.GetPar__IN("@FILE", file, SqlDbType.NVarChar, 200)
                Call GestioneDB.FillDataTableBySPInTransazione(CN, Nothing, "SP_AGGTAB2016_MANAGE_INS_AGG_SCR_SELECT", par, dt)
            End Using
            ' Only fields whose names match a column in the current layout are displayed.
            _dgvDettaglioFile.DataSource = dt
            _dgvDettaglioFile.ClearSelection()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The full event log is loaded once at startup into the CODICE, EVENTO, DATA and DESCRITTIVO
    ''' columns. Nothing else on this form reloads it, so it is not refreshed by later saves or
    ''' deletes.
    ''' </summary>
    Private Sub loadGridLogCompleto()
        Try
            Dim dt As New DataTable("T")
            Using CN As New System.Data.SqlClient.SqlConnection(GestioneDB.CNS(0))
                CN.Open()
                Call GestioneDB.FillDataTableBySPInTransazione(CN, Nothing, "SP_AGGTAB2016_MANAGE_ECG_SELECT", Nothing, dt)
            End Using
            _dgvLogGenerale.DataSource = dt
            _dgvLogGenerale.ClearSelection()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the link between the selected group and _codProdotto. The pick handlers call this
    ''' only after checking that the group id is not 0 and the code is not blank. The group id is
    ''' read late-bound from the Gruppo in SelectedValue, and the code goes as NChar(16).
    ''' </summary>
    Private Sub SaveChanges()
        Try
            Using CN As New System.Data.SqlClient.SqlConnection(GestioneDB.CNS(0))
                CN.Open()
                Dim par(1) As SqlClient.SqlParameter
                par(0) = GestioneDB.GetPar__IN("@ID_GRUPPO", CInt(_cmbListaGruppi.SelectedValue.id), SqlDbType.Int, 0)
                par(1) = GestioneDB.GetPar__IN("@CODE_PRODOTTO", _codProdotto, SqlDbType.NChar, 16)
                ' The transaction argument is Nothing, so no transaction is opened by this form
                ' around the call.
                Call GestioneDB.EseguiSPInTransazione(CN, Nothing, "SP_AGGTAB2016_MANAGE_CFG_INSERT_LINK", par, 0)
            End Using
            ' These resets run only after EseguiSPInTransazione returns. If the procedure throws, the Catch skips
            ' them, and the text and code stay as they were.
            _txtProdotto.Text = String.Empty
            _codProdotto = String.Empty
            _cmbListaGruppi.SelectedValue = _emptyKey
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Calls the same procedure that SaveChanges uses, with the group id taken from the links grid
    ''' and an empty product code instead of a picked one. The effect of an empty code on the stored
    ''' link depends on the procedure. The caller reloads the grid afterwards.
    ''' </summary>
    Private Sub DeleteChanges(ByVal idGruppo As Integer)
        Try
            Using CN As New System.Data.SqlClient.SqlConnection(GestioneDB.CNS(0))
                CN.Open()
                Dim par(1) As SqlClient.SqlParameter
                par(0) = GestioneDB.GetPar__IN("@ID_GRUPPO", idGruppo, SqlDbType.Int, 0)
                par(1) = GestioneDB.GetPar__IN("@CODE_PRODOTTO", String.Empty, SqlDbType.NChar, 16)
                Call GestioneDB.EseguiSPInTransazione(CN, Nothing, "SP_AGGTAB2016_MANAGE_CFG_INSERT_LINK", par, 0)
            End Using
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes an operation by file name inside a ReadCommitted transaction. The procedure's work
    ''' is committed only if EseguiSPInTransazione returns without an error.
    ''' </summary>
    Private Sub DeleteFiles(ByVal file As String)
        ' Declared outside Try so the Catch can still reach it. It stays Nothing if Open or
        ' BeginTransaction throws, and the check in the Catch handles that case.
        Dim trans As System.Data.SqlClient.SqlTransaction = Nothing
        Try
            Using CN As New System.Data.SqlClient.SqlConnection(GestioneDB.CNS(0))
                CN.Open()

                trans = CN.BeginTransaction(IsolationLevel.ReadCommitted)

                Dim par(0) As SqlClient.SqlParameter
                par(0) = GestioneDB.GetPar__IN("@FILE", file, SqlDbType.NVarChar, 200)
                Call GestioneDB.EseguiSPInTransazione(CN, trans, "SP_AGGTAB2016_MANAGE_FILES_DELETE", par, 0)

                ' Commit is reached only if the procedure call returned normally. Any exception
                ' jumps straight to the Catch, leaving the work uncommitted.
                trans.Commit()
            End Using
        Catch ex As Exception
            ' When the Catch runs, the Using block has already disposed the connection. The
            ' Connection check keeps Rollback from being called on a transaction that is no longer
            ' tied to one, or on one that was never started.
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking a link row passes that row's hidden ID_GRUPPO to DeleteChanges without
    ''' asking for confirmation, then reloads the links grid. A RowIndex of -1 means the header was
    ''' clicked, and nothing happens.
    ''' </summary>
    Private Sub _dgvCollegamenti_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgvCollegamenti.CellMouseDoubleClick
        Try
            If e.RowIndex = -1 Then Exit Sub
            ' The hidden ID_GRUPPO column exists only because formatGridLink adds it. Removing
            ' that column would make this lookup fail.
            DeleteChanges(CInt((_dgvCollegamenti.Item("ID_GRUPPO", _dgvCollegamenti.CurrentCell.RowIndex).Value)))
            loadGridCollegamenti()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' A single click on an operation picks the detail layout from the file name and then loads its
    ''' rows. Names starting with Agg get the eight-column update layout. Any other name gets the
    ''' thirteen-column insert layout, which adds purchase price, weight, both EANs and pieces per
    ''' pack.
    ''' </summary>
    Private Sub _dgvListaFiles_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgvListaFiles.CellMouseClick
        Try
            If e.RowIndex = -1 Then Exit Sub
            Dim file As String = CStr(_dgvListaFiles.Item("NOMEFILE", _dgvListaFiles.CurrentCell.RowIndex).Value)
            _dgvDettaglioFile.Controls.Clear()
            _dgvDettaglioFile.Refresh()
            ' Substring(0, 3) needs at least three characters. A shorter name throws here, and the
            ' shared Catch reports it. For example, "AggXYZ" takes the update layout and "InsXYZ"
            ' the insert layout.
            If file.Substring(0, 3) = "Agg" Then
                formatGridDettagliAGG()
            Else
                formatGridDettagliINS()
            End If
            ' Data is loaded only after the columns are rebuilt, so the fields bind to the layout
            ' that was just chosen.
            loadGridDettagliFile(file)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Deletion asks for confirmation first. For Agg operations the prompt adds the warning that
    ''' later updates are removed too. Both grids are reloaded whatever the answer. The detail grid
    ''' keeps whatever column layout was last set, because this handler does not rebuild it.
    ''' </summary>
    Private Sub _dgvListaFiles_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgvListaFiles.CellMouseDoubleClick
        Try
            If e.RowIndex = -1 Then Exit Sub
            Dim file As String = CStr(_dgvListaFiles.Item("NOMEFILE", _dgvListaFiles.CurrentCell.RowIndex).Value)
            ' IIf evaluates both texts and picks one at run time by the same three-character
            ' prefix test used for the layout choice, so the same short-name exception applies
            ' here.
            If Msg.Question("Vuoi eliminare l'operazione selezionata?," & vbNewLine & IIf(file.Substring(0, 3) = "Agg", "Verranno eliminati anche gli aggiornamenti successivi a questa data, CONTINUARE?", "CONTINUARE?"), True, 0) Then
                DeleteFiles(file)
            End If
            loadGridFiles()
            ' After a delete, the detail grid is queried again with the removed file name, so it
            ' shows whatever the procedure still returns for that name.
            loadGridDettagliFile(file)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The grid formatters share one pattern. Each one resets the columns, allows a single full-row
    ''' selection, gives every column the same Name and DataPropertyName, and makes all columns
    ''' read-only and unsortable. Item("NAME", row) lookups elsewhere depend on those Names.
    ''' </summary>
    Private Sub formatGridLink()
        Try
            With _dgvCollegamenti
                .RowHeadersVisible = False
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .ClearSelection()
            End With
            Dim colGruppo As New DataGridViewTextBoxColumn
            With colGruppo
                .Visible = True
                .HeaderText = "Gruppo"
                .DataPropertyName = "DESCRIZIONE_CATEGORIA_RIFERIMENTO"
                .Name = "DESCRIZIONE_CATEGORIA_RIFERIMENTO"
                .Width = 230
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colProdotto As New DataGridViewTextBoxColumn
            With colProdotto
                .Visible = True
                .HeaderText = "Prodotto"
                .DataPropertyName = "DENOMINAZIONE"
                .Name = "DENOMINAZIONE"
                .Width = 230
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colIdGruppo As New DataGridViewTextBoxColumn
            With colIdGruppo
                ' ID_GRUPPO is hidden at minimal width but still bound. It is the only place the
                ' double-click handler can read the group id from.
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "ID_GRUPPO"
                .Name = "ID_GRUPPO"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(Integer)
            End With

            _dgvCollegamenti.Columns.Add(colGruppo)
            _dgvCollegamenti.Columns.Add(colProdotto)
            _dgvCollegamenti.Columns.Add(colIdGruppo)
            For Each col As DataGridViewColumn In _dgvCollegamenti.Columns
                col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The operations list has three read-only columns. The unlabelled NOMEFILE column carries the
    ''' file name that drives the detail layout choice, the detail query and the delete.
    ''' </summary>
    Private Sub formatGridFiles()
        Try
            With _dgvListaFiles
                .RowHeadersVisible = False
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .ClearSelection()
            End With
            Dim colNomeFile As New DataGridViewTextBoxColumn
            With colNomeFile
                .Visible = True
                .HeaderText = ""
                .DataPropertyName = "NOMEFILE"
                .Name = "NOMEFILE"
                .Width = 230
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colData As New DataGridViewTextBoxColumn
            With colData
                .Visible = True
                .HeaderText = "Data Scarico"
                .DataPropertyName = "DATA"
                .Name = "DATA"
                .Width = 120
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colStato As New DataGridViewTextBoxColumn
            With colStato
                .Visible = True
                .HeaderText = "Stato"
                .DataPropertyName = "STATO"
                .Name = "STATO"
                .Width = 50
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            _dgvListaFiles.Columns.Add(colNomeFile)
            _dgvListaFiles.Columns.Add(colData)
            _dgvListaFiles.Columns.Add(colStato)
            For Each col As DataGridViewColumn In _dgvListaFiles.Columns
                col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The insert layout, with thirteen columns. The constructor applies it as the default, and the
    ''' click handler reapplies it for every file name that does not start with Agg. Columns.Clear
    ''' at the start lets it replace the update layout without leftovers.
    ''' </summary>
    Private Sub formatGridDettagliINS()
        Try
            With _dgvDettaglioFile
                .RowHeadersVisible = False
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .ClearSelection()
            End With
            Dim colCodice As New DataGridViewTextBoxColumn
            With colCodice
                .Visible = True
                .HeaderText = "Codice"
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = 70
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colDenominazione As New DataGridViewTextBoxColumn
            With colDenominazione
                .Visible = True
                .HeaderText = "Denominazione"
                .DataPropertyName = "DENOMINAZIONE"
                .Name = "DENOMINAZIONE"
                .Width = 250
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colPrezzoVen As New DataGridViewTextBoxColumn
            With colPrezzoVen
                .Visible = True
                .HeaderText = "Prezzo Vendita"
                .DataPropertyName = "PREZZOVEN"
                .Name = "PREZZOVEN"
                .Width = 100
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colPrezzoAcq As New DataGridViewTextBoxColumn
            With colPrezzoAcq
                .Visible = True
                .HeaderText = "Prezzo Acquisto"
                .DataPropertyName = "PREZZOACQ"
                .Name = "PREZZOACQ"
                .Width = 100
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colPeso As New DataGridViewTextBoxColumn
            With colPeso
                .Visible = True
                .HeaderText = "Peso"
                .DataPropertyName = "PESO"
                .Name = "PESO"
                .Width = 50
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colEanSing As New DataGridViewTextBoxColumn
            With colEanSing
                .Visible = True
                .HeaderText = "Ean Singolo"
                .DataPropertyName = "EANSINGOLO"
                .Name = "EANSINGOLO"
                .Width = 150
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colEanConf As New DataGridViewTextBoxColumn
            With colEanConf
                .Visible = True
                .HeaderText = "Ean Conf."
                .DataPropertyName = "EANCONF"
                .Name = "EANCONF"
                .Width = 150
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colArtInConf As New DataGridViewTextBoxColumn
            With colArtInConf
                .Visible = True
                .HeaderText = "Art. in Conf."
                .DataPropertyName = "ARTINCONF"
                .Name = "ARTINCONF"
                .Width = 50
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colRecord As New DataGridViewTextBoxColumn
            With colRecord
                .Visible = True
                .HeaderText = "Data Record"
                .DataPropertyName = "DATARECORD"
                .Name = "DATARECORD"
                .Width = 150
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colEsecuzione As New DataGridViewTextBoxColumn
            With colEsecuzione
                .Visible = True
                .HeaderText = "Data Esecuzione"
                .DataPropertyName = "DATAESECUZIONE"
                .Name = "DATAESECUZIONE"
                .Width = 150
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colEffettuato As New DataGridViewTextBoxColumn
            With colEffettuato
                .Visible = True
                .HeaderText = "Effettuato"
                .DataPropertyName = "EFFETTUATO"
                .Name = "EFFETTUATO"
                .Width = 50
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colEsito As New DataGridViewTextBoxColumn
            With colEsito
                .Visible = True
                .HeaderText = "Esito"
                .DataPropertyName = "ESITO"
                .Name = "ESITO"
                .Width = 50
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colGruppo As New DataGridViewTextBoxColumn
            With colGruppo
                .Visible = True
                .HeaderText = "Gruppo"
                .DataPropertyName = "GRUPPO"
                .Name = "GRUPPO"
                .Width = 150
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            ' Columns appear in the order they are added here, not the order of the fields the
            ' procedure returns.
            _dgvDettaglioFile.Columns.Add(colCodice)
            _dgvDettaglioFile.Columns.Add(colDenominazione)
            _dgvDettaglioFile.Columns.Add(colPrezzoVen)
            _dgvDettaglioFile.Columns.Add(colPrezzoAcq)
            _dgvDettaglioFile.Columns.Add(colPeso)
            _dgvDettaglioFile.Columns.Add(colEanSing)
            _dgvDettaglioFile.Columns.Add(colEanConf)
            _dgvDettaglioFile.Columns.Add(colArtInConf)
            _dgvDettaglioFile.Columns.Add(colRecord)
            _dgvDettaglioFile.Columns.Add(colEsecuzione)
            _dgvDettaglioFile.Columns.Add(colEffettuato)
            _dgvDettaglioFile.Columns.Add(colEsito)
            _dgvDettaglioFile.Columns.Add(colGruppo)
            For Each col As DataGridViewColumn In _dgvDettaglioFile.Columns
                col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The update layout keeps only code, description, sale price, record and execution dates, done
    ''' flag, result and group. Fields outside this set that the procedure returns are not shown.
    ''' </summary>
    Private Sub formatGridDettagliAGG()
        Try
            With _dgvDettaglioFile
                .RowHeadersVisible = False
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .ClearSelection()
            End With
            Dim colCodice As New DataGridViewTextBoxColumn
            With colCodice
                .Visible = True
                .HeaderText = "Codice"
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = 70
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colDenominazione As New DataGridViewTextBoxColumn
            With colDenominazione
                .Visible = True
                .HeaderText = "Denominazione"
                .DataPropertyName = "DENOMINAZIONE"
                .Name = "DENOMINAZIONE"
                .Width = 250
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colPrezzoVen As New DataGridViewTextBoxColumn
            With colPrezzoVen
                .Visible = True
                .HeaderText = "Prezzo Vendita"
                .DataPropertyName = "PREZZOVEN"
                .Name = "PREZZOVEN"
                .Width = 100
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colRecord As New DataGridViewTextBoxColumn
            With colRecord
                .Visible = True
                .HeaderText = "Data Record"
                .DataPropertyName = "DATARECORD"
                .Name = "DATARECORD"
                .Width = 150
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colEsecuzione As New DataGridViewTextBoxColumn
            With colEsecuzione
                .Visible = True
                .HeaderText = "Data Esecuzione"
                .DataPropertyName = "DATAESECUZIONE"
                .Name = "DATAESECUZIONE"
                .Width = 150
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colEffettuato As New DataGridViewTextBoxColumn
            With colEffettuato
                .Visible = True
                .HeaderText = "Effettuato"
                .DataPropertyName = "EFFETTUATO"
                .Name = "EFFETTUATO"
                .Width = 50
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colEsito As New DataGridViewTextBoxColumn
            With colEsito
                .Visible = True
                .HeaderText = "Esito"
                .DataPropertyName = "ESITO"
                .Name = "ESITO"
                .Width = 50
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colGruppo As New DataGridViewTextBoxColumn
            With colGruppo
                .Visible = True
                .HeaderText = "Gruppo"
                .DataPropertyName = "GRUPPO"
                .Name = "GRUPPO"
                .Width = 150
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            _dgvDettaglioFile.Columns.Add(colCodice)
            _dgvDettaglioFile.Columns.Add(colDenominazione)
            _dgvDettaglioFile.Columns.Add(colPrezzoVen)
            _dgvDettaglioFile.Columns.Add(colRecord)
            _dgvDettaglioFile.Columns.Add(colEsecuzione)
            _dgvDettaglioFile.Columns.Add(colEffettuato)
            _dgvDettaglioFile.Columns.Add(colEsito)
            _dgvDettaglioFile.Columns.Add(colGruppo)
            For Each col As DataGridViewColumn In _dgvDettaglioFile.Columns
                col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The log grid gets four columns matching the fields of the full log procedure. Its headers
    ''' repeat the field names in capitals.
    ''' </summary>
    Private Sub formatGridLOG()
        Try
            With _dgvLogGenerale
                .RowHeadersVisible = False
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .ClearSelection()
            End With
            Dim colCodice As New DataGridViewTextBoxColumn
            With colCodice
                .Visible = True
                .HeaderText = "CODICE"
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = 70
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colEvento As New DataGridViewTextBoxColumn
            With colEvento
                .Visible = True
                .HeaderText = "EVENTO"
                .DataPropertyName = "EVENTO"
                .Name = "EVENTO"
                .Width = 250
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colData As New DataGridViewTextBoxColumn
            With colData
                .Visible = True
                .HeaderText = "DATA"
                .DataPropertyName = "DATA"
                .Name = "DATA"
                .Width = 120
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colDescrittivo As New DataGridViewTextBoxColumn
            With colDescrittivo
                .Visible = True
                .HeaderText = "DESCRITTIVO"
                .DataPropertyName = "DESCRITTIVO"
                .Name = "DESCRITTIVO"
                .Width = 500
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            _dgvLogGenerale.Columns.Add(colCodice)
            _dgvLogGenerale.Columns.Add(colEvento)
            _dgvLogGenerale.Columns.Add(colData)
            _dgvLogGenerale.Columns.Add(colDescrittivo)
            For Each col As DataGridViewColumn In _dgvLogGenerale.Columns
                col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The search list shows the description and, under the header Codice, the CODICEFORNITORE
    ''' field. The hidden column named CODICE holds the product CODICE that the pick handlers store
    ''' in _codProdotto. Unlike the other formatters, this one does not clear the selection.
    ''' </summary>
    Private Sub formattagrigliaRicercaXDescrizione()
        Try
            With _dgv_ListaXDescrizione
                .RowHeadersVisible = False
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With

            Dim colDesComp As New DataGridViewTextBoxColumn
            With colDesComp
                .Visible = True
                .HeaderText = "Descrizione"
                .DataPropertyName = "DESCRIZIONE"
                .Name = "DESCRIZIONE"
                .Width = 200
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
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
                .ValueType = GetType(String)
            End With
            ' Named CODICE so the pick handlers can read the product code by name even though the
            ' column is hidden.
            Dim colCodFor As New DataGridViewTextBoxColumn
            With colCodFor
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            _dgv_ListaXDescrizione.Columns.Add(colDesComp)
            _dgv_ListaXDescrizione.Columns.Add(colCodice)
            _dgv_ListaXDescrizione.Columns.Add(colCodFor)

            For Each colAll As DataGridViewColumn In _dgv_ListaXDescrizione.Columns
                colAll.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "GESTIONE RICERCA RAPIDA DESCRIZIONE"

    ''' <summary>
    ''' Every key released in the product box runs a new search, except Down. Down moves the focus
    ''' into the visible result list so the user can pick a row with Enter.
    ''' </summary>
    Private Sub _txt_KeyUpProdotti(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtProdotto.KeyUp
        Try
            Dim spostaSuGriglia As Boolean = False
            If e.KeyData = Keys.Down Then
                spostaSuGriglia = True
            End If
            LoadGridRicercaForDesc(spostaSuGriglia)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Two modes. With spostaSuGriglia set and the list visible, the first row is selected and
    ''' focused without querying. Otherwise the table is emptied and refilled by prefix search, and
    ''' the list is shown only when rows come back. The connection is created before Try so the
    ''' Finally can always release it.
    ''' </summary>
    Private Sub LoadGridRicercaForDesc(ByVal spostaSuGriglia As Boolean)
        Dim CN As New SqlClient.SqlConnection
        Try
            If spostaSuGriglia And _dgv_ListaXDescrizione.Visible Then
                _dgv_ListaXDescrizione.ClearSelection()
                ' Cells(1) is the visible Codice column of the first row. If the table is empty at
                ' that moment, Rows.Item(0) throws and the shared Catch reports it.
                _dgv_ListaXDescrizione.Rows.Item(0).Cells(1).Selected = True
                _dgv_ListaXDescrizione.Select()
            Else
                ' Old results are removed before the query, so an empty box or a query that fails
                ' leaves the bound table empty.
                TABELLARICERCADESC.Rows.Clear()
                CN.ConnectionString = GestioneDB.CNS(0)
                ' The connection is opened even when the text is blank. KillConn in the Finally
                ' releases it on every path.
                CN.Open()
                If _txtProdotto.Text.Trim.Length > 0 Then
                    'Creazione Parametri
                    Dim PAR(2) As SqlClient.SqlParameter
                    ' The trimmed text is sent as the prefix, limited to 100 characters. @MSG is
                    ' declared as an output parameter, but its returned value is not read here.
                    PAR(0) = GestioneDB.GetPar__IN("@PREFIX", _txtProdotto.Text.Trim, SqlDbType.VarChar, 100)
                    PAR(1) = GestioneDB.GetPar__IN("@TIPOINPUT", 2, SqlDbType.TinyInt, 0)
                    PAR(2) = GestioneDB.GetPar_OUT("@MSG", String.Empty, SqlDbType.NVarChar, 100)
                    GestioneDB.FillDataTableBySPInTransazione(CN, Nothing, "SP_NEW_MULTIFORNITORI_SELECT_PRODOTTI_BY_PREFISSO", PAR, TABELLARICERCADESC)
                    ' With no match, the list is hidden, so it never shows an empty table.
                    If TABELLARICERCADESC.Rows.Count > 0 Then
                        _dgv_ListaXDescrizione.DataSource = TABELLARICERCADESC
                        _dgv_ListaXDescrizione.Visible = True
                        _dgv_ListaXDescrizione.ClearSelection()
                    Else
                        _dgv_ListaXDescrizione.Visible = False
                    End If
                Else
                    ' A blank box hides the list, so clearing the text also closes the
                    ' suggestions.
                    If Not IsNothing(_dgv_ListaXDescrizione) Then
                        _dgv_ListaXDescrizione.Visible = False
                    End If
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(CN)
        End Try
    End Sub

    ''' <summary>
    ''' Clicking a search result stores its code and description and then validates them. A blank
    ''' code or the placeholder group (id 0) shows a message and clears the input. Otherwise the
    ''' link is saved and the links grid reloaded. The Finally runs on every exit, including those
    ''' early returns, hiding the list and emptying its table.
    ''' </summary>
    Private Sub _dgv_ListaXDescrizione_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgv_ListaXDescrizione.CellMouseClick
        If e.RowIndex = -1 Then Exit Sub
        Dim dgv As DataGridView = Nothing
        Try
            dgv = New DataGridView
            ' The sender is the search grid itself, so the code and the description below both
            ' come from the same clicked row.
            dgv = CType(sender, DataGridView)
            _codProdotto = CType(dgv.Item("CODICE", dgv.CurrentCell.RowIndex).Value, String)
            _txtProdotto.Text = CType(_dgv_ListaXDescrizione.Item("DESCRIZIONE", _dgv_ListaXDescrizione.CurrentCell.RowIndex).Value(), String).Trim()
            If _codProdotto.Trim = String.Empty Then
                Msg.Info("Selezionare un prodotto!", True, 0)
                _txtProdotto.Text = String.Empty
                Exit Sub
            End If
            ' Group id 0 belongs only to the placeholder set in LoadComboGruppi. It means no real
            ' group is selected in the combo.
            If CInt(_cmbListaGruppi.SelectedValue.id) = 0 Then
                Msg.Info("Selezionare un gruppo!", True, 0)
                _txtProdotto.Text = String.Empty
                _codProdotto = String.Empty
                Exit Sub
            End If
            SaveChanges()
            loadGridCollegamenti()
        Catch ex As Exception
            _txtProdotto.Text = String.Empty
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(dgv) Then
                dgv.Visible = False
                dgv = Nothing
                ' The clear is queued with BeginInvoke. The rows are removed only after this
                ' handler returns, not while the grid is still handling the click on one of them.
                BeginInvoke(New MethodInvoker(AddressOf TABELLARICERCADESC.Rows.Clear))
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Enter on the search list does the same pick as a mouse click: same fields, same checks, same
    ''' save and reload. Any other key is left to the grid's normal navigation.
    ''' </summary>
    Private Sub _dgv_ListaXDescrizione_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _dgv_ListaXDescrizione.KeyDown
        Dim dgv As DataGridView = Nothing
        Try
            If e.KeyData = Keys.Enter Then
                dgv = New DataGridView
                dgv = CType(sender, DataGridView)
                _codProdotto = CType(dgv.Item("CODICE", dgv.CurrentCell.RowIndex).Value, String)
                _txtProdotto.Text = CType(_dgv_ListaXDescrizione.Item("DESCRIZIONE", _dgv_ListaXDescrizione.CurrentCell.RowIndex).Value(), String).Trim()
                If _codProdotto.Trim = String.Empty Then
                    Msg.Info("Selezionare un prodotto!", True, 0)
                    _txtProdotto.Text = String.Empty
                    Exit Sub
                End If
                If CInt(_cmbListaGruppi.SelectedValue.id) = 0 Then
                    Msg.Info("Selezionare un gruppo!", True, 0)
                    _txtProdotto.Text = String.Empty
                    _codProdotto = String.Empty
                    Exit Sub
                End If
                SaveChanges()
                loadGridCollegamenti()
            End If
        Catch ex As Exception
            _txtProdotto.Text = String.Empty
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Only the Enter path hides the list and empties its table. Arrow keys leave the list
            ' as it is, so the user can keep moving between rows.
            If e.KeyData = Keys.Enter AndAlso Not IsNothing(dgv) Then
                dgv.Visible = False
                dgv = Nothing
                ' Unlike the click handler, this clears the rows straight away instead of queuing
                ' the clear.
                TABELLARICERCADESC.Rows.Clear()
            End If
        End Try
    End Sub

#End Region

#Region "TIMER DI START"
    ''' <summary>
    ''' Clears the selection on the links, files and detail grids but not on the log grid. The
    ''' Finally disables the timer, so each time it is enabled this handler runs only once.
    ''' </summary>
    Private Sub TimerInvisibleColumnsOnStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerInvisibleColumnsOnStart.Tick
        Try
            _dgvCollegamenti.ClearSelection()
            _dgvListaFiles.ClearSelection()
            _dgvDettaglioFile.ClearSelection()
        Catch ex As Exception
            TimerInvisibleColumnsOnStart.Enabled = False
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            TimerInvisibleColumnsOnStart.Enabled = False
        End Try
    End Sub
#End Region

End Class
