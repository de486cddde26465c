' Builds and shows five reports for the period chosen on the form: sales by time band, cash
' summary, discounts and surcharges, products not moved, and operator accesses. Each report method
' combines the date pickers with the hour and minute text boxes into a start and end DateTime and
' fills an array of named text values. It then calls a companion method that runs one stored
' procedure and returns a named DataTable. That table goes into a DataSet, which
' NuovaReportViewer.VisualizzaReport binds to a fixed .rpt template before the viewer opens
' modally. The data methods read shared form state (archive type, operator, workstation, company
' code lookup, vending-machine exclusion flag) and rethrow failures, so the report method shows
' them through Msg.Err.
Partial Public Class A091_StampeStatistiche
    Inherits System.Windows.Forms.Form

#Region "REPORT"

#Region "VENDITE X FASCIA ORARIA"
    Private Sub StampaVenditeXfascia()
        Try
            ' The date comes from the picker and the time from the text boxes, with seconds set to
            ' zero. For example, hour "08" and minute "30" give 08:30:00 on the picked day.
            ' Integer.Parse throws on empty or non-numeric text, and the DateTime constructor
            ' throws on an hour above 23 or a minute above 59; both cases land in the Catch below.
            Dim DATAINIZIO As DateTime = New DateTime(Year(_dtpDalladata.Value), Month(_dtpDalladata.Value), DateAndTime.Day(_dtpDalladata.Value), Integer.Parse(_txtBoxOraIn.Text), Integer.Parse(_txtBoxMinIn.Text), 0)
            ' The end is built the same way. Nothing checks that it comes after the start, so a
            ' reversed range reaches the query unchanged.
            Dim DATAFINE As DateTime = New DateTime(Year(_dtpAlladata.Value), Month(_dtpAlladata.Value), DateAndTime.Day(_dtpAlladata.Value), Integer.Parse(_txtBoxOraFi.Text), Integer.Parse(_txtBoxMinFi.Text), 0)


            ' An upper bound of 2 gives three entries, each pairing a NomeCampo with a text
            ' Valore. ToString formats the dates with the current culture.
            Dim rptVal(2) As _Strutture.ParametroReport

            rptVal(0).NomeCampo = "dataInizioVendita"
            rptVal(0).Valore = DATAINIZIO.ToString
            rptVal(1).NomeCampo = "dataFineVendita"
            rptVal(1).Valore = DATAFINE.ToString
            rptVal(2).NomeCampo = "nomeRagioneSociale"
            rptVal(2).Valore = AppParameters.Proprietario

            Dim dstReport As New DataSet("NEW_REPORT")
            ' The returned table, named RPT_VENDITEFASCIA, is the only table in the set handed to
            ' the viewer.
            dstReport.Tables.Add(GetDatiForStampaVenditeXfascia(DATAINIZIO, DATAFINE))

            Dim REP As New NuovaReportViewer
            Dim pathRPT As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\ReportFascieOrarie.rpt"

            REP.VisualizzaReport(pathRPT, rptVal, dstReport, "")

            ' ShowDialog is modal, so Dispose runs only after the user closes the viewer.
            REP.ShowDialog(Me)
            REP.Dispose()

        Catch ex As Exception
            ' The traced error is shown to the user and the exception stops here, so no report
            ' appears.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Runs SP_REPORT_VENDITEXFASCIAORARIA on a connection built from GestioneDB.CNS(0) and returns
    ''' the rows that Fill loads. The query is filtered by period, company code, archive type,
    ''' operator and the vending-machine exclusion flag.
    ''' </summary>
    Private Function GetDatiForStampaVenditeXfascia(ByVal dataIni As DateTime, ByVal dataFin As DateTime) As DataTable
        Dim conn As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim dt As DataTable = New DataTable("RPT_VENDITEFASCIA")
        Dim da As SqlClient.SqlDataAdapter = Nothing

        Try
            If IsNothing(conn) Then conn = New SqlClient.SqlConnection
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            cmd = conn.CreateCommand

            With cmd
                ' Zero removes the command timeout, so a slow report query keeps waiting instead
                ' of failing.
                .CommandTimeout = 0
                .CommandText = "SP_REPORT_VENDITEXFASCIAORARIA"
                .CommandType = CommandType.StoredProcedure

                .Parameters.Clear()
                ' SmallDateTime holds whole minutes, which fits the seconds-zero bounds the caller
                ' builds.
                Call OLD_FUNCTION.AddParameter(cmd, "@datainizio", ParameterDirection.Input, dataIni, SqlDbType.SmallDateTime, 0)
                Call OLD_FUNCTION.AddParameter(cmd, "@datafine", ParameterDirection.Input, dataFin, SqlDbType.SmallDateTime, 0)
                ' The company code is looked up again on each call and sent as a 3-character
                ' NChar.
                Call OLD_FUNCTION.AddParameter(cmd, "@keyAz", ParameterDirection.Input, GetCodAziendaByDenominazione, SqlDbType.NChar, 3)
                Call OLD_FUNCTION.AddParameter(cmd, "@type", ParameterDirection.Input, _tipoArchivioSelezionato, SqlDbType.TinyInt, 0)
                Call OLD_FUNCTION.AddParameter(cmd, "@codOperatore", ParameterDirection.Input, _codOperatore, SqlDbType.NChar, 16)
                Call OLD_FUNCTION.AddParameter(cmd, "@noVenditeWsMachines", ParameterDirection.Input, escludiVenditeVendingMachineWithWs, SqlDbType.Bit, 0)


                da = New SqlClient.SqlDataAdapter(cmd)
                ' Fill runs on the already open connection. The Finally closes it through KillConn
                ' whether or not the query fails.
                da.Fill(dt)
            End With

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            ' The error is traced here and rethrown, so the caller's Catch traces it again and
            ' shows it.
            Throw ex
        Finally
            GestioneDB.KillConn(conn)
        End Try
        Return dt

    End Function
#End Region

#Region "Riepilogo Cassa"
    ''' <summary>
    ''' Shows a wait cursor and runs baseDati once. It then fills five tables from the same
    ''' procedure with different filters and shows them through Report_Cassa.
    ''' </summary>
    Private Sub RiepilogoCassa()
        Try

            Cursor.Current = Cursors.WaitCursor

            Dim DATAINIZIO As DateTime = New DateTime(Year(_dtpDalladata.Value), Month(_dtpDalladata.Value), DateAndTime.Day(_dtpDalladata.Value), Integer.Parse(_txtBoxOraIn.Text), Integer.Parse(_txtBoxMinIn.Text), 0)
            Dim DATAFINE As DateTime = New DateTime(Year(_dtpAlladata.Value), Month(_dtpAlladata.Value), DateAndTime.Day(_dtpAlladata.Value), Integer.Parse(_txtBoxOraFi.Text), Integer.Parse(_txtBoxMinFi.Text), 0)


            ' Four entries. The fourth carries AppParameters.Azienda, which the other reports in
            ' this class do not send.
            Dim rptVal(3) As _Strutture.ParametroReport

            rptVal(0).NomeCampo = "dataInizioVendita"
            rptVal(0).Valore = DATAINIZIO.ToString
            rptVal(1).NomeCampo = "dataFineVendita"
            rptVal(1).Valore = DATAFINE.ToString
            rptVal(2).NomeCampo = "nomeRagioneSociale"
            rptVal(2).Valore = AppParameters.Proprietario
            rptVal(3).NomeCampo = "depositoAzienda"
            rptVal(3).Valore = AppParameters.Azienda

            ' Must run before the five reads below. Its procedure returns nothing to this form, so
            ' its only effect is in the database. The reads that follow use the same period,
            ' company code and calling workstation.
            Call baseDati(DATAINIZIO, DATAFINE)

            Dim dstReport As New DataSet("SETDATI_2")
            ' Each call names its table after nomeDt. The five names must differ because
            ' DataSet.Tables.Add throws on a duplicate table name. The filter text (ENTRATE,
            ' USCITE, their _RIEPILOGO forms, POSTAZIONI) is what sets each call apart.
            dstReport.Tables.Add(GetDatiForStampaRiepilogoCassa(DATAINIZIO, DATAFINE, "ENTRATE", "REPORT_GESTIONE_CASSA_ENTRATE"))
            dstReport.Tables.Add(GetDatiForStampaRiepilogoCassa(DATAINIZIO, DATAFINE, "USCITE", "REPORT_GESTIONE_CASSA_USCITE"))
            dstReport.Tables.Add(GetDatiForStampaRiepilogoCassa(DATAINIZIO, DATAFINE, "ENTRATE_RIEPILOGO", "REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO"))
            dstReport.Tables.Add(GetDatiForStampaRiepilogoCassa(DATAINIZIO, DATAFINE, "USCITE_RIEPILOGO", "REPORT_GESTIONE_CASSA_USCITE_RIEPILOGO"))
            dstReport.Tables.Add(GetDatiForStampaRiepilogoCassa(DATAINIZIO, DATAFINE, "POSTAZIONI", "REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI"))

            ' Using disposes the viewer when the modal dialog closes, and also if VisualizzaReport
            ' throws.
            Using REP As New NuovaReportViewer
                With REP
                    Dim pathRPT As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\Report_Cassa.rpt"

                    .VisualizzaReport(pathRPT, rptVal, dstReport, "")

                    .ShowDialog(Me)
                End With
            End Using

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' The cursor is reset here so it returns to normal even when a step fails.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Runs SP_REPORT_RIEPILOGO_CASSA_BASEDATI through EseguiSPInTransazione. Unlike the five
    ''' reads, it also receives the selected workstation, archive type and vending-machine exclusion
    ''' flag.
    ''' </summary>
    Private Sub baseDati(ByVal dal As DateTime, ByVal al As DateTime)
        Dim conn As New SqlClient.SqlConnection

        Try

            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            ' An upper bound of 6 means seven parameters. Adding a parameter requires raising the
            ' bound, or the assignment throws IndexOutOfRangeException.
            Dim param(6) As SqlClient.SqlParameter

            param(0) = GestioneDB.GetPar__IN("@DATAINIZIORICERCA", dal, SqlDbType.SmallDateTime, 0)
            param(1) = GestioneDB.GetPar__IN("@DATAFINERICERCA", al, SqlDbType.SmallDateTime, 0)
            param(2) = GestioneDB.GetPar__IN("@CODAZ", GetCodAziendaByDenominazione, SqlDbType.NChar, 3)
            param(3) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", _codPostazione, SqlDbType.NChar, 10)
            param(4) = GestioneDB.GetPar__IN("@POSTAZIONECHIAMANTE", AppParameters.Postazione, SqlDbType.NChar, 10)
            param(5) = GestioneDB.GetPar__IN("@type", _tipoArchivioSelezionato, SqlDbType.TinyInt, 0)
            param(6) = GestioneDB.GetPar__IN("@noVenditeWsMachines", escludiVenditeVendingMachineWithWs, SqlDbType.Bit, 0)
            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_REPORT_RIEPILOGO_CASSA_BASEDATI", param, 0)

        Catch ex As Exception
            ' Nothing is traced here; RiepilogoCassa traces and shows the error. The Finally still
            ' closes the connection.
            Throw ex
        Finally
            GestioneDB.KillConn(conn)
        End Try
    End Sub

    ''' <summary>
    ''' Ritorna un DataTable con i dati per la stampa del Report della Gestione Cassa
    ''' </summary>
    Private Function GetDatiForStampaRiepilogoCassa(ByVal dal As DateTime, ByVal al As DateTime, ByVal filtro As String, ByVal nomeDt As String) As DataTable
        ' The table is created before the call, so it carries the nomeDt name even if the
        ' procedure returns no rows. filtro goes to @FILTRO as NVarChar of up to 100 characters.
        Dim dtEntrate As DataTable = Nothing

        Try

            dtEntrate = New DataTable(nomeDt)

            ' The Using block disposes the connection after FillDataTableBySPInTransazione returns
            ' or throws. This method never opens the connection itself.
            Using cn As New SqlClient.SqlConnection(GestioneDB.CNS(0))
                Dim param(4) As SqlClient.SqlParameter

                param(0) = GestioneDB.GetPar__IN("@DATAINIZIORICERCA", dal, SqlDbType.SmallDateTime, 0)
                param(1) = GestioneDB.GetPar__IN("@DATAFINERICERCA", al, SqlDbType.SmallDateTime, 0)
                param(2) = GestioneDB.GetPar__IN("@CODAZ", GetCodAziendaByDenominazione, SqlDbType.NChar, 3)
                param(3) = GestioneDB.GetPar__IN("@POSTAZIONECHIAMANTE", AppParameters.Postazione, SqlDbType.NChar, 10)
                param(4) = GestioneDB.GetPar__IN("@FILTRO", filtro, SqlDbType.NVarChar, 100)
                GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_REPORT_RIEPILOGO_CASSA", param, dtEntrate)
            End Using

        Catch ex As Exception
            ' The error is rethrown untraced, so the method returns a table only on success and
            ' never returns Nothing.
            Throw ex
        End Try

        Return dtEntrate
    End Function
#End Region

#Region "MAGGIORAZIONI E SCONTI"

    Private Sub ResiMaggiorazioni()
        Try

            Dim DATAINIZIO As DateTime = New DateTime(Year(_dtpDalladata.Value), Month(_dtpDalladata.Value), DateAndTime.Day(_dtpDalladata.Value), Integer.Parse(_txtBoxOraIn.Text), Integer.Parse(_txtBoxMinIn.Text), 0)
            Dim DATAFINE As DateTime = New DateTime(Year(_dtpAlladata.Value), Month(_dtpAlladata.Value), DateAndTime.Day(_dtpAlladata.Value), Integer.Parse(_txtBoxOraFi.Text), Integer.Parse(_txtBoxMinFi.Text), 0)


            Dim rptVal(2) As _Strutture.ParametroReport

            rptVal(0).NomeCampo = "dataInizioVendita"
            rptVal(0).Valore = DATAINIZIO.ToString
            rptVal(1).NomeCampo = "dataFineVendita"
            rptVal(1).Valore = DATAFINE.ToString
            rptVal(2).NomeCampo = "nomeRagioneSociale"
            rptVal(2).Valore = AppParameters.Proprietario

            Dim dstReport As New DataSet("SETDATI_2")
            dstReport.Tables.Add(GetDatiForStampaReportScMagg(DATAINIZIO, DATAFINE))

            Dim REP As New NuovaReportViewer
            ' IIf evaluates both branches; that is harmless here because both are constant
            ' strings. A checked box picks the detailed template.
            Dim pathRPT As String = CStr(IIf(_chk_scMagDettagliata.Checked, "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\ListaScontiMaggiorazioniDettagliata.rpt", "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\ListaScontiMaggiorazioni.rpt"))

            REP.VisualizzaReport(pathRPT, rptVal, dstReport, "")

            REP.ShowDialog(Me)
            REP.Dispose()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Function GetDatiForStampaReportScMagg(ByVal dataIni As DateTime, ByVal dataFin As DateTime) As DataTable
        Dim conn As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand = Nothing
        ' The table name switches on the same checkbox that picks the template, so the two change
        ' together.
        Dim dt As DataTable = New DataTable(CStr(IIf(_chk_scMagDettagliata.Checked, "REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA", "REPORT_SCONTI_MAGGIORAZIONI")))
        Dim da As SqlClient.SqlDataAdapter = Nothing

        Try
            If IsNothing(conn) Then conn = New SqlClient.SqlConnection
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            cmd = conn.CreateCommand

            With cmd
                .CommandTimeout = 0
                .CommandText = "SP_REPORT_SCONTI_MAGGIORAZIONI"
                .CommandType = CommandType.StoredProcedure

                .Parameters.Clear()
                Call OLD_FUNCTION.AddParameter(cmd, "@datainizio", ParameterDirection.Input, dataIni, SqlDbType.SmallDateTime, 0)
                Call OLD_FUNCTION.AddParameter(cmd, "@datafine", ParameterDirection.Input, dataFin, SqlDbType.SmallDateTime, 0)
                Call OLD_FUNCTION.AddParameter(cmd, "@keyaz", ParameterDirection.Input, GetCodAziendaByDenominazione, SqlDbType.NChar, 3)
                Call OLD_FUNCTION.AddParameter(cmd, "@type", ParameterDirection.Input, _tipoArchivioSelezionato, SqlDbType.TinyInt, 0)
                ' The same checkbox value goes to the procedure, so the query, table name and
                ' template all follow one setting.
                Call OLD_FUNCTION.AddParameter(cmd, "@isdettaglio", ParameterDirection.Input, _chk_scMagDettagliata.Checked, SqlDbType.Bit, 0)

                da = New SqlClient.SqlDataAdapter(cmd)
                da.Fill(dt)
            End With

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Throw ex
        Finally
            GestioneDB.KillConn(conn)
        End Try
        Return dt

    End Function
#End Region

#Region "Prodotti NON Movimentati"
    ''' <summary>
    ''' The fourth report value is filled only after the data call, because it comes from an output
    ''' parameter of that call.
    ''' </summary>
    Private Sub ProdottiNONMovimentati()
        Try

            Dim DATAINIZIO As DateTime = New DateTime(Year(_dtpDalladata.Value), Month(_dtpDalladata.Value), DateAndTime.Day(_dtpDalladata.Value), Integer.Parse(_txtBoxOraIn.Text), Integer.Parse(_txtBoxMinIn.Text), 0)
            Dim DATAFINE As DateTime = New DateTime(Year(_dtpAlladata.Value), Month(_dtpAlladata.Value), DateAndTime.Day(_dtpAlladata.Value), Integer.Parse(_txtBoxOraFi.Text), Integer.Parse(_txtBoxMinFi.Text), 0)


            Dim rptVal(3) As _Strutture.ParametroReport

            rptVal(0).NomeCampo = "dataInizioVendita"
            rptVal(0).Valore = DATAINIZIO.ToString
            rptVal(1).NomeCampo = "dataFineVendita"
            rptVal(1).Valore = DATAFINE.ToString
            rptVal(2).NomeCampo = "nomeRagioneSociale"
            rptVal(2).Valore = AppParameters.Proprietario

            Dim dstReport As New DataSet("SETDATI_2")
            Dim azienda As SqlClient.SqlParameter = Nothing
            ' azienda starts as Nothing, and the data method sets it ByRef to the @AZIENDA output
            ' parameter. If the call throws, control jumps to Catch before azienda is read.
            dstReport.Tables.Add(GetDatiForStampaReportProdottiNONMovimentati(azienda, DATAINIZIO, DATAFINE))
            rptVal(3).NomeCampo = "Azienda"
            ' The output value is read after Fill has finished the command. A NULL from the
            ' procedure arrives as DBNull, which CStr cannot convert, so that exception is shown
            ' through Msg.Err.
            rptVal(3).Valore = CStr(azienda.Value)

            Dim REP As New NuovaReportViewer
            Dim pathRPT As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\ListaProdottiNONMovimentati.rpt"

            REP.VisualizzaReport(pathRPT, rptVal, dstReport, "")

            REP.ShowDialog(Me)
            REP.Dispose()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' ByRef hands the parameter object itself back to the caller. Its Value is filled once the
    ''' procedure completes.
    ''' </summary>
    Private Function GetDatiForStampaReportProdottiNONMovimentati(ByRef azienda As SqlClient.SqlParameter, ByVal dataIni As DateTime, ByVal dataFin As DateTime) As DataTable
        Dim conn As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim dt As DataTable = New DataTable("REPORT_NON_MOVIMENTATI")
        Dim da As SqlClient.SqlDataAdapter = Nothing

        Try
            If IsNothing(conn) Then conn = New SqlClient.SqlConnection
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            cmd = conn.CreateCommand

            With cmd
                .CommandTimeout = 0
                .CommandText = "SP_REPORT_PRODOTTI_NON_MOVIMENTATI"
                .CommandType = CommandType.StoredProcedure

                .Parameters.Clear()
                Call OLD_FUNCTION.AddParameter(cmd, "@datainizio", ParameterDirection.Input, dataIni, SqlDbType.SmallDateTime, 0)
                Call OLD_FUNCTION.AddParameter(cmd, "@datafine", ParameterDirection.Input, dataFin, SqlDbType.SmallDateTime, 0)
                Call OLD_FUNCTION.AddParameter(cmd, "@keyaz", ParameterDirection.Input, GetCodAziendaByDenominazione, SqlDbType.NChar, 3)
                Call OLD_FUNCTION.AddParameter(cmd, "@type", ParameterDirection.Input, _tipoArchivioSelezionato, SqlDbType.TinyInt, 0)
                ' AddParameter returns the parameter it adds. The empty string is only the
                ' starting value of this 100-character output parameter.
                azienda = OLD_FUNCTION.AddParameter(cmd, "@AZIENDA", ParameterDirection.Output, String.Empty, SqlDbType.NVarChar, 100)
                da = New SqlClient.SqlDataAdapter(cmd)
                da.Fill(dt)
            End With

        Catch ex As Exception
            ' Unlike the sales and discount queries, nothing is traced here before rethrowing. The
            ' caller's Catch traces and shows the error.
            Throw ex
        Finally
            GestioneDB.KillConn(conn)
        End Try
        Return dt

    End Function

#End Region

#Region "Report Accessi Operatori"
    ''' <summary>
    ''' Unlike the other reports, the period is exact to the millisecond. The procedure also learns
    ''' whether the workstation radio button is selected.
    ''' </summary>
    Private Sub AccessiOperatori()
        Try

            ' The start is hh:mm:00.000 and the end is hh:mm:59.999, so the final minute counts in
            ' full. For example, an end hour "18" and minute "45" give 18:45:59.999.
            Dim DATAINIZIO As DateTime = New DateTime(Year(_dtpDalladata.Value), Month(_dtpDalladata.Value), DateAndTime.Day(_dtpDalladata.Value), Integer.Parse(_txtBoxOraIn.Text), Integer.Parse(_txtBoxMinIn.Text), 0, 0)
            Dim DATAFINE As DateTime = New DateTime(Year(_dtpAlladata.Value), Month(_dtpAlladata.Value), DateAndTime.Day(_dtpAlladata.Value), Integer.Parse(_txtBoxOraFi.Text), Integer.Parse(_txtBoxMinFi.Text), 59, 999)


            Dim rptVal(3) As _Strutture.ParametroReport

            ' The field names are dataInizio and dataFine, not the dataInizioVendita and
            ' dataFineVendita used by the other reports.
            rptVal(0).NomeCampo = "dataInizio"
            rptVal(0).Valore = DATAINIZIO.ToString
            rptVal(1).NomeCampo = "dataFine"
            rptVal(1).Valore = DATAFINE.ToString
            rptVal(2).NomeCampo = "nomeRagioneSociale"
            rptVal(2).Valore = AppParameters.Proprietario

            Dim dstReport As New DataSet("SETDATI_2")
            Dim azienda As SqlClient.SqlParameter = Nothing
            dstReport.Tables.Add(GetDatiForAccessiOperatori(azienda, DATAINIZIO, DATAFINE))
            rptVal(3).NomeCampo = "Azienda"
            rptVal(3).Valore = CStr(azienda.Value)
            _lblBoxMinFi.Text = _DG("00640521")

            Dim REP As New NuovaReportViewer
            Dim pathRPT As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\AccessiOperatori.rpt"

            REP.VisualizzaReport(pathRPT, rptVal, dstReport, "")

            REP.ShowDialog(Me)
            REP.Dispose()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Function GetDatiForAccessiOperatori(ByRef azienda As SqlClient.SqlParameter, ByVal dataIni As DateTime, ByVal dataFin As DateTime) As DataTable
        Dim conn As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim dt As DataTable = New DataTable("REPORT_ACCESSI_OPERATORI")
        Dim da As SqlClient.SqlDataAdapter = Nothing

        Try
            If IsNothing(conn) Then conn = New SqlClient.SqlConnection
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            cmd = conn.CreateCommand

            With cmd
                .CommandTimeout = 0
                .CommandText = "SP_REPORT_ACCESSI_OPERATORI"
                .CommandType = CommandType.StoredProcedure

                .Parameters.Clear()
                ' DateTime is used instead of SmallDateTime, which holds only whole minutes. This
                ' lets the seconds and milliseconds set by AccessiOperatori reach the procedure.
                Call OLD_FUNCTION.AddParameter(cmd, "@datainizio", ParameterDirection.Input, dataIni, SqlDbType.DateTime, 0)
                Call OLD_FUNCTION.AddParameter(cmd, "@datafine", ParameterDirection.Input, dataFin, SqlDbType.DateTime, 0)
                Call OLD_FUNCTION.AddParameter(cmd, "@keyaz", ParameterDirection.Input, GetCodAziendaByDenominazione, SqlDbType.NChar, 3)
                ' Both the operator code and the workstation code are sent. @perPostazione below
                ' carries the state of the workstation radio button.
                Call OLD_FUNCTION.AddParameter(cmd, "@codOperatore", ParameterDirection.Input, _codOperatore, SqlDbType.NChar, 16)
                Call OLD_FUNCTION.AddParameter(cmd, "@codPostazione", ParameterDirection.Input, _codPostazione, SqlDbType.NChar, 10)
                azienda = OLD_FUNCTION.AddParameter(cmd, "@AZIENDA", ParameterDirection.Output, String.Empty, SqlDbType.NVarChar, 100)
                ' This input is added after the output parameter. That order is fine because
                ' stored procedure parameters bind by name.
                Call OLD_FUNCTION.AddParameter(cmd, "@perPostazione", ParameterDirection.Input, _rbPostazione.Checked, SqlDbType.Bit, 0)
                da = New SqlClient.SqlDataAdapter(cmd)
                da.Fill(dt)
            End With

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(conn)
        End Try
        Return dt
    End Function

#End Region

#End Region


End Class
