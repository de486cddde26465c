' Builds the data behind several statistics printouts and loads vending stock snapshots into the
' database. The two report paths each open a connection, run one stored procedure with a date
' window and the codes picked on the form, and fill a DataTable. The operator-drawer path then
' passes that table and five named report parameters to a viewer form. The Laser Video and Easy
' stock paths share one shape: read the distributor settings, fetch each distributor's stock into
' an in-memory table, then historicize and insert inside a single transaction. That transaction
' commits only if every procedure returns true in its @esito output.
Partial Public Class A091_StampeStatistiche
    Inherits System.Windows.Forms.Form

#Region "Spostamenti Merce"

#Region "Elaborazione dati"

    ''' <summary>
    ''' Ottiene i dati richiesti tramite il raggruppamento scelto
    ''' </summary>
    Private Function GetDatiForSpostamentiMerce(ByRef azienda As SqlClient.SqlParameter, _
                                                ByRef categoria As SqlClient.SqlParameter, _
                                                ByVal dataIni As DateTime, _
                                                ByVal dataFin As DateTime) As DataTable

        ' The connection lives only for this call. The caller gets the filled table back, plus the
        ' two output parameter objects through the ByRef arguments.
        Dim cmd As New SqlClient.SqlCommand
        Dim cnLibDoc As New SqlClient.SqlConnection
        Dim dataTable As New DataTable("RPT_STORICO_SPOSTAMENTI_CONTROLLO")
        Dim da As SqlClient.SqlDataAdapter = Nothing

        Try

            'predispongo il filtro trovare le righe operatore e categoria
            Dim codiceBarre As String = String.Empty

            ' Only one code goes into @FILTRO, picked by the first checked radio button in the
            ' order operator, category, product. If none is checked, the filter stays an empty
            ' string.
            If (Me._rbOperatore.Checked = True) Then
                'operatore
                codiceBarre = Me._codOperatore
            ElseIf (Me._rbCategoria.Checked = True) Then
                'categoria
                codiceBarre = Me._codCategoria
            ElseIf (Me._rbProdotti.Checked = True) Then
                'prodotti
                codiceBarre = Me._codProdotto
            End If

            If IsNothing(cnLibDoc) Then cnLibDoc = New SqlClient.SqlConnection
            cnLibDoc.ConnectionString = GestioneDB.CNS
            cnLibDoc.Open()

            cmd = cnLibDoc.CreateCommand

            With cmd
                .CommandTimeout = 0 'Attende all'infinito il completamento della query...
                .CommandText = "SP_STORICO_SPOSTAMENTI_CONTROLLO_REPORT"
                .CommandType = CommandType.StoredProcedure

                .Parameters.Clear()

                AddParameter(cmd, "@DATAINIZIO", ParameterDirection.Input, dataIni, SqlDbType.DateTime, 0)
                AddParameter(cmd, "@DATAFINE", ParameterDirection.Input, dataFin, SqlDbType.DateTime, 0)
                ' The company key is sent as a 3-character NChar and comes from
                ' GetCodAziendaByDenominazione, not from AppParameters.Azienda as in the drawer
                ' query.
                AddParameter(cmd, "@KEYAZ", ParameterDirection.Input, Me.GetCodAziendaByDenominazione, SqlDbType.NChar, 3)
                AddParameter(cmd, "@FILTRO", ParameterDirection.Input, codiceBarre, SqlDbType.NChar, 16)
                AddParameter(cmd, "@TYPE", ParameterDirection.Input, Me._tipoArchivioSelezionato, SqlDbType.TinyInt, 0)
                ' These output parameters are handed back to the caller through the ByRef
                ' arguments. Their Value can be read only after Fill has run the procedure.
                azienda = AddParameter(cmd, "@AZIENDA", ParameterDirection.Output, String.Empty, SqlDbType.NVarChar, 100)
                categoria = AddParameter(cmd, "@CATEGORIA", ParameterDirection.Output, String.Empty, SqlDbType.NVarChar, 200)
                AddParameter(cmd, "@TIPOOGGETTO", ParameterDirection.Input, Libreria_Impostazioni._VG_STORICO_SPOSTAMENTI_TIPOOGGETTO, SqlDbType.NVarChar, 400)
                ' @CODCATEGORIA always gets the category field, whichever radio button picked the
                ' @FILTRO value. In operator or product mode the procedure therefore gets both
                ' codes.
                AddParameter(cmd, "@CODCATEGORIA", ParameterDirection.Input, Me._codCategoria, SqlDbType.NChar, 16)

            End With

            da = New SqlClient.SqlDataAdapter(cmd)
            ' Fill opens no connection of its own here because cnLibDoc is already open, so the
            ' connection stays open until the Finally block.
            da.Fill(dataTable)

        Catch ex As Exception
            Throw ex
        Finally
            ' Runs on success and on failure, so the connection is released even when the error is
            ' rethrown to the caller.
            KillConn(cnLibDoc)
        End Try

        Return dataTable

    End Function

#End Region

#End Region

#Region "Cassetti Operatori"

    ''' <summary>
    ''' Prints the closed-drawer report for one station and one operator over a date and time
    ''' window, and shows it in a non-modal viewer.
    ''' </summary>
    Private Sub CassettiOperatori()

        ' The wait cursor is reset in Finally, which also runs on the early Exit Sub below.
        Cursor.Current = Cursors.WaitCursor

        Try

            ' Both codes are required because GetDatiForCassetti sends them as filters. Missing
            ' either one shows an info message and stops before any query runs.
            If Me._codPostazione = String.Empty OrElse Me._codOperatore = String.Empty Then
                Msg.Info("Selezionare la postazione e l'operatore", True, 0)
                Exit Sub
            End If

            ' Hour and minute come from free-text boxes. Integer.Parse throws on non-numeric or
            ' out-of-range text, and the Catch below reports it. For example, "08" and "30" give
            ' 08:30:00.000 on the chosen start day.
            Dim dataIni As New DateTime(Year(Me._dtpDalladata.Value), Month(Me._dtpDalladata.Value), DateAndTime.Day(Me._dtpDalladata.Value), Integer.Parse(Me._txtBoxOraIn.Text), Integer.Parse(Me._txtBoxMinIn.Text), 0, 0)
            ' The end keeps 59 seconds and 999 ms, so "18" and "45" give 18:45:59.999 and the
            ' whole final minute is included in the window.
            Dim dataFin As New DateTime(Year(Me._dtpAlladata.Value), Month(Me._dtpAlladata.Value), DateAndTime.Day(Me._dtpAlladata.Value), Integer.Parse(Me._txtBoxOraFi.Text), Integer.Parse(Me._txtBoxMinFi.Text), 59, 999)

            ' ************* PREPARAZIONE REPORT *****************************

            'creo il parametro per la data
            Dim parameters(4) As _Strutture.ParametroReport
            ' Parameters(4) declares five elements, indices 0 to 4. Each NomeCampo must match a
            ' parameter name the report template expects, and the dates are passed as text in the
            ' current culture's format.
            parameters(0).NomeCampo = "dataInizio"
            parameters(0).Valore = dataIni.ToString
            parameters(1).NomeCampo = "dataFine"
            parameters(1).Valore = dataFin.ToString
            parameters(2).NomeCampo = "nomeRagioneSociale"
            parameters(2).Valore = AppParameters.Proprietario
            parameters(3).NomeCampo = "testo"
            parameters(3).Valore = "Ristampa Prospetti Cassetti Operatori Chiusi dal "
            parameters(4).NomeCampo = "testo2"
            parameters(4).Valore = " al "

            ' The drawer table is the only table added. Its name RPT_CASSETTI_OPERATORI is what
            ' the template binds to.
            Dim ds As New DataSet("NEW_REPORT")
            '------------------------------
            'RIEMPIMENTO DATA TABLE
            '------------------------------
            Dim azienda As SqlClient.SqlParameter = Nothing
            Dim categoria As SqlClient.SqlParameter = Nothing

            'DATI GENERALI
            ds.Tables.Add(Me.GetDatiForCassetti(dataIni, dataFin))

            '------------------------------
            'MANDO IN VISUALIZZAZINE IL REPORT
            '------------------------------
            Dim frm As New NuovaReportViewer
            Dim reportS As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\ReportCassettiOperatori.rpt"


            'Visualizza ReportNuovaReportViewer
            frm.VisualizzaReport(reportS, parameters, ds, "")
            ' Show(Me) opens the viewer as a non-modal window owned by this form, so this method
            ' returns right after the report is displayed.
            frm.Show(Me)

        Catch ex As Exception
            ' Any failure in the steps above, including the date parsing and the query, is traced
            ' and shown to the user instead of propagating.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, String.Empty, String.Empty, Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

#Region "Elaborazione dati"

    ''' <summary>
    ''' Runs the drawer reprint procedure for the time window, station and operator. Decimals are
    ''' fixed at 2 and the company key comes from AppParameters.Azienda.
    ''' </summary>
    Private Function GetDatiForCassetti(ByVal dataIni As DateTime, _
                                        ByVal dataFin As DateTime) As DataTable

        Dim cmd As New SqlClient.SqlCommand
        Dim cn As New SqlClient.SqlConnection
        Dim dataTable As New DataTable("RPT_CASSETTI_OPERATORI")
        Dim da As SqlClient.SqlDataAdapter = Nothing

        Try

            If IsNothing(cn) Then cn = New SqlClient.SqlConnection
            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            cmd = cn.CreateCommand

            With cmd
                .CommandTimeout = 0 'Attende all'infinito il completamento della query...
                .CommandText = "SP_CASSETTI_OPERATORI_REPORT_RISTAMPA"
                .CommandType = CommandType.StoredProcedure

                .Parameters.Clear()

                AddParameter(cmd, "@DATAINIZIO", ParameterDirection.Input, dataIni, SqlDbType.DateTime, 0)
                AddParameter(cmd, "@DATAFINE", ParameterDirection.Input, dataFin, SqlDbType.DateTime, 0)
                AddParameter(cmd, "@CODPOSTAZIONE", ParameterDirection.Input, Me._codPostazione, SqlDbType.NChar, 16)
                AddParameter(cmd, "@CODOPERATORE", ParameterDirection.Input, Me._codOperatore, SqlDbType.NChar, 16)
                AddParameter(cmd, "@DECIMALI", ParameterDirection.Input, 2, SqlDbType.TinyInt, 0)
                AddParameter(cmd, "@KEYAZ", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)

            End With

            da = New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dataTable)

        Catch ex As Exception
            Throw ex
        Finally
            ' KillConn runs whether or not Fill succeeded. Errors still reach CassettiOperatori,
            ' which displays them.
            KillConn(cn)
        End Try

        Return dataTable

    End Function

#End Region

#End Region

#Region "Giacenze Laser Video"

    ''' <summary>
    ''' Reads every Laser Video distributor's stock and replaces the saved snapshot for this
    ''' station. Errors other than the per-distributor ones are rethrown to the caller.
    ''' </summary>
    Private Sub loadGiacenzeLV()

        Try

            Dim dtSetting As DataTable = Me.getSettingsLV()

            ' An empty settings table ends the load silently. This also covers a settings read
            ' that failed, because getSettingsLV has already shown that error and returns an empty
            ' table.
            If dtSetting.Rows.Count = 0 Then Return

            ' Qta is kept as text so salvaDatiLV can parse it later with the Italian culture.
            ' IDSETTAGGIO records which settings row each stock row came from.
            Dim dtStock As New DataTable("STOCKs")
            With dtStock
                .Columns.Add("Qta", Type.GetType("System.String"))
                .Columns.Add("Motore", Type.GetType("System.String"))
                .Columns.Add("Descrizione1", Type.GetType("System.String"))
                .Columns.Add("Descrizione2", Type.GetType("System.String"))
                .Columns.Add("CodiceFit", Type.GetType("System.String"))
                .Columns.Add("Barcode", Type.GetType("System.String"))
                .Columns.Add("MaxLevel", Type.GetType("System.Int32"))
                .Columns.Add("IDSETTAGGIO", Type.GetType("System.Int32"))
            End With

            Dim uriStocks As String
            Dim i As Integer

            'acquisizione giacenze
            For i = 0 To dtSetting.Rows.Count - 1

                uriStocks = String.Empty
                ' Joins URL, port and endpoint. For example, URL_REFERENCE "U ", GATE_REFERENCE
                ' 8080 and ENDPOINT_REFERENCE "E" give "U:8080/E", with the text parts trimmed.
                uriStocks = dtSetting.Rows(i)("URL_REFERENCE").Trim & ":" & CInt(dtSetting.Rows(i)("GATE_REFERENCE")) & "/" & dtSetting.Rows(i)("ENDPOINT_REFERENCE").Trim

                Dim resCheck As Byte = 0
                ' resCheck stays 0 on success. stocksLV sets it to 2 for a network error and 1 for
                ' any other error, and never throws.
                Me.stocksLV(uriStocks, CInt(dtSetting.Rows(i)("IDRIGA")), dtStock, resCheck)

                ' The continue-or-stop question is asked only when there are several distributors.
                ' Answering no leaves without saving anything. With one distributor, a failure
                ' falls through to the empty-table check below.
                If resCheck <> 0 AndAlso dtSetting.Rows.Count > 1 Then
                    If Not Msg.Question("Il recupero delle giacenze di un distributore non è avvenuta a causa di un errore, continuare comunque con gli altri?", True, 0) Then
                        Exit Sub
                    End If
                End If

            Next

            ' Reached when every distributor failed or returned no rows. Throwing here means no
            ' historicize or insert runs.
            If dtStock.Rows.Count = 0 Then
                Throw New Exception("Giacenze LaserVideo da leggere non presenti. Operazione Annullata.")
            End If

            'salvataggio dati
            Dim conn As New SqlClient.SqlConnection
            Dim tran As SqlClient.SqlTransaction = Nothing
            Try
                conn.ConnectionString = GestioneDB.CNS
                conn.Open()
                ' Historicizing and inserting share this transaction, so the old snapshot is never
                ' moved away unless the new rows are also saved.
                tran = conn.BeginTransaction(IsolationLevel.ReadCommitted)

                ' The order matters: the current station's stock is historicized before the new
                ' rows are inserted in the same transaction.
                Me.storicizzaDatiLV(conn, tran)
                Me.salvaDatiLV(conn, tran, dtStock)

                tran.Commit()
            Catch ex As Exception
                ' tran is Nothing only if Open or BeginTransaction failed, in which case there is
                ' nothing to roll back.
                If Not IsNothing(tran) Then tran.Rollback()
                Throw ex
            Finally
                GestioneDB.KillConn(conn)
            End Try

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Passes Nothing as the transaction because this is a standalone read. Any failure is reported
    ''' here and turned into an empty result.
    ''' </summary>
    Private Function getSettingsLV() As DataTable
        Dim dtEsito As New DataTable("T")
        Dim conn As New SqlClient.SqlConnection
        Try
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()
            GestioneDB.FillDataTableBySPInTransazione(conn, Nothing, "SP_LSRV_SELECT_SETTINGS", Nothing, dtEsito)
        Catch ex As Exception
            ' Clearing drops any rows filled before the error, so the caller sees zero rows and
            ' stops.
            dtEsito.Clear()
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, String.Empty, String.Empty, Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(conn)
        End Try
        Return dtEsito
    End Function


    ''' <summary>
    ''' Inserts each fetched row through SP_LSRV_INSERT. The first failing row throws and makes
    ''' loadGiacenzeLV roll back every row already inserted.
    ''' </summary>
    Private Sub salvaDatiLV(ByVal conn As SqlClient.SqlConnection, _
                           ByVal tran As SqlClient.SqlTransaction, _
                           ByVal dt As DataTable)
        Try

            Dim qta As Decimal = 0

            For Each row As DataRow In dt.Rows
                If Not IsDBNull(row("CodiceFit")) Then
                    ' Rows whose product code is null or empty are skipped without error, so they
                    ' are not saved.
                    If row("CodiceFit") = String.Empty Then Continue For
                    Dim prmGP(12) As SqlClient.SqlParameter
                    prmGP(0) = GestioneDB.GetPar__IN("@tipo", 1, SqlDbType.TinyInt, 0)
                    prmGP(1) = GestioneDB.GetPar__IN("@id", -1, SqlDbType.Int, 0)
                    prmGP(2) = GestioneDB.GetPar__IN("@data", String.Empty, SqlDbType.NVarChar, 100)
                    prmGP(3) = GestioneDB.GetPar__IN("@codeProdotto", row("CodiceFit"), SqlDbType.NVarChar, 100)  'CodiceFit
                    ' Qta allows only a decimal comma under it-IT. "12,5" parses to 12.5, but
                    ' "-3", " 7" or "1.250" fail and throw, which aborts the whole save.
                    If Decimal.TryParse(row("Qta").ToString, Globalization.NumberStyles.AllowDecimalPoint, Globalization.CultureInfo.CreateSpecificCulture("it-IT"), qta) Then
                        prmGP(4) = GestioneDB.GetParDecimal__IN("@qta", qta, 18, 9, 0)
                    Else
                        Throw New Exception("Conversione qta non riuscita")
                    End If
                    prmGP(5) = GestioneDB.GetPar__IN("@ean", row("Barcode"), SqlDbType.NVarChar, 100)             'EAN
                    ' Type, id, data, price and lastId are sent as the same constant values for
                    ' every row. Only the product, quantity, EAN, max level, column and settings
                    ' id change per row.
                    prmGP(6) = GestioneDB.GetParDecimal__IN("@prezzo", 0, 18, 9, 0)                               'prezzo
                    prmGP(7) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit, 0)                           'esito
                    ' CInt fails on a null or non-numeric MaxLevel, which also throws and rolls
                    ' back the transaction.
                    prmGP(8) = GestioneDB.GetPar__IN("@maxLevel", CInt(row("MaxLevel")), SqlDbType.Int, 0)        'maxLevel
                    prmGP(9) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)  'Postazione
                    prmGP(10) = GestioneDB.GetPar__IN("@lastId", -1, SqlDbType.Int, 0)                            'lastId
                    prmGP(11) = GestioneDB.GetPar__IN("@colonna", row("Motore"), SqlDbType.NVarChar, 100)         'Colonna
                    prmGP(12) = GestioneDB.GetPar__IN("@IdSettaggio", CInt(row("IDSETTAGGIO")), SqlDbType.Int, 0)
                    GestioneDB.EseguiSPInTransazione(conn, tran, "SP_LSRV_INSERT", prmGP, 0)

                    ' The procedure reports its result through the @esito bit output. False is
                    ' treated like an exception so the transaction rolls back.
                    If Not CBool(prmGP(7).Value) Then
                        Throw New Exception("Errore Salvataggio Righe. Operazione Annullata.")
                    End If
                    prmGP = Nothing
                End If
            Next

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub storicizzaDatiLV(ByVal conn As SqlClient.SqlConnection, _
                                 ByVal tran As SqlClient.SqlTransaction)
        Try
            Dim prm(1) As SqlClient.SqlParameter
            prm(0) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit, 0)
            prm(1) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            GestioneDB.EseguiSPInTransazione(conn, tran, "SP_LSRV_HISTORICIZE_STOCKS", prm, 0)
            If Not CBool(prm(0).Value) Then
                Throw New Exception("Errore Storicizzazione Righe. Operazione Annullata.")
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Acquisizione dati giacenze da distributore specifico
    ''' </summary>
    Private Sub stocksLV(ByVal uriStocks As String, _
                         ByVal settaggio As Integer, _
                         ByRef dt As DataTable, _
                         ByRef res As Byte)
        Try
            'acquisici i prodotti accodati al distributore
            Dim dtCheck As New DataTable("T")
            ' Using disposes the web service proxy after each distributor. The Url is set per
            ' call, so one proxy class serves every distributor address.
            Using ws As New RefLVDistributor.WsExportData
                ws.Url = uriStocks
                dtCheck = ws.GetStock()
            End Using
            ' Values are copied by position in the same column order as the target table, with the
            ' settings id appended as IDSETTAGGIO.
            For Each row As DataRow In dtCheck.Rows
                dt.Rows.Add(row("Qta"), row("Motore"), row("Descrizione1"), row("Descrizione2"), row("CodiceFit"), row("Barcode"), row("MaxLevel"), settaggio)
            Next
        Catch ex As System.Net.WebException
            ' Errors are traced but not rethrown. Rows already added before a failure stay in dt,
            ' and the caller decides whether to continue using res.
            res = 2
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, String.Empty, String.Empty, Libreria_Impostazioni._VG_errMode)
        Catch ex As Exception
            res = 1
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, String.Empty, String.Empty, Libreria_Impostazioni._VG_errMode)
        End Try
    End Sub

