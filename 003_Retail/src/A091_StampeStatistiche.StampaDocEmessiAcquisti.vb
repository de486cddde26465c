' Builds six statistics reports, covering issued documents, purchases, takeaway, cash
' reconciliation, sales with stock, and BP, from the form's date pickers, hour/minute text boxes
' and filter controls. Each Stampa method builds a start and an end DateTime and fills an array of
' named report parameters. It then calls its matching GetDatiFor function, which opens its own
' SqlConnection, runs one stored procedure and returns a named DataTable. The print method puts
' that table into a DataSet called "SETDATI" and passes it, with a template path, to a
' NuovaReportViewer shown modally. Data functions trace and rethrow errors, and the print methods
' catch them and report them through Msg.Err, so a failure never opens the viewer.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO

Partial Public Class A091_StampeStatistiche
    Inherits System.Windows.Forms.Form

    'Stampa Documenti emessi dall'azienda
    Private Sub StampaDocEmessi()
        ' Every failure in this method lands in the Catch below, so the user gets a message
        ' instead of an empty viewer. This includes a non-numeric hour or minute, a database error
        ' rethrown by the data function, and a template the viewer cannot load.
        Try
            Dim dataI As DateTime
            Dim dataF As DateTime

            ' A VB array bound of 3 gives four elements, indexes 0 to 3, and each one is filled
            ' below. Changing the bound without filling the new slot passes a parameter with no
            ' name to the viewer.
            Dim listaParametri(3) As _Strutture.ParametroReport
            ' The date part comes from the picker and the time part from the two text boxes, with
            ' seconds forced to 0. Hour text "8" and minute text "30" give that day at 08:30:00.
            ' Integer.Parse throws on empty or non-numeric text, and the DateTime constructor
            ' throws for hours outside 0–23 or minutes outside 0–59.
            dataI = New DateTime(Year(_dtpDalladata.Value), Month(_dtpDalladata.Value), DateAndTime.Day(_dtpDalladata.Value), Integer.Parse(_txtBoxOraIn.Text), Integer.Parse(_txtBoxMinIn.Text), 0)
            ' The end instant is assembled the same way from the second picker and its own
            ' hour/minute boxes, and it is passed as is to both the report and the query.
            dataF = New DateTime(Year(_dtpAlladata.Value), Month(_dtpAlladata.Value), DateAndTime.Day(_dtpAlladata.Value), Integer.Parse(_txtBoxOraFi.Text), Integer.Parse(_txtBoxMinFi.Text), 0)
            listaParametri(0).NomeCampo = "dataInizioVendita"
            ' The report parameter receives text formatted by DateTime.ToString with the current
            ' culture, while the stored procedure below receives the DateTime value itself.
            listaParametri(0).Valore = dataI.ToString
            listaParametri(1).NomeCampo = "dataFineVendita"
            listaParametri(1).Valore = dataF.ToString

            listaParametri(2).NomeCampo = "nomeRagioneSociale"
            ' The owner's name from application settings is printed as the company heading of the
            ' report.
            listaParametri(2).Valore = AppParameters.Proprietario

            'tipo deposito
            listaParametri(3).NomeCampo = "depositoAzienda"
            ' The deposit parameter is always the fixed text "Tutte", whatever company the combo
            ' shows, even though the data query does filter by company.
            listaParametri(3).Valore = "Tutte"

            'passo il dataset con i dati da visualizzare nel report
            Dim DS_DA_PASSARE As DataSet = New DataSet("SETDATI")
            ' The DataSet holds exactly one table, the one returned by the data function, named
            ' "RPT_DOC_EMESSI". Any exception from the query propagates here before the viewer is
            ' created.
            DS_DA_PASSARE.Tables.Add(GetDatiForStampaDocEmessi(dataI, dataF))
            ' A new viewer is created for each print, so no report state carries over between
            ' runs.
            Dim Visualizzatore As New NuovaReportViewer

            Dim path As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\Doc_Emessi.rpt"
            ' The template is loaded from a fixed absolute path on the local disk. The parameters
            ' and the DataSet are handed over before the viewer is shown.
            Visualizzatore.VisualizzaReport(path, listaParametri, DS_DA_PASSARE, "")
            ' ShowDialog is modal, so this form waits until the viewer is closed. The viewer is
            ' then disposed.
            Visualizzatore.ShowDialog(Me)
            Visualizzatore.Dispose()
        Catch ex As Exception
            ' TraceErr logs the exception and its result becomes the message shown to the user.
            ' The data functions already traced the same exception before rethrowing, so a query
            ' failure is traced twice.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub
    ''' <summary>
    ''' Runs SP_REPORT_DOC_EMESSI for the date range, the selected customer code and the company
    ''' code, and returns the rows in a table named "RPT_DOC_EMESSI". The connection is opened here
    ''' and always released in Finally, whether the query succeeds or fails.
    ''' </summary>
    Private Function GetDatiForStampaDocEmessi(ByVal dataIni As DateTime, ByVal dataFin As DateTime) As DataTable
        '20130206 - Nuova gestione  connessione al database
        Dim ConnSQL As New SqlClient.SqlConnection
        '20130206___________________________________________

        Dim cmdSQL As SqlClient.SqlCommand = Nothing
        Dim daSQL As SqlClient.SqlDataAdapter = Nothing

        ' The table is created before the Try, so the Return at the end has a table to return,
        ' empty if the procedure yields no rows.
        Dim dt As New DataTable("RPT_DOC_EMESSI")

        Try
            '20130206 - Nuova gestione  connessione al database
            If IsNothing(ConnSQL) Then ConnSQL = New SqlClient.SqlConnection

            ' The connection string is the first entry supplied by GestioneDB.CNS. All six data
            ' functions use the same index.
            ConnSQL.ConnectionString = GestioneDB.CNS(0)

            ' Open throws if the server is unreachable. That exception goes through the Catch
            ' below and is rethrown to the print method.
            ConnSQL.Open()

            cmdSQL = ConnSQL.CreateCommand
            '20130206___________________________________________


            With cmdSQL
                ' A CommandTimeout of 0 removes the ADO.NET time limit, so a slow procedure blocks
                ' the UI thread until it finishes.
                .CommandTimeout = 0

                .CommandText = "SP_REPORT_DOC_EMESSI"
                .CommandType = CommandType.StoredProcedure
                ' The command is new, so Clear only guarantees that exactly the parameters added
                ' below are sent.
                .Parameters.Clear()

                ' SmallDateTime stores only to the minute and has a narrower range than DateTime.
                ' The seconds were already set to 0 by the caller, so nothing is lost for normal
                ' dates.
                OLD_FUNCTION.AddParameter(cmdSQL, "@datainizio", ParameterDirection.Input, dataIni, SqlDbType.SmallDateTime, 0)
                OLD_FUNCTION.AddParameter(cmdSQL, "@datafine", ParameterDirection.Input, dataFin, SqlDbType.SmallDateTime, 0)
                ' The customer code comes from the form field _codCliente and is sent as a
                ' fixed-length NChar of 16.
                OLD_FUNCTION.AddParameter(cmdSQL, "@codcliente", ParameterDirection.Input, _codCliente, SqlDbType.NChar, 16)

                ' An empty company combo sends an empty @codAz. Otherwise the code is looked up
                ' from the displayed company name, sized 3 here but 16 in the other procedures.
                If _cmbAziende.Text = "" Then
                    OLD_FUNCTION.AddParameter(cmdSQL, "@codAz", ParameterDirection.Input, "", SqlDbType.NChar, 3)
                Else
                    OLD_FUNCTION.AddParameter(cmdSQL, "@codAz", ParameterDirection.Input, GetCodAziendaByDenominazione(), SqlDbType.NChar, 3)
                End If

            End With

            daSQL = New SqlClient.SqlDataAdapter(cmdSQL)
            ' The connection is already open, so Fill runs the procedure and leaves the connection
            ' open for KillConn in the Finally block to close.
            daSQL.Fill(dt)


        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            ' The exception is rethrown after tracing, so the Return below is reached only after a
            ' successful Fill.
            Throw ex
        Finally
            '20130206 - Nuova gestione  connessione al database
            GestioneDB.KillConn(ConnSQL)
            '20130206___________________________________________
        End Try
        Return dt

    End Function

    ''' <summary>
    ''' Prints the purchases report. It builds three parameters, with no deposit entry, and chooses
    ''' a filter kind and filter code from the supplier, category and product radio buttons.
    ''' </summary>
    Private Sub StampaAcquisti()
        Try

            Dim codiceAzienda As String
            Dim dataFine As DateTime
            Dim dataInizio As DateTime
            Dim FILTROsuFatture As Integer

            ' A bound of 2 gives three parameters: start, end and owner name.
            Dim listaParametri(2) As _Strutture.ParametroReport
            dataInizio = New DateTime(Year(_dtpDalladata.Value), Month(_dtpDalladata.Value), DateAndTime.Day(_dtpDalladata.Value), Integer.Parse(_txtBoxOraIn.Text), Integer.Parse(_txtBoxMinIn.Text), 0)
            dataFine = New DateTime(Year(_dtpAlladata.Value), Month(_dtpAlladata.Value), DateAndTime.Day(_dtpAlladata.Value), Integer.Parse(_txtBoxOraFi.Text), Integer.Parse(_txtBoxMinFi.Text), 0)
            listaParametri(0).NomeCampo = "dataInizioVendita"
            listaParametri(0).Valore = dataInizio.ToString
            listaParametri(1).NomeCampo = "dataFineVendita"
            listaParametri(1).Valore = dataFine.ToString

            listaParametri(2).NomeCampo = "nomeRagioneSociale"
            listaParametri(2).Valore = AppParameters.Proprietario

            'passo il dataset con i dati da visualizzare nel report
            Dim DS_DA_PASSARE As DataSet = New DataSet("SETDATI")

            codiceAzienda = GetCodAziendaByDenominazione()
            ' The filter code is 0 for no filter, 1 for supplier, 2 for category and 3 for
            ' product. The branches are tested in that order, so the first checked button wins.
            ' When none is checked, the code stays 0 and testo stays empty.
            FILTROsuFatture = 0
            Dim testo As String = ""
            If _rbFornitore.Checked = True Then
                FILTROsuFatture = 1
                ' The code sent with filter 1 is the supplier code held in the form field, not the
                ' text of any control.
                testo = _codFornitore
            ElseIf _rbCategoria.Checked = True Then
                FILTROsuFatture = 2
                testo = _codCategoria


            ElseIf _rbProdotti.Checked = True Then
                FILTROsuFatture = 3
                testo = _codProdotto
            End If

            ' The company code is looked up again here as an argument, and the result of the query
            ' becomes the only table in the DataSet.
            DS_DA_PASSARE.Tables.Add(GetDatiForStampaAcquisti(dataInizio, dataFine, GetCodAziendaByDenominazione(), FILTROsuFatture, testo))
            Dim Visualizzatore As New NuovaReportViewer

            Dim path As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\Report_Acquisti.rpt"
            Visualizzatore.VisualizzaReport(path, listaParametri, DS_DA_PASSARE, "")
            Visualizzatore.ShowDialog(Me)
            Visualizzatore.Dispose()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub
    ''' <summary>
    ''' Runs SP_REPORT_ACQUISTI with the date range, the company code and the filter kind/code pair
    ''' chosen by StampaAcquisti. It returns the rows as "RPT_ACQUISTI", using the same open, fill
    ''' and release sequence as the other data functions.
    ''' </summary>
    Private Function GetDatiForStampaAcquisti(ByVal dataIni As DateTime, ByVal dataFin As DateTime, ByVal codazienda As String, ByVal filtro As Integer, ByVal testo As String) As DataTable
        '20130206 - Nuova gestione  connessione al database
        Dim ConnSQL As New SqlClient.SqlConnection
        '20130206___________________________________________

        Dim cmdSQL As SqlClient.SqlCommand = Nothing
        Dim daSQL As SqlClient.SqlDataAdapter = Nothing

        Dim dt As New DataTable("RPT_ACQUISTI")

        Try
            '20130206 - Nuova gestione  connessione al database
            If IsNothing(ConnSQL) Then ConnSQL = New SqlClient.SqlConnection

            ConnSQL.ConnectionString = GestioneDB.CNS(0)

            ConnSQL.Open()

            cmdSQL = ConnSQL.CreateCommand
            '20130206___________________________________________

            With cmdSQL
                .CommandTimeout = 0
                .CommandText = "SP_REPORT_ACQUISTI"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()

                OLD_FUNCTION.AddParameter(cmdSQL, "@dataInizioRicerca", ParameterDirection.Input, dataIni, SqlDbType.SmallDateTime, 0)
                OLD_FUNCTION.AddParameter(cmdSQL, "@dataFineRicerca", ParameterDirection.Input, dataFin, SqlDbType.SmallDateTime, 0)
                ' Here the company code is sized 16, unlike the 3 used for the issued-documents
                ' procedure.
                OLD_FUNCTION.AddParameter(cmdSQL, "@codAzienda", ParameterDirection.Input, codazienda, SqlDbType.NChar, 16)
                ' @filtro tells the procedure how to read @testo: 0 none, 1 supplier, 2 category,
                ' 3 product.
                OLD_FUNCTION.AddParameter(cmdSQL, "@filtro", ParameterDirection.Input, filtro, SqlDbType.Int, 0)
                ' @testo carries the code for the chosen filter, or an empty string when @filtro
                ' is 0.
                OLD_FUNCTION.AddParameter(cmdSQL, "@testo", ParameterDirection.Input, testo, SqlDbType.NChar, 16)
            End With

            daSQL = New SqlClient.SqlDataAdapter(cmdSQL)
            daSQL.Fill(dt)

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Throw ex
        Finally
            '20130206 - Nuova gestione  connessione al database
            GestioneDB.KillConn(ConnSQL)
            '20130206___________________________________________
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Prints the takeaway report. It uses the same date and parameter setup as the purchases
    ''' report, with a different radio-button set for the filter.
    ''' </summary>
    Private Sub StampaAsporto()
        Try

            Dim codiceAzienda As String
            Dim dataFine As DateTime
            Dim dataInizio As DateTime
            Dim FILTROsuFatture As Integer

            Dim listaParametri(2) As _Strutture.ParametroReport
            dataInizio = New DateTime(Year(_dtpDalladata.Value), Month(_dtpDalladata.Value), DateAndTime.Day(_dtpDalladata.Value), Integer.Parse(_txtBoxOraIn.Text), Integer.Parse(_txtBoxMinIn.Text), 0)
            dataFine = New DateTime(Year(_dtpAlladata.Value), Month(_dtpAlladata.Value), DateAndTime.Day(_dtpAlladata.Value), Integer.Parse(_txtBoxOraFi.Text), Integer.Parse(_txtBoxMinFi.Text), 0)
            listaParametri(0).NomeCampo = "dataInizioVendita"
            listaParametri(0).Valore = dataInizio.ToString
            listaParametri(1).NomeCampo = "dataFineVendita"
            listaParametri(1).Valore = dataFine.ToString

            listaParametri(2).NomeCampo = "nomeRagioneSociale"
            listaParametri(2).Valore = AppParameters.Proprietario

            'passo il dataset con i dati da visualizzare nel report
            Dim DS_DA_PASSARE As DataSet = New DataSet("SETDATI")

            codiceAzienda = GetCodAziendaByDenominazione()
            FILTROsuFatture = 0
            Dim testo As String = ""
            ' The filter codes are 1 for operator, 2 for category, 3 for product and 4 for
            ' customer. The first checked button in this order wins, and none checked leaves 0
            ' with empty testo. Code 1 means operator here but supplier in the purchases report.
            If _rbOperatore.Checked = True Then
                FILTROsuFatture = 1
                testo = _codOperatore
            ElseIf _rbCategoria.Checked = True Then
                FILTROsuFatture = 2
                testo = _codCategoria


            ElseIf _rbProdotti.Checked = True Then
                FILTROsuFatture = 3
                testo = _codProdotto
            ElseIf _rbCliente.Checked = True Then
                FILTROsuFatture = 4
                ' The customer filter reuses _codCliente, the same field sent to the
                ' issued-documents procedure.
                testo = _codCliente
            End If

            DS_DA_PASSARE.Tables.Add(GetDatiForStampaAsporto(dataInizio, dataFine, GetCodAziendaByDenominazione(), FILTROsuFatture, testo))
            Dim Visualizzatore As New NuovaReportViewer

            Dim path As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\Report_Asporto.rpt"

            Visualizzatore.VisualizzaReport(path, listaParametri, DS_DA_PASSARE, "")
            Visualizzatore.ShowDialog(Me)
            Visualizzatore.Dispose()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Runs SP_REPORT_ASPORTO_SUDDIVISIONI and returns "RPT_ASPORTO". On top of the purchases-style
    ''' filter pair, it sends the selected archive type.
    ''' </summary>
    Private Function GetDatiForStampaAsporto(ByVal dataIni As DateTime, ByVal dataFin As DateTime, ByVal codazienda As String, ByVal filtro As Integer, ByVal testo As String) As DataTable
        '20130206 - Nuova gestione  connessione al database
        Dim ConnSQL As New SqlClient.SqlConnection
        '20130206___________________________________________

        Dim cmdSQL As SqlClient.SqlCommand = Nothing
        Dim daSQL As SqlClient.SqlDataAdapter = Nothing

        Dim dt As New DataTable("RPT_ASPORTO")

        Try
            '20130206 - Nuova gestione  connessione al database
            If IsNothing(ConnSQL) Then ConnSQL = New SqlClient.SqlConnection

            ConnSQL.ConnectionString = GestioneDB.CNS(0)

            ConnSQL.Open()

            cmdSQL = ConnSQL.CreateCommand
            '20130206___________________________________________

            With cmdSQL
                .CommandTimeout = 0
                .CommandText = "SP_REPORT_ASPORTO_SUDDIVISIONI"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()

                OLD_FUNCTION.AddParameter(cmdSQL, "@dataInizioRicerca", ParameterDirection.Input, dataIni, SqlDbType.SmallDateTime, 0)
                OLD_FUNCTION.AddParameter(cmdSQL, "@dataFineRicerca", ParameterDirection.Input, dataFin, SqlDbType.SmallDateTime, 0)
                OLD_FUNCTION.AddParameter(cmdSQL, "@codAzienda", ParameterDirection.Input, codazienda, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmdSQL, "@filtro", ParameterDirection.Input, filtro, SqlDbType.Int, 0)
                OLD_FUNCTION.AddParameter(cmdSQL, "@testo", ParameterDirection.Input, testo, SqlDbType.NChar, 16)
                ' The archive type goes as Int here, whereas the cash and stock procedures receive
                ' the same field as TinyInt.
                OLD_FUNCTION.AddParameter(cmdSQL, "@type", ParameterDirection.Input, _tipoArchivioSelezionato, SqlDbType.Int, 0)
            End With

            daSQL = New SqlClient.SqlDataAdapter(cmdSQL)
            daSQL.Fill(dt)

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Throw ex
        Finally
            '20130206 - Nuova gestione  connessione al database
            GestioneDB.KillConn(ConnSQL)
            '20130206___________________________________________
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Prints the cash reconciliation report, grouped either by workstation or by operator
    ''' depending on the radio buttons. The data function checks the same buttons to choose its
    ''' stored procedure.
    ''' </summary>
    Private Sub quadraturaCassa()
        Try

            Dim codiceAzienda As String
            Dim dataFine As DateTime
            Dim dataInizio As DateTime

            ' Four parameters. The fourth, "tipo", labels the report with the chosen workstation
            ' or operator.
            Dim listaParametri(3) As _Strutture.ParametroReport
            dataInizio = New DateTime(Year(_dtpDalladata.Value), Month(_dtpDalladata.Value), DateAndTime.Day(_dtpDalladata.Value), Integer.Parse(_txtBoxOraIn.Text), Integer.Parse(_txtBoxMinIn.Text), 0)
            dataFine = New DateTime(Year(_dtpAlladata.Value), Month(_dtpAlladata.Value), DateAndTime.Day(_dtpAlladata.Value), Integer.Parse(_txtBoxOraFi.Text), Integer.Parse(_txtBoxMinFi.Text), 0)
            listaParametri(0).NomeCampo = "dataInizioVendita"
            listaParametri(0).Valore = dataInizio.ToString
            listaParametri(1).NomeCampo = "dataFineVendita"
            listaParametri(1).Valore = dataFine.ToString

            listaParametri(2).NomeCampo = "nomeRagioneSociale"
            listaParametri(2).Valore = AppParameters.Proprietario

            ' The label is the text of the matching box, trimmed and upper-cased, so " cassa1 "
            ' becomes "CASSA1". If neither button is checked, this element's Valore is never
            ' assigned.
            listaParametri(3).NomeCampo = "tipo"

            If _rbPostazione.Checked = True Then
                listaParametri(3).Valore = _txtPostazione.Text.Trim.ToUpper
            ElseIf _rbOperatore.Checked = True Then
                listaParametri(3).Valore = _txtOperatore.Text.Trim.ToUpper
            End If

            'Visualizzo il Report
            Dim DS_DA_PASSARE As DataSet = New DataSet("SETDATI")

            codiceAzienda = GetCodAziendaByDenominazione()

            ' Only the dates are passed, and the data function reads the radio buttons and the
            ' workstation or operator codes directly from the form.
            DS_DA_PASSARE.Tables.Add(GetDatiForStampaQuadraturaCassa(dataInizio, dataFine))
            Dim Visualizzatore As New NuovaReportViewer

            Dim path As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\Report_QuadraturaCassa.rpt"
            Visualizzatore.VisualizzaReport(path, listaParametri, DS_DA_PASSARE, "")
            Visualizzatore.ShowDialog(Me)
            Visualizzatore.Dispose()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Picks SP_REPORT_QUADRATURA_CASSA_BY_POSTAZIONE or SP_REPORT_QUADRATURA_CASSA_BY_OPERATORE
    ''' from the radio buttons and returns "RPT_QUADRATURA". The two If blocks are independent. If
    ''' both buttons were checked, the second block's Clear would leave only the operator
    ''' parameters, and with neither checked the command has no text and Fill throws.
    ''' </summary>
    Private Function GetDatiForStampaQuadraturaCassa(ByVal dataIni As DateTime, ByVal dataFin As DateTime) As DataTable
        '20130206 - Nuova gestione  connessione al database
        Dim ConnSQL As New SqlClient.SqlConnection
        '20130206___________________________________________

        Dim cmdSQL As SqlClient.SqlCommand = Nothing
        Dim daSQL As SqlClient.SqlDataAdapter = Nothing

        Dim dt As New DataTable("RPT_QUADRATURA")

        Try
            '20130206 - Nuova gestione  connessione al database
            If IsNothing(ConnSQL) Then ConnSQL = New SqlClient.SqlConnection

            ConnSQL.ConnectionString = GestioneDB.CNS(0)

            ConnSQL.Open()

            cmdSQL = ConnSQL.CreateCommand
            '20130206___________________________________________
            If _rbPostazione.Checked = True Then
                With cmdSQL
                    .CommandTimeout = 0

                    .CommandText = "SP_REPORT_QUADRATURA_CASSA_BY_POSTAZIONE"
                    .CommandType = CommandType.StoredProcedure
                    .Parameters.Clear()

                    OLD_FUNCTION.AddParameter(cmdSQL, "@dataInizioRicerca", ParameterDirection.Input, dataIni, SqlDbType.SmallDateTime, 0)
                    OLD_FUNCTION.AddParameter(cmdSQL, "@dataFineRicerca", ParameterDirection.Input, dataFin, SqlDbType.SmallDateTime, 0)
                    OLD_FUNCTION.AddParameter(cmdSQL, "@codAz", ParameterDirection.Input, GetCodAziendaByDenominazione(), SqlDbType.NChar, 16)
                    ' The workstation code comes from _codPostazione, not from the text box whose
                    ' upper-cased text labels the report.
                    OLD_FUNCTION.AddParameter(cmdSQL, "@codPostazione", ParameterDirection.Input, _codPostazione, SqlDbType.NChar, 16)
                    ' The archive type is sent as TinyInt, so it must fit 0–255 or the conversion
                    ' fails when the command executes.
                    OLD_FUNCTION.AddParameter(cmdSQL, "@type", ParameterDirection.Input, _tipoArchivioSelezionato, SqlDbType.TinyInt, 0)
                    ' The flag from escludiVenditeVendingMachineWithWs is sent as a Bit and
                    ' evaluated each time the command is built.
                    OLD_FUNCTION.AddParameter(cmdSQL, "@noVenditeWsMachines", ParameterDirection.Input, escludiVenditeVendingMachineWithWs(), SqlDbType.Bit, 0)
                End With
            End If
            If _rbOperatore.Checked = True Then
                With cmdSQL
                    .CommandTimeout = 0

                    .CommandText = "SP_REPORT_QUADRATURA_CASSA_BY_OPERATORE"
                    .CommandType = CommandType.StoredProcedure
                    .Parameters.Clear()

                    OLD_FUNCTION.AddParameter(cmdSQL, "@dataInizioRicerca", ParameterDirection.Input, dataIni, SqlDbType.SmallDateTime, 0)
                    OLD_FUNCTION.AddParameter(cmdSQL, "@dataFineRicerca", ParameterDirection.Input, dataFin, SqlDbType.SmallDateTime, 0)
                    OLD_FUNCTION.AddParameter(cmdSQL, "@codAz", ParameterDirection.Input, GetCodAziendaByDenominazione(), SqlDbType.NChar, 16)
                    ' In operator mode the code comes from _codOperatore, while the report label
                    ' came from the operator text box.
                    OLD_FUNCTION.AddParameter(cmdSQL, "@codOperatore", ParameterDirection.Input, _codOperatore, SqlDbType.NChar, 16)
                    OLD_FUNCTION.AddParameter(cmdSQL, "@type", ParameterDirection.Input, _tipoArchivioSelezionato, SqlDbType.TinyInt, 0)
                    OLD_FUNCTION.AddParameter(cmdSQL, "@noVenditeWsMachines", ParameterDirection.Input, escludiVenditeVendingMachineWithWs(), SqlDbType.Bit, 0)
                End With
            End If

            daSQL = New SqlClient.SqlDataAdapter(cmdSQL)
            daSQL.Fill(dt)

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Throw ex
        Finally
            '20130206 - Nuova gestione  connessione al database
            GestioneDB.KillConn(ConnSQL)
            '20130206___________________________________________
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Prints the combined sales and stock report. It uses three parameters and calls a data
    ''' function that reads the checkboxes, category, company and archive type from the form.
    ''' </summary>
    Private Sub StampaVendGiac()
        Try

            Dim codiceAzienda As String
            Dim dataFine As DateTime
            Dim dataInizio As DateTime

            Dim listaParametri(2) As _Strutture.ParametroReport
            dataInizio = New DateTime(Year(_dtpDalladata.Value), Month(_dtpDalladata.Value), DateAndTime.Day(_dtpDalladata.Value), Integer.Parse(_txtBoxOraIn.Text), Integer.Parse(_txtBoxMinIn.Text), 0)
            dataFine = New DateTime(Year(_dtpAlladata.Value), Month(_dtpAlladata.Value), DateAndTime.Day(_dtpAlladata.Value), Integer.Parse(_txtBoxOraFi.Text), Integer.Parse(_txtBoxMinFi.Text), 0)
            listaParametri(0).NomeCampo = "dataInizioVendita"
            listaParametri(0).Valore = dataInizio.ToString
            listaParametri(1).NomeCampo = "dataFineVendita"
            listaParametri(1).Valore = dataFine.ToString

            listaParametri(2).NomeCampo = "nomeRagioneSociale"
            listaParametri(2).Valore = AppParameters.Proprietario

            'passo il dataset con i dati da visualizzare nel report
            Dim DS_DA_PASSARE As DataSet = New DataSet("SETDATI")

            codiceAzienda = GetCodAziendaByDenominazione()

            ' Only the dates are passed explicitly, and every other filter is read inside
            ' GetDatiForStampaVendGiac.
            DS_DA_PASSARE.Tables.Add(GetDatiForStampaVendGiac(dataInizio, dataFine))
            Dim Visualizzatore As New NuovaReportViewer

            Dim path As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\Report_GIAC+VENDITE.rpt"
            Visualizzatore.VisualizzaReport(path, listaParametri, DS_DA_PASSARE, "")
            Visualizzatore.ShowDialog(Me)
            Visualizzatore.Dispose()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Runs SP_REPORT_GIACVENDITE and returns "RPT_GIACVENDITE". It sends the date range, two unit
    ''' flags, a category code, the company key, the archive type and the vending-machine exclusion
    ''' flag.
    ''' </summary>
    Private Function GetDatiForStampaVendGiac(ByVal dataIni As DateTime, ByVal dataFin As DateTime) As DataTable
        '20130206 - Nuova gestione  connessione al database
        Dim ConnSQL As New SqlClient.SqlConnection
        '20130206___________________________________________

        Dim cmdSQL As SqlClient.SqlCommand = Nothing
        Dim daSQL As SqlClient.SqlDataAdapter = Nothing

        Dim dt As New DataTable("RPT_GIACVENDITE")

        Try
            '20130206 - Nuova gestione  connessione al database
            If IsNothing(ConnSQL) Then ConnSQL = New SqlClient.SqlConnection

            ConnSQL.ConnectionString = GestioneDB.CNS(0)

            ConnSQL.Open()

            cmdSQL = ConnSQL.CreateCommand
            '20130206___________________________________________
            ' <MODIFICA 24/05/2010>
            ' <AGGIUNTA NUOVA PROPRIETà DEL REPORT>

            With cmdSQL
                .CommandTimeout = 0

                .CommandText = "SP_REPORT_GIACVENDITE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()

                OLD_FUNCTION.AddParameter(cmdSQL, "@datainizio", ParameterDirection.Input, dataIni, SqlDbType.SmallDateTime, 0)
                OLD_FUNCTION.AddParameter(cmdSQL, "@datafine", ParameterDirection.Input, dataFin, SqlDbType.SmallDateTime, 0)
                ' The checkbox states go as Bit values: sold quantities in pieces only, and on the
                ' next line stock in pieces only.
                OLD_FUNCTION.AddParameter(cmdSQL, "@vendutoInPezzi", ParameterDirection.Input, _chk_VenditeSoloPezzi.Checked, SqlDbType.Bit, 0)
                OLD_FUNCTION.AddParameter(cmdSQL, "@giacInPezzi", ParameterDirection.Input, _chk_GiacenzeSoloPezzi.Checked, SqlDbType.Bit, 0)
                ' The category filter uses _codCategoria, the same field used by the purchases and
                ' takeaway filters.
                OLD_FUNCTION.AddParameter(cmdSQL, "@codCategoria", ParameterDirection.Input, _codCategoria, SqlDbType.NChar, 16)
                ' The company code is sent under the name @keyAz for this procedure, sized 16.
                OLD_FUNCTION.AddParameter(cmdSQL, "@keyAz", ParameterDirection.Input, GetCodAziendaByDenominazione(), SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmdSQL, "@type", ParameterDirection.Input, _tipoArchivioSelezionato, SqlDbType.TinyInt, 0)
                OLD_FUNCTION.AddParameter(cmdSQL, "@noVenditeWsMachines", ParameterDirection.Input, escludiVenditeVendingMachineWithWs(), SqlDbType.Bit, 0)
            End With
            ' </MODIFICA 24/05/2010>

            daSQL = New SqlClient.SqlDataAdapter(cmdSQL)
            daSQL.Fill(dt)

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Throw ex
        Finally
            '20130206 - Nuova gestione  connessione al database
            GestioneDB.KillConn(ConnSQL)
            '20130206___________________________________________
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Prints the BP report with three parameters. Its data function filters by supplier and
    ''' company with no radio-button choice.
    ''' </summary>
    Private Sub StampaBP()
        Try

            Dim dataI As DateTime
            Dim dataF As DateTime

            Dim listaParametri(2) As _Strutture.ParametroReport
            dataI = New DateTime(Year(_dtpDalladata.Value), Month(_dtpDalladata.Value), DateAndTime.Day(_dtpDalladata.Value), Integer.Parse(_txtBoxOraIn.Text), Integer.Parse(_txtBoxMinIn.Text), 0)
            dataF = New DateTime(Year(_dtpAlladata.Value), Month(_dtpAlladata.Value), DateAndTime.Day(_dtpAlladata.Value), Integer.Parse(_txtBoxOraFi.Text), Integer.Parse(_txtBoxMinFi.Text), 0)
            listaParametri(0).NomeCampo = "dataInizioVendita"
            listaParametri(0).Valore = dataI.ToString
            listaParametri(1).NomeCampo = "dataFineVendita"
            listaParametri(1).Valore = dataF.ToString

            listaParametri(2).NomeCampo = "nomeRagioneSociale"
            listaParametri(2).Valore = AppParameters.Proprietario

            'passo il dataset con i dati da visualizzare nel report
            Dim DS_DA_PASSARE As DataSet = New DataSet("SETDATI")
            ' The query runs before the viewer exists, so a database error skips the viewer
            ' entirely.
            DS_DA_PASSARE.Tables.Add(GetDatiForStampaBP(dataI, dataF))
            Dim Visualizzatore As New NuovaReportViewer

            Dim path As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\Report_BP.rpt"
            Visualizzatore.VisualizzaReport(path, listaParametri, DS_DA_PASSARE, "")
            Visualizzatore.ShowDialog(Me)
            Visualizzatore.Dispose()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub
    ''' <summary>
    ''' Runs SP_REPORT_BP for the date range, the supplier code in _codFornitore and the company
    ''' key, and returns the rows as "RPT_BP".
    ''' </summary>
    Private Function GetDatiForStampaBP(ByVal dataIni As DateTime, ByVal dataFin As DateTime) As DataTable
        '20130206 - Nuova gestione  connessione al database
        Dim ConnSQL As New SqlClient.SqlConnection
        '20130206___________________________________________

        Dim cmdSQL As SqlClient.SqlCommand = Nothing
        Dim daSQL As SqlClient.SqlDataAdapter = Nothing

        Dim dt As New DataTable("RPT_BP")

        Try
            '20130206 - Nuova gestione  connessione al database
            If IsNothing(ConnSQL) Then ConnSQL = New SqlClient.SqlConnection

            ConnSQL.ConnectionString = GestioneDB.CNS(0)

            ConnSQL.Open()

            cmdSQL = ConnSQL.CreateCommand
            '20130206___________________________________________

            With cmdSQL
                .CommandTimeout = 0

                .CommandText = "SP_REPORT_BP"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()

                OLD_FUNCTION.AddParameter(cmdSQL, "@datainizio", ParameterDirection.Input, dataIni, SqlDbType.SmallDateTime, 0)
                OLD_FUNCTION.AddParameter(cmdSQL, "@datafine", ParameterDirection.Input, dataFin, SqlDbType.SmallDateTime, 0)
                ' The supplier code is always sent, even when it is empty, because this report has
                ' no filter-kind switch.
                OLD_FUNCTION.AddParameter(cmdSQL, "@codFornitore", ParameterDirection.Input, _codFornitore, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmdSQL, "@keyAz", ParameterDirection.Input, GetCodAziendaByDenominazione(), SqlDbType.NChar, 16)
            End With

            daSQL = New SqlClient.SqlDataAdapter(cmdSQL)
            daSQL.Fill(dt)

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            ' The exception is rethrown after tracing, so StampaBP shows it and no viewer opens.
            Throw ex
        Finally
            '20130206 - Nuova gestione  connessione al database
            GestioneDB.KillConn(ConnSQL)
            '20130206___________________________________________
        End Try
        Return dt
    End Function

End Class
