' Lets the user create, update and delete a supplier's import/export settings and shows them in
' two grids, one for imports and one for exports. Clicking a row in either grid loads that setting
' by ID into the edit controls, enables them and puts the save button into update mode. The save
' button's caption is the mode flag: "Inserisci Settaggio" runs the insert procedure, any other
' caption runs the update procedure. After a successful save or delete, the controls are cleared
' and disabled, both grids are reloaded, and the form returns to insert mode with the stored row
' ID reset to 0. The form fields _idRigaImportExport, _codFornitore and the three _importExport_
' codes carry state between these handlers, so a grid click must come before an update or a
' delete.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web
Imports System.Xml
Imports Retail.GestStringhe
Imports Retail.GestioneErrori
Imports Newtonsoft

Partial Public Class A191_New_Ordini_Operazioni
    Inherits System.Windows.Forms.Form

#Region "Pulsanti di comando"

    ''' <summary>
    ''' pulsante per inserimento o aggiornamento settaggio import/export
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _bn_InsertImportExport_Click(sender As Object, e As EventArgs) Handles _bn_InsertImportExport.Click

        ' The file name is required only for an export (type 0) with the BELNEZA box unchecked. An
        ' import, or a BELNEZA export, can have an empty name. Or and And do not short-circuit, so
        ' every test is evaluated. Example: type 0, box unchecked, name empty blocks the save;
        ' type 1 with an empty name passes.
        If _cmb_fornitoreForImportExport.Text = String.Empty Or _cmb_ImportExport.Text = String.Empty Or
           (_chk_BELNEZAImportExport.Checked = False And _txtPLUS_nomeFileImportExport.Text = String.Empty And _importExport_Tipo = 0) Or
           _txtPLUS_percorsoImportExport.Text = String.Empty Or _cmb_EstenzioneImportExport.Text = String.Empty Or _cmbEventoImportExport.Text = String.Empty Then

            ' Returns before any connection is opened, so nothing reaches the database.
            Msg.Info("Impossibile salvare, Parametri Mancanti.", True, 0)
            Exit Sub

        End If

        ' Created outside the Try so the Finally block can close it even when Open throws.
        Dim Cn As New SqlConnection

        Try

            With Cn
                .ConnectionString = GestioneDB.CNS
                .Open()
            End With

            ' Ten slots, 0 to 9; slot 9 (the row ID) is filled by whichever branch runs below, so
            ' both procedures receive the same ten parameters.
            Dim Listap(9) As SqlClient.SqlParameter

            Listap(0) = GetPar__IN("@codazienda", AppParameters.Azienda, SqlDbType.NChar, 3)
            ' _codFornitore is set when a grid row is loaded and cleared by
            ' disableControlsImportExport, not read from the supplier combo text.
            Listap(1) = GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
            ' 0 means export and 1 means import, matching the click handler's mapping and the
            ' constants used to fill the two grids.
            Listap(2) = GetPar__IN("@input", _importExport_Tipo, SqlDbType.Int)
            Listap(3) = GetPar__IN("@nomefile", _txtPLUS_nomeFileImportExport.Text, SqlDbType.VarChar, 255)
            Listap(4) = GetPar__IN("@percorso", _txtPLUS_percorsoImportExport.Text, SqlDbType.VarChar, 4000)
            ' 0 is Xml and 1 is Txt, as decoded when a row is loaded.
            Listap(5) = GetPar__IN("@estenzione", _importExport_Estenzione, SqlDbType.Int)
            Listap(6) = GetPar__IN("@wsBELNEZA", _chk_BELNEZAImportExport.Checked, SqlDbType.Bit)
            ' 0 is the Import/Export button event and 1 is the Spedisci button event, as decoded
            ' when a row is loaded.
            Listap(7) = GetPar__IN("@evento", _importExport_Evento, SqlDbType.Int)
            ' The procedure returns an error text here; an empty value is treated as success.
            Listap(8) = GetPar_OUT("@msg", String.Empty, SqlDbType.VarChar, 255)

            'INSERT 
            If _bn_InsertImportExport.Text = "Inserisci Settaggio" Then

                ' In insert mode the ID is sent as 0.
                Listap(9) = GetPar__IN("@id", 0, SqlDbType.Int)

                EseguiSPInTransazione(Cn, Nothing, "SP_NEW_ORDINI_INSERT_IMPORT_EXPORT", Listap, 0)
            Else

                ' In update mode the ID comes from the row last clicked in either grid.
                Listap(9) = GetPar__IN("@id", _idRigaImportExport, SqlDbType.Int)

                EseguiSPInTransazione(Cn, Nothing, "SP_NEW_ORDINI_UPDATE_IMPORT_EXPORT", Listap, 0)
            End If

            ' On an error message the sub exits before clearing anything, so the entered values
            ' and the row ID stay in place for a retry; the Finally still closes the connection.
            If CStr(Listap(8).Value) <> String.Empty Then

                Msg.Err(CStr(Listap(8).Value), True)
                Exit Sub

            End If

            'ripulisci le textbox e disabilita i controlli
            disableControlsImportExport()

            'ricaricamento griglie
            riempiGriglia_dgv_Import()
            ' Both grids are reloaded because a changed type can move a row from the import grid
            ' to the export grid.
            riempiGriglia_dgv_Export()

            ' Back to insert mode; resetting the ID to 0 also stops the delete button from
            ' targeting a row that was just saved.
            _bn_InsertImportExport.Text = "Inserisci Settaggio"
            _idRigaImportExport = 0

            ' No row stays highlighted while the form is in insert mode.
            _dgv_import.ClearSelection()
            _dgv_export.ClearSelection()

        Catch ex As Exception

            ' On an exception the mode and the row ID are left unchanged.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally

            ' Runs on every path, including the early exit after an error message.
            GestioneDB.KillConn(Cn)
        End Try

    End Sub

    ''' <summary>
    ''' button per la cancellazione del settaggio import/export
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _bn_elimina_Click(sender As Object, e As EventArgs) Handles _bn_elimina.Click

        ' Deletes the row whose ID was stored by the last grid click.
        Dim Cn As New SqlConnection

        Try

            ' Guards against deleting when no grid row has been clicked since the form opened or
            ' since the last save or delete.
            If _idRigaImportExport > 0 Then

                With Cn
                    .ConnectionString = GestioneDB.CNS
                    .Open()
                End With

                Dim Listap(0) As SqlClient.SqlParameter

                Listap(0) = GetPar__IN("@id", _idRigaImportExport, SqlDbType.Int)

                ' The delete has no output message parameter, so only an exception reports a
                ' failure; there is no confirmation prompt before it runs.
                EseguiSPInTransazione(Cn, Nothing, "SP_NEW_ORDINI_DELETE_SETTAGGIO_IMPORT_EXPORT", Listap, 0)


                ' Same reset sequence as after a successful save: clear and disable the controls,
                ' reload both grids, return to insert mode.
                disableControlsImportExport()
                riempiGriglia_dgv_Import()
                riempiGriglia_dgv_Export()

                _bn_InsertImportExport.Text = "Inserisci Settaggio"
                _idRigaImportExport = 0

            End If

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally

            GestioneDB.KillConn(Cn)
        End Try

    End Sub
