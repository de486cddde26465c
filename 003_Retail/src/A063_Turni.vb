' Maintains the current company's work shifts in an MDI child form: a grid bound to TABELLARIGHE
' lists each shift's name, start and end time, default flag and price list, and every read or
' write goes through a stored procedure on a connection opened for that call and closed in
' Finally. New shifts come from the name textbox and the two time pickers. Deletes use the hidden
' CODTURNO key of the current row. Inline edits follow a fixed order: CellBeginEdit snapshots the
' row into the _inizio/_fine/_denominazione/_predefinito fields, CellEndEdit sends any change to
' aggiornaCelle, and its Finally writes the snapshot back into the row. A second grid bound to
' TABELLALISTINI is laid over the LISTINO cell to pick a price list. The form refuses to close
' until the exit button passes the server-side time validation.
#Region "Imports"
Imports System.Windows.Forms
Imports System.Data.SqlClient
#End Region

Public Class A063_Turni

#Region "Variabili"
    '***  VARIABILI PER RIDIMENSIONAMENTO  **************************************
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    '**************************************************************************

    Private Const NOMEFORM As String = "A063_Turni"
    Private Const MSGPREFX As String = "0069" 'prefisso dei messaggi di questa form

    ''' <summary>
    ''' The caller and the MDI container are kept as given; a missing container makes the
    ''' constructor zero both offsets.
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing

    ''' <summary>
    ''' Offsets added to the title-bar height and border width handed to RidimensionamentoForm, so
    ''' they must be final before that object is built in the constructor.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' Data source of _dgvTurni, refilled by riempiGrigliaRighe; its columns reach the grid through
    ''' the DataPropertyName values CODTURNO, DENOMINAZIONE, INIZIO, FINE, PREDEFINITO and LISTINO.
    ''' </summary>
    Private TABELLARIGHE As New DataTable("TABELLARIGHE")

    ''' <summary>
    ''' Data source of the _dgv_Listini mini-grid, read through CODICE, DENOMINAZIONE and CORRENTE;
    ''' it is filled once, on Load.
    ''' </summary>
    Private TABELLALISTINI As New DataTable("TABELLALISTINI")

    Private _iCount As Integer = 0 'Conta per l'inserimento delle righe

    'All'uscita della form
    Private _chiudi As Boolean = False

    'Risepristino della riigia dopo la Modifca
    Private _inizio As String = ""
    ''' <summary>
    ''' With _inizio above, these hold the row as it was when an edit began; after a successful
    ''' update aggiornaCelle overwrites them with the saved values, and CellEndEdit always copies
    ''' them back into the row.
    ''' </summary>
    Private _fine As String = ""
    Private _denominazione As String = ""
    Private _predefinito As Boolean = False


#End Region

    ''' <summary>
    ''' The grid columns are built before anything is bound, and the offsets are stored before the
    ''' rescaler is created because it reads them; any error is shown and not rethrown, so the form
    ''' can open partly set up.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            ''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Setto la griglia delle Turni
            formattagrigliaRighe()
            formattagrigliaLISTINI()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                .Width = 506
                .Height = 353
                .Font = New System.Drawing.Font(Me.Font.FontFamily, Convert.ToSingle(8.25D), Me.Font.Style)
                .Location = New System.Drawing.Point(0, 0)
                ' Without a container the form stands alone, so the offsets are zeroed and the
                ' rescaler adds nothing for an MDI frame.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            With Me
                ' The last two arguments repeat the 506 x 353 size set just above.
                ._CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 506, 353)
            End With

            CaricaImmagini()

            CaricaTesti()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try

    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '   METODI LOADER
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '   METODI EVENTI FORM (WndProc, Load, FormClosing, KeyDown, etc)
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            If _chiudi = False Then e.Cancel = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Releases the rescaler and runs the project's memory cleanup; a False result is turned into
    ''' an exception purely so the catch below reports it.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            'PUlisce la memoria occupata dalla Form
            If Not F_Application.Clean_GC Then
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' The price-list table is filled before the shifts. The insert button starts disabled and is
    ''' re-enabled by _txtDenominazione_TextChanged once a name is typed.
    ''' </summary>
    Private Sub A063_Turni_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me._dgvTurni.DataSource = TABELLARIGHE
            Me._dgv_Listini.DataSource = TABELLALISTINI

            riempiGrigliaRigheListini()
            riempiGrigliaRighe()

            'Inizio facendo una inserimento alla volta
            Me._bn_Inserisci.Enabled = False

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' When the validation procedure returns a message, or ValidazioneOrari throws (shown by the
    ''' catch here), _chiudi stays False and the form stays open.
    ''' </summary>
    Private Sub _bn_esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_esci.Click
        Try
            If ValidazioneOrari() = False Then Exit Sub
            _chiudi = True
            Me.Close()
            Me.Dispose()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try

    End Sub

    Private Function ValidazioneOrari() As Boolean

        Dim Esito As Boolean = True
        Dim Connection As New SqlClient.SqlConnection()
        Dim Transaction As SqlClient.SqlTransaction = Nothing
        Dim Parameters As SqlClient.SqlParameter()

        Try

            Connection.ConnectionString = GestioneDB.CNS(ENUM_CONN_TO_DB.Concept_light)
            Connection.Open()

            ' ReDim with upper bound 1 gives two slots, index 0 for the key and 1 for the output
            ' message.
            ReDim Parameters(1)

            Parameters(0) = GestioneDB.GetPar__IN("@keyAz", AppParameters.Azienda.ToUpper(), SqlDbType.NChar, 3)
            Parameters(1) = GestioneDB.GetPar_OUT("@msg", "", SqlDbType.VarChar, 200)

            GestioneDB.EseguiSPInTransazione(Connection, Transaction, "SP_NEW_TURNI_VALIDAZIONE_ORARI", Parameters, 0)

            If CStr(Parameters(1).Value) <> String.Empty Then
                Esito = False
                Msg.Info(Parameters(1).Value, True)
            End If

        Catch ex As Exception
            Esito = False
            Throw ex
        Finally
            GestioneDB.KillConn(Connection)
        End Try

        Return Esito
    End Function

    ''' <summary>
    ''' Hides the key columns of both grids and clears the shift grid's selection. Finally disables
    ''' the timer, so after its first tick it does not fire again unless re-enabled.
    ''' </summary>
    Private Sub TimerInvisibleColumnsOnStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerInvisibleColumnsOnStart.Tick
        Try
            Me._dgvTurni.Columns("CODTURNO").Visible = False
            Me._dgv_Listini.Columns("CODICE").Visible = False
            Me._dgvTurni.ClearSelection()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            TimerInvisibleColumnsOnStart.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' Builds the six shift columns in display order with Name equal to DataPropertyName, because
    ''' the rest of the form finds cells by that name. CODTURNO is hidden and read-only but supplies
    ''' the key for update, delete and price-list changes. LISTINO is read-only, so it changes only
    ''' through the mini-grid. Every column is made non-sortable.
    ''' </summary>
    Private Sub formattagrigliaRighe()

        Try

            With Me._dgvTurni
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .RowHeadersVisible = False
            End With

            '' '' '' codturno 'non è uguale
            '' '' '' denominazione 'unico
            ''' '' '' orainizio 'non è uguale
            ''' '' '' orafine 'non è uguale
            ''' '' '' predefinito 'solo uno con 1'
            ''' '' '' codlistino


            '' Campi Lista
            '. codturno
            '. denominazione
            '. orainizio
            '. orafine
            Dim ColumnTurno As New System.Windows.Forms.DataGridViewTextBoxColumn
            With ColumnTurno
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODTURNO"
                .Name = "CODTURNO"
                .Width = .MinimumWidth
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim ColumnDenominazione As New System.Windows.Forms.DataGridViewTextBoxColumn
            With ColumnDenominazione
                .Visible = True
                .HeaderText = "Denominazione"
                .DataPropertyName = "DENOMINAZIONE"
                .Name = "DENOMINAZIONE"
                .Width = 150
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = False
                .ValueType = GetType(System.String)
            End With

            ' INIZIO and FINE use the project's DatagridViewColonnaWithCalendario_FormatoOra_HHmm
            ' column and carry DateTime values, which CellEndEdit reads back as Date.
            Dim ColumnInizio As New DatagridViewColonnaWithCalendario_FormatoOra_HHmm
            With ColumnInizio
                .Visible = True
                .HeaderText = "Ora Inizio"
                .DataPropertyName = "INIZIO"
                .Name = "INIZIO"
                .Width = 80
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .ValueType = GetType(System.DateTime)
            End With

            Dim ColumnFine As New DatagridViewColonnaWithCalendario_FormatoOra_HHmm
            With ColumnFine
                .Visible = True
                .HeaderText = "Ora Fine"
                .DataPropertyName = "FINE"
                .Name = "FINE"
                .Width = 80
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .ValueType = GetType(System.DateTime)
            End With

            Dim ColumnPredefinito As New System.Windows.Forms.DataGridViewCheckBoxColumn
            With ColumnPredefinito
                .Visible = True
                .HeaderText = "Predefinito"
                .DataPropertyName = "PREDEFINITO"
                .Name = "PREDEFINITO"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .ValueType = GetType(System.Boolean)
            End With

            Dim ColumnListino As New System.Windows.Forms.DataGridViewTextBoxColumn
            With ColumnListino
                .Visible = True
                .HeaderText = "Listino"
                .DataPropertyName = "LISTINO"
                .Name = "LISTINO"
                .Width = 90
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Me._dgvTurni.Columns.Add(ColumnTurno)
            Me._dgvTurni.Columns.Add(ColumnDenominazione)
            Me._dgvTurni.Columns.Add(ColumnInizio)
            Me._dgvTurni.Columns.Add(ColumnFine)
            Me._dgvTurni.Columns.Add(ColumnPredefinito)
            Me._dgvTurni.Columns.Add(ColumnListino)

            For Each etp As DataGridViewColumn In _dgvTurni.Columns
                etp.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try

    End Sub

    ''' <summary>
    ''' Empties TABELLARIGHE before the fill, so a failing procedure leaves the grid empty rather
    ''' than stale; the rows are those SP_NEW_TURNI_SELECT returns for the company key.
    ''' </summary>
    Private Sub riempiGrigliaRighe()

        Dim connection As New System.Data.SqlClient.SqlConnection

        Try
            Me.TABELLARIGHE.Rows.Clear()

            connection.ConnectionString = GestioneDB.CNS(ENUM_CONN_TO_DB.Concept_light)
            connection.Open()

            Dim parameters(0) As System.Data.SqlClient.SqlParameter
            parameters(0) = GestioneDB.GetPar__IN("@keyAz", AppParameters.Azienda, SqlDbType.NChar, 3)

            Dim Transaction As SqlClient.SqlTransaction = Nothing

            GestioneDB.FillDataTableBySPInTransazione(connection, Transaction, "SP_NEW_TURNI_SELECT", parameters, TABELLARIGHE)
            ' Resetting DataSource to Nothing first makes the grid rebind even though the same
            ' table object is assigned again.
            Me._dgvTurni.DataSource = Nothing : Me._dgvTurni.DataSource = TABELLARIGHE

            ' Delete stays enabled only while at least one shift row is shown.
            If Me._dgvTurni.RowCount > 0 Then
                Me._bn_elimina.Enabled = True
            Else
                Me._bn_elimina.Enabled = False
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            GestioneDB.KillConn(connection)
        End Try

    End Sub

    ''' <summary>
    ''' Snapshot of the row before the edit. The start and end times are stored in String fields,
    ''' and the name is trimmed so it compares with the trimmed value read in CellEndEdit.
    ''' </summary>
    Private Sub _dgvTurni_CellBeginEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles _dgvTurni.CellBeginEdit
        Try
            'Per salvare allo stato iniziale questi valori
            _inizio = _dgvTurni.Item("INIZIO", e.RowIndex).Value
            _fine = _dgvTurni.Item("FINE", e.RowIndex).Value
            _denominazione = Trim(_dgvTurni.Item("DENOMINAZIONE", e.RowIndex).Value)
            _predefinito = _dgvTurni.Item("PREDEFINITO", e.RowIndex).Value
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    Private Sub _dgvTurni_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles _dgvTurni.CellEndEdit
        Try
            RemoveHandler _dgvTurni.CellEndEdit, AddressOf _dgvTurni_CellEndEdit

            'Se value  è DBnull allora non c'è stato nessun cambiamento
            If IsDBNull(_dgvTurni.CurrentCell.Value) Then Exit Sub

            'Se PREDEFINITO è true lo rimetto vero.
            If _predefinito = True Then
                ' A row that was the default before the edit is forced back to True, and the
                ' comparison below then sees no change in that flag, so clearing the tick here is
                ' never saved.
                _dgvTurni.Item("PREDEFINITO", _dgvTurni.CurrentCell.RowIndex).Value = _predefinito
            End If

            Dim valoreDenominazione As String = Trim(_dgvTurni.Item("DENOMINAZIONE", _dgvTurni.CurrentCell.RowIndex).Value)
            Dim valoreInizio As Date = _dgvTurni.Item("INIZIO", _dgvTurni.CurrentCell.RowIndex).Value
            Dim valoreFine As Date = _dgvTurni.Item("FINE", _dgvTurni.CurrentCell.RowIndex).Value
            Dim valorePredefinito As Boolean = _dgvTurni.Item("PREDEFINITO", _dgvTurni.CurrentCell.RowIndex).Value

            ' When all four values still match the snapshot, no procedure runs and Finally just
            ' rewrites the same values.
            If valoreDenominazione = _denominazione And valoreInizio = _inizio And valoreFine = _fine And valorePredefinito = _predefinito Then
                Exit Sub
            Else
                aggiornaCelle(_dgvTurni.Item("CODTURNO", _dgvTurni.CurrentCell.RowIndex).Value, Trim(_dgvTurni.Item("DENOMINAZIONE", _dgvTurni.CurrentCell.RowIndex).Value), _dgvTurni.Item("INIZIO", _dgvTurni.CurrentCell.RowIndex).Value, _dgvTurni.Item("FINE", _dgvTurni.CurrentCell.RowIndex).Value, _dgvTurni.Item("PREDEFINITO", _dgvTurni.CurrentCell.RowIndex).Value)
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            _dgvTurni.Item("DENOMINAZIONE", _dgvTurni.CurrentCell.RowIndex).Value = _denominazione
            _dgvTurni.Item("INIZIO", _dgvTurni.CurrentCell.RowIndex).Value = _inizio
            _dgvTurni.Item("FINE", _dgvTurni.CurrentCell.RowIndex).Value = _fine
            _dgvTurni.Item("PREDEFINITO", _dgvTurni.CurrentCell.RowIndex).Value = _predefinito
            AddHandler _dgvTurni.CellEndEdit, AddressOf _dgvTurni_CellEndEdit
        End Try
    End Sub

    ''' <summary>
    ''' For the checkbox column, EndEdit commits the click at once through the CellEndEdit path. The
    ''' reload then shows every row's PREDEFINITO as stored, not only the clicked one.
    ''' </summary>
    Private Sub _dgvTurni_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles _dgvTurni.CellContentClick
        Try
            Dim NomeColonna As String = _dgvTurni.Columns(_dgvTurni.CurrentCell.ColumnIndex).DataPropertyName
            Select Case NomeColonna
                Case "PREDEFINITO"
                    _dgvTurni.EndEdit()
                    riempiGrigliaRighe()
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    Private Function GetProgIdForCode(ByVal pConn As SqlConnection) As String

        Dim cmd As SqlCommand = pConn.CreateCommand
        Dim ret As New SqlParameter
        Try
            With cmd
                .CommandText = "SP_SELECT_PROGID_TURNI"
                .CommandType = CommandType.StoredProcedure

                ret = OLD_FUNCTION.AddParameter(cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 4)

                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            ' The error goes to the caller, which shows it and attempts no insert.
            Throw
        End Try


        ' The number is kept for the counter update after the insert; the string form fills the
        ' NChar(8) @progid, so 57 is sent as "57".
        _iCount = ret.Value
        Return ret.Value.ToString

    End Function

    Private Sub _bn_Inserisci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bn_Inserisci.Click

        Dim connection As New System.Data.SqlClient.SqlConnection
        Try
            connection.ConnectionString = GestioneDB.CNS(ENUM_CONN_TO_DB.Concept_light)
            connection.Open()
            Dim parameters(9) As System.Data.SqlClient.SqlParameter
            parameters(0) = GestioneDB.GetPar__IN("@key", AppParameters.Radice.ToUpper(), SqlDbType.NChar, 3)
            parameters(1) = GestioneDB.GetPar__IN("@keyAz", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            parameters(2) = GestioneDB.GetPar__IN("@progid", GetProgIdForCode(connection), SqlDbType.NChar, 8)
            parameters(3) = GestioneDB.GetPar__IN("@denominazione", Trim(_txtDenominazione.Text).ToUpperInvariant(), SqlDbType.VarChar, 100)
            ' Subtracting the current seconds drops them, so a picker at 08:30:45 is sent as
            ' 08:30:00.
            parameters(4) = GestioneDB.GetPar__IN("@inizio", _dtp_OraInizio.Value.AddSeconds(0 - _dtp_OraInizio.Value.Second), SqlDbType.SmallDateTime)
            parameters(5) = GestioneDB.GetPar__IN("@fine", _dtp_OraFine.Value.AddSeconds(0 - _dtp_OraFine.Value.Second), SqlDbType.SmallDateTime)
            parameters(6) = GestioneDB.GetPar__IN("@predefinito", False, SqlDbType.Bit)
            parameters(7) = GestioneDB.GetPar__IN("@codlistino", "L1", SqlDbType.NChar, 2)
            parameters(8) = GestioneDB.GetPar__IN("@utente", Operatore._codice, SqlDbType.NChar, 16)
            parameters(9) = GestioneDB.GetPar_OUT("@msg", "", SqlDbType.VarChar, 200)

            Dim Transaction As SqlClient.SqlTransaction = Nothing

            GestioneDB.EseguiSPInTransazione(connection, Transaction, "SP_NEW_TURNI_INSERT_RIGA", parameters, Nothing)

            If CStr(parameters(9).Value) <> String.Empty Then
                Msg.Info(parameters(9).Value, True)
                Exit Sub
            End If


            Dim parameters2(0) As System.Data.SqlClient.SqlParameter
            parameters2(0) = GestioneDB.GetPar__IN("@count", _iCount, SqlDbType.Int)

            ' Runs on the same open connection only after the insert returned no message, passing
            ' the id just read by GetProgIdForCode.
            GestioneDB.EseguiSPInTransazione(connection, Nothing, "SP_INSERT_CONTATORETURNI", parameters2, Nothing)

            riempiGrigliaRighe()

            Me._txtDenominazione.Text = ""

            Me._bn_elimina.Enabled = True

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            GestioneDB.KillConn(connection)
        End Try

    End Sub

    Private Function aggiornaCelle(ByVal codturno As String, ByVal denominazione As String, ByVal inizio As Date, ByVal fine As Date, ByVal predefinito As Boolean) As Boolean
        Dim Esito As Boolean = True

        Dim connection As New System.Data.SqlClient.SqlConnection
        Try
            connection.ConnectionString = GestioneDB.CNS(ENUM_CONN_TO_DB.Concept_light)
            connection.Open()
            Dim parameters(9) As System.Data.SqlClient.SqlParameter

            parameters(0) = GestioneDB.GetPar__IN("@codturno", codturno, SqlDbType.NChar, 16)
            parameters(1) = GestioneDB.GetPar__IN("@denominazione", denominazione, SqlDbType.VarChar, 100)
            parameters(2) = GestioneDB.GetPar__IN("@inizio", inizio, SqlDbType.SmallDateTime)
            parameters(3) = GestioneDB.GetPar__IN("@fine", fine, SqlDbType.SmallDateTime)
            parameters(4) = GestioneDB.GetPar__IN("@predefinito", predefinito, SqlDbType.Bit)
            parameters(5) = GestioneDB.GetPar__IN("@utente", Operatore._codice, SqlDbType.NChar, 16)
            parameters(6) = GestioneDB.GetPar__IN("@keyAz", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            parameters(7) = GestioneDB.GetPar_OUT("@msg", "", SqlDbType.VarChar, 200)
            parameters(8) = GestioneDB.GetPar_OUT("@inizioOUT", "", SqlDbType.SmallDateTime)
            parameters(9) = GestioneDB.GetPar_OUT("@fineOUT", "", SqlDbType.SmallDateTime)

            Dim Transaction As SqlClient.SqlTransaction = Nothing

            GestioneDB.EseguiSPInTransazione(connection, Transaction, "SP_NEW_TURNI_UPDATE_RIGA", parameters, Nothing)

            If CStr(parameters(7).Value) <> String.Empty Then
                Msg.Info(parameters(7).Value, True)
                Esito = False
                Exit Function
            Else
                _inizio = CDate(parameters(8).Value)
                _fine = CDate(parameters(9).Value)
                _denominazione = denominazione
                _predefinito = predefinito
            End If

        Catch ex As Exception
            Esito = False
            Throw ex
        Finally
            GestioneDB.KillConn(connection)
        End Try

        Return Esito
    End Function

    ''' <summary>
    ''' Deletes the shift in the current row by its CODTURNO. The grid is reloaded whether or not
    ''' the procedure refused, and a returned message goes to the orange-red status label rather
    ''' than a dialog.
    ''' </summary>
    Private Sub _bn_elimina_Click(sender As System.Object, e As System.EventArgs) Handles _bn_elimina.Click

        Dim connection As New System.Data.SqlClient.SqlConnection
        Try
            connection.ConnectionString = GestioneDB.CNS(ENUM_CONN_TO_DB.Concept_light)
            connection.Open()
            Dim Par(2) As System.Data.SqlClient.SqlParameter

            Par(0) = GestioneDB.GetPar__IN("@codTurno", CStr(_dgvTurni.Item("CODTURNO", _dgvTurni.CurrentCell.RowIndex).Value), SqlDbType.NChar, 16)
            Par(1) = GestioneDB.GetPar_OUT("@msg", "", SqlDbType.VarChar, 200)
            Par(2) = GestioneDB.GetPar__IN("@keyAz", AppParameters.Azienda.ToUpper(), SqlDbType.NChar, 3)

            Dim Transaction As SqlClient.SqlTransaction = Nothing

            GestioneDB.EseguiSPInTransazione(connection, Transaction, "SP_NEW_TURNI_DELETE_RIGA", Par, Nothing)

            riempiGrigliaRighe()

            If CStr(Par(1).Value) <> "" Then
                Me._lbl_messaggi.ForeColor = Color.OrangeRed
                Me._lbl_messaggi.Text = Par(1).Value
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            GestioneDB.KillConn(connection)
        End Try
    End Sub

    ''' <summary>
    ''' Only an empty string disables the insert button; any other text enables it.
    ''' </summary>
    Private Sub _txtDenominazione_TextChanged(sender As System.Object, e As System.EventArgs) Handles _txtDenominazione.TextChanged
        Try
            If _txtDenominazione.Text <> String.Empty Then
                Me._bn_Inserisci.Enabled = True
            Else
                Me._bn_Inserisci.Enabled = False
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Sets up the price-list mini-grid with no headers and single full-row selection. CODICE stays
    ''' hidden but is the value passed to the update procedure; DENOMINAZIONE is both shown and
    ''' copied into the shift's LISTINO cell.
    ''' </summary>
    Private Sub formattagrigliaLISTINI()
        Try

            With Me._dgv_Listini
                .RowHeadersVisible = False
                .ColumnHeadersVisible = False
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With

            Dim ColumnCodice As New System.Windows.Forms.DataGridViewTextBoxColumn
            With ColumnCodice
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

            Dim ColumnListini As New System.Windows.Forms.DataGridViewTextBoxColumn
            With ColumnListini
                .Visible = True
                .HeaderText = "DENOMINAZIONE"
                .DataPropertyName = "DENOMINAZIONE"
                .Name = "DENOMINAZIONE"
                .Width = 70
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With


            Dim ColumnCorrente As New System.Windows.Forms.DataGridViewCheckBoxColumn
            With ColumnCorrente
                .Visible = True
                .HeaderText = "COR"
                .DataPropertyName = "CORRENTE"
                .Name = "CORRENTE"
                .Width = 20
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(System.Boolean)
            End With


            Me._dgv_Listini.Columns.Add(ColumnCodice)
            Me._dgv_Listini.Columns.Add(ColumnListini)
            Me._dgv_Listini.Columns.Add(ColumnCorrente)

            For Each etp As DataGridViewColumn In _dgv_Listini.Columns
                etp.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try

    End Sub

    ''' <summary>
    ''' SP_NEW_TURNI_SELECT_LISTINI takes no parameters; since this runs only from Load, the list
    ''' stays fixed while the form is open.
    ''' </summary>
    Private Sub riempiGrigliaRigheListini()

        Dim connection As New System.Data.SqlClient.SqlConnection
        Try
            Me.TABELLALISTINI.Rows.Clear()

            connection.ConnectionString = GestioneDB.CNS(ENUM_CONN_TO_DB.Concept_light)
            connection.Open()

            Dim Transaction As SqlClient.SqlTransaction = Nothing

            GestioneDB.FillDataTableBySPInTransazione(connection, Transaction, "SP_NEW_TURNI_SELECT_LISTINI", Nothing, TABELLALISTINI)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            GestioneDB.KillConn(connection)
        End Try

    End Sub

    ''' <summary>
    ''' A mouse-up on the LISTINO column opens the mini-grid over that cell; the PREDEFINITO case
    ''' does nothing here.
    ''' </summary>
    Private Sub _dgvTurni_CellMouseUp(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgvTurni.CellMouseUp
        Try
            Dim NomeColonna As String = _dgvTurni.Columns(_dgvTurni.CurrentCell.ColumnIndex).DataPropertyName
            Select Case NomeColonna
                Case "LISTINO"
                    gestioneMiniGriglie(_dgvTurni, _dgv_Listini)
                Case "PREDEFINITO"
            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Makes the mini-grid a child control of the shift grid, so the cell rectangle's X and Y are
    ''' already in the right coordinates for its Location. Finally clears its selection so no price
    ''' list appears picked when it opens.
    ''' </summary>
    Private Sub gestioneMiniGriglie(ByVal grigliaContenitore As DataGridView, ByVal grigliaContenuta As DataGridView)

        Dim CellRectangle As New Rectangle()

        Try

            CellRectangle = New Rectangle()

            ' Aggiungo alla cella la DV_GriglieMiniPersonalizzate. []
            grigliaContenitore.Controls.Add(grigliaContenuta)

            'Ottengo le info della cella.
            CellRectangle = grigliaContenitore.GetCellDisplayRectangle(grigliaContenitore.CurrentCell.ColumnIndex, grigliaContenitore.CurrentRow.Index, True)
            'Posiziono la DV_GriglieMiniPersonalizzate. all'interno della cella.
            grigliaContenuta.Location = New Point(CellRectangle.X, CellRectangle.Y)
            grigliaContenuta.Visible = True

        Catch ex As Exception
            Throw ex
        Finally
            grigliaContenuta.ClearSelection()
            CellRectangle = New Rectangle()

        End Try

    End Sub

    ''' <summary>
    ''' A header click returns before the Try and leaves the mini-grid open. Every other click
    ''' reaches Finally, which hides it whether the price list was changed, unchanged or failed.
    ''' </summary>
    Private Sub _dgv_Listini_CellMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgv_Listini.CellMouseClick

        If e.RowIndex = -1 Then Exit Sub

        Dim dgvMiniGrid As DataGridView = Nothing
        Try

            dgvMiniGrid = DirectCast(sender, DataGridView)

            Select Case dgvMiniGrid.Name

                Case "_dgv_Listini"

                    ' Picking the price list the shift already shows does nothing beyond closing
                    ' the mini-grid.
                    If _dgvTurni.Item("LISTINO", _dgvTurni.CurrentCell.RowIndex).Value = CStr(dgvMiniGrid.Item("DENOMINAZIONE", dgvMiniGrid.CurrentCell.RowIndex).Value) Then Exit Sub


                    'Valore da prendersi dalla minigriglia.
                    If aggiornaListinoRigaTurno(_dgvTurni.Item("CODTURNO", _dgvTurni.CurrentCell.RowIndex).Value, dgvMiniGrid.Item("CODICE", dgvMiniGrid.CurrentCell.RowIndex).Value) = True Then
                        ' Only the clicked row's LISTINO cell is updated, with the trimmed name;
                        ' the shift grid is not reloaded.
                        _dgvTurni.Item("LISTINO", _dgvTurni.CurrentCell.RowIndex).Value = CStr(dgvMiniGrid.Item("DENOMINAZIONE", dgvMiniGrid.CurrentCell.RowIndex).Value.trim)
                    End If

            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            If Not IsNothing(dgvMiniGrid) Then
                dgvMiniGrid.Visible = False
                dgvMiniGrid = Nothing
            End If
        End Try

    End Sub

    Private Function aggiornaListinoRigaTurno(ByVal codTurno As String, ByVal codlistino As String) As Boolean

        Dim connection As New System.Data.SqlClient.SqlConnection
        Dim esito As Boolean = False
        Try
            connection.ConnectionString = GestioneDB.CNS(ENUM_CONN_TO_DB.Concept_light)
            connection.Open()

            Dim Parameters(3) As System.Data.SqlClient.SqlParameter

            Parameters(0) = GestioneDB.GetPar__IN("@codturno", codTurno, SqlDbType.NChar, 16)
            Parameters(1) = GestioneDB.GetPar__IN("@codlistino", codlistino, SqlDbType.NChar, 2)
            Parameters(2) = GestioneDB.GetPar__IN("@codiceOperatore", Operatore._codice, SqlDbType.NChar, 16)
            Parameters(3) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit)

            Dim Transaction As SqlClient.SqlTransaction = Nothing

            GestioneDB.EseguiSPInTransazione(connection, Transaction, "SP_NEW_TURNI_UPDATE_LISTINO_FOR_RIGA_TURNO", Parameters, Nothing)

            esito = Parameters(3).Value

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(connection)
        End Try

        Return esito

    End Function

End Class