#End Region

#Region "Giacenze Easy"

    ''' <summary>
    ''' Same flow as loadGiacenzeLV for Easy distributors, using the EVX settings, table layout and
    ''' procedures.
    ''' </summary>
    Private Sub loadGiacenzeEVX()

        Try

            Dim dtSetting As DataTable = Me.getSettingsEVX()

            ' An empty settings table, including one cleared after a read error, ends the load
            ' without a message.
            If dtSetting.Rows.Count = 0 Then Return

            ' Here MaxLevel is a string column and the position column is named COLONNA.
            ' salvaDatiEVX converts MaxLevel with CInt.
            Dim dtStock As New DataTable("STOCKs")
            With dtStock
                .Columns.Add("COLONNA", Type.GetType("System.String"))
                .Columns.Add("Qta", Type.GetType("System.String"))
                .Columns.Add("CodiceFit", Type.GetType("System.String"))
                .Columns.Add("Barcode", Type.GetType("System.String"))
                .Columns.Add("MaxLevel", Type.GetType("System.String"))
                .Columns.Add("IDSETTAGGIO", Type.GetType("System.Int32"))
            End With

            Dim i As Integer

            'acquisizione giacenze
            For i = 0 To dtSetting.Rows.Count - 1

                Dim resCheck As Byte = 0
                Me.stocksEVX(Trim("http://" & dtSetting.Rows(i)("URISTOCK")), CInt(dtSetting.Rows(i)("IDRIGA")), dtStock, resCheck)

                ' As in the Laser Video path, the question appears only when there are several
                ' distributors, and answering no saves nothing.
                If resCheck <> 0 AndAlso dtSetting.Rows.Count > 1 Then
                    If Not Msg.Question("Il recupero delle giacenze di un distributore non è avvenuta a causa di un errore, continuare comunque con gli altri?", True, 0) Then
                        Exit Sub
                    End If
                End If
            Next

            ' Every distributor failed or returned no rows, so nothing is historicized or
            ' inserted.
            If dtStock.Rows.Count = 0 Then
                Throw New Exception("Giacenze EVX da leggere non presenti. Operazione Annullata.")
            End If

            'salvataggio dati
            Dim conn As New SqlClient.SqlConnection
            Dim tran As SqlClient.SqlTransaction = Nothing
            Try
                conn.ConnectionString = GestioneDB.CNS
                conn.Open()
                tran = conn.BeginTransaction(IsolationLevel.ReadCommitted)

                ' Historicize first, then insert, all in one transaction. Any exception or false
                ' @esito rolls both back.
                Me.storicizzaDatiEVX(conn, tran)
                Me.salvaDatiEVX(conn, tran, dtStock)

                tran.Commit()
            Catch ex As Exception
                If Not IsNothing(tran) Then tran.Rollback()
                Throw ex
            Finally
                GestioneDB.KillConn(conn)
            End Try

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Reads the Easy distributor settings outside any transaction. On failure it shows the error
    ''' and returns an empty table.
    ''' </summary>
    Private Function getSettingsEVX() As DataTable
        Dim dtEsito As New DataTable("T")
        Dim conn As New SqlClient.SqlConnection
        Try
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()
            GestioneDB.FillDataTableBySPInTransazione(conn, Nothing, "SP_EVX_SELECT_SETTINGS", Nothing, dtEsito)
        Catch ex As Exception
            dtEsito.Clear()
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, String.Empty, String.Empty, Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(conn)
        End Try
        Return dtEsito
    End Function

    ''' <summary>
    ''' Inserts each Easy stock row through SP_EVX_INSERT. The first failure throws and rolls back
    ''' the whole batch in loadGiacenzeEVX.
    ''' </summary>
    Private Sub salvaDatiEVX(ByVal conn As SqlClient.SqlConnection, _
                            ByVal tran As SqlClient.SqlTransaction, _
                            ByVal dt As DataTable)

        Try

            Dim qta As Decimal = 0

            For Each row As DataRow In dt.Rows
                If Not IsDBNull(row("CodiceFit")) Then
                    ' Null or empty product codes are skipped. A code made only of blanks is not
                    ' skipped here, and is sent trimmed to an empty string.
                    If row("CodiceFit") = String.Empty Then Continue For
                    Dim prmGP(12) As SqlClient.SqlParameter
                    prmGP(0) = GestioneDB.GetPar__IN("@tipo", 1, SqlDbType.TinyInt, 0)
                    prmGP(1) = GestioneDB.GetPar__IN("@id", -1, SqlDbType.Int, 0)
                    prmGP(2) = GestioneDB.GetPar__IN("@data", String.Empty, SqlDbType.NVarChar, 100)
                    prmGP(3) = GestioneDB.GetPar__IN("@codeProdotto", row("CodiceFit").trim, SqlDbType.NVarChar, 100)     'CodiceFit
                    ' Same it-IT parsing as the Laser Video save: a comma is the only decimal
                    ' separator accepted, and signs or thousands separators fail and abort.
                    If Decimal.TryParse(row("Qta").ToString, Globalization.NumberStyles.AllowDecimalPoint, Globalization.CultureInfo.CreateSpecificCulture("it-IT"), qta) Then
                        prmGP(4) = GestioneDB.GetParDecimal__IN("@qta", qta, 18, 9, 0)
                    Else
                        Throw New Exception("Conversione qta non riuscita")
                    End If
                    prmGP(5) = GestioneDB.GetPar__IN("@ean", row("Barcode").trim, SqlDbType.NVarChar, 100)                'EAN
                    prmGP(6) = GestioneDB.GetParDecimal__IN("@prezzo", 0, 18, 9, 0)                                       'prezzo
                    prmGP(7) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit, 0)                                   'esito
                    ' MaxLevel is stored as text in this table, so CInt converts it here. Text
                    ' that cannot be converted throws and rolls back.
                    prmGP(8) = GestioneDB.GetPar__IN("@maxLevel", CInt(row("MaxLevel")), SqlDbType.Int, 0)                'maxLevel
                    prmGP(9) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)     'Postazione
                    prmGP(10) = GestioneDB.GetPar__IN("@lastId", -1, SqlDbType.Int, 0)                                    'lastId
                    ' The position comes from COLONNA, unlike the Laser Video save, which reads it
                    ' from Motore.
                    prmGP(11) = GestioneDB.GetPar__IN("@colonna", row("COLONNA"), SqlDbType.NVarChar, 100)                'colonna
                    prmGP(12) = GestioneDB.GetPar__IN("@IdSettaggio", CInt(row("IDSETTAGGIO")), SqlDbType.Int, 0)
                    GestioneDB.EseguiSPInTransazione(conn, tran, "SP_EVX_INSERT", prmGP, 0)

                    ' A false @esito from the insert procedure aborts the remaining rows and
                    ' causes the rollback.
                    If Not CBool(prmGP(7).Value) Then
                        Throw New Exception("Errore Salvataggio Righe. Operazione Annullata.")
                    End If
                    prmGP = Nothing
                End If
            Next

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Private Sub storicizzaDatiEVX(ByVal conn As SqlClient.SqlConnection, _
                                 ByVal tran As SqlClient.SqlTransaction)
        Try
            Dim prm(1) As SqlClient.SqlParameter
            prm(0) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit, 0)
            prm(1) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            GestioneDB.EseguiSPInTransazione(conn, tran, "SP_EVX_HISTORICIZE_STOCKS", prm, 0)
            If Not CBool(prm(0).Value) Then
                Throw New Exception("Errore Storicizzazione Righe. Operazione Annullata.")
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region


End Class
