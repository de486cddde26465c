' Keeps, for the station code in _codicePostazione, the links between category codes and port
' names in three parallel groupings: Preconti, Prospetti and InfoSec. Each grouping has three
' handlers. A bulk-add handler runs an ALL_FREE insert procedure for the port selected in
' _lsvRegCassa. A bulk-remove handler clears the grouping for the station. A list-click handler
' inserts or deletes one category's link. Every handler opens its own connection from
' GestioneDB.CNS(), runs one stored procedure and then reloads all five summary lists, so the form
' always shows the database state after the write. The Prospetti and InfoSec loaders rebuild their
' ListViews from select procedures, and the click handlers read back columns 0 and 3 that those
' loaders fill.
Imports System.Data.SqlClient

Imports Retail.Libreria_Impostazioni

Imports Retail.GestioneDB

Partial Public Class A080_DispositiviStampa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the ALL_FREE insert procedure for the Preconti grouping with the station code and the
    ''' port selected in _lsvRegCassa; which categories get added is decided inside the procedure,
    ''' not here.
    ''' </summary>
    Private Sub _btnAggiungiATutteCategorieLiberePreconto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAggiungiATutteCategorieLiberePreconto.Click
        Dim ConnRoot As SqlConnection = New SqlConnection
        Dim COMM As SqlCommand = Nothing

        Try
            If IsNothing(ConnRoot) Then ConnRoot = New SqlConnection
            ConnRoot.ConnectionString = GestioneDB.CNS()

            ConnRoot.Open()

            ' Outside update mode the connection is still opened and closed, but nothing is
            ' written and no list is reloaded.
            If _inAggiornamento Then
                COMM = ConnRoot.CreateCommand
                With COMM
                    .CommandText = "SP_REGISTRATORI_INSERT_CATEGORIE_PRECONTI_ALL_FREE"
                    .CommandType = CommandType.StoredProcedure
                End With

                'parametri della stored
                AddParameter(COMM, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                ' SelectedItems(0) raises an exception when no row is selected in _lsvRegCassa;
                ' the Catch then reports it and the procedure is not executed.
                AddParameter(COMM, "@nomeporta", ParameterDirection.Input, _lsvRegCassa.SelectedItems(0).Text, SqlDbType.NVarChar, 50)

                'eseguo
                COMM.ExecuteNonQuery()

                ' All five summary lists are rebuilt, not only Preconti, so every grid on the form
                ' matches the database after the write; the default restorePosition of False means
                ' scroll positions are not kept.
                CaricaListaRiepilogoCategorieRegistratori(_codicePostazione)
                CaricaListaRiepilogoCategorieProspetti(_codicePostazione)
                CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione)
                CaricaListaRiepilogoCategoriePreconti(_codicePostazione)
                CaricaListaRiepilogoCategorieComandeDGV(_codicePostazione)

            End If

        Catch ex As Exception
            ' Any failure, from Open through the reloads, is traced with TraceErr and shown
            ' through Msg.Err; the Finally calls KillConn on both the success and the error path.
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            KillConn(ConnRoot)

        End Try
    End Sub
   
    ''' <summary>
    ''' Unlike the bulk add, this runs whatever the value of _inAggiornamento and needs no port
    ''' selection, because only the station code is passed to the delete-all procedure.
    ''' </summary>
    Private Sub _btnRimuoviTutteCategoriePreconto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnRimuoviTutteCategoriePreconto.Click
        Dim ConnRoot As SqlConnection = New SqlConnection
        Dim COMM As SqlCommand = Nothing

        Try
            If IsNothing(ConnRoot) Then ConnRoot = New SqlConnection
            ConnRoot.ConnectionString = GestioneDB.CNS()

            ConnRoot.Open()

            COMM = ConnRoot.CreateCommand
            With COMM
                .CommandText = "SP_REGISTRATORI_DELETE_CATEGORIE_PRECONTI_ALL"
                .CommandType = CommandType.StoredProcedure
            End With

            'parametri della stored
            AddParameter(COMM, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)

            'eseguo
            COMM.ExecuteNonQuery()

            ' Same full reload as after a bulk add, again without restoring scroll positions.
            CaricaListaRiepilogoCategorieRegistratori(_codicePostazione)
            CaricaListaRiepilogoCategorieProspetti(_codicePostazione)
            CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione)
            CaricaListaRiepilogoCategoriePreconti(_codicePostazione)
            CaricaListaRiepilogoCategorieComandeDGV(_codicePostazione)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            KillConn(ConnRoot)

        End Try
    End Sub

    ''' <summary>
    ''' Acts on the clicked Preconti row: the category code comes from the item text and the port
    ''' currently shown for it from column 3.
    ''' </summary>
    Private Sub _lsvCategoriePreconti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lsvCategoriePreconti.Click
        Dim ConnRoot As SqlConnection = New SqlConnection
        Dim COMM As SqlCommand = Nothing
        Dim codCategoria As String
        Dim nomePorta As String

        Try
            ' With no row selected the handler does nothing; no connection is opened, so no
            ' KillConn is needed on that path.
            If _lsvCategoriePreconti.SelectedIndices.Count > 0 Then
                codCategoria = _lsvCategoriePreconti.SelectedItems(0).Text
                nomePorta = _lsvCategoriePreconti.SelectedItems(0).SubItems(3).Text

                If IsNothing(ConnRoot) Then ConnRoot = New SqlConnection
                ConnRoot.ConnectionString = GestioneDB.CNS()

                ConnRoot.Open()

                COMM = ConnRoot.CreateCommand

                ' In update mode the port comparison picks the procedure. Example: the row shows
                ' COM1 and the selected register is COM2, so an insert is run with @nomeporta
                ' COM2. If the selected register is COM1, the COM1 link is deleted instead. An
                ' empty column 3 never equals a selected port name, so it leads to an insert.
                If _inAggiornamento Then 'Ridefinisco l'associazione
                    If nomePorta <> _lsvRegCassa.SelectedItems(0).Text Then
                        With COMM
                            .CommandText = "SP_REGISTRATORI_INSERT_CATEGORIE_PRECONTI"
                            .CommandType = CommandType.StoredProcedure
                        End With

                        'parametri della stored
                        AddParameter(COMM, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                        AddParameter(COMM, "@nomeporta", ParameterDirection.Input, _lsvRegCassa.SelectedItems(0).Text, SqlDbType.NVarChar, 50)
                        AddParameter(COMM, "@codcategoria", ParameterDirection.Input, codCategoria, SqlDbType.NChar, 16)
                    Else
                        With COMM
                            .CommandText = "SP_REGISTRATORI_DELETE_CATEGORIE_PRECONTI"
                            .CommandType = CommandType.StoredProcedure
                        End With

                        'parametri della stored
                        AddParameter(COMM, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                        AddParameter(COMM, "@nomeporta", ParameterDirection.Input, nomePorta, SqlDbType.NVarChar, 50)
                        AddParameter(COMM, "@codcategoria", ParameterDirection.Input, codCategoria, SqlDbType.NChar, 16)
                    End If
                Else ' associazione in sola visualizzazione: rimuovo le informazioni
                    'creo lo statement
                    With COMM
                        ' Outside update mode a click can only remove. The link is identified by
                        ' the row's own port in column 3, whichever register is selected in
                        ' _lsvRegCassa, so no selection there is needed on this path.
                        .CommandText = "SP_REGISTRATORI_DELETE_CATEGORIE_PRECONTI"
                        .CommandType = CommandType.StoredProcedure
                    End With

                    'parametri della stored
                    AddParameter(COMM, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                    AddParameter(COMM, "@nomeporta", ParameterDirection.Input, nomePorta, SqlDbType.NVarChar, 50)
                    AddParameter(COMM, "@codcategoria", ParameterDirection.Input, codCategoria, SqlDbType.NChar, 16)
                End If

                'eseguo
                COMM.ExecuteNonQuery()

                ' Passing True makes each list save its top visible item before clearing and
                ' restore it afterwards, so the area the user clicked stays in view.
                CaricaListaRiepilogoCategorieRegistratori(_codicePostazione, True)
                CaricaListaRiepilogoCategorieProspetti(_codicePostazione, True)
                CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione, True)
                CaricaListaRiepilogoCategoriePreconti(_codicePostazione, True)
                CaricaListaRiepilogoCategorieComandeDGV(_codicePostazione, True)

                ' The connection is released here on success and in the Catch on failure rather
                ' than in a Finally; both calls are reached only after a row was selected.
                KillConn(ConnRoot)
            End If
        Catch ex As Exception
            ' KillConn runs before Msg.Err, so the connection is released before the error is
            ' reported; the other two click handlers use the same order.
            KillConn(ConnRoot)
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds _lsvCategorieProspetti from SP_REGISTRATORI_SELECT_CATEGORIE_PROSPETTI for the
    ''' given station, four columns per row. _lsvCategorieProspetti_Click depends on the item text
    ''' holding the category code and column 3 holding the port name.
    ''' </summary>
    Private Sub CaricaListaRiepilogoCategorieProspetti(ByVal codpostazione As String, Optional ByVal restorePosition As Boolean = False)
        Dim ConnRoot As SqlConnection = New SqlConnection
        Dim COMM As SqlCommand = Nothing
        Dim oldCodCategoria As String

        Try
            If IsNothing(ConnRoot) Then ConnRoot = New SqlConnection
            ConnRoot.ConnectionString = GestioneDB.CNS()

            ConnRoot.Open()

            COMM = ConnRoot.CreateCommand
            With COMM
                .CommandText = "SP_REGISTRATORI_SELECT_CATEGORIE_PROSPETTI"
                .CommandType = CommandType.StoredProcedure
            End With

            'parametri della stored
            AddParameter(COMM, "@CODPOSTAZIONE", ParameterDirection.Input, codpostazione, SqlDbType.NChar, 10)

            ' The reader stays open on this connection while the list is filled; it is closed
            ' explicitly below, and on an exception the Finally still reaches KillConn.
            Dim dr As SqlDataReader = COMM.ExecuteReader

            ' The top-item position must be saved before Items.Clear empties the list. It is put
            ' back only after every row has been added.
            If restorePosition Then _lsvCategorieProspetti.SAVE_TriggerLastTopItemPosition()
            _lsvCategorieProspetti.Items.Clear()

            ' oldCodCategoria holds the previous row's code, reset on every call, so that
            ' consecutive rows of one category show their column 1 value only once.
            oldCodCategoria = ""
            While dr.Read

                Dim item As New ListViewItem
                item.SubItems(0).Text = dr(0).ToString

                ' Example: result rows (A, X, p, COM1) then (A, X, q, COM2) become "A | X | p |
                ' COM1" and "A | blank | q | COM2". Only adjacent rows are compared, so the
                ' blanking relies on the procedure returning a category's rows together.
                If oldCodCategoria = dr(0).ToString Then
                    item.SubItems.Add("")
                Else
                    oldCodCategoria = dr(0).ToString ' settimano iol valore per il secondo giro in cui la categoria sarà la stessa ma sarà l'associazione con la seconda porta e non la stessa
                    item.SubItems.Add(dr(1).ToString)
                End If

                ' Columns 2 and 3 are added on both branches, so every item has subitems 0 to 3
                ' and the click handler's SubItems(3) always exists.
                item.SubItems.Add(dr(2).ToString)
                item.SubItems.Add(dr(3).ToString)
                _lsvCategorieProspetti.Items.Add(item)
            End While

            dr.Close()
            ' The restore runs only when the whole load succeeded; after an exception the list may
            ' be partly filled and the saved position is not reapplied.
            If restorePosition Then _lsvCategorieProspetti.RESTORE_TriggerLastTopItemPosition()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            KillConn(ConnRoot)
        End Try
    End Sub

    ''' <summary>
    ''' Prospetti counterpart of the Preconti bulk add: the ALL_FREE insert procedure decides which
    ''' categories are linked to the port selected in _lsvRegCassa.
    ''' </summary>
    Private Sub _btnAggiungiATutteCategorieLibereProspetto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAggiungiATutteCategorieLibereProspetto.Click
        Dim ConnRoot As SqlConnection = New SqlConnection
        Dim COMM As SqlCommand = Nothing

        Try
            If IsNothing(ConnRoot) Then ConnRoot = New SqlConnection
            ConnRoot.ConnectionString = GestioneDB.CNS()

            ConnRoot.Open()

            ' Without update mode nothing is inserted and no list is reloaded, although the
            ' connection was opened.
            If _inAggiornamento Then
                COMM = ConnRoot.CreateCommand
                With COMM
                    .CommandText = "SP_REGISTRATORI_INSERT_CATEGORIE_PROSPETTI_ALL_FREE"
                    .CommandType = CommandType.StoredProcedure
                End With

                'parametri della stored
                AddParameter(COMM, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                ' Fails into the Catch when no register row is selected.
                AddParameter(COMM, "@nomeporta", ParameterDirection.Input, _lsvRegCassa.SelectedItems(0).Text, SqlDbType.NVarChar, 50)

                'eseguo
                COMM.ExecuteNonQuery()

                ' All five lists reload without restoring scroll positions.
                CaricaListaRiepilogoCategorieRegistratori(_codicePostazione)
                CaricaListaRiepilogoCategorieProspetti(_codicePostazione)
                CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione)
                CaricaListaRiepilogoCategoriePreconti(_codicePostazione)
                CaricaListaRiepilogoCategorieComandeDGV(_codicePostazione)
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            KillConn(ConnRoot)
        End Try
    End Sub

    ''' <summary>
    ''' Clears every Prospetti link for the station, with no _inAggiornamento check and no port
    ''' needed.
    ''' </summary>
    Private Sub _btnRimuoviTutteCategorieProspetto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnRimuoviTutteCategorieProspetto.Click
        Dim ConnRoot As SqlConnection = New SqlConnection
        Dim COMM As SqlCommand = Nothing

        Try
            If IsNothing(ConnRoot) Then ConnRoot = New SqlConnection
            ConnRoot.ConnectionString = GestioneDB.CNS()

            ConnRoot.Open()

            COMM = ConnRoot.CreateCommand
            With COMM
                .CommandText = "SP_REGISTRATORI_DELETE_CATEGORIE_PROSPETTI_ALL"
                .CommandType = CommandType.StoredProcedure
            End With

            'parametri della stored
            AddParameter(COMM, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)

            'eseguo
            COMM.ExecuteNonQuery()

            ' Same full reload as the other bulk handlers.
            CaricaListaRiepilogoCategorieRegistratori(_codicePostazione)
            CaricaListaRiepilogoCategorieProspetti(_codicePostazione)
            CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione)
            CaricaListaRiepilogoCategoriePreconti(_codicePostazione)
            CaricaListaRiepilogoCategorieComandeDGV(_codicePostazione)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            KillConn(ConnRoot)
        End Try
    End Sub

    ''' <summary>
    ''' Acts on one Prospetti row; the item text and column 3 are the category code and port written
    ''' by CaricaListaRiepilogoCategorieProspetti.
    ''' </summary>
    Private Sub _lsvCategorieProspetti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lsvCategorieProspetti.Click
        Dim ConnRoot As SqlConnection = New SqlConnection
        Dim COMM As SqlCommand = Nothing
        Dim codCategoria As String
        Dim nomePorta As String

        Try
            ' An empty selection skips everything, including opening the connection.
            If _lsvCategorieProspetti.SelectedIndices.Count > 0 Then
                codCategoria = _lsvCategorieProspetti.SelectedItems(0).Text
                nomePorta = _lsvCategorieProspetti.SelectedItems(0).SubItems(3).Text

                If IsNothing(ConnRoot) Then ConnRoot = New SqlConnection
                ConnRoot.ConnectionString = GestioneDB.CNS()

                ConnRoot.Open()

                COMM = ConnRoot.CreateCommand

                ' Same rule as the Preconti click: a different or empty port leads to an insert
                ' for the selected register, and a matching port leads to a delete of that link.
                If _inAggiornamento Then 'Ridefinisco l'associazione
                    If nomePorta <> _lsvRegCassa.SelectedItems(0).Text Then
                        With COMM
                            .CommandText = "SP_REGISTRATORI_INSERT_CATEGORIE_PROSPETTI"
                            .CommandType = CommandType.StoredProcedure
                        End With

                        'parametri della stored
                        AddParameter(COMM, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                        AddParameter(COMM, "@nomeporta", ParameterDirection.Input, _lsvRegCassa.SelectedItems(0).Text, SqlDbType.NVarChar, 50)
                        AddParameter(COMM, "@codcategoria", ParameterDirection.Input, codCategoria, SqlDbType.NChar, 16)
                    Else
                        ' Here nomePorta equals the selected port text, so the row's own link is
                        ' deleted.
                        With COMM
                            .CommandText = "SP_REGISTRATORI_DELETE_CATEGORIE_PROSPETTI"
                            .CommandType = CommandType.StoredProcedure
                        End With

                        'parametri della stored
                        AddParameter(COMM, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                        AddParameter(COMM, "@nomeporta", ParameterDirection.Input, nomePorta, SqlDbType.NVarChar, 50)
                        AddParameter(COMM, "@codcategoria", ParameterDirection.Input, codCategoria, SqlDbType.NChar, 16)
                    End If
                Else ' associazione in sola visualizzazione: rimuovo le informazioni
                    'creo lo statement
                    With COMM
                        ' In view-only mode the click always deletes the link shown on the row,
                        ' using its column 3 port.
                        .CommandText = "SP_REGISTRATORI_DELETE_CATEGORIE_PROSPETTI"
                        .CommandType = CommandType.StoredProcedure
                    End With

                    'parametri della stored
                    AddParameter(COMM, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                    AddParameter(COMM, "@nomeporta", ParameterDirection.Input, nomePorta, SqlDbType.NVarChar, 50)
                    AddParameter(COMM, "@codcategoria", ParameterDirection.Input, codCategoria, SqlDbType.NChar, 16)
                End If

                'eseguo
                COMM.ExecuteNonQuery()

                ' True keeps each list's top visible item across the reload.
                CaricaListaRiepilogoCategorieRegistratori(_codicePostazione, True)
                CaricaListaRiepilogoCategorieProspetti(_codicePostazione, True)
                CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione, True)
                CaricaListaRiepilogoCategoriePreconti(_codicePostazione, True)
                CaricaListaRiepilogoCategorieComandeDGV(_codicePostazione, True)

                ' Success-path release; the Catch below handles the failure path.
                KillConn(ConnRoot)
            End If
        Catch ex As Exception
            ' Releases the connection before the error is shown.
            KillConn(ConnRoot)
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds _lsvCategorieInfoSec from SP_REGISTRATORI_SELECT_CATEGORIE_INFOSEC with the same
    ''' four-column layout and repeated-code blanking as the Prospetti loader;
    ''' _lsvCategorieInfoSec_Click reads the item text and column 3.
    ''' </summary>
    Private Sub CaricaListaRiepilogoCategorieInformazioniSecondarie(ByVal codpostazione As String, Optional ByVal restorePosition As Boolean = False)
        Dim ConnRoot As SqlConnection = New SqlConnection
        Dim COMM As SqlCommand = Nothing
        Dim oldCodCategoria As String

        Try
            If IsNothing(ConnRoot) Then ConnRoot = New SqlConnection
            ConnRoot.ConnectionString = GestioneDB.CNS()

            ConnRoot.Open()

            COMM = ConnRoot.CreateCommand
            With COMM
                .CommandText = "SP_REGISTRATORI_SELECT_CATEGORIE_INFOSEC"
                .CommandType = CommandType.StoredProcedure
            End With

            'parametri della stored
            AddParameter(COMM, "@CODPOSTAZIONE", ParameterDirection.Input, codpostazione, SqlDbType.NChar, 10)

            ' The reader is closed explicitly after the loop; an exception skips that line but
            ' still reaches KillConn in the Finally.
            Dim dr As SqlDataReader = COMM.ExecuteReader

            ' Saved before Clear, restored only after the list is complete.
            If restorePosition Then _lsvCategorieInfoSec.SAVE_TriggerLastTopItemPosition()
            _lsvCategorieInfoSec.Items.Clear()

            oldCodCategoria = ""
            While dr.Read

                Dim item As New ListViewItem
                item.SubItems(0).Text = dr(0).ToString

                ' Repeated adjacent codes get an empty column 1; the first row of each run keeps
                ' its value, so the result depends on the procedure's ordering.
                If oldCodCategoria = dr(0).ToString Then
                    item.SubItems.Add("")
                Else
                    oldCodCategoria = dr(0).ToString ' settimano iol valore per il secondo giro in cui la categoria sarà la stessa ma sarà l'associazione con la seconda porta e non la stessa
                    item.SubItems.Add(dr(1).ToString)
                End If

                item.SubItems.Add(dr(2).ToString)
                item.SubItems.Add(dr(3).ToString)
                _lsvCategorieInfoSec.Items.Add(item)
            End While

            dr.Close()
            ' Skipped when an exception interrupts the load.
            If restorePosition Then _lsvCategorieInfoSec.RESTORE_TriggerLastTopItemPosition()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            KillConn(ConnRoot)
        End Try
    End Sub

    ''' <summary>
    ''' InfoSec bulk add: the ALL_FREE procedure links the categories it selects to the port chosen
    ''' in _lsvRegCassa.
    ''' </summary>
    Private Sub _btnAggiungiATutteCategorieLibereInfoSec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAggiungiATutteCategorieLibereInfoSec.Click
        Dim ConnRoot As SqlConnection = New SqlConnection
        Dim COMM As SqlCommand = Nothing

        Try
            If IsNothing(ConnRoot) Then ConnRoot = New SqlConnection
            ConnRoot.ConnectionString = GestioneDB.CNS()

            ConnRoot.Open()

            ' No write and no reload unless the form is in update mode.
            If _inAggiornamento Then
                COMM = ConnRoot.CreateCommand
                With COMM
                    .CommandText = "SP_REGISTRATORI_INSERT_CATEGORIE_INFOSEC_ALL_FREE"
                    .CommandType = CommandType.StoredProcedure
                End With

                'parametri della stored
                AddParameter(COMM, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                ' Throws into the Catch when no register row is selected.
                AddParameter(COMM, "@nomeporta", ParameterDirection.Input, _lsvRegCassa.SelectedItems(0).Text, SqlDbType.NVarChar, 50)

                'eseguo
                COMM.ExecuteNonQuery()

                ' Full reload of all five lists, scroll positions not kept.
                CaricaListaRiepilogoCategorieRegistratori(_codicePostazione)
                CaricaListaRiepilogoCategorieProspetti(_codicePostazione)
                CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione)
                CaricaListaRiepilogoCategoriePreconti(_codicePostazione)
                CaricaListaRiepilogoCategorieComandeDGV(_codicePostazione)
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            KillConn(ConnRoot)
        End Try
    End Sub

    ''' <summary>
    ''' Clears all InfoSec links for the station regardless of _inAggiornamento.
    ''' </summary>
    Private Sub _btnRimuoviTutteCategorieInfoSec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnRimuoviTutteCategorieInfoSec.Click
        Dim ConnRoot As SqlConnection = New SqlConnection
        Dim COMM As SqlCommand = Nothing

        Try
            If IsNothing(ConnRoot) Then ConnRoot = New SqlConnection
            ConnRoot.ConnectionString = GestioneDB.CNS()

            ConnRoot.Open()

            COMM = ConnRoot.CreateCommand
            With COMM
                .CommandText = "SP_REGISTRATORI_DELETE_CATEGORIE_INFOSEC_ALL"
                .CommandType = CommandType.StoredProcedure
            End With

            'parametri della stored
            AddParameter(COMM, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)

            'eseguo
            COMM.ExecuteNonQuery()

            ' Same full reload as the other bulk handlers.
            CaricaListaRiepilogoCategorieRegistratori(_codicePostazione)
            CaricaListaRiepilogoCategorieProspetti(_codicePostazione)
            CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione)
            CaricaListaRiepilogoCategoriePreconti(_codicePostazione)
            CaricaListaRiepilogoCategorieComandeDGV(_codicePostazione)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            KillConn(ConnRoot)
        End Try
    End Sub

    ''' <summary>
    ''' Acts on one InfoSec row, reading the category code from the item text and the port from
    ''' column 3, as filled by CaricaListaRiepilogoCategorieInformazioniSecondarie.
    ''' </summary>
    Private Sub _lsvCategorieInfoSec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lsvCategorieInfoSec.Click
        Dim ConnRoot As SqlConnection = New SqlConnection
        Dim COMM As SqlCommand = Nothing
        Dim codCategoria As String
        Dim nomePorta As String

        Try
            ' Nothing happens and no connection is opened when no row is selected.
            If _lsvCategorieInfoSec.SelectedIndices.Count > 0 Then
                codCategoria = _lsvCategorieInfoSec.SelectedItems(0).Text
                nomePorta = _lsvCategorieInfoSec.SelectedItems(0).SubItems(3).Text

                If IsNothing(ConnRoot) Then ConnRoot = New SqlConnection
                ConnRoot.ConnectionString = GestioneDB.CNS()

                ConnRoot.Open()

                COMM = ConnRoot.CreateCommand

                ' A row whose port differs from the selected register gets an insert for that
                ' register. A row already on it has that link deleted.
                If _inAggiornamento Then 'Ridefinisco l'associazione
                    If nomePorta <> _lsvRegCassa.SelectedItems(0).Text Then
                        With COMM
                            .CommandText = "SP_REGISTRATORI_INSERT_CATEGORIE_INFOSEC"
                            .CommandType = CommandType.StoredProcedure
                        End With

                        'parametri della stored
                        AddParameter(COMM, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                        AddParameter(COMM, "@nomeporta", ParameterDirection.Input, _lsvRegCassa.SelectedItems(0).Text, SqlDbType.NVarChar, 50)
                        AddParameter(COMM, "@codcategoria", ParameterDirection.Input, codCategoria, SqlDbType.NChar, 16)
                    Else
                        With COMM
                            ' The delete uses the row's port, equal here to the selected one.
                            .CommandText = "SP_REGISTRATORI_DELETE_CATEGORIE_INFOSEC"
                            .CommandType = CommandType.StoredProcedure
                        End With

                        'parametri della stored
                        AddParameter(COMM, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                        AddParameter(COMM, "@nomeporta", ParameterDirection.Input, nomePorta, SqlDbType.NVarChar, 50)
                        AddParameter(COMM, "@codcategoria", ParameterDirection.Input, codCategoria, SqlDbType.NChar, 16)
                    End If
                Else ' associazione in sola visualizzazione: rimuovo le informazioni
                    'creo lo statement
                    With COMM
                        ' In view-only mode the click removes the row's link, whichever register
                        ' is selected.
                        .CommandText = "SP_REGISTRATORI_DELETE_CATEGORIE_INFOSEC"
                        .CommandType = CommandType.StoredProcedure
                    End With

                    'parametri della stored
                    AddParameter(COMM, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                    AddParameter(COMM, "@nomeporta", ParameterDirection.Input, nomePorta, SqlDbType.NVarChar, 50)
                    AddParameter(COMM, "@codcategoria", ParameterDirection.Input, codCategoria, SqlDbType.NChar, 16)
                End If

                'eseguo
                COMM.ExecuteNonQuery()

                ' Reloads with True so each list keeps its top visible item.
                CaricaListaRiepilogoCategorieRegistratori(_codicePostazione, True)
                CaricaListaRiepilogoCategorieProspetti(_codicePostazione, True)
                CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione, True)
                CaricaListaRiepilogoCategoriePreconti(_codicePostazione, True)
                CaricaListaRiepilogoCategorieComandeDGV(_codicePostazione, True)

                ' Released here on success; the Catch releases it on failure.
                KillConn(ConnRoot)
            End If
        Catch ex As Exception
            ' The connection is released before Msg.Err reports the error.
            KillConn(ConnRoot)
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
End Class
