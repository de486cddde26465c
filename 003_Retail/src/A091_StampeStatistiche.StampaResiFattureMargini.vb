' Builds and shows four statistics reports: returns, issued invoices, margins on sales and
' consumption of composite items. Each Stampa method combines the date pickers with the hour and
' minute text boxes into start and end timestamps, and fills a ParametroReport array for the
' report header. It then gets a DataTable from a matching GetDati function, which runs a stored
' procedure, wraps the table in a DataSet and passes everything to NuovaReportViewer with a
' template path. The returns report first drops a buffer table and runs a procedure through the
' shared _conn field, and only then reads its data. The data helpers log errors and rethrow them,
' and the Stampa methods catch them and show the message to the user.
Imports System.Data.SqlClient

Partial Public Class A091_StampeStatistiche
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets one filter on a mouse press: it empties the text box that raised the event and clears
    ''' the code field whose name matches it. The margins query later reads these code fields, so
    ''' after a reset that filter goes to the procedure with no code. The Handles clause here wires
    ''' only _txtMarca, but the branch is picked from the sender's Name at run time.
    ''' </summary>
    Private Sub CancellaFiltro(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _txtMarca.MouseDown
        Dim txt As TextBox
        txt = CType(sender, TextBox)
        ' The cast to TextBox means the handler expects a TextBox sender; any other control type
        ' raises an InvalidCastException at this point.
        txt.Text = ""

        ' The code field is chosen by comparing the control's Name exactly, so renaming a text box
        ' in the designer breaks its reset unless the string here is changed too. A name that is
        ' not in the chain leaves every code field as it was and only empties the text.
        If CType(sender, Control).Name = "_txtSettore" Then
            _codSettore = ""
        ElseIf CType(sender, Control).Name = "_txtGruppo" Then
            _codGruppo = ""
        ElseIf CType(sender, Control).Name = "_txtCategoria" Then
            _codCategoria = ""
        ElseIf CType(sender, Control).Name = "_txtProdotti" Then
            _codProdotto = ""
        ElseIf CType(sender, Control).Name = "_txtScontrini" Then
            _codScontrino = ""
        ElseIf CType(sender, Control).Name = "_txtPostazione" Then
            _codPostazione = ""
        ElseIf CType(sender, Control).Name = "_txtTurno" Then
            _codTurno = ""
        ElseIf CType(sender, Control).Name = "_txtCliente" Then
            _codCliente = ""
        ElseIf CType(sender, Control).Name = "_txtFornitore" Then
            _codFornitore = ""
        ElseIf CType(sender, Control).Name = "_txtOperatore" Then
            _codOperatore = ""
        ElseIf CType(sender, Control).Name = "_txtReparti" Then
            _codReparto = ""
        ElseIf CType(sender, Control).Name = "_txtAliquoteIva" Then
            _codAliquotaIva = ""
        ElseIf CType(sender, Control).Name = "_txtTipoCliente" Then
            _codtipoCliente = ""
        ElseIf CType(sender, Control).Name = "_txtMarca" Then
            _codMarca = ""
        ElseIf CType(sender, Control).Name = "_txtPagamenti" Then
            _codPagamento = ""
        End If
    End Sub

    ''' <summary>
    ''' Prints the returns list. It drops the buffer table, runs the sales procedure for the
    ''' selected company and time range, then reads the returns rows and shows them in a modal
    ''' viewer.
    ''' </summary>
    Private Sub StampaReportResi()

        Try

            Dim codAziendaSelezionata As String
            Dim DataInizioScelta As Date
            Dim DataFineScelta As Date

            Dim rv As NuovaReportViewer
            Dim mNomeReport As String

            ' In VB, Dim Parametri(3) makes four elements, indexes 0 to 3, one for each header
            ' value set below.
            Dim Parametri(3) As _Strutture.ParametroReport
            ' The day comes from the date picker and the time from the hour and minute text boxes,
            ' with seconds fixed at 0. For example, hour text "8" and minute text "30" give
            ' 08:30:00 on the picked day. Text that is not a number makes Integer.Parse throw, and
            ' an hour above 23 or a minute above 59 makes the DateTime constructor throw. Both
            ' errors land in the Catch below and show as a message.
            DataInizioScelta = New DateTime(Year(_dtpDalladata.Value), Month(_dtpDalladata.Value), DateAndTime.Day(_dtpDalladata.Value), Integer.Parse(_txtBoxOraIn.Text), Integer.Parse(_txtBoxMinIn.Text), 0)
            DataFineScelta = New DateTime(Year(_dtpAlladata.Value), Month(_dtpAlladata.Value), DateAndTime.Day(_dtpAlladata.Value), Integer.Parse(_txtBoxOraFi.Text), Integer.Parse(_txtBoxMinFi.Text), 0)

            Parametri(0).NomeCampo = "dataInizioVendita"
            ' ToString with no format uses the current culture, so the header text follows the
            ' machine's regional settings.
            Parametri(0).Valore = DataInizioScelta.ToString

            Parametri(1).NomeCampo = "dataFineVendita"
            Parametri(1).Valore = DataFineScelta.ToString

            Parametri(2).NomeCampo = "nomeRagioneSociale"
            Parametri(2).Valore = AppParameters.Proprietario

            Parametri(3).NomeCampo = "depositoAzienda"
            Parametri(3).Valore = _cmbAziende.Text

            Dim dsCartLoad_car_Header As New DataSet("SETDATI")
            ' The company code is looked up from the combo's display text.
            codAziendaSelezionata = GetCodAziendaByDenominazione()


            ' The order matters: drop the buffer table, then run the procedure, then read.
            ' SP_READ_RESI gets no parameters of its own, so the company and dates reach the
            ' procedure only in the call before it.
            DropTablesBuffer("REPORT_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE")
            ' The end time is passed as its CStr text while the start is passed as a DateTime,
            ' even though both are declared as SmallDateTime in the procedure call.
            ExecSpVenditaArticoliConfezioniInData(codAziendaSelezionata, DataInizioScelta, CStr(DataFineScelta))

            dsCartLoad_car_Header.Tables.Add(GetDatiForStampaReportResi())

            rv = New NuovaReportViewer
            mNomeReport = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\ListaResiInData.rpt"

            ' The empty last argument and the DataSet named SETDATI go to the viewer together with
            ' the template path and the four header parameters.
            rv.VisualizzaReport(mNomeReport, Parametri, dsCartLoad_car_Header, "")

            ' ShowDialog blocks until the user closes the viewer, so the Dispose that follows runs
            ' only after the report has been viewed.
            rv.ShowDialog(Me)
            rv.Dispose()
        Catch ex As Exception
            ' Every failure above, whether a parse error, a SQL error or a viewer error, is traced
            ' and shown here, so the form stays open and no report appears.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub


    ''' <summary>
    ''' Deletes the named table from the dbo schema if it exists. It opens its own connection and
    ''' always closes it in Finally.
    ''' </summary>
    Private Sub DropTablesBuffer(ByVal tabella As String)

        Dim connDEL As New SqlConnection
        Dim cmdDEL As SqlCommand = Nothing

        Try
            If IsNothing(connDEL) Then
                connDEL = New SqlConnection
            End If

            connDEL.ConnectionString = GestioneDB.CNS(0)
            connDEL.Open()

            cmdDEL = connDEL.CreateCommand

            With cmdDEL
                ' Checks sys.objects for a user table (type U) in dbo with that name and, only if
                ' one is found, builds and runs a DROP TABLE through sp_executesql. QUOTENAME
                ' wraps the parameter in brackets, so the name is always treated as a single
                ' identifier. If no such table exists, the batch does nothing.
                .CommandText = "IF  EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].' + QUOTENAME(@tabella)) AND type in (N'U'))" & vbCrLf & _
                    "BEGIN" & vbCrLf & _
                    "DECLARE @sql NVARCHAR(400)" & vbCrLf & _
                    "SET @sql = N'DROP TABLE [dbo].' + QUOTENAME(@tabella)" & vbCrLf & _
                    "EXEC sp_executesql @sql" & vbCrLf & _
                    "END"
                .CommandType = CommandType.Text
                ' NVarChar(128) matches the length of a SQL Server identifier. RTrim removes
                ' trailing spaces so that a padded name still matches.
                .Parameters.Add("@tabella", SqlDbType.NVarChar, 128).Value = RTrim(tabella)
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            ' The error is logged here and rethrown so that the calling report method stops before
            ' running the procedure and shows the message.
            Throw ex
        Finally

            GestioneDB.KillConn(connDEL)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the sales-by-article procedure for one company and time range. All other filters are
    ''' sent empty, so the form's filter fields do not affect the returns report.
    ''' </summary>
    Private Sub ExecSpVenditaArticoliConfezioniInData(ByVal azienda As String, ByVal dataIni As DateTime, ByVal dataFin As String)
        Try
            Dim CMD As SqlCommand

            ' _conn is a form-level field shared with other code. It is created on first use here
            ' and reconnected on each call, then released by KillConn in Finally.
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If


            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()

            CMD = _conn.CreateCommand()
            With CMD
                ' A CommandTimeout of 0 makes ADO.NET wait with no time limit, so a long-running
                ' procedure is never cut off by the client.
                .CommandTimeout = 0

                .CommandText = "SP_REPORT_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE"
                .CommandType = CommandType.StoredProcedure

                OLD_FUNCTION.AddParameter(CMD, "@codazienda", ParameterDirection.Input, azienda, SqlDbType.VarChar, 100)
                ' SmallDateTime keeps minute precision, so the start time loses nothing: its
                ' seconds are already set to 0 when it is built.
                OLD_FUNCTION.AddParameter(CMD, "@initdate", ParameterDirection.Input, dataIni, SqlDbType.SmallDateTime, 0)
                OLD_FUNCTION.AddParameter(CMD, "@enddate", ParameterDirection.Input, dataFin, SqlDbType.SmallDateTime, 0)
                ' Each code filter is sent as an empty string of its declared NChar length.
                ' @codPostazione is 10 characters and @codListino is 2, while the others are 16.
                OLD_FUNCTION.AddParameter(CMD, "@codSettore", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(CMD, "@codProdotto", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(CMD, "@codPostazione", ParameterDirection.Input, "", SqlDbType.NChar, 10)
                OLD_FUNCTION.AddParameter(CMD, "@codOperatore", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(CMD, "@codAliquotaIva", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(CMD, "@codGruppo", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(CMD, "@codCategoria", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(CMD, "@codCliente", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(CMD, "@codFornitore", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(CMD, "@codReparto", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(CMD, "@codTurno", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(CMD, "@codScontrino", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(CMD, "@codMarca", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(CMD, "@codListino", ParameterDirection.Input, "", SqlDbType.NChar, 2)
                OLD_FUNCTION.AddParameter(CMD, "@codTipoCliente", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                ' The exclusion flag for vending-machine sales comes from
                ' escludiVenditeVendingMachineWithWs, and the margins query sends the same value.
                OLD_FUNCTION.AddParameter(CMD, "@noVenditeWsMachines", ParameterDirection.Input, escludiVenditeVendingMachineWithWs(), SqlDbType.Bit, 0)
                OLD_FUNCTION.AddParameter(CMD, "@codPagamento", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                ' The value filter is switched off through this bit, and the decimal filter with
                ' precision 18 and scale 2 is sent as 0.
                OLD_FUNCTION.AddParameter(CMD, "@abilitaFiltroValoreSc", ParameterDirection.Input, False, SqlDbType.Bit, 0)
                OLD_FUNCTION.AddParameterDEC(CMD, "@filtroValoreSc", ParameterDirection.Input, 0, SqlDbType.Decimal, 18, 2)


                .ExecuteNonQuery()

            End With
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            Throw ex
        Finally
            GestioneDB.KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the returns rows into a DataTable named RPT_RESI. It uses its own connection, which is
    ''' closed in Finally.
    ''' </summary>
    Private Function GetDatiForStampaReportResi() As DataTable
        Dim connLoadDati As New SqlConnection
        Dim cmdLoadDatiCartellino As SqlCommand = Nothing
        Dim datiForStampaCartellino As DataTable = New DataTable("RPT_RESI")
        Dim da_datiStampa As SqlDataAdapter = Nothing

        Try
            If IsNothing(connLoadDati) Then
                connLoadDati = New SqlConnection
            End If

            connLoadDati.ConnectionString = GestioneDB.CNS(0)
            connLoadDati.Open()

            cmdLoadDatiCartellino = connLoadDati.CreateCommand

            With cmdLoadDatiCartellino
                .CommandTimeout = 0
                ' No parameters are added, so the rows depend only on what the procedure reads at
                ' the moment it runs.
                .CommandText = "SP_READ_RESI"
                .CommandType = CommandType.StoredProcedure
            End With


            da_datiStampa = New SqlDataAdapter(cmdLoadDatiCartellino)
            ' Fill leaves an already open connection open, so closing it is left to KillConn in
            ' Finally.
            da_datiStampa.Fill(datiForStampaCartellino)


        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            Throw ex
        Finally
            GestioneDB.KillConn(connLoadDati)
        End Try
        ' This line is reached only when no exception occurred, because the Catch always rethrows.
        Return datiForStampaCartellino
    End Function


    ''' <summary>
    ''' Prints the list of issued invoices for the selected company and time range and shows it in a
    ''' modal viewer that is disposed after it closes.
    ''' </summary>
    Private Sub StampaReportFattureEmesse()

        Try

            Dim DataInizioScelta As Date
            Dim DataFineScelta As Date

            Dim rv As NuovaReportViewer
            Dim mNomeReport As String

            Dim Parametri(3) As _Strutture.ParametroReport
            DataInizioScelta = New DateTime(Year(_dtpDalladata.Value), Month(_dtpDalladata.Value), DateAndTime.Day(_dtpDalladata.Value), Integer.Parse(_txtBoxOraIn.Text), Integer.Parse(_txtBoxMinIn.Text), 0)
            DataFineScelta = New DateTime(Year(_dtpAlladata.Value), Month(_dtpAlladata.Value), DateAndTime.Day(_dtpAlladata.Value), Integer.Parse(_txtBoxOraFi.Text), Integer.Parse(_txtBoxMinFi.Text), 0)

            Parametri(0).NomeCampo = "dataInizioVendita"
            Parametri(0).Valore = DataInizioScelta.ToString

            Parametri(1).NomeCampo = "dataFineVendita"
            Parametri(1).Valore = DataFineScelta.ToString
            
            Parametri(2).NomeCampo = "nomeRagioneSociale"
            Parametri(2).Valore = AppParameters.Proprietario

            Parametri(3).NomeCampo = "depositoAzienda"
            Parametri(3).Valore = _cmbAziende.Text

            Dim dsCartLoad_car_Header As New DataSet("SETDATI")

            ' The invoice query takes the timestamps directly, with no buffer table step before
            ' it.
            dsCartLoad_car_Header.Tables.Add(GetDatiForStampaReportFattureEmesse(DataInizioScelta, DataFineScelta))

            rv = New NuovaReportViewer
            mNomeReport = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\ListaFattureEmesse.rpt"

            rv.VisualizzaReport(mNomeReport, Parametri, dsCartLoad_car_Header, "")

            rv.ShowDialog(Me)
            rv.Dispose()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub


    ''' <summary>
    ''' Loads the issued invoices for a time range, optionally limited to one company, into a
    ''' DataTable named RPT_FATTUREEMESSE.
    ''' </summary>
    Private Function GetDatiForStampaReportFattureEmesse(ByVal dataIni As DateTime, ByVal dataFin As DateTime) As DataTable
        Dim connLoadDati As New SqlConnection
        Dim cmdLoadDatiCartellino As SqlCommand = Nothing
        Dim datiForStampaCartellino As DataTable = New DataTable("RPT_FATTUREEMESSE")
        Dim da_datiStampa As SqlDataAdapter = Nothing

        Try
            If IsNothing(connLoadDati) Then
                connLoadDati = New SqlConnection
            End If

            connLoadDati.ConnectionString = GestioneDB.CNS(0)
            connLoadDati.Open()

            cmdLoadDatiCartellino = connLoadDati.CreateCommand

            With cmdLoadDatiCartellino
                .CommandTimeout = 0
                .CommandText = "SP_READ_ELENCOFATTUREEMESSE"
                .CommandType = CommandType.StoredProcedure
            End With

            ' When the company combo is empty, an empty code is sent without calling the lookup.
            ' Otherwise the code is looked up from the combo text and sent as NChar(3), so a
            ' longer code would be cut to 3 characters.
            If _cmbAziende.Text = "" Then
                OLD_FUNCTION.AddParameter(cmdLoadDatiCartellino, "@codazienda", ParameterDirection.Input, "", SqlDbType.NChar, 3)
            Else
                OLD_FUNCTION.AddParameter(cmdLoadDatiCartellino, "@codazienda", ParameterDirection.Input, GetCodAziendaByDenominazione(), SqlDbType.NChar, 3)
            End If
            ' Both bounds go as SmallDateTime, which matches the minute precision of the
            ' timestamps built in the caller.
            OLD_FUNCTION.AddParameter(cmdLoadDatiCartellino, "@initdate", ParameterDirection.Input, dataIni, SqlDbType.SmallDateTime, 0)
            OLD_FUNCTION.AddParameter(cmdLoadDatiCartellino, "@enddate", ParameterDirection.Input, dataFin, SqlDbType.SmallDateTime, 0)

            da_datiStampa = New SqlDataAdapter(cmdLoadDatiCartellino)
            da_datiStampa.Fill(datiForStampaCartellino)


        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            Throw ex
        Finally
            GestioneDB.KillConn(connLoadDati)
        End Try
        Return datiForStampaCartellino
    End Function


    ''' <summary>
    ''' Prints margins on sales, grouped and filtered as chosen on the form. Unlike the other
    ''' reports, the viewer is opened modeless and not disposed here.
    ''' </summary>
    Private Sub StampaReportMargini()

        Try
            Dim codAziendaSelezionata As String
            Dim DataInizioScelta As Date
            Dim DataFineScelta As Date

            Dim rv As NuovaReportViewer
            Dim mNomeReport As String

            Dim Parametri(3) As _Strutture.ParametroReport
            DataInizioScelta = New DateTime(Year(_dtpDalladata.Value), Month(_dtpDalladata.Value), DateAndTime.Day(_dtpDalladata.Value), Integer.Parse(_txtBoxOraIn.Text), Integer.Parse(_txtBoxMinIn.Text), 0)
            DataFineScelta = New DateTime(Year(_dtpAlladata.Value), Month(_dtpAlladata.Value), DateAndTime.Day(_dtpAlladata.Value), Integer.Parse(_txtBoxOraFi.Text), Integer.Parse(_txtBoxMinFi.Text), 0)

            Parametri(0).NomeCampo = "dataInizioVendita"
            Parametri(0).Valore = DataInizioScelta.ToString

            Parametri(1).NomeCampo = "dataFineVendita"
            Parametri(1).Valore = DataFineScelta.ToString

            Parametri(2).NomeCampo = "nomeRagioneSociale"
            Parametri(2).Valore = AppParameters.Proprietario

            Parametri(3).NomeCampo = "depositoAzienda"
            ' The header reads "Tutte" when the company combo is empty, and the selected company
            ' otherwise. The company filter actually applied goes in @codAz.
            Parametri(3).Valore = If(_cmbAziende.Text = "", "Tutte", _cmbAziende.Text)
            Dim dsCartLoad_car_Header As New DataSet("SETDATI")
            codAziendaSelezionata = GetCodAziendaByDenominazione()

            dsCartLoad_car_Header.Tables.Add(GetDatiForStampaReportMargini(DataInizioScelta, DataFineScelta))

            rv = New NuovaReportViewer
            mNomeReport = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\MarginiSuVendite.rpt"

            rv.VisualizzaReport(mNomeReport, Parametri, dsCartLoad_car_Header, "")

            ' Show returns at once, so the viewer stays open alongside the form and nothing after
            ' this call waits for it to close.
            rv.Show(Me)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Loads margin rows into RPT_MARGINI. The grouping comes from the radio buttons, and the
    ''' filters come from the code fields that CancellaFiltro resets, along with the selected
    ''' archive type, the company and the check boxes.
    ''' </summary>
    Private Function GetDatiForStampaReportMargini(ByVal dataIni As DateTime, ByVal dataFin As DateTime) As DataTable
        Dim connLoadDati As New SqlConnection
        Dim cmdLoadDatiCartellino As SqlCommand = Nothing
        Dim datiForStampaCartellino As DataTable = New DataTable("RPT_MARGINI")
        Dim da_datiStampa As SqlDataAdapter = Nothing

        Try
            If IsNothing(connLoadDati) Then
                connLoadDati = New SqlConnection
            End If

            connLoadDati.ConnectionString = GestioneDB.CNS(0)
            connLoadDati.Open()

            cmdLoadDatiCartellino = connLoadDati.CreateCommand

            With cmdLoadDatiCartellino
                .CommandTimeout = 0
                .CommandText = "SP_REPORT_MARGINI"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
            End With

            OLD_FUNCTION.AddParameter(cmdLoadDatiCartellino, "@initdate", ParameterDirection.Input, dataIni, SqlDbType.SmallDateTime, 0)
            OLD_FUNCTION.AddParameter(cmdLoadDatiCartellino, "@enddate", ParameterDirection.Input, dataFin, SqlDbType.SmallDateTime, 0)
            ' Each radio button's Checked state is sent as a separate bit. The procedure therefore
            ' receives one true flag for the selected grouping and false for the rest.
            OLD_FUNCTION.AddParameter(cmdLoadDatiCartellino, "@nessunchk", ParameterDirection.Input, _rdbNessunaSuddivisione.Checked, SqlDbType.Bit, 0)
            OLD_FUNCTION.AddParameter(cmdLoadDatiCartellino, "@settorechk", ParameterDirection.Input, _rbSettore.Checked, SqlDbType.Bit, 0)
            OLD_FUNCTION.AddParameter(cmdLoadDatiCartellino, "@gruppochk", ParameterDirection.Input, _rbGruppo.Checked, SqlDbType.Bit, 0)
            OLD_FUNCTION.AddParameter(cmdLoadDatiCartellino, "@categoriachk", ParameterDirection.Input, _rbCategoria.Checked, SqlDbType.Bit, 0)
            OLD_FUNCTION.AddParameter(cmdLoadDatiCartellino, "@prodottochk", ParameterDirection.Input, _rbProdotti.Checked, SqlDbType.Bit, 0)
            OLD_FUNCTION.AddParameter(cmdLoadDatiCartellino, "@clientechk", ParameterDirection.Input, _rbCliente.Checked, SqlDbType.Bit, 0)
            ' The code fields are sent as they currently stand. After CancellaFiltro runs they are
            ' empty strings, and otherwise they hold whatever other code on the form last stored
            ' in them.
            OLD_FUNCTION.AddParameter(cmdLoadDatiCartellino, "@codSettore", ParameterDirection.Input, _codSettore, SqlDbType.NChar, 16)
            OLD_FUNCTION.AddParameter(cmdLoadDatiCartellino, "@codProdotto", ParameterDirection.Input, _codProdotto, SqlDbType.NChar, 16)
            OLD_FUNCTION.AddParameter(cmdLoadDatiCartellino, "@codgruppo", ParameterDirection.Input, _codGruppo, SqlDbType.NChar, 16)
            OLD_FUNCTION.AddParameter(cmdLoadDatiCartellino, "@codCategoria", ParameterDirection.Input, _codCategoria, SqlDbType.NChar, 16)
            OLD_FUNCTION.AddParameter(cmdLoadDatiCartellino, "@codcliente", ParameterDirection.Input, _codCliente, SqlDbType.NChar, 16)
            ' _tipoArchivioSelezionato is passed as an Int, so whatever value the form holds when
            ' printing is what the procedure receives.
            OLD_FUNCTION.AddParameter(cmdLoadDatiCartellino, "@type", ParameterDirection.Input, _tipoArchivioSelezionato, SqlDbType.Int, 0)
            ' This follows the same rule as the invoices query: an empty combo sends an empty
            ' code, and a selected company sends its looked-up code as NChar(3).
            If _cmbAziende.Text = "" Then
                OLD_FUNCTION.AddParameter(cmdLoadDatiCartellino, "@codAz", ParameterDirection.Input, "", SqlDbType.NChar, 3)
            Else
                OLD_FUNCTION.AddParameter(cmdLoadDatiCartellino, "@codAz", ParameterDirection.Input, GetCodAziendaByDenominazione(), SqlDbType.NChar, 3)
            End If
            ' The check boxes for excluding returns and winnings map directly to bits, and the
            ' vending-machine exclusion uses the same helper as the returns procedure.
            OLD_FUNCTION.AddParameter(cmdLoadDatiCartellino, "@noResichk", ParameterDirection.Input, _chk_noResi.Checked, SqlDbType.Bit, 0)
            OLD_FUNCTION.AddParameter(cmdLoadDatiCartellino, "@noVincitechk", ParameterDirection.Input, _chk_noVincite.Checked, SqlDbType.Bit, 0)
            OLD_FUNCTION.AddParameter(cmdLoadDatiCartellino, "@noVenditeWsMachines", ParameterDirection.Input, escludiVenditeVendingMachineWithWs(), SqlDbType.Bit, 0)

            da_datiStampa = New SqlDataAdapter(cmdLoadDatiCartellino)
            da_datiStampa.Fill(datiForStampaCartellino)


        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            Throw ex
        Finally
            GestioneDB.KillConn(connLoadDati)
        End Try
        Return datiForStampaCartellino
    End Function


    ''' <summary>
    ''' Prints the consumption of composite items for the time range and shows it in a modal viewer
    ''' that is disposed after it closes.
    ''' </summary>
    Private Sub StampaComposti()

        Try
            Dim codAziendaSelezionata As String
            Dim DataInizioScelta As Date
            Dim DataFineScelta As Date

            Dim rv As NuovaReportViewer
            Dim mNomeReport As String

            ' There are only three elements here, indexes 0 to 2, because this header has no
            ' company line.
            Dim Parametri(2) As _Strutture.ParametroReport
            DataInizioScelta = New DateTime(Year(_dtpDalladata.Value), Month(_dtpDalladata.Value), DateAndTime.Day(_dtpDalladata.Value), Integer.Parse(_txtBoxOraIn.Text), Integer.Parse(_txtBoxMinIn.Text), 0)
            DataFineScelta = New DateTime(Year(_dtpAlladata.Value), Month(_dtpAlladata.Value), DateAndTime.Day(_dtpAlladata.Value), Integer.Parse(_txtBoxOraFi.Text), Integer.Parse(_txtBoxMinFi.Text), 0)

            Parametri(0).NomeCampo = "dataInizioVendita"
            Parametri(0).Valore = DataInizioScelta.ToString

            Parametri(1).NomeCampo = "dataFineVendita"
            Parametri(1).Valore = DataFineScelta.ToString

            Parametri(2).NomeCampo = "nomeRagioneSociale"
            Parametri(2).Valore = AppParameters.Proprietario

            Dim dsCartLoad_car_Header As New DataSet("SETDATI")
            codAziendaSelezionata = GetCodAziendaByDenominazione()

            dsCartLoad_car_Header.Tables.Add(GetDatiForStampaConsumoComposti(DataInizioScelta, DataFineScelta))

            rv = New NuovaReportViewer
            mNomeReport = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\ConsumoComposti.rpt"

            rv.VisualizzaReport(mNomeReport, Parametri, dsCartLoad_car_Header, "")

            rv.ShowDialog(Me)
            rv.Dispose()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Loads composite consumption rows into RPT_CONSUMO_COMPOSTI, filtered only by the time range
    ''' and the archive type.
    ''' </summary>
    Private Function GetDatiForStampaConsumoComposti(ByVal dataIni As DateTime, ByVal dataFin As DateTime) As DataTable
        Dim connLoadDati As New SqlConnection
        Dim cmdLoadDatiCartellino As SqlCommand = Nothing
        Dim datiForStampaCartellino As DataTable = New DataTable("RPT_CONSUMO_COMPOSTI")
        Dim da_datiStampa As SqlDataAdapter = Nothing

        Try
            If IsNothing(connLoadDati) Then
                connLoadDati = New SqlConnection
            End If

            connLoadDati.ConnectionString = GestioneDB.CNS(0)
            connLoadDati.Open()

            cmdLoadDatiCartellino = connLoadDati.CreateCommand

            With cmdLoadDatiCartellino
                .CommandTimeout = 0
                .CommandText = "SP_REPORT_CONSUMO_COMPOSTI"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
            End With

            OLD_FUNCTION.AddParameter(cmdLoadDatiCartellino, "@initdate", ParameterDirection.Input, dataIni, SqlDbType.SmallDateTime, 0)
            OLD_FUNCTION.AddParameter(cmdLoadDatiCartellino, "@enddate", ParameterDirection.Input, dataFin, SqlDbType.SmallDateTime, 0)
            ' No company parameter is added, so this query does not take into account what is
            ' selected in the company combo.
            OLD_FUNCTION.AddParameter(cmdLoadDatiCartellino, "@type", ParameterDirection.Input, _tipoArchivioSelezionato, SqlDbType.Int, 0)

            da_datiStampa = New SqlDataAdapter(cmdLoadDatiCartellino)
            da_datiStampa.Fill(datiForStampaCartellino)


        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            Throw ex
        Finally
            GestioneDB.KillConn(connLoadDati)
        End Try
        Return datiForStampaCartellino
    End Function


End Class