#End Region

#Region "Eventi Griglie"

    'click sulla riga cliccata sulla griglia
    Private Sub _dgv_import_export_Click(sender As Object, e As EventArgs) Handles _dgv_export.Click, _dgv_import.Click

        ' Declared outside the Try so the Finally block can test and release it.
        Dim g As DataGridView = Nothing
        Dim t As New DataTable("TABELLA")
        Dim Cn As New SqlConnection

        Try

            g = DirectCast(sender, DataGridView)

            ' Reads the hidden "ID" column that formattagrigliaImport defines. If the grid has no
            ' current cell, the exception goes to the Catch. The ID is stored before the query
            ' runs, so it stays set even if the query fails.
            _idRigaImportExport = CInt(g.Item("ID", g.CurrentCell.RowIndex).Value)

            With Cn
                .ConnectionString = GestioneDB.CNS
                .Open()
            End With

            Dim Listap(0) As SqlClient.SqlParameter

            Listap(0) = GetPar__IN("@id", _idRigaImportExport, SqlDbType.Int)

            ' Loads the full setting for the single ID into t.
            FillDataTableBySPInTransazione(Cn, Nothing, "SP_NEW_ORDINI_SELECT_SETTAGGIO_IMPORT_EXPORT", Listap, t)

            'riempio i campi testo in base al DataTable "t"
            Dim r As DataRow
            ' Columns are read by position: 0 supplier text, 1 supplier code, 2 type, 3 extension,
            ' 4 event, 5 BELNEZA flag; reordering the procedure's result set breaks this. With no
            ' rows, the controls keep their old values but the form still switches to update mode;
            ' with several rows, the last one wins.
            For Each r In t.Rows

                'FORNITORE
                _cmb_fornitoreForImportExport.Text = CStr(r(0))
                _codFornitore = CStr(r(1))

                'Tipo in qualche modo lo devo tradurre
                _importExport_Tipo = CInt(r(2))
                ' A type other than 0 or 1 is stored in the field but leaves the combo text
                ' unchanged; the same holds for extension and event below.
                Select Case _importExport_Tipo
                    Case 0 'export
                        _cmb_ImportExport.Text = "Esportazione"
                    Case 1 'import
                        _cmb_ImportExport.Text = "Importazione"
                End Select

                'nomefile
                _txtPLUS_nomeFileImportExport.Text = CStr(g.Item("Nome", g.CurrentCell.RowIndex).Value)

                'percorso
                _txtPLUS_percorsoImportExport.Text = CStr(g.Item("Locazione", g.CurrentCell.RowIndex).Value)

                'estensione
                _importExport_Estenzione = CInt(r(3))
                Select Case _importExport_Estenzione
                    Case 0
                        _cmb_EstenzioneImportExport.Text = "Xml"
                    Case 1
                        _cmb_EstenzioneImportExport.Text = "Txt"
                End Select

                'evento di azione
                _importExport_Evento = CInt(r(4))
                Select Case _importExport_Evento
                    Case 0
                        _cmbEventoImportExport.Text = "Pressione Pulsante Import/Export"
                    Case 1
                        _cmbEventoImportExport.Text = "Pressione Pulsante Spedisci"
                End Select

                'BELNEZA
                _chk_BELNEZAImportExport.Checked = CBool(r(5))

            Next

            'sblocco dei controlli
            enableControlsImportExport()

            ' Changing the caption makes the next save run the update procedure.
            _bn_InsertImportExport.Text = "Aggiorna Settaggio"

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally

            t = Nothing
            GestioneDB.KillConn(Cn)
            If Not IsNothing(g) Then
                g = Nothing
            End If

        End Try

    End Sub

