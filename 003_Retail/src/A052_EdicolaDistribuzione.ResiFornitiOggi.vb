' Builds a report of supplied versus returned goods for the selected customer. The click handler
' gathers four named report fields and calls GetRESIFORNITI, which turns the two date pickers into
' a whole-day range and fills a table from a stored procedure. That table goes into a DataSet
' named SETDATI and is shown modally. GetDTRESIOGGI runs a similar per-customer query with no
' dates. Both query methods show errors instead of throwing and return whatever the table holds.
Partial Public Class A052_EdicolaDistribuzione
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' If opening or the procedure fails, the error is shown and the empty RPT_DISTRIBUZIONE table
    ''' is still returned.
    ''' </summary>
    Private Function GetDTRESIOGGI(codiceCliente As String) As DataTable
        Dim cn As New SqlClient.SqlConnection
        Dim dt As New DataTable("RPT_DISTRIBUZIONE")
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            Dim par(0) As SqlClient.SqlParameter
            ' The customer code is sent as NChar(16).
            par(0) = GestioneDB.GetPar__IN("@CODCLIENTE", codiceCliente, SqlDbType.NChar, 16)

            GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_RALRETOR_SELECT_RESI_OGGI", par, dt)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Runs on success and failure, so the connection is released either way.
            GestioneDB.KillConn(cn)
        End Try

        Return dt
    End Function

    Private Sub _chkRicercaNelleEvasioni_CheckedChanged(sender As Object, e As EventArgs) Handles _chkRicercaNelleEvasioni.CheckedChanged
        ' The day's-returns button is usable only while this box is ticked.
        _btnResiDelGiorno.Enabled = _chkRicercaNelleEvasioni.Checked
    End Sub

    Private Sub _bn_fornito_reso_Click(sender As Object, e As EventArgs) Handles _bn_fornito_reso.Click
        Try
            Dim params(3) As _Strutture.ParametroReport

            Dim dataStampa As DateTime = Now

            params(0).NomeCampo = "dataInizio"
            ' CStr formats the full date and time with the current culture.
            params(0).Valore = CStr(_dtp_da.Value)

            params(1).NomeCampo = "dataFine"
            params(1).Valore = CStr(_dtp_a.Value)

            params(2).NomeCampo = "cliente"
            params(2).Valore = _clienteSelezionato.Denominazione

            params(3).NomeCampo = "codiceAssociato"
            ' Needs _clienteSelezionato to be set; if it is Nothing, the error is caught below and
            ' shown.
            params(3).Valore = Me.RecuperaCodiceAssociato(_clienteSelezionato.Codice)

            Dim ds As New DataSet("SETDATI")
            Dim dtFornResa As DataTable = GetRESIFORNITI(_clienteSelezionato.Codice)
            ds.Tables.Add(dtFornResa)

            Dim myResp As New Retail.NuovaReportViewer
            Dim fileReport As String = ""
            Dim logo As String = ""

            fileReport = AppParameters.Path & "\Reports\Templates\EDICOLAtemplates\situazione_fornito_reso.rpt"

            myResp.VisualizzaReport(fileReport, params, ds, logo)
            myResp.ShowDialog(Me)
            ' Runs after the modal viewer closes.
            myResp.Dispose()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Function GetRESIFORNITI(codiceCliente As String) As DataTable
        Dim cn As New SqlClient.SqlConnection
        Dim dt As New DataTable("RPT_RESI_FORNITI")
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            Dim par(2) As SqlClient.SqlParameter
            par(0) = GestioneDB.GetPar__IN("@CODCLIENTE", codiceCliente, SqlDbType.NChar, 16)
            ' The start date is truncated to midnight and the end date set to 23:59, the last
            ' minute SmallDateTime holds. For example, 5 Mar 10:30 to 7 Mar gives 5 Mar 00:00 to 7
            ' Mar 23:59.
            par(1) = GestioneDB.GetPar__IN("@da", New DateTime(_dtp_da.Value.Year, _dtp_da.Value.Month, _dtp_da.Value.Day, 0, 0, 0), SqlDbType.SmallDateTime, 0)
            par(2) = GestioneDB.GetPar__IN("@a", New DateTime(_dtp_a.Value.Year, _dtp_a.Value.Month, _dtp_a.Value.Day, 23, 59, 0), SqlDbType.SmallDateTime, 0)

            GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_RALRETOR_SELECT_RESI_FORNITTI_FOR_CLIENTE", par, dt)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return dt
    End Function
End Class
