''' <summary>
''' Lists bundles in a DataGrid and lets the user open or delete the selected one. The grid style is
''' built first, then the form is placed in its MDI container and scaled, and only then is the data
''' loaded. Rows come from stored procedure SP_SELECT_BOUNDED into the "Boundle" table of _ds.
''' _codBoundle holds the code of the selected row: the grid's current-cell handler sets it, reloads
''' clear it, and both buttons act on it. Each database action opens its own connection and
''' transaction and calls a helper that reports failure through a ByRef errCode. The caller then
''' commits or rolls back and releases the connection in Finally.
''' </summary>
Public Class A051_EdicolaBundle
    ''' <summary>
    ''' Scaling helper, created in the constructor after the MDI placement and disposed in
    ''' FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A051_EdicolaBundle"
    Private Const MSGPREFX As String = "0004"
   
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    Private _offsetMDIX As Decimal = 0
    ''' <summary>
    ''' These offsets are added to the title height and border width given to the scaling helper,
    ''' and are zeroed when there is no MDI container.
    ''' </summary>
    Private _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' Created in the constructor before the first load; its "Boundle" table is emptied and
    ''' refilled on every reload rather than replaced.
    ''' </summary>
    Private _ds As DataSet

    Private _da As SqlClient.SqlDataAdapter
    Private _conn As SqlClient.SqlConnection

    ''' <summary>
    ''' Code of the selected grid row, taken from grid column 0; an empty string means no row is
    ''' selected, and both the open and delete actions read it.
    ''' </summary>
    Private _codBoundle As String

    Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        MyBase.New()

        Try
            ' Questa chiamata è richiesta dalla finestra di progettazione.
            InitializeComponent()

            'format recupera dalla configurazione le proprieta' della griglia
            FormattaGriglia()
            'imposta il form come figlio del parent passato come argomento e lo posizina e dimensiona usando le coordinate passate

            ' Initialize _chiamante Application Variables
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                .Width = 674
                .Height = 528

                ' The font size is fixed at 8.25 whatever the designer set, before the scaling
                ' helper reads the form.
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)

                .Location = New System.Drawing.Point(0, 0)

                'ATTENZIONE: IMPORTANTE: QUESTO CALCOLO DEVE ESSERE FATTO SEMPRE E COMUNQUE
                'NON ERA IN QUESTO PUNTO NEL FORM CHIAMANTE, DOVE RISULTAVA POI SBAGLIATO PER PROBLEMI DI INIZIALIZZAZIONE DI PROPRIETA' DEL FORM, PROBABILMENTE
                'PER IL FUNZIONAMENTO DI AUTOSCALE. ANCHE LE FORM MDI FIGLIE DEVONO ESSERE PIAZZATE
                'PRIMA DI FARE IL CONTROLLO GIUSTO O SBAGLIATO. (ES: A5 DISTINTA CASSA )

                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' With no container, the scaling uses only the base title and border sizes,
                    ' with no extra shift.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            'INIZIALIZZO LA CLASSE CHE GESTISCE IL RIDIMENSIONAMENTO
            _CLSrescaleForm = New RidimensionamentoForm( _
            Me, _
            CDec(1024), _
            CDec(768), _
            Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + Me._offsetMDIY, _
            Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + Me._offsetMDIX, _
            Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, _
            Libreria_Impostazioni._VG_SCALING_offsetFonts, _
            CDec(Libreria_Impostazioni._VG_SCALING_antisbordo), _
            CDec(674), _
            CDec(528))

            'INIZIALIZZA LE RISORSE GRAFICHE
            CaricaImmagini()

            'INIZIALIZZA LE VOCI DI MENU'
            CaricaTesti()

            If Libreria_Impostazioni._VG_errMode = enErrorMode.eM_Debug Then
            End If

            ' This must come before aggiornaForm, because caricaBoundle calls _ds.Tables.Contains
            ' and would fail on Nothing.
            _ds = New DataSet()

            ' The first load also leaves both action buttons disabled until the user moves the
            ' current cell.
            Me.aggiornaForm()
        Catch ex As Exception
            ' Any failure during construction is shown through Msg.Err and not rethrown, so the
            ' caller still receives the form instance.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub FormattaGriglia()
        Try
            Dim ts As New DataGridTableStyle
            With ts
                ' The DataGrid applies a table style only to a DataTable with the same name, and
                ' caricaBoundle fills a table called "Boundle"; if either name changes, the grid
                ' falls back to default columns.
                .MappingName = "Boundle"


                'applica all'oggetto tablestyle una serie di proprieta' relative al look and feel uniformemente applicate a livello d'applicativo
                GestioneColoriApplicativo.StileGrigliaGeneralizzato(ts)

                'nomina a runtime le colonne del datagrid
                Dim gcCodice As New DataGridTextBoxColumn
                With gcCodice
                    .Width = 79
                    .HeaderText = Localizzazione._DG("00040501")
                    ' CODICE is added first; the selection handler takes the bundle code from
                    ' column index 0.
                    .MappingName = "CODICE"
                    .Alignment = HorizontalAlignment.Center
                    .ReadOnly = True
                End With

                Dim gcDenominazione As New DataGridTextBoxColumn
                With gcDenominazione
                    .Width = 283
                    .HeaderText = Localizzazione._DG("00040502")

                    .MappingName = "DENOMINAZIONE"
                    .Alignment = HorizontalAlignment.Left
                    .ReadOnly = True
                End With

                Dim gcInizio As New DataGridTextBoxColumn
                With gcInizio
                    .Width = 79
                    .HeaderText = Localizzazione._DG("00040503")
                    .MappingName = "INIZIO"
                    .Alignment = HorizontalAlignment.Center
                    .ReadOnly = True
                End With

                Dim gcFine As New DataGridTextBoxColumn
                With gcFine
                    .Width = 79
                    .HeaderText = Localizzazione._DG("00040504")
                    .MappingName = "FINE"
                    .Alignment = HorizontalAlignment.Center
                    .ReadOnly = True
                End With

                ' The PERPETUO and day columns are DataGridBoolColumn, so the procedure should
                ' return boolean values for them.
                Dim gcPerpetuo As New DataGridBoolColumn
                With gcPerpetuo
                    .Width = 79
                    .HeaderText = Localizzazione._DG("00040505")

                    .MappingName = "PERPETUO"
                    .Alignment = HorizontalAlignment.Center
                    .ReadOnly = True
                End With

                ' The seven day columns are 40 wide each, against 79 for the code and date
                ' columns.
                Dim gcLunedi As New DataGridBoolColumn
                With gcLunedi
                    .Width = 40
                    .HeaderText = Localizzazione._DG("00040506")
                    .MappingName = "LUN"
                    .Alignment = HorizontalAlignment.Center
                    .ReadOnly = True
                End With

                Dim gcMartedi As New DataGridBoolColumn
                With gcMartedi
                    .Width = 40
                    .HeaderText = Localizzazione._DG("00040507")

                    .MappingName = "MAR"
                    .Alignment = HorizontalAlignment.Center
                    .ReadOnly = True
                End With

                Dim gcMercoledi As New DataGridBoolColumn
                With gcMercoledi
                    .Width = 40
                    .HeaderText = Localizzazione._DG("00040508")
                    .MappingName = "MER"
                    .Alignment = HorizontalAlignment.Center
                    .ReadOnly = True
                End With

                Dim gcGiovedi As New DataGridBoolColumn
                With gcGiovedi
                    .Width = 40
                    .HeaderText = Localizzazione._DG("00040509")
                    .MappingName = "GIO"
                    .Alignment = HorizontalAlignment.Center
                    .ReadOnly = True
                End With

                Dim gcVenerdi As New DataGridBoolColumn
                With gcVenerdi
                    .Width = 40
                    .HeaderText = Localizzazione._DG("00040510")
                    .MappingName = "VEN"
                    .Alignment = HorizontalAlignment.Center
                    .ReadOnly = True
                End With

                Dim gcSabato As New DataGridBoolColumn
                With gcSabato
                    .Width = 40
                    .HeaderText = Localizzazione._DG("00040511")
                    .MappingName = "SAB"
                    .Alignment = HorizontalAlignment.Center
                    .ReadOnly = True
                End With

                Dim gcDomenica As New DataGridBoolColumn
                With gcDomenica
                    .Width = 40
                    .HeaderText = Localizzazione._DG("00040512")
                    .MappingName = "DOM"
                    .Alignment = HorizontalAlignment.Center
                    .ReadOnly = True
                End With

                'aggiunge al datagridtablestyle le colonne appena configurate
                .GridColumnStyles.Add(gcCodice)
                .GridColumnStyles.Add(gcDenominazione)
                .GridColumnStyles.Add(gcInizio)
                .GridColumnStyles.Add(gcFine)
                .GridColumnStyles.Add(gcPerpetuo)
                ' Columns appear in the order they are added, so the day flags follow PERPETUO
                ' from Monday through Sunday.
                .GridColumnStyles.Add(gcLunedi)
                .GridColumnStyles.Add(gcMartedi)
                .GridColumnStyles.Add(gcMercoledi)
                .GridColumnStyles.Add(gcGiovedi)
                .GridColumnStyles.Add(gcVenerdi)
                .GridColumnStyles.Add(gcSabato)
                .GridColumnStyles.Add(gcDomenica)
            End With

            'PULIZIA COLONNE PRECEDENTI
            If Me._gridBoundle.TableStyles.Count > 0 Then
                ' The collection will not accept a second style with the same mapping name, so any
                ' earlier style is cleared before the new one is added.
                Me._gridBoundle.TableStyles.Clear()
            End If

            Me._gridBoundle.TableStyles.Add(ts)


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
        With Me

        End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            With Me
                ' The three leading spaces are part of the window title.
                .Text = "   " & Localizzazione._DG("00040001")
                ._lblListaRiepilogo.Text = Localizzazione._DG("00040002")
                ._bnInserisce.Text = Localizzazione._DG("00040003")
                ._bnElimina.Text = Localizzazione._DG("00040004")
                ._bnAnnulla.Text = Localizzazione._DG("00040005")
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub EdicolaBundle_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' FormClosed runs once per close, so the helper is disposed and its reference dropped
            ' a single time.
            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing

            'PULIZIA DELLE REFERENCE AD OGGETTI PER LA LIBERAZIONE DELLA MEMORIA: FONDAMENTALE PER FORM CHE APRONO ALTRE FORM
            If Not F_Application.Clean_GC Then Throw New Exception("Error on cleaning GC.")
        Catch ex As Exception
            ' A failure of the GC cleanup is raised as an exception only so that it is reported
            ' here.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' Closing the form through Close also triggers the FormClosed cleanup above.
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            'ESCE DAL FORM
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Public reload: it clears the selection, runs caricaBoundle inside a transaction, commits
    ''' when errCode is still 0, otherwise shows message 88880505 and rolls back.
    ''' </summary>
    Public Sub aggiornaForm()
        Dim conn As SqlClient.SqlConnection = Nothing
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim trans As SqlClient.SqlTransaction
        Dim errCode As Short = 0

        ' Cleared before the read, so a code from the previous data never survives a reload.
        _codBoundle = ""

        Try

            ' conn is always Nothing at this point, so every reload creates a new connection.
            If IsNothing(conn) Then conn = New SqlClient.SqlConnection
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()
            ' ReadUncommitted lets the SELECT see rows that other transactions have not yet
            ' committed.
            trans = conn.BeginTransaction(IsolationLevel.ReadUncommitted)
            cmd = conn.CreateCommand

            ' caricaBoundle does not throw; it signals failure only by setting errCode to -1.
            Call caricaBoundle(conn, cmd, trans, errCode)

            If errCode = 0 Then
                trans.Commit()
            Else
                Msg.Err(Localizzazione._DG("88880505"), True)
                trans.Rollback()
            End If
            Me._bnInserisce.Enabled = False
            ' The buttons are disabled after every reload, whatever the selection handler did
            ' during binding, so the user must pick a row again before acting.
            Me._bnElimina.Enabled = False
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            ' Runs on success, on a rolled-back failure and on an exception, including one raised
            ' by Open.
            GestioneDB.KillConn(conn)
        End Try
    End Sub

    ''' <summary>
    ''' Reuses the caller's command with its parameters cleared and enlisted in trans. The table is
    ''' emptied first because Fill appends rows to an existing table; without this, each reload
    ''' would duplicate the list.
    ''' </summary>
    Private Sub caricaBoundle(ByRef cConn As SqlClient.SqlConnection, ByVal pCmd As SqlClient.SqlCommand, ByVal trans As SqlClient.SqlTransaction, ByRef errCode As Short)
        Dim da As SqlClient.SqlDataAdapter
        Try

            With pCmd

                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_SELECT_BOUNDED"
                .CommandType = CommandType.StoredProcedure

                If _ds.Tables.Contains("Boundle") Then
                    _ds.Tables("Boundle").Clear()
                Else
                    _ds.Tables.Add("Boundle")
                End If

                ' The adapter wraps the same command, so the SELECT runs inside trans on the
                ' already open connection.
                da = New SqlClient.SqlDataAdapter(pCmd)
                da.Fill(_ds, "Boundle")

                ' Binding the table named "Boundle" is what lets the style from FormattaGriglia
                ' take effect.
                Me._gridBoundle.DataSource = _ds.Tables("Boundle")
            End With
        Catch ex As Exception
            ' Here the error is only logged; the user sees the generic message from aggiornaForm.
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as aggiornaForm, but it runs the delete helper; the Finally block always
    ''' reloads, even after a failure.
    ''' </summary>
    Private Sub _bnElimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        Dim conn As SqlClient.SqlConnection = Nothing
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim trans As SqlClient.SqlTransaction
        Dim errCode As Short = 0

        Try

            If IsNothing(conn) Then conn = New SqlClient.SqlConnection
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()
            trans = conn.BeginTransaction(IsolationLevel.ReadUncommitted)
            cmd = conn.CreateCommand

            Call cancellaBoundle(conn, cmd, trans, errCode)

            If errCode = 0 Then
                trans.Commit()
            Else
                Msg.Err(Localizzazione._DG("88880505"), True)
                trans.Rollback()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.KillConn(conn)
            ' The reload comes after KillConn and opens its own connection and transaction.
            Me.aggiornaForm()
        End Try
    End Sub

    ''' <summary>
    ''' The number of rows affected decides the outcome: 1 keeps errCode at 0 and the caller
    ''' commits; 0 sets errCode to -1, so the caller shows an error and rolls back. When the
    ''' procedure suppresses row counts, ExecuteNonQuery returns -1, which is not 0 and so counts as
    ''' success.
    ''' </summary>
    Private Sub cancellaBoundle(ByRef cConn As SqlClient.SqlConnection, ByVal pCmd As SqlClient.SqlCommand, ByVal trans As SqlClient.SqlTransaction, ByRef errCode As Short)

        Try
            With pCmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_DELETE_BOUNDED"
                .CommandType = CommandType.StoredProcedure

                ' The code goes to the procedure as NChar with size 16, so a value longer than 16
                ' characters is truncated before it is sent.
                AddParameter(pCmd, "@code", ParameterDirection.Input, _codBoundle, SqlDbType.NChar, 16)

                If .ExecuteNonQuery = 0 Then
                    errCode = -1
                End If

            End With
        Catch ex As Exception
            'gestisci errore
            Call GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try

    End Sub

    ''' <summary>
    ''' Opens A055_EdicolaBundleDati as a modal dialog for the selected code, with this form as
    ''' caller, no container and zero offsets, then reloads the list after the dialog closes.
    ''' </summary>
    Private Sub _bnInserisce_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        Try

            Dim codice As String
            codice = _codBoundle

            ' With no selection the dialog is skipped, but the list is still reloaded below.
            If Not codice.Equals("") Then
                Dim bundledati As New A055_EdicolaBundleDati(Me, Nothing, 0, 0, codice)
                bundledati.ShowDialog(Me)
            End If

            aggiornaForm()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub


    'SETTA CORRETTAMENTE LE PROPRIETA' IN FUNZIONE DELLA CELLA SELEZIONATA NEL GRID DI RIEPILOGO
    Private Sub _gridBoundle_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _gridBoundle.CurrentCellChanged


        ' CurrentRowIndex is -1 when the grid has no current row, for example when the table is
        ' empty.
        If Me._gridBoundle.CurrentRowIndex > -1 Then
            ' ToString on a DBNull cell gives an empty string, which the open handler treats as no
            ' selection; a cell holding "B01" gives "B01".
            _codBoundle = Me._gridBoundle.Item(Me._gridBoundle.CurrentRowIndex, 0).ToString
            Me._bnInserisce.Enabled = True
            Me._bnElimina.Enabled = True


        Else
            ' This keeps the stored code and the button state in step when no row is current.
            _codBoundle = ""
            Me._bnInserisce.Enabled = False
            Me._bnElimina.Enabled = False

        End If


    End Sub

End Class
