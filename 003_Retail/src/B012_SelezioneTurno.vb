''' <summary>
''' A shift picker bound to a caller: the constructor lays out the grid, sizes and places the
''' window, then loads the current company's shifts from a stored procedure into the "TURNI" table
''' of a DataSet bound to the grid. Clicking a grid row copies that row's code, name, start and end
''' into fields and closes the form. On closing, those values are packed into a Turno and handed to
''' the caller only when both code and name are non-empty, so Cancel leaves the caller's shift
''' untouched. FormClosed then disposes the rescaler and runs a memory cleanup.
''' </summary>
Public Class B012_SelezioneTurno

#Region "DICHIARAZIONI"
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "B012_SelezioneTurno"
    Private Const MSGPREFX As String = "0907"

    'Parametri passati da chiamante
    Private _contenitoreMDI As System.Windows.Forms.Form = Nothing
    ''' <summary>
    ''' Cast to A012_Scontrino in Me_Closing, and only when a selection exists; any other type makes
    ''' that cast throw, and the error is reported instead of a shift being set.
    ''' </summary>
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' Added to the rescaler's title height (Y) and border width (X); forced back to 0 when there
    ''' is no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    'Dichiarazioni private
    Private _ds As System.Data.DataSet
    Private _da As System.Data.SqlClient.SqlDataAdapter
    Private _conn As System.Data.SqlClient.SqlConnection

    ''' <summary>
    ''' An empty string marks "nothing chosen": Me_Closing tests this and the name, and both start
    ''' as "" in the constructor.
    ''' </summary>
    Private _codiceTurno As String
    Private _denominazioneTurno As String
    Private _inizio As Date
    Private _fine As Date
    Private _listino As String

#End Region

#Region "CICLO DI VITA DELLA FORM"

#Region "INIT"
    Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Try

            Me.InitializeComponent()

            ' Fatto così per piantare l'handle e quindi rimuovere il giramento di balle del CodeJit
            Me.FormattaGriglia()

            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY

            With Me
                .Width = 400
                .Height = 323
                .Font = New Font(.Font.FontFamily, System.Convert.ToSingle(8.25D), .Font.Style)
                .Location = New Point(312, 207)
                If Not IsNothing(Me._contenitoreMDI) Then
                    .MdiParent = Me._contenitoreMDI
                Else
                    ' Se la form non ha contenitore MDI allora ex-novo (default = 0)
                    Me._offsetMDIX = 0
                    Me._offsetMDIY = 0
                End If
            End With

            ' The rescaler scales from a 1024x768 reference, and its base size 400x323 matches the
            ' Width and Height set just above, so the two must change together.
            Me._CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _
                _VG_SCALING_titoloHeightFTW + Me._offsetMDIY, _VG_SCALING_bordoWidthFTW + Me._offsetMDIX, _
                _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 400, 323)

            Me.CaricaImmagini()
            Me.CaricaTesti()

            If _VG_errMode = 144 Then
                ' Form developing info:
                ' Usato per l'impostazione di dimensioni e font del form in fase di sviluppo.
            End If

            'Settaggio valori di default
            With Me
                ._codiceTurno = ""
                ._denominazioneTurno = ""
                ' The DataSet must exist before FillGrid, because Fill adds the "TURNI" table into
                ' it; if FillGrid fails, the lookup below returns Nothing and the grid stays
                ' unbound.
                ._ds = New DataSet()

                FillGrid()

                ' Binding a DataTable directly is what lets the MouseDown handler's type-name
                ' check pass.
                ._gridTurni.DataSource = _ds.Tables("TURNI")
            End With

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub

#End Region

#Region "CARICAMENTO METODI"

    Private Sub FormattaGriglia()
        Try

            Dim st As New DataGridTableStyle
            With st
                ' Must equal the DataTable name "TURNI", otherwise the grid ignores this style and
                ' shows default columns.
                .MappingName = "TURNI"
                Call StileGrigliaGeneralizzato(st)
            End With

            'Colonna codice turno
            Dim cs As New DataGridTextBoxColumn
            With cs
                ' A width of 0 keeps the column mapped but invisible, so only the 330-pixel name
                ' column shows.
                .Width = 0
                .HeaderText = _DG("09070501")
                .MappingName = "CODICE"
                .ReadOnly = True
            End With

            st.GridColumnStyles.Add(cs)

            'Colonna denominazione turno
            Dim cs2 As New DataGridTextBoxColumn
            With cs2
                .Width = 330
                .HeaderText = _DG("09070502")
                .MappingName = "DENOMINAZIONE"
                .ReadOnly = True
            End With

            st.GridColumnStyles.Add(cs2)

            Me._gridTurni.TableStyles.Clear()
            Me._gridTurni.TableStyles.Add(st)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            With Me
                .Text = "   " & _DG("09070001")
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

#End Region

#End Region

#Region "Me_Closing Me_FormClosed"

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

            ' Both strings are set together only by a valid row click, so this is true only after
            ' a selection; closing via Cancel or the window box skips it.
            If Not _codiceTurno.Equals("") And Not _denominazioneTurno.Equals("") Then
                Dim t As _Strutture.Turno
                t.codice = _codiceTurno
                t.denominazione = _denominazioneTurno
                t.orainizio = _inizio
                t.orafine = _fine

                With CType(_chiamante, A012_Scontrino)
                    ' The price list comes from the caller using the permanent-list global, not
                    ' from the _listino field.
                    t.codlistino = .GetListinoDefaultFisso(_VG_SCONTRINO_ListinoPermanente)
                    .Turno = t
                End With

            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Forzatura
            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing

            ' Ripulitura della memoria
            If Not Clean_GC() Then Throw New Exception("Error on cleaning GC.")

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

#End Region

#Region "GESTIONE BOTTONE ANNULLA"
    Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            Me.Close()
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

#End Region

#Region "Fill"

    Private Sub FillGrid()
        Dim cmd As SqlClient.SqlCommand = Nothing

        Try

            ' The connection object is created once and reused; its connection string is
            ' reassigned before every Open.
            If IsNothing(Me._conn) Then

                Me._conn = New SqlClient.SqlConnection

            End If


            Me._conn.ConnectionString = GestioneDB.CNS
            Me._conn.Open()

            cmd = Me._conn.CreateCommand

            With cmd

                .CommandText = "SP_NEW_TURNI_SELECT_SU_SELEZIONETURNO"
                .CommandType = CommandType.StoredProcedure

                ' The company key is upper-cased and sent as a 3-character NChar.
                AddParameter(cmd, "@keyAz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)

            End With

            Me._da = New SqlClient.SqlDataAdapter(cmd)

            ' Fill appends rows to any existing "TURNI" table, so running this again on the same
            ' DataSet would add the rows again.
            Me._da.Fill(Me._ds, "TURNI")

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            ' Runs on success and failure alike, so the connection is handed to KillConn even when
            ' Open or Fill throws.
            KillConn(Me._conn)
        End Try
    End Sub

#End Region

#Region "ASCOLTATORI"


    Private Sub _gridTurni_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridTurni.MouseDown
        Try

            Dim ht As DataGrid.HitTestInfo
            ' Row is -1 when the click lands outside a data row, such as on a header or empty
            ' space.
            ht = _gridTurni.HitTest(e.X, e.Y)
            Dim i As Integer = ht.Row

            ' The type is compared by name, so a bound DataView or other source would ignore
            ' clicks.
            If _gridTurni.DataSource.GetType().ToString = "System.Data.DataTable" Then

                Dim tab As DataTable = CType(_gridTurni.DataSource, DataTable)
                Dim iMax As Integer = tab.Rows.Count

                ' Accepts 0 to Count-1; with 5 rows, index 4 is taken and 5 is rejected.
                If i > -1 And i < iMax Then

                    ' The code is read from CODTURNO, a different column from the grid's CODICE
                    ' mapping; a null in any column read here makes its cast throw, so the error
                    ' is reported and Close is never reached.
                    Me._codiceTurno = CType(tab.Rows(i)("CODTURNO"), String)
                    Me._denominazioneTurno = CType(tab.Rows(i)("DENOMINAZIONE"), String)
                    Me._inizio = CType(tab.Rows(i)("INIZIO"), Date)
                    Me._fine = CType(tab.Rows(i)("FINE"), Date)
                    Me._listino = ""
                    ' Close raises Me_Closing, which passes the values just stored to the caller.
                    Me.Close()

                End If
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
#End Region

End Class
