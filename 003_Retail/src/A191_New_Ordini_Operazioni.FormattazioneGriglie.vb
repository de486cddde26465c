' Sets up three grids on the order-operations form and lets the user save per-supplier generation
' settings for stations and categories. Opening the supplier combo reloads suppliers from a stored
' procedure into `_listaFornitori`, a code array that runs parallel to the combo items. Picking a
' supplier sets `_codFornitore`, fills the station and category grids and unlocks them for
' editing. Either save button runs one transaction: it deletes the old settings, then inserts one
' row per ticked checkbox, then commits and resets the screen. The query helpers read the clicked
' button's name to choose between the selected supplier code and the "TUTTI" code.
Option Explicit On

Imports System.Data.SqlClient
Imports System.ComponentModel

Partial Public Class A191_New_Ordini_Operazioni
    Inherits System.Windows.Forms.Form

#Region "Formattazioni Griglie"
    ''' <summary>
    ''' Builds the seven columns of the export grid, six visible and one hidden integer ID, all
    ''' read-only and centred. `DataPropertyName` must match the column names of the bound data, or
    ''' the cells stay empty.
    ''' </summary>
    Private Sub formattagrigliaExport()
        Try
            With Me._dgv_export
                ' Existing columns are cleared first, so calling this again rebuilds the layout
                ' instead of adding duplicate columns.
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.DarkGray
                .DefaultCellStyle.ForeColor = Color.Black

            End With

            Dim codiceCol As New DataGridViewTextBoxColumn
            With codiceCol
                .Visible = True
                .HeaderText = "Fornitore"
                .DataPropertyName = "Fornitore"
                .Name = "Fornitore"
                .Width = 150

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' Each visible column gets the same bold 8.25-point header font, so the headers
                ' look uniform.
                .HeaderCell.Style.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim locazioneCol As New DataGridViewTextBoxColumn
            With locazioneCol
                .Visible = True
                .HeaderText = "Destinazione"

                .DataPropertyName = "Locazione"
                .Name = "Locazione"
                .Width = 150

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim nomeCol As New DataGridViewTextBoxColumn
            With nomeCol
                .Visible = True
                .HeaderText = "Nome"

                .DataPropertyName = "Nome"
                .Name = "Nome"
                .Width = 100

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)

            End With

            Dim tipoCol As New DataGridViewTextBoxColumn
            With tipoCol
                .Visible = True
                .HeaderText = "Tipo"
                .DataPropertyName = "Tipo"
                .Name = "Tipo"
                .Width = 100

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)

            End With

            Dim evento As New DataGridViewTextBoxColumn
            With evento
                .Visible = True
                .HeaderText = "Evento"
                .DataPropertyName = "Evento"
                .Name = "Evento"
                .Width = 200

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)

            End With

            ' This column has an empty header, so only its values show; its width matches the Nome
            ' and Tipo columns.
            Dim wstgsCol As New DataGridViewTextBoxColumn
            With wstgsCol
                .Visible = True
                .HeaderText = ""
                .DataPropertyName = "wstgs"
                .Name = "wstgs"
                .Width = 100


                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            ' The ID is kept as a hidden integer column so code can read a row's key without the
            ' user seeing it. Its width is the minimum because it is never displayed.
            Dim idCol As New DataGridViewTextBoxColumn
            With idCol
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "ID"
                .Name = "ID"
                .Width = .MinimumWidth

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(Integer)
            End With


            ' The order of the `Add` calls sets the display order, from left to right: Fornitore,
            ' Locazione, Nome, Tipo, Evento, wstgs, ID.
            Me._dgv_export.Columns.Add(codiceCol)
            Me._dgv_export.Columns.Add(locazioneCol)
            Me._dgv_export.Columns.Add(nomeCol)
            Me._dgv_export.Columns.Add(tipoCol)
            Me._dgv_export.Columns.Add(evento)
            Me._dgv_export.Columns.Add(wstgsCol)
            Me._dgv_export.Columns.Add(idCol)

            ' Turning off sorting on every column stops header clicks from reordering rows, so
            ' rows stay in the order they were bound.
            For Each _dgvc As DataGridViewColumn In Me._dgv_export.Columns
                _dgvc.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            ' Any layout failure is reported through the shared error routine and not rethrown, so
            ' form setup carries on.
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

    End Sub
    ''' <summary>
    ''' Lays out the station grid. It has a read-only name, two editable checkboxes that become
    ''' saved settings, and a hidden `CODICE` key. The save handler reads cells by these column
    ''' names, so renaming a column breaks saving.
    ''' </summary>
    Private Sub formattagrigliaPostazioni()
        Try

            With Me._dgvListaPostazioni
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.DarkGray
                .DefaultCellStyle.ForeColor = Color.Black
            End With

            Dim denominazioneCol As New DataGridViewTextBoxColumn
            With denominazioneCol
                .Visible = True
                .HeaderText = "Denominazione Postazione"
                .DataPropertyName = "DENOMINAZIONE"
                .Name = "DENOMINAZIONE"
                .Width = 150

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            ' The column-level `ReadOnly = False` only takes effect while the grid itself is not
            ' read-only. The supplier selection handler turns grid-level read-only off, and the
            ' save handler turns it back on.
            Dim onlyItself As New DataGridViewCheckBoxColumn
            With onlyItself
                .Visible = True
                .HeaderText = "Generazione Separata"
                .DataPropertyName = "ONLYITSELF"
                .Name = "ONLYITSELF"
                .Width = 50

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .ValueType = GetType(Boolean)
            End With

            ' A ticked cell here causes a separate insert through the base-data procedure when
            ' saving. It is independent of the "Generazione Separata" column in the same row.
            Dim onlySendForBase As New DataGridViewCheckBoxColumn
            With onlySendForBase
                .Visible = True
                .HeaderText = "Base calcolo: solo Prodotti Venduti"
                .DataPropertyName = "ONLYSENDFORBASE"
                .Name = "ONLYSENDFORBASE"
                .Width = 50

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .ValueType = GetType(Boolean)
            End With

            ' `CODICE` is hidden but is the value passed to the insert procedures for each ticked
            ' row. It must be present in the bound data for saving to work.
            Dim codiceCol As New DataGridViewTextBoxColumn
            With codiceCol
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = .MinimumWidth

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)

            End With

            Me._dgvListaPostazioni.Columns.Add(denominazioneCol)
            Me._dgvListaPostazioni.Columns.Add(onlyItself)
            Me._dgvListaPostazioni.Columns.Add(onlySendForBase)
            Me._dgvListaPostazioni.Columns.Add(codiceCol)

            For Each _dgvc As DataGridViewColumn In Me._dgvListaPostazioni.Columns
                _dgvc.SortMode = DataGridViewColumnSortMode.NotSortable
            Next


        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Lays out the category grid, which has a read-only name, an editable "excluded" checkbox and
    ''' a hidden `CODICE` key. Full-row, single selection with no row headers keeps one category
    ''' active at a time.
    ''' </summary>
    Private Sub formattagrigliaCategorie()
        Try
            With Me._dgv_ListaCategorie
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.DarkGray
                .DefaultCellStyle.ForeColor = Color.Black

                .RowHeadersVisible = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .MultiSelect = False

            End With

            Dim denominazioneCol As New DataGridViewTextBoxColumn
            With denominazioneCol
                .Visible = True
                .HeaderText = "Denominazione Categoria"
                .DataPropertyName = "DENOMINAZIONE"
                .Name = "DENOMINAZIONE"
                .Width = 200

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            ' Each category whose `EXCLUDED` cell is true at save time produces one insert, keyed
            ' by that row's `CODICE`.
            Dim esclusa As New DataGridViewCheckBoxColumn
            With esclusa
                .Visible = True
                .HeaderText = "Esclusa dalla generazione"
                .DataPropertyName = "EXCLUDED"
                .Name = "EXCLUDED"
                .Width = 50

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .ValueType = GetType(Boolean)
            End With

            Dim codiceCol As New DataGridViewTextBoxColumn
            With codiceCol
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = .MinimumWidth

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Me._dgv_ListaCategorie.Columns.Add(denominazioneCol)
            Me._dgv_ListaCategorie.Columns.Add(esclusa)
            Me._dgv_ListaCategorie.Columns.Add(codiceCol)

            For Each _dgvc As DataGridViewColumn In Me._dgv_ListaCategorie.Columns
                _dgvc.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region "Event listener"
    ''' <summary>
    ''' Rebuilds the supplier list every time the combo opens, so it shows the current database
    ''' content. Index i of the combo items and index i of `_listaFornitori` describe the same
    ''' supplier, because both are appended in the same loop.
    ''' </summary>
    Private Sub _cmbFornitoreXgenerazione_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbFornitoreXgenerazione.DropDown


        Dim _connPcassa As New SqlConnection
        Dim _drPcassa As SqlClient.SqlDataReader = Nothing

        ' Both lists are emptied together so their indexes stay aligned. Clearing the items also
        ' resets `SelectedIndex` to -1, which fires the selection handler with no supplier chosen.
        _listaFornitori = Nothing
        _cmbFornitoreXgenerazione.Items.Clear()

        Try
            _connPcassa.ConnectionString = GestioneDB.CNS(0)

            _connPcassa.Open()

            ' Column 0 of each returned row is the supplier code and column 1 is its display name.
            ' The reader is opened with no transaction and no parameters.
            Call GestioneDB.FillReaderBySPInTransazione(_connPcassa, Nothing, "SP_NEW_ORDINI_SELECT_FORNITORI_FOR_LAYOUT", Nothing, _drPcassa)

            While _drPcassa.Read()

                ' The helper is expected to add one slot to the array, which `UBound` then
                ' addresses. For example, with rows (A, "Rossi ") then (B, "Bianchi"), the codes
                ' become {A, B}, the items become {"Rossi", "Bianchi"}, and choosing item 1 gives
                ' code B.
                Call aggiungiElementoMatriceStringhe(_listaFornitori)
                _listaFornitori(UBound(_listaFornitori)) = _drPcassa(0)
                _cmbFornitoreXgenerazione.Items.Add(_drPcassa(1).trim)
            End While
            _drPcassa.Close()
            _drPcassa = Nothing


        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            ' The connection is closed in `Finally` whether loading succeeds or fails.
            Call GestioneDB.KillConn(_connPcassa)
        End Try

    End Sub

    ''' <summary>
    ''' Unlocks both grids, then loads them only when a real item is selected. With index -1, for
    ''' example after the items are cleared, the grids become editable but keep their current rows.
    ''' </summary>
    Private Sub _cmbFornitoreXgenerazione_selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbFornitoreXgenerazione.SelectedIndexChanged
        Try
            _dgvListaPostazioni.ReadOnly = False
            _dgv_ListaCategorie.ReadOnly = False
            If _cmbFornitoreXgenerazione.SelectedIndex > -1 Then

                ' The combo index picks the supplier code from the parallel array. This relies on
                ' `_listaFornitori` having been filled by the same dropdown load as the items.
                _codFornitore = _listaFornitori(_cmbFornitoreXgenerazione.SelectedIndex)

                Call riempiGrigliaPostazioniItSelf()
                Call riempiGrigliaCategorieEscluse()

            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by both save buttons; `sender` is passed down so each query picks "TUTTI" or
    ''' `_codFornitore` from the button name. The deletes and inserts all run on one connection and
    ''' one transaction, so either every change is committed or none is.
    ''' </summary>
    Private Sub _bn_Generazione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bn_AddImpoGenerazioneForOnlyOne.Click, _bn_AddImpoGenerazioneForAll.Click

        Dim _connPcassa As New SqlConnection
        Dim _tran_Set As SqlTransaction = Nothing

        Try
            _connPcassa.ConnectionString = GestioneDB.CNS(0)
            _connPcassa.Open()

            ' Read-committed isolation is used. If anything throws before `BeginTransaction`,
            ' `_tran_Set` stays Nothing and the catch block skips the rollback.
            _tran_Set = _connPcassa.BeginTransaction(IsolationLevel.ReadCommitted)

            ' Old settings are deleted before inserting, so the saved set ends up exactly equal to
            ' the ticked boxes, not merged with earlier ones.
            Call deleteImpostazioniGenerazione(sender, _connPcassa, _tran_Set)

            For Each row As DataGridViewRow In Me._dgv_ListaCategorie.Rows
                ' Cells from the data source can hold `DBNull`, and `CBool` of `DBNull` throws, so
                ' null cells are skipped and treated as unticked.
                If Not IsDBNull(Me._dgv_ListaCategorie.Item("EXCLUDED", row.Index).Value) Then
                    If CBool(Me._dgv_ListaCategorie.Item("EXCLUDED", row.Index).Value) Then
                        Call insertImpostazioniGenerazioneCategorie(sender, CStr(Me._dgv_ListaCategorie.Item("CODICE", row.Index).Value), _connPcassa, _tran_Set)
                    End If
                End If
            Next

            ' One station row can cause up to two inserts. For example, a row with both boxes
            ' ticked calls the separate-generation insert and then the base-data insert, both
            ' using the same `CODICE`.
            For Each row As DataGridViewRow In Me._dgvListaPostazioni.Rows
                If Not IsDBNull(Me._dgvListaPostazioni.Item("ONLYITSELF", row.Index).Value) Then
                    If CBool(Me._dgvListaPostazioni.Item("ONLYITSELF", row.Index).Value) Then
                        Call insertImpostazioniGenerazionePostazioni(sender, CStr(Me._dgvListaPostazioni.Item("CODICE", row.Index).Value), _connPcassa, _tran_Set)
                    End If
                End If
                If Not IsDBNull(Me._dgvListaPostazioni.Item("ONLYSENDFORBASE", row.Index).Value) Then
                    If CBool(Me._dgvListaPostazioni.Item("ONLYSENDFORBASE", row.Index).Value) Then
                        Call insertImpostazioniGenerazioneBaseDati(sender, CStr(Me._dgvListaPostazioni.Item("CODICE", row.Index).Value), _connPcassa, _tran_Set)
                    End If
                End If
            Next

            ' Commit happens only after every insert has reported success. Any failed `@ESITO`
            ' throws first, so control goes to the rollback instead.
            _tran_Set.Commit()

            Call Msg.Info("Impostazioni Salvate!", True, 0)

            ' After saving, the supplier is cleared, the grids are reloaded with an empty supplier
            ' code, the combo text is blanked and editing is locked until a new supplier is
            ' picked.
            _codFornitore = String.Empty
            Call riempiGrigliaPostazioniItSelf()
            Call riempiGrigliaCategorieEscluse()
            _cmbFornitoreXgenerazione.Text = String.Empty
            _dgvListaPostazioni.ReadOnly = True
            _dgv_ListaCategorie.ReadOnly = True
        Catch ex As Exception
            ' Rolls back the delete and any inserts already made in this transaction, then reports
            ' the error.
            If Not _tran_Set Is Nothing Then
                _tran_Set.Rollback()
            End If
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            ' The connection is released whether the save commits or rolls back.
            Call GestioneDB.KillConn(_connPcassa)
        End Try

    End Sub

#End Region

#Region "query"

    Private Sub deleteImpostazioniGenerazione(ByVal sender As Object, ByRef conn As SqlConnection, ByRef tran As SqlClient.SqlTransaction)
        Try
            ' In VB the array bound is the upper index, so `(1)` gives two slots: the supplier
            ' code and the result flag.
            Dim _params(1) As SqlClient.SqlParameter

            ' The button name must match exactly. Any other sender uses `_codFornitore`, which is
            ' empty after a save, and the cast fails if the sender is not a `Button`.
            If CType(sender, Button).Name = "_bn_AddImpoGenerazioneForAll" Then
                _params(0) = GestioneDB.GetPar__IN("@CODFORNITORE", "TUTTI", SqlDbType.NChar, 16)
            Else
                _params(0) = GestioneDB.GetPar__IN("@CODFORNITORE", _codFornitore, SqlDbType.NChar, 16)
            End If
            ' `@ESITO` is an output bit; the procedure's value is read back from
            ' `_params(1).Value` after execution.
            _params(1) = GestioneDB.GetPar_OUT("@ESITO", False, SqlDbType.Bit, 0)

            Call GestioneDB.EseguiSPInTransazione(conn, tran, "SP_NEW_ORDINI_DELETE_IMPO_FOR_GENERAZIONE", _params, 0)

            ' A false result becomes an exception, so the caller rolls back instead of inserting
            ' on top of old settings.
            If Not CBool(_params(1).Value) Then Throw New Exception("Eliminazione vecchie impostazioni non Riuscita.")


        Catch ex As Exception
            ' Errors are passed up to the click handler, which owns the transaction and decides
            ' whether to roll back.
            Throw ex
        End Try
    End Sub

    Private Sub insertImpostazioniGenerazioneCategorie(ByVal sender As Object, ByVal codiCategoria As String, ByRef conn As SqlConnection, ByRef tran As SqlClient.SqlTransaction)
        Try
            Dim _params(2) As SqlClient.SqlParameter

            If CType(sender, Button).Name = "_bn_AddImpoGenerazioneForAll" Then
                _params(0) = GestioneDB.GetPar__IN("@CODFORNITORE", "TUTTI", SqlDbType.NChar, 16)
            Else
                _params(0) = GestioneDB.GetPar__IN("@CODFORNITORE", _codFornitore, SqlDbType.NChar, 16)
            End If
            ' The code is sent as a fixed-length 16-character `NChar`.
            _params(1) = GestioneDB.GetPar__IN("@CODICECATEGORIA", codiCategoria, SqlDbType.NChar, 16)
            _params(2) = GestioneDB.GetPar_OUT("@ESITO", False, SqlDbType.Bit, 0)

            Call GestioneDB.EseguiSPInTransazione(conn, tran, "SP_NEW_ORDINI_INSERT_IMPO_FOR_GENERAZIONE_CATEGORIE", _params, 0)

            ' The check uses index 2 because this array holds three parameters, with the result
            ' flag last.
            If Not CBool(_params(2).Value) Then Throw New Exception("Errore nell'inserimento della categoria")


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub insertImpostazioniGenerazionePostazioni(ByVal sender As Object, ByVal codicePostazione As String, ByRef conn As SqlConnection, ByRef tran As SqlClient.SqlTransaction)
        Try
            Dim _params(2) As SqlClient.SqlParameter

            If CType(sender, Button).Name = "_bn_AddImpoGenerazioneForAll" Then
                _params(0) = GestioneDB.GetPar__IN("@CODFORNITORE", "TUTTI", SqlDbType.NChar, 16)
            Else
                _params(0) = GestioneDB.GetPar__IN("@CODFORNITORE", _codFornitore, SqlDbType.NChar, 16)
            End If
            _params(1) = GestioneDB.GetPar__IN("@CODICEPOSTAZIONE", codicePostazione, SqlDbType.NChar, 16)
            _params(2) = GestioneDB.GetPar_OUT("@ESITO", False, SqlDbType.Bit, 0)

            Call GestioneDB.EseguiSPInTransazione(conn, tran, "SP_NEW_ORDINI_INSERT_IMPO_FOR_GENERAZIONE_POSTAZIONI", _params, 0)

            If Not CBool(_params(2).Value) Then Throw New Exception("Errore nell'inserimento della postazione")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Same shape as the station insert, with the same parameters, but it calls the base-data
    ''' procedure. It runs once for each station whose "sold products only" box is ticked.
    ''' </summary>
    Private Sub insertImpostazioniGenerazioneBaseDati(ByVal sender As Object, ByVal codicePostazione As String, ByRef conn As SqlConnection, ByRef tran As SqlClient.SqlTransaction)
        Try
            Dim _params(2) As SqlClient.SqlParameter

            If CType(sender, Button).Name = "_bn_AddImpoGenerazioneForAll" Then
                _params(0) = GestioneDB.GetPar__IN("@CODFORNITORE", "TUTTI", SqlDbType.NChar, 16)
            Else
                _params(0) = GestioneDB.GetPar__IN("@CODFORNITORE", _codFornitore, SqlDbType.NChar, 16)
            End If
            _params(1) = GestioneDB.GetPar__IN("@CODICEPOSTAZIONE", codicePostazione, SqlDbType.NChar, 16)
            _params(2) = GestioneDB.GetPar_OUT("@ESITO", False, SqlDbType.Bit, 0)

            Call GestioneDB.EseguiSPInTransazione(conn, tran, "SP_NEW_ORDINI_INSERT_IMPO_FOR_GENERAZIONE_BASE_DATI", _params, 0)

            If Not CBool(_params(2).Value) Then Throw New Exception("Errore nell'inserimento del tipo di base dati")
        Catch ex As Exception
            Throw ex
        End Try


    End Sub
#End Region
End Class
