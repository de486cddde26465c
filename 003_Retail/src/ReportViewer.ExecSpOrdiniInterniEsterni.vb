' Runs the SQL Server stored procedures that prepare data for the order and sales-certificate
' reports, and exports the loaded Crystal report to a PDF file on disk. Each Exec method follows
' the same path. It points the form-wide _conn at GestioneDB.CNS(0), opens it, and builds a
' stored-procedure command whose inputs come from form fields through AddParameter. The
' order-total methods then copy an output total into the report parameter "granTotale". Failures
' are logged with TraceErr and reported by setting pErrCode to -1, and _conn is always handed to
' KillConn in Finally. ExportReport builds its target path from GetDiskFileName and lets its own
' exceptions reach the caller.
Imports CrystalDecisions.Shared

Partial Public Class ReportViewer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Totals external orders for the date range, company and supplier (_codFornitore) and shows
    ''' the result as "granTotale". pErrCode is written only on failure, so the caller must set it
    ''' beforehand and check it afterwards.
    ''' </summary>
    Private Sub ExecSpPreGetOrdiniEsterniInCompilazione(ByRef pErrCode As Int16)
        Try
            Dim CMD As SqlClient.SqlCommand
            Dim retValue As SqlClient.SqlParameter
            ' _conn is shared by every Exec method and is created only the first time. Assigning
            ' ConnectionString to an SqlConnection that is still open throws, so each call depends
            ' on the previous one having passed the connection to KillConn in its Finally block.
            If IsNothing(_conn) = True Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            CMD = _conn.CreateCommand
            With CMD
                .CommandText = "SP_PRE_GET_ORDINI_ESTERNI_IN_COMPILAZIONE"
                .CommandType = CommandType.StoredProcedure
                ' SmallDateTime only holds dates from 1900-01-01 through 2079-06-06 and rounds to
                ' the minute. A date outside that range fails the call, which ends in the Catch
                ' block with pErrCode set to -1.
                AddParameter(CMD, "@dataInizioRicerca", ParameterDirection.Input, _dataInizioVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(CMD, "@dataFineRicerca", ParameterDirection.Input, _dataFineVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(CMD, "@codAzienda", ParameterDirection.Input, _azienda, SqlDbType.NChar, 3)
                AddParameter(CMD, "@codefornitore", ParameterDirection.Input, _codFornitore, SqlDbType.NChar, 16)
                ' The 0 passed here is only an initial value for an Output parameter. The total
                ' comes back as VarChar(100) text, so the report receives it as a string rather
                ' than a number.
                retValue = AddParameter(CMD, "@totaleOrdini", ParameterDirection.Output, 0, SqlDbType.VarChar, 100)
                .ExecuteNonQuery()
                ' This must come after ExecuteNonQuery, because output parameters are filled only
                ' once the procedure has finished. If the procedure leaves the total NULL, Value
                ' is DBNull and ToString gives an empty string, so "granTotale" is blank instead
                ' of zero.
                _report.SetParameterValue("granTotale", retValue.Value.ToString)
            End With

        Catch ex As Exception
            ' Exceptions do not propagate out of these methods. The only signal a caller gets is
            ' pErrCode = -1, and the details go to TraceErr using the form's error root and mode.
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            pErrCode = -1
        Finally
            ' Placed in Finally so the shared connection is released after success, after a failed
            ' procedure, and even when Open itself failed.
            KillConn(_conn)
        End Try
    End Sub
    ''' <summary>
    ''' Same inputs, output and error handling as the external-orders-in-compilation method, but it
    ''' calls the in-shipment procedure.
    ''' </summary>
    Private Sub ExecSpPreGetOrdiniEsterniInSpedizione(ByRef pErrCode As Int16)
        Try
            Dim CMD As SqlClient.SqlCommand
            Dim retValue As SqlClient.SqlParameter
            If IsNothing(_conn) = True Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            CMD = _conn.CreateCommand
            With CMD
                .CommandText = "SP_PRE_GET_ORDINI_ESTERNI_IN_SPEDIZIONE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(CMD, "@dataInizioRicerca", ParameterDirection.Input, _dataInizioVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(CMD, "@dataFineRicerca", ParameterDirection.Input, _dataFineVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(CMD, "@codAzienda", ParameterDirection.Input, _azienda, SqlDbType.NChar, 3)
                AddParameter(CMD, "@codefornitore", ParameterDirection.Input, _codFornitore, SqlDbType.NChar, 16)
                retValue = AddParameter(CMD, "@totaleOrdini", ParameterDirection.Output, 0, SqlDbType.VarChar, 100)
                .ExecuteNonQuery()
                _report.SetParameterValue("granTotale", retValue.Value.ToString)
            End With

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            pErrCode = -1
        Finally
            KillConn(_conn)
        End Try
    End Sub
    ''' <summary>
    ''' Same shape as the other external-order methods, against the in-fulfilment procedure, with
    ''' the total again written to "granTotale".
    ''' </summary>
    Private Sub ExecSpPreGetOrdiniEsterniInEvasione(ByRef pErrCode As Int16)
        Try
            Dim CMD As SqlClient.SqlCommand
            Dim retValue As SqlClient.SqlParameter
            If IsNothing(_conn) = True Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            CMD = _conn.CreateCommand
            With CMD
                .CommandText = "SP_PRE_GET_ORDINI_ESTERNI_IN_EVASIONE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(CMD, "@dataInizioRicerca", ParameterDirection.Input, _dataInizioVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(CMD, "@dataFineRicerca", ParameterDirection.Input, _dataFineVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(CMD, "@codAzienda", ParameterDirection.Input, _azienda, SqlDbType.NChar, 3)
                AddParameter(CMD, "@codefornitore", ParameterDirection.Input, _codFornitore, SqlDbType.NChar, 16)
                retValue = AddParameter(CMD, "@totaleOrdini", ParameterDirection.Output, 0, SqlDbType.VarChar, 100)
                .ExecuteNonQuery()
                _report.SetParameterValue("granTotale", retValue.Value.ToString)
            End With

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            pErrCode = -1
        Finally
            KillConn(_conn)
        End Try
    End Sub
    ''' <summary>
    ''' External-order variant for the to-settle procedure. Only the procedure name differs from the
    ''' three methods above.
    ''' </summary>
    Private Sub ExecSpPreGetOrdiniEsterniDaSaldare(ByRef pErrCode As Int16)
        Try
            Dim CMD As SqlClient.SqlCommand
            Dim retValue As SqlClient.SqlParameter
            If IsNothing(_conn) = True Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            CMD = _conn.CreateCommand
            With CMD
                .CommandText = "SP_PRE_GET_ORDINI_ESTERNI_DA_SALDARE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(CMD, "@dataInizioRicerca", ParameterDirection.Input, _dataInizioVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(CMD, "@dataFineRicerca", ParameterDirection.Input, _dataFineVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(CMD, "@codAzienda", ParameterDirection.Input, _azienda, SqlDbType.NChar, 3)
                AddParameter(CMD, "@codefornitore", ParameterDirection.Input, _codFornitore, SqlDbType.NChar, 16)
                retValue = AddParameter(CMD, "@totaleOrdini", ParameterDirection.Output, 0, SqlDbType.VarChar, 100)
                .ExecuteNonQuery()
                _report.SetParameterValue("granTotale", retValue.Value.ToString)
            End With

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            pErrCode = -1
        Finally
            KillConn(_conn)
        End Try
    End Sub
    ''' <summary>
    ''' Internal-order variant. It sends no supplier code, only the date range and the company code,
    ''' and the total reaches "granTotale" through the same output-parameter path.
    ''' </summary>
    Private Sub ExecSpPreGetOrdiniInterniInCompilazione(ByRef pErrCode As Int16)
        Try
            Dim CMD As SqlClient.SqlCommand
            Dim retValue As SqlClient.SqlParameter
            If IsNothing(_conn) = True Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            CMD = _conn.CreateCommand
            With CMD
                .CommandText = "SP_PRE_GET_ORDINI_INTERNI_IN_COMPILAZIONE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(CMD, "@dataInizioRicerca", ParameterDirection.Input, _dataInizioVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(CMD, "@dataFineRicerca", ParameterDirection.Input, _dataFineVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(CMD, "@codAzienda", ParameterDirection.Input, _azienda, SqlDbType.NChar, 3)
                retValue = AddParameter(CMD, "@totaleOrdini", ParameterDirection.Output, 0, SqlDbType.VarChar, 100)
                .ExecuteNonQuery()
                _report.SetParameterValue("granTotale", retValue.Value.ToString)
            End With

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            pErrCode = -1
        Finally
            KillConn(_conn)
        End Try
    End Sub
    ''' <summary>
    ''' Internal orders in shipment, using the same three inputs and the same text output as the
    ''' other internal-order methods.
    ''' </summary>
    Private Sub ExecSpPreGetOrdiniInterniInSpedizione(ByRef pErrCode As Int16)
        Try
            Dim CMD As SqlClient.SqlCommand
            Dim retValue As SqlClient.SqlParameter
            If IsNothing(_conn) = True Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            CMD = _conn.CreateCommand
            With CMD
                .CommandText = "SP_PRE_GET_ORDINI_INTERNI_IN_SPEDIZIONE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(CMD, "@dataInizioRicerca", ParameterDirection.Input, _dataInizioVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(CMD, "@dataFineRicerca", ParameterDirection.Input, _dataFineVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(CMD, "@codAzienda", ParameterDirection.Input, _azienda, SqlDbType.NChar, 3)
                retValue = AddParameter(CMD, "@totaleOrdini", ParameterDirection.Output, 0, SqlDbType.VarChar, 100)
                .ExecuteNonQuery()
                _report.SetParameterValue("granTotale", retValue.Value.ToString)
            End With

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            pErrCode = -1
        Finally
            KillConn(_conn)
        End Try
    End Sub
    ''' <summary>
    ''' Internal orders in fulfilment. Its behaviour on empty totals and failures matches the
    ''' methods above.
    ''' </summary>
    Private Sub ExecSpPreGetOrdiniInterniInEvasione(ByRef pErrCode As Int16)
        Try
            Dim CMD As SqlClient.SqlCommand
            Dim retValue As SqlClient.SqlParameter
            If IsNothing(_conn) = True Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            CMD = _conn.CreateCommand
            With CMD
                .CommandText = "SP_PRE_GET_ORDINI_INTERNI_IN_EVASIONE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(CMD, "@dataInizioRicerca", ParameterDirection.Input, _dataInizioVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(CMD, "@dataFineRicerca", ParameterDirection.Input, _dataFineVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(CMD, "@codAzienda", ParameterDirection.Input, _azienda, SqlDbType.NChar, 3)
                retValue = AddParameter(CMD, "@totaleOrdini", ParameterDirection.Output, 0, SqlDbType.VarChar, 100)
                .ExecuteNonQuery()
                _report.SetParameterValue("granTotale", retValue.Value.ToString)
            End With

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            pErrCode = -1
        Finally
            KillConn(_conn)
        End Try
    End Sub
    ''' <summary>
    ''' Internal orders to settle, using the same parameters and the same "granTotale" handling.
    ''' </summary>
    Private Sub ExecSpPreGetOrdiniInterniDaSaldare(ByRef pErrCode As Int16)
        Try
            Dim CMD As SqlClient.SqlCommand
            Dim retValue As SqlClient.SqlParameter
            If IsNothing(_conn) = True Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            CMD = _conn.CreateCommand
            With CMD
                .CommandText = "SP_PRE_GET_ORDINI_INTERNI_DA_SALDARE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(CMD, "@dataInizioRicerca", ParameterDirection.Input, _dataInizioVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(CMD, "@dataFineRicerca", ParameterDirection.Input, _dataFineVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(CMD, "@codAzienda", ParameterDirection.Input, _azienda, SqlDbType.NChar, 3)
                retValue = AddParameter(CMD, "@totaleOrdini", ParameterDirection.Output, 0, SqlDbType.VarChar, 100)
                .ExecuteNonQuery()
                _report.SetParameterValue("granTotale", retValue.Value.ToString)
            End With

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            pErrCode = -1
        Finally
            KillConn(_conn)
        End Try
    End Sub
    Private Sub ExecSpPreGetOrdiniInterniInRicezione(ByRef pErrCode As Int16)
        Try
            Dim CMD As SqlClient.SqlCommand
            Dim retValue As SqlClient.SqlParameter
            If IsNothing(_conn) = True Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            CMD = _conn.CreateCommand
            With CMD
                .CommandText = ""
                .CommandType = CommandType.StoredProcedure
                AddParameter(CMD, "@dataInizioRicerca", ParameterDirection.Input, _dataInizioVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(CMD, "@dataFineRicerca", ParameterDirection.Input, _dataFineVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(CMD, "@codAzienda", ParameterDirection.Input, _azienda, SqlDbType.NChar, 3)
                retValue = AddParameter(CMD, "@totaleOrdini", ParameterDirection.Output, 0, SqlDbType.VarChar, 100)
                .ExecuteNonQuery()
                _report.SetParameterValue("granTotale", retValue.Value.ToString)
            End With

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            pErrCode = -1
        Finally
            KillConn(_conn)
        End Try
    End Sub
    ''' <summary>
    ''' Runs the order-by-code procedure for _codiceOrdinePerXLS and sets no report parameter. Its
    ''' only result for the caller is whether pErrCode ends up as -1.
    ''' </summary>
    Private Sub ExecSpPreGetStampaOrdineXLS(ByRef pErrCode As Int16)
        Try
            Dim CMD As SqlClient.SqlCommand
            Dim retValue As SqlClient.SqlParameter
            If IsNothing(_conn) = True Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            CMD = _conn.CreateCommand
            With CMD
                .CommandText = "SP_SELECT_ORDINE_LOGISTA_BY_CODORDINE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(CMD, "@codOrdine", ParameterDirection.Input, _codiceOrdinePerXLS, SqlDbType.NChar, 16)
                ' The company here comes from AppParameters.Azienda, not from the form field
                ' _azienda that every other Exec method uses.
                AddParameter(CMD, "@keyaz", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)
                retValue = AddParameter(CMD, "@ERR_DESC", ParameterDirection.Output, "", SqlDbType.VarChar, 200)
                .ExecuteNonQuery()
                ' The procedure reports its outcome as text in "@ERR_DESC". Any value other than
                ' exactly "OK!" is thrown as an exception carrying that text, so a business-level
                ' rejection ends up in TraceErr with pErrCode = -1, just like a database error.
                If CMD.Parameters.Item("@ERR_DESC").Value.ToString <> "OK!" Then Throw New Exception(CStr(CMD.Parameters.Item("@ERR_DESC").Value))
            End With

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            pErrCode = -1
        Finally
            KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Prepares the sales-certificate data for a company, date range and client (_codCliente). No
    ''' value is read back into the form, so any result lives only in what the procedure does in the
    ''' database.
    ''' </summary>
    Private Sub ExecSpPreGetAttestatoVendita(ByRef pErrCode As Int16)
        Try
            Dim CMD As SqlClient.SqlCommand

            If IsNothing(_conn) = True Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            CMD = _conn.CreateCommand
            With CMD
                .CommandText = "SP_PRE_GET_STAMPA_ATTESTATO_VENDITA"
                .CommandType = CommandType.StoredProcedure
                ' A CommandTimeout of 0 removes the client-side limit (30 seconds by default). A
                ' slow run therefore waits indefinitely instead of failing with a timeout.
                .CommandTimeout = 0
                AddParameter(CMD, "@codazienda", ParameterDirection.Input, _azienda, SqlDbType.NChar, 3)
                ' Here the company code is sent before the dates, but since parameters are matched
                ' by name when calling a stored procedure, the order does not matter to the
                ' server.
                AddParameter(CMD, "@dataInizioRicerca", ParameterDirection.Input, _dataInizioVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(CMD, "@dataFineRicerca", ParameterDirection.Input, _dataFineVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(CMD, "@codcliente", ParameterDirection.Input, _codCliente, SqlDbType.NChar, 16)
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            pErrCode = -1
        Finally
            KillConn(_conn)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as the sales-certificate method, but for a single issued document identified
    ''' only by _codeDoc, again with no timeout.
    ''' </summary>
    Private Sub ExecSpPreGetAttestatoVenditaEMESSO(ByRef pErrCode As Int16)
        Try
            Dim CMD As SqlClient.SqlCommand

            If IsNothing(_conn) = True Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            CMD = _conn.CreateCommand
            With CMD
                .CommandText = "SP_PRE_GET_STAMPA_ATTESTATO_VENDITA_EMESSO"
                .CommandType = CommandType.StoredProcedure
                .CommandTimeout = 0
                .Parameters.Clear()
                AddParameter(CMD, "@codDocumento", ParameterDirection.Input, _codeDoc, SqlDbType.NChar, 16)
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            pErrCode = -1
        Finally
            KillConn(_conn)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the current _report to disk as a PDF. Unlike the Exec methods, it has no pErrCode,
    ''' and any failure is raised to the caller.
    ''' </summary>
    Public Sub ExportReport()

        Try
            ' An empty name means there is nowhere to export, so the method returns without
            ' touching the report.
            If GetDiskFileName() = "" Then Exit Sub

            Dim opzioniExport As CrystalDecisions.Shared.ExportOptions
            Dim diskFileDestinationOptions As CrystalDecisions.Shared.DiskFileDestinationOptions
            Dim pdfrtfwordformatoptions As CrystalDecisions.Shared.PdfRtfWordFormatOptions

            opzioniExport = New CrystalDecisions.Shared.ExportOptions
            diskFileDestinationOptions = New CrystalDecisions.Shared.DiskFileDestinationOptions
            pdfrtfwordformatoptions = New CrystalDecisions.Shared.PdfRtfWordFormatOptions


            ' GetDiskFileName is evaluated a second time here, so FindReportPath and
            ' FindReportName run again. For example, a path of "C:\Reports\" and a name of
            ' "Vendite" give "C:\Reports\Vendite.pdf".
            diskFileDestinationOptions.DiskFileName = GetDiskFileName() & ".pdf"

            With opzioniExport
                ' The destination type and format type must match the option objects attached to
                ' them: DiskFile goes with DiskFileDestinationOptions, and PortableDocFormat goes
                ' with the PDF/RTF/Word format options.
                .ExportDestinationType = ExportDestinationType.DiskFile
                .DestinationOptions = diskFileDestinationOptions
                .ExportFormatOptions = pdfrtfwordformatoptions
                .ExportFormatType = ExportFormatType.PortableDocFormat


            End With

            ' The export is synchronous, so the file exists at the target path once this call
            ' returns without error.
            _report.Export(opzioniExport)

        Catch ex As Exception
            ' Rethrowing with "Throw ex" passes the failure up unchanged in type and message, so
            ' callers handle export errors themselves.
            Throw ex

        End Try
    End Sub
    ''' <summary>
    ''' Joins the report directory and report name with no separator in between, so FindReportPath
    ''' must end with a path separator. For example, "C:\Reports" and "Vendite" would give
    ''' "C:\ReportsVendite". The result is empty only when both parts are empty, which is the case
    ''' ExportReport treats as nothing to export.
    ''' </summary>
    Public Function GetDiskFileName() As String

        Dim directory As String = FindReportPath()
        Dim fileName As String = FindReportName()

        GetDiskFileName = directory & fileName


    End Function

End Class