#End Region

#Region "Metodi utilizzati"

    ''' <summary>
    ''' ripulisce e blocca i controlli di input import/export
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub disableControlsImportExport()

        ' The supplier combo is cleared but not disabled, and _codFornitore is emptied, so a save
        ' right after this fails validation until a supplier is chosen again.
        Try

            _cmb_fornitoreForImportExport.Text = String.Empty
            _cmb_ImportExport.Text = String.Empty
            _cmb_ImportExport.Enabled = False
            _txtPLUS_nomeFileImportExport.Text = String.Empty
            _txtPLUS_nomeFileImportExport.Enabled = False
            _txtPLUS_percorsoImportExport.Text = String.Empty
            _txtPLUS_percorsoImportExport.Enabled = False
            _cmb_EstenzioneImportExport.Text = String.Empty
            _cmb_EstenzioneImportExport.Enabled = False
            _cmbEventoImportExport.Text = String.Empty
            _cmbEventoImportExport.Enabled = False
            _chk_BELNEZAImportExport.Checked = False
            _chk_BELNEZAImportExport.Enabled = False
            _codFornitore = String.Empty

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' procedura che sblocca le textbox per l'inserimento import/export
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub enableControlsImportExport()

        Try

            _cmb_ImportExport.Enabled = True
            _txtPLUS_nomeFileImportExport.Enabled = True

            ' With BELNEZA checked, path and extension stay disabled, and they keep whatever
            ' values were loaded.
            If _chk_BELNEZAImportExport.Checked = False Then
                _txtPLUS_percorsoImportExport.Enabled = True
                _cmb_EstenzioneImportExport.Enabled = True
            End If

            _cmbEventoImportExport.Enabled = True
            _chk_BELNEZAImportExport.Enabled = True

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub


    ''' <summary>
    ''' riempie la grfiglia __dgv_import
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub riempiGriglia_dgv_Import()

        Dim Cn As New SqlConnection
        ' 1 selects import settings, matching _importExport_Tipo = 1.
        Const input As Integer = 1

        Try

            'In modo che se io clicco su un pulsante di ricerca, le cose precedentemente caricate sulla griglia se non ci sono resultati non rimangano sulla griglia
            TABELLAIMPORT.Rows.Clear()

            With Cn
                .ConnectionString = GestioneDB.CNS
                .Open()
            End With

            Dim Listap(1) As SqlClient.SqlParameter
            Listap(0) = GetPar__IN("@codazienda", AppParameters.Azienda, SqlDbType.NChar, 3)
            Listap(1) = GetPar__IN("@input", input, SqlDbType.Int)

            ' Rows are loaded into TABELLAIMPORT, which was cleared first, so a failed load leaves
            ' the grid empty rather than stale.
            FillDataTableBySPInTransazione(Cn, Nothing, "SP_NEW_ORDINI_SELECT_IMPORT_EXPORT", Listap, TABELLAIMPORT)

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally
            GestioneDB.KillConn(Cn)
        End Try

    End Sub


    ''' <summary>
    ''' riempie la grigia __dgv_export
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub riempiGriglia_dgv_Export()

        Dim Cn As New SqlConnection
        ' 0 selects export settings, matching _importExport_Tipo = 0.
        Const input As Integer = 0

        Try

            'In modo che se io clicco su un pulsante di ricerca, le cose precedentemente caricate sulla griglia se non ci sono resultati non rimangano sulla griglia
            TABELLAEXPORT.Rows.Clear()

            With Cn
                .ConnectionString = GestioneDB.CNS
                .Open()
            End With

            Dim Listap(1) As SqlClient.SqlParameter
            Listap(0) = GetPar__IN("@codazienda", AppParameters.Azienda, SqlDbType.NChar, 3)
            Listap(1) = GetPar__IN("@input", input, SqlDbType.Int)

            ' Same procedure as the import grid; only @input differs.
            FillDataTableBySPInTransazione(Cn, Nothing, "SP_NEW_ORDINI_SELECT_IMPORT_EXPORT", Listap, TABELLAEXPORT)

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally
            GestioneDB.KillConn(Cn)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the import grid's columns; each DataPropertyName must match a column name returned by
    ''' the select procedure for binding to fill it.
    ''' </summary>
    Private Sub formattagrigliaImport()
        Try

            With _dgv_import
                'reimposto _dgv_import
                .Columns.Clear()

                .DefaultCellStyle.BackColor = Color.DarkGray
                .DefaultCellStyle.ForeColor = Color.Black

            End With

            Dim Dtc5 As New DataGridViewTextBoxColumn 'fornitore
            Dim Dtc_locazione As New DataGridViewTextBoxColumn 'locazione
            Dim Dtc_nome As New DataGridViewTextBoxColumn 'nome
            Dim Dtc_tipo As New DataGridViewTextBoxColumn 'tipo
            Dim Dtc7 As New DataGridViewTextBoxColumn 'evento
            Dim Dtc_wstgs As New DataGridViewTextBoxColumn 'wstgs
            Dim Dtc_Id As New DataGridViewTextBoxColumn 'ID riga

            With Dtc5
                .Visible = True
                .HeaderText = "Fornitore"
                .DataPropertyName = "Fornitore"
                .Name = "Fornitore"
                .Width = 150
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            With Dtc_locazione
                .Visible = True
                .HeaderText = "Locazione"
                .DataPropertyName = "Locazione"
                .Name = "Locazione"
                .Width = 150
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            With Dtc_nome
                .Visible = True
                .HeaderText = "Nome"
                .DataPropertyName = "Nome"
                .Name = "Nome"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            With Dtc_tipo
                .Visible = True
                .HeaderText = "Tipo"
                .DataPropertyName = "Tipo"
                .Name = "Tipo"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            With Dtc7
                .Visible = True
                .HeaderText = "Evento"
                .DataPropertyName = "Evento"
                .Name = "Evento"
                .Width = 200
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            With Dtc_wstgs
                .Visible = False
                .HeaderText = ""
                ' Hidden, but kept so the bound value stays on the row.
                .DataPropertyName = "wstgs"
                .Name = "wstgs"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            ' The click handler looks this column up by the name "ID", so renaming it breaks row
            ' loading; "Nome" and "Locazione" are looked up by name the same way.
            With Dtc_Id 'nascosto
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "ID"
                .Name = "ID"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(Integer)
            End With

            ' Columns appear in the order they are added here.
            _dgv_import.Columns.Add(Dtc5)
            _dgv_import.Columns.Add(Dtc_locazione)
            _dgv_import.Columns.Add(Dtc_nome)
            _dgv_import.Columns.Add(Dtc_tipo)
            _dgv_import.Columns.Add(Dtc7)
            _dgv_import.Columns.Add(Dtc_wstgs)
            _dgv_import.Columns.Add(Dtc_Id)

            ' Sorting is turned off for every column, including the hidden ones.
            For Each c As DataGridViewColumn In _dgv_import.Columns
                c.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

#End Region

End Class
