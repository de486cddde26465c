' Manages a temporary "bounded" record and the articles attached to it, shown in a read-only grid.
' Each time the control becomes visible, it inserts a new BOUNDED row through stored procedures
' and keeps the returned code in _codboundle. That code is then the key for loading the grid,
' checking, adding and removing articles, and deleting the record. When the control is hidden with
' an empty grid, the record is deleted again. Methods that open their own connection take it from
' GestioneDB.CNS(0), signal failure by setting a ByRef errCode to -1, and release the connection
' through KillConn in Finally.
Imports System.Data.SqlClient
Public Class A016_EdicolaBoundleTouch
    ''' <summary>
    ''' Key used by the error handler to identify this form.
    ''' </summary>
    Const NOMEFORM As String = "A016_EdicolaBoundleTouch"
    ''' <summary>
    ''' Prefix for the localization keys of the column headers; for example MSGPREFX &amp; "0501"
    ''' gives "05040501" for the CODICE header.
    ''' </summary>
    Const MSGPREFX As String = "0504"

    Private _conn As SqlClient.SqlConnection
    Private _da As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' FillGrid uses this as the DataSet table name, and FormattaGriglia uses it as the style
    ''' MappingName. The DataGrid applies a table style only when the two names match.
    ''' </summary>
    Const NOMETABELLABOUNDED As String = "BOUNDED"
    ''' <summary>
    ''' Progressive read by GetProgIdForCode and later passed to IncrementaContatore, both inside
    ''' the same InsertBoundle transaction.
    ''' </summary>
    Private _iCount As Integer = 0

    ''' <summary>
    ''' Code of the record currently open. It is set only after InsertBoundle commits, and it is
    ''' cleared when the control is shown again or after DeleteBounded. An empty value means no
    ''' record is open.
    ''' </summary>
    Private _codboundle As String = ""

    ''' <summary>
    ''' The grid style is installed once here, before any DataTable is bound, so every later
    ''' FillGrid picks it up automatically.
    ''' </summary>
    Public Sub New()

        ' Chiamata richiesta da Progettazione componenti.
        InitializeComponent()
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent()
        FormattaGriglia(NOMETABELLABOUNDED)
    End Sub

    ' In base al nome della tabella passata, formatta il datagrid
    Private Sub FormattaGriglia(ByVal mappingName As String)
        Try
            Dim stileGriglia As New DataGridTableStyle
            With stileGriglia
                ' nome della tabella di riferimento
                .MappingName = mappingName
            End With

            ' The shared style is applied before the columns are added, so the column settings
            ' below are layered on top of it.
            Call GestioneColoriApplicativo.StileGrigliaGeneralizzato(stileGriglia)

            ' SELEZ
            Dim colCodice As New DataGridTextBoxColumn
            With colCodice
                ' Zero width hides the article code on screen. The MouseDown handler reads CODICE
                ' from the bound DataTable row rather than from the visible cell.
                .Width = 0
                .HeaderText = Localizzazione._DG(MSGPREFX & "0501")
                .MappingName = "CODICE"
                .ReadOnly = True
            End With
            stileGriglia.GridColumnStyles.Add(colCodice)

            Dim colTitolo As New DataGridTextBoxColumn
            With colTitolo
                .Width = 260
                .HeaderText = Localizzazione._DG(MSGPREFX & "0502")
                .MappingName = "TITOLO"
                .ReadOnly = True
            End With
            stileGriglia.GridColumnStyles.Add(colTitolo)

            Dim colSottotitolo As New DataGridTextBoxColumn
            With colSottotitolo
                .Width = 200
                .HeaderText = Localizzazione._DG(MSGPREFX & "0503")
                .MappingName = "SOTTOTITOLO"
                .ReadOnly = True
            End With
            stileGriglia.GridColumnStyles.Add(colSottotitolo)

            ' IMPOSTO LO STILE DI DEFAULT
            With Me._mainGrid
                ' Clearing first leaves this as the only style registered on the grid.
                .TableStyles.Clear()
                .TableStyles.Add(stileGriglia)
            End With
        Catch ex As Exception
            ' A failure while building the style is shown to the user instead of propagating out
            ' of the constructor.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Visibility drives the record's lifecycle: showing creates a record and loads its articles,
    ''' while hiding removes the record if it was left empty.
    ''' </summary>
    Private Sub GrigliaEdicola_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Try
            ' Visibility can change before global initialization has finished, for example while
            ' the form is being set up. In that case no database work is attempted.
            If Not Libreria_Impostazioni._VG_inizializzazioneAvvenuta Then Exit Sub
            Dim errCode As Short = 0
            If Me.Visible Then
                'VISIBILE
                _codboundle = ""
                InsertBoundle(errCode)
                If errCode Then
                    Msg.Err(Localizzazione._DG("88880505"), True, 0)
                    Exit Sub
                End If
                FillGrid(errCode)
                If errCode Then
                    Msg.Err(Localizzazione._DG("88880505"), True, 0)
                    Exit Sub
                End If

            Else
                'INVISIBILE
                ' DEVO VERIFICARE SE DEVO CANCELLARE LA CONTESTO DALLA LISTA DELLE CONTESTO IN SOSPESO
                If CheckForDeleteBounde() AndAlso Not _codboundle.Equals("") Then
                    DeleteBounded(errCode)
                    ' Cleared before the error check, so a failed delete is not attempted again on
                    ' a later hide.
                    _codboundle = ""
                    If errCode Then
                        Msg.Err(Localizzazione._DG("88880505"), True, 0)
                        Exit Sub
                    End If
                End If
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the current record through SP_DELETE_BOUNDED, keyed only by _codboundle.
    ''' </summary>
    Private Sub DeleteBounded(ByRef errCode As Short)
        Dim conn As SqlConnection = Nothing
        Dim cmd As SqlCommand = Nothing
        Try

            If IsNothing(conn) Then
                conn = New SqlClient.SqlConnection
            End If
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            cmd = conn.CreateCommand
            With cmd
                .CommandText = "SP_DELETE_BOUNDED"
                .CommandType = CommandType.StoredProcedure

                OLD_FUNCTION.AddParameter(cmd, "@code", ParameterDirection.Input, _codboundle, SqlDbType.NChar, 16)

                ' Zero affected rows is treated as a failure, just like an exception.
                If .ExecuteNonQuery = 0 Then
                    errCode = -1
                End If
            End With

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        Finally
            Call GestioneDB.KillConn(conn)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when no DataTable is bound or the bound table has zero rows. Because the type
    ''' name is compared as a string, any other kind of data source also counts as empty.
    ''' </summary>
    Private Function CheckForDeleteBounde() As Boolean
        Dim dt As New DataTable
        If Not IsNothing(Me._mainGrid.DataSource) AndAlso Me._mainGrid.DataSource.GetType.ToString.Equals("System.Data.DataTable") Then
            dt = Me._mainGrid.DataSource
            If dt.Rows.Count > 0 Then
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Loads the articles of the current record for this workstation into a new DataSet and binds
    ''' its BOUNDED table, replacing whatever the grid showed before.
    ''' </summary>
    Private Sub FillGrid(ByRef errCode As Short)
        Dim conn As SqlConnection = Nothing
        Dim cmd As SqlCommand = Nothing
        Try

            If IsNothing(conn) Then
                conn = New SqlClient.SqlConnection
            End If
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            cmd = conn.CreateCommand
            With cmd

                .CommandText = "SP_SELECT_ANAARTICOLI_BOUNDED_BYCODE"
                .CommandType = CommandType.StoredProcedure

                OLD_FUNCTION.AddParameter(cmd, "@codbounded", ParameterDirection.Input, _codboundle, SqlDbType.NChar, 16)
                ' The workstation is part of the filter, so each workstation sees only the rows
                ' tied to its own code.
                OLD_FUNCTION.AddParameter(cmd, "@codpostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            End With


            Dim da As New SqlDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds, NOMETABELLABOUNDED)

            ' Binding the table named BOUNDED is what makes the constructor's style apply to it.
            Me._mainGrid.DataSource = ds.Tables(NOMETABELLABOUNDED)


        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        Finally
            Call GestioneDB.KillConn(conn)
        End Try
    End Sub


    ''' <summary>
    ''' Creates the record in a single transaction: read the next progressive, insert the row, then
    ''' increment the counter. The record's code is kept only after all three steps succeed.
    ''' </summary>
    Private Sub InsertBoundle(ByRef errCode As Short)
        Dim conn As SqlConnection = Nothing
        Dim cmd As SqlCommand = Nothing
        Dim trans As SqlTransaction = Nothing
        Try

            If IsNothing(conn) Then
                conn = New SqlClient.SqlConnection
            End If
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()


            ' Every command on this connection must carry this transaction, which is why it is
            ' passed to GetProgIdForCode and set on cmd.
            trans = conn.BeginTransaction(IsolationLevel.ReadUncommitted)
            cmd = conn.CreateCommand
            With cmd
                .Transaction = trans

                .CommandText = "SP_INSERT_BOUNDED"
                .CommandType = CommandType.StoredProcedure

                OLD_FUNCTION.AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                OLD_FUNCTION.AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                ' This call is evaluated while the parameters are being built, so the progressive
                ' is read and _iCount is set before the insert runs.
                OLD_FUNCTION.AddParameter(cmd, "@progid", ParameterDirection.Input, GetProgIdForCode(conn, trans), SqlDbType.NChar, 8)
                ' Start and end are both today's date, all weekday flags and perpetua are False,
                ' and eliminato is False. The record therefore covers only the current day.
                OLD_FUNCTION.AddParameter(cmd, "@gginizio", ParameterDirection.Input, Date.Now.Day, SqlDbType.TinyInt, 0)
                OLD_FUNCTION.AddParameter(cmd, "@mminizio", ParameterDirection.Input, Date.Now.Month, SqlDbType.TinyInt, 0)
                OLD_FUNCTION.AddParameter(cmd, "@yyinizio", ParameterDirection.Input, Date.Now.Year, SqlDbType.SmallInt, 0)
                OLD_FUNCTION.AddParameter(cmd, "@ggfine", ParameterDirection.Input, Date.Now.Day, SqlDbType.TinyInt, 0)
                OLD_FUNCTION.AddParameter(cmd, "@mmfine", ParameterDirection.Input, Date.Now.Month, SqlDbType.TinyInt, 0)
                OLD_FUNCTION.AddParameter(cmd, "@yyfine", ParameterDirection.Input, Date.Now.Year, SqlDbType.SmallInt, 0)
                OLD_FUNCTION.AddParameter(cmd, "@perpetua", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                OLD_FUNCTION.AddParameter(cmd, "@lun", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                OLD_FUNCTION.AddParameter(cmd, "@mar", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                OLD_FUNCTION.AddParameter(cmd, "@mer", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                OLD_FUNCTION.AddParameter(cmd, "@gio", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                OLD_FUNCTION.AddParameter(cmd, "@ven", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                OLD_FUNCTION.AddParameter(cmd, "@sab", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                OLD_FUNCTION.AddParameter(cmd, "@dom", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                OLD_FUNCTION.AddParameter(cmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                ' Output parameter that the procedure fills with the generated record code.
                Dim param As SqlClient.SqlParameter = OLD_FUNCTION.AddParameter(cmd, "@codbounded", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                ' The insert and the counter update must each affect at least one row. If either
                ' affects none, the whole transaction is rolled back and errCode is set.
                If .ExecuteNonQuery > 0 Then
                    If IncrementaContatore(cmd) > 0 Then
                        trans.Commit()
                        ' The output value is read only after the commit, so _codboundle never
                        ' holds the code of a rolled-back insert.
                        _codboundle = param.Value
                    Else
                        trans.Rollback()
                        errCode = -1
                    End If

                Else
                    trans.Rollback()
                    errCode = -1
                End If
            End With

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        Finally
            Call GestioneDB.KillConn(conn)
        End Try
    End Sub

    ' PER RECUPERARE IL PROGRESSIVO DELL'ID DEL BOUNDLE CHE VOGLIO APRIRE
    ' SFRUTTANDO LA LETTURA IN READ UNCOMMITTED TUTTE LE TABELLE AL DI FUORI DELLA TRANSAZIONE PER ORA CORRENTE
    ' dovrebbe esserci la possibilita che" quando io seleziono un progressivo e poi magari apro
    ' la transazione, e chi per caso negli stessi momenti fosse in grado di fare' altrettanto, ma a quel punto l'indice univoco sul 
    ' database dovrebbe intercettare e bloccare tutto non riuscendo a scrivere la stessa combinazione di chiave che ho appena scritto
    ' Ma io questo errore di duplicazione della chiave non lo gestisco.
    Private Function GetProgIdForCode(ByVal pConn As SqlConnection, ByVal trans As SqlClient.SqlTransaction) As String
        ' The command is created on the caller's connection and enlisted in its transaction, so it
        ' runs alongside the insert that follows.
        Dim cmd As SqlClient.SqlCommand = pConn.CreateCommand
        Dim param As New SqlClient.SqlParameter
        With cmd
            .Transaction = trans
            .CommandText = "SP_SELECT_PROGID_BOUNDED"
            .CommandType = CommandType.StoredProcedure

            ' The procedure returns the progressive as an Int output parameter.
            param = OLD_FUNCTION.AddParameter(cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)

            .ExecuteNonQuery()

        End With

        ' The integer is kept for IncrementaContatore and returned as text for the nchar(8)
        ' @progid parameter; for example, an output of 42 becomes "42".
        _iCount = param.Value
        Return param.Value.ToString
    End Function
    ' INCREMENTO IL CONTATORE
    Private Function IncrementaContatore(ByVal pCmd As SqlClient.SqlCommand) As Integer
        With pCmd
            ' The insert's parameters must be removed first; otherwise they would be sent to the
            ' counter procedure as well. The return value is the affected-row count that
            ' InsertBoundle checks.
            .Parameters.Clear()
            .CommandText = "SP_INSERT_CONTATOREBOUNDED"
            OLD_FUNCTION.AddParameter(pCmd, "@count", ParameterDirection.Input, _iCount, SqlDbType.Int, 0)
            IncrementaContatore = .ExecuteNonQuery
        End With
    End Function

    ''' <summary>
    ''' A click on any data cell removes that row's article from the current record.
    ''' </summary>
    Private Sub _mainGrid_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _mainGrid.MouseDown
        Dim errCode As Short = 0
        Try
            ' HitTest converts the mouse position into a grid row and column.
            Dim info As DataGrid.HitTestInfo = _mainGrid.HitTest(e.X, e.Y)
            Dim iRow As Integer = info.Row

            ' A column of -1 means the click was not on a column, such as an empty area, so
            ' nothing happens.
            If info.Column = -1 Then Exit Sub

            Dim dt As New DataTable
            If Me._mainGrid.DataSource.GetType.ToString.Equals("System.Data.DataTable") Then
                dt = Me._mainGrid.DataSource
                ' Guards against clicks outside the data rows, such as the new-row position,
                ' before the row is indexed.
                If iRow > -1 And iRow < dt.Rows.Count Then
                    Dim codarticolo As String = dt.Rows(iRow)("CODICE").ToString

                    ' The grid is refreshed inside DeleteArticoliBounded. Any failure, including
                    ' one in that refresh, comes back here through errCode.
                    DeleteArticoliBounded(codarticolo, errCode)
                    If errCode Then
                        Msg.Err(Localizzazione._DG("88880505"), True, 0)
                    End If
                Else
                    Exit Sub
                End If
            End If
            ' Reached only when no exit was taken above.
            dt.Dispose()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Removes one article from the current record for this workstation. On success it reloads the
    ''' grid through FillGrid, which can also set errCode.
    ''' </summary>
    Private Sub DeleteArticoliBounded(ByVal codarticolo As String, ByRef errCode As Short)
        Dim conn As SqlConnection = Nothing
        Dim cmd As SqlCommand = Nothing
        Try

            If IsNothing(conn) Then
                conn = New SqlClient.SqlConnection
            End If
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            cmd = conn.CreateCommand
            With cmd

                .CommandText = "SP_DELETE_ANAARTICOLI_BOUNDED"
                .CommandType = CommandType.StoredProcedure

                OLD_FUNCTION.AddParameter(cmd, "@codarticolo", ParameterDirection.Input, codarticolo, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@codbounded", ParameterDirection.Input, _codboundle, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@codpostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)


                ' Zero affected rows counts as a failure, and the grid is then not reloaded.
                If .ExecuteNonQuery > 0 Then
                    FillGrid(errCode)
                Else
                    errCode = -1
                End If
            End With

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        Finally
            Call GestioneDB.KillConn(conn)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one article to the current record for this workstation, then reloads the grid exactly
    ''' as DeleteArticoliBounded does.
    ''' </summary>
    Private Sub InsertArticoliBounded(ByVal codarticolo As String, ByRef errCode As Short)
        Dim conn As SqlConnection = Nothing
        Dim cmd As SqlCommand = Nothing
        Try

            If IsNothing(conn) Then
                conn = New SqlClient.SqlConnection
            End If
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            cmd = conn.CreateCommand
            With cmd

                .CommandText = "SP_INSERT_ANAARTICOLI_BOUNDED"
                .CommandType = CommandType.StoredProcedure

                OLD_FUNCTION.AddParameter(cmd, "@codarticolo", ParameterDirection.Input, codarticolo, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@codbounded", ParameterDirection.Input, _codboundle, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@codpostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)

                ' The grid is refreshed only when the insert affected at least one row.
                If .ExecuteNonQuery > 0 Then
                    FillGrid(errCode)
                Else
                    errCode = -1
                End If
            End With

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        Finally
            Call GestioneDB.KillConn(conn)
        End Try
    End Sub

    ''' <summary>
    ''' Asks the database whether the article is already linked to the current record. Unlike the
    ''' other data methods, it shows the error message itself and also sets errCode.
    ''' </summary>
    Private Function CheckIsPresent(ByVal codarticolo As String, ByRef errCode As Short) As Boolean
        Dim conn As SqlConnection = Nothing
        Dim cmd As SqlCommand = Nothing
        Try

            If IsNothing(conn) Then
                conn = New SqlClient.SqlConnection
            End If
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            cmd = conn.CreateCommand
            With cmd

                .CommandText = "SP_CHECK_ARTICOLO_BOUNDED_ISPRESENT"
                .CommandType = CommandType.StoredProcedure

                OLD_FUNCTION.AddParameter(cmd, "@codarticolo", ParameterDirection.Input, codarticolo, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@codbound", ParameterDirection.Input, _codboundle, SqlDbType.NChar, 16)
                ' Output bit parameter that receives the answer.
                Dim param As SqlClient.SqlParameter = OLD_FUNCTION.AddParameter(cmd, "@ispresent", ParameterDirection.Output, False, SqlDbType.Bit, 1)

                .ExecuteNonQuery()

                ' The Bit output becomes "True" or "False" through ToString, which Boolean.Parse
                ' then reads.
                Return Boolean.Parse(param.Value.ToString)
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
            errCode = -1
        Finally
            Call GestioneDB.KillConn(conn)
        End Try
    End Function
    ''' <summary>
    ''' Reads one newsstand article by code into a new structure. If no row matches, the structure
    ''' is returned with its fields left unset. If several rows match, the last one read wins.
    ''' </summary>
    Private Function GetArticolo_EdicolaFromCode(ByVal code As String, ByRef errCode As Short) As _Strutture.Articolo_Edicola
        GetArticolo_EdicolaFromCode = Nothing
        GetArticolo_EdicolaFromCode = New _Strutture.Articolo_Edicola
        Dim conn As SqlConnection = Nothing
        Dim cmd As SqlCommand = Nothing

        Try
            If IsNothing(conn) Then
                conn = New SqlClient.SqlConnection
            End If
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()
            cmd = conn.CreateCommand
            With cmd

                .CommandText = "SP_SELECT_ARTICOLI_EDICOLA_BYCODEARTICOLO"
                .CommandType = CommandType.StoredProcedure
                ' This parameter's type is inferred from the string value, unlike the explicitly
                ' typed parameters added elsewhere.
                .Parameters.Add(New SqlParameter("@code", code))
            End With

            ' Each column is assigned directly from the reader, so a column that is missing from
            ' the result, or a value that cannot be converted, raises an exception that ends in
            ' the Catch.
            Dim reader As SqlDataReader = cmd.ExecuteReader()
            While reader.Read
                GetArticolo_EdicolaFromCode.PrezzoVendita = reader("PREZZOVENDITA")
                GetArticolo_EdicolaFromCode.Titolo = reader("TITOLO")
                GetArticolo_EdicolaFromCode.Sottotitolo = reader("SOTTOTITOLO")
                GetArticolo_EdicolaFromCode.Ubicazione = reader("UBICAZIONE")
                GetArticolo_EdicolaFromCode.Permanenza = reader("PERMANENZA")
                GetArticolo_EdicolaFromCode.Barcode = reader("BARCODE")
                GetArticolo_EdicolaFromCode.BarcodeUscita = reader("BARCODEUSCITA")
                GetArticolo_EdicolaFromCode.CodiceInforete = reader("CODICEINFORETE")
                GetArticolo_EdicolaFromCode.ImmagineArticolo = reader("IMMAGINE")
                GetArticolo_EdicolaFromCode.IdFormato = reader("IDFORMATO")
                GetArticolo_EdicolaFromCode.CodiceTestata = reader("CODICETESTATA")
                GetArticolo_EdicolaFromCode.PrezzoVendita = reader("PREZZOVENDITA")
                GetArticolo_EdicolaFromCode.DataPubblicazione = reader("DATAPUBBLICAZIONE")
                GetArticolo_EdicolaFromCode.GiacenzaIniziale = reader("GIACENZAINIZIALE")
                GetArticolo_EdicolaFromCode.GiacenzaAttuale = reader("GIACENZAATTUALE")
                GetArticolo_EdicolaFromCode.Annotazione = reader("ANNOTAZIONI")
                GetArticolo_EdicolaFromCode.CodiceArticolo = reader("CODICEARTICOLO")
            End While
            reader.Close()

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        Finally
            Call GestioneDB.KillConn(conn)
        End Try
    End Function

    ''' <summary>
    ''' Returns a code only when at least one article is attached. An open but empty record reports
    ''' "", matching the rule used when the control is hidden.
    ''' </summary>
    Public ReadOnly Property CodiceBoundle() As String
        Get
            If CheckForDeleteBounde() Then
                Return ""
            Else : Return _codboundle
            End If
        End Get
    End Property

    ''' <summary>
    ''' Public entry point for adding an article by code. It looks up the article, checks whether it
    ''' is already linked, and inserts it only if it is not. Each step stops at the first errCode
    ''' and shows the generic message.
    ''' </summary>
    Public Sub Add(ByVal codArticolo As String)
        Try
            Dim articolo As _Strutture.Articolo_Edicola
            Dim errCode As Short = 0
            articolo = GetArticolo_EdicolaFromCode(codArticolo, errCode)
            If errCode Then
                Msg.Err(Localizzazione._DG("88880505"), True, 0)
                Exit Sub
            End If
            ' In VB, comparing a String to Nothing with = is true for both Nothing and "". An
            ' unknown code therefore leaves the structure empty and is skipped without any
            ' message.
            If Not articolo.CodiceArticolo = Nothing Then
                Dim presente As Boolean = CheckIsPresent(articolo.CodiceArticolo, errCode)
                If errCode Then
                    Msg.Err(Localizzazione._DG("88880505"), True, 0)
                    Exit Sub
                End If
                ' The presence check stops the same article from being added to the record twice.
                If Not presente Then
                    InsertArticoliBounded(articolo.CodiceArticolo, errCode)
                    If errCode Then
                        Msg.Err(Localizzazione._DG("88880505"), True, 0)
                        Exit Sub
                    End If
                End If
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

End Class
