' Builds the statistics printouts for a Windows Forms form and keeps its filter controls
' consistent with one another. Button handlers first set the radio buttons and the archive
' selector. They then call a print routine that turns the date pickers and hour/minute text boxes
' into a start and end moment. Each print routine hands those moments to a data function, which
' calls a stored procedure on a connection built from GestioneDB.CNS(0) and fills a named
' DataTable. The table goes into a DataSet, and the routine opens a NuovaReportViewer on a fixed
' template path. The data functions read form fields such as _codFornitore, _codGruppo,
' _codCliente and _tipoArchivioSelezionato at call time, so these must be set before a report is
' run. The checkbox and radio handlers enable, disable or clear the client filters so that
' incompatible filter combinations are not sent to the procedures.
Partial Public Class A091_StampeStatistiche
    Inherits System.Windows.Forms.Form

#Region "Variabili"


#End Region

#Region "Metodi Privati"

#Region "Funzioni di Reports"

#Region "New Ordini"
    Private Function GetDatiForStampaNewOrdini_categoriaSoloTotali(ByVal getCodiceStatisticaRichiesta As Integer, ByRef totsingoli As String, ByRef totConfezioni As String, ByRef totValore As String) As DataTable
        Dim cn As New SqlClient.SqlConnection
        Dim TBload As New DataTable("RPT_NEWORDINI_ESTERNI")

        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            Dim _parameters(5) As SqlClient.SqlParameter
            If getCodiceStatisticaRichiesta = _Costanti.CODICE_STAMPA_ESTERNO_STATISTICA_NEW_ORDINI.ORDINI_CLIENTI Then
                _parameters(0) = GestioneDB.GetPar__IN("@tipoOrdine", 1, SqlDbType.Int, 0)
            ElseIf getCodiceStatisticaRichiesta = _Costanti.CODICE_STAMPA_ESTERNO_STATISTICA_NEW_ORDINI.CONSEGNE_MAGAZZINO Then
                _parameters(0) = GestioneDB.GetPar__IN("@tipoOrdine", 2, SqlDbType.Int, 0)
            Else
                _parameters(0) = GestioneDB.GetPar__IN("@tipoOrdine", 3, SqlDbType.Int, 0)
            End If

            ' The output parameters are declared as NVarChar(50) with an empty initial value, so
            ' the totals arrive already formatted as text.
            _parameters(1) = GestioneDB.GetPar_OUT("@totQtaSingoli", String.Empty, SqlDbType.NVarChar, 50)
            _parameters(2) = GestioneDB.GetPar_OUT("@totQtaConf", String.Empty, SqlDbType.NVarChar, 50)
            _parameters(3) = GestioneDB.GetPar_OUT("@totValore", String.Empty, SqlDbType.NVarChar, 50)
            _parameters(4) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            _parameters(5) = GestioneDB.GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)

            Dim TR As SqlClient.SqlTransaction = Nothing
            ' TR is passed as Nothing, so no transaction is opened by this method before the call.
            GestioneDB.FillDataTableBySPInTransazione(cn, TR, "SP_NEW_ORDINI_STATISTICHE_CATEGORIA_SOLOTOTALI", _parameters, TBload)


            ' The output values can only be read after the fill has run the procedure. They are
            ' assigned to String through implicit conversion from Object.
            totsingoli = _parameters(1).Value
            totConfezioni = _parameters(2).Value
            totValore = _parameters(3).Value

        Catch ex As Exception
            ' The error is traced and then rethrown, so the calling print routine decides how to
            ' show it.
            Call GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            Throw ex
        Finally
            ' KillConn runs in Finally, so the connection is handed back on success and on failure
            ' alike.
            Call GestioneDB.KillConn(cn)
        End Try

        Return TBload

    End Function

    Private Function GetDatiForStampaNewOrdini_OrdiniSoloTotali(ByVal getCodiceStatisticaRichiesta As Integer, ByRef totsingoli As String, ByRef totConfezioni As String, ByRef totValore As String) As DataTable
        Dim cn As New SqlClient.SqlConnection
        Dim TBload As New DataTable("RPT_NEWORDINI_ESTERNI")

        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            Dim _parameters(5) As SqlClient.SqlParameter
            If getCodiceStatisticaRichiesta = _Costanti.CODICE_STAMPA_ESTERNO_STATISTICA_NEW_ORDINI.ORDINI_CLIENTI Then
                _parameters(0) = GestioneDB.GetPar__IN("@tipoOrdine", 1, SqlDbType.Int, 0)
            ElseIf getCodiceStatisticaRichiesta = _Costanti.CODICE_STAMPA_ESTERNO_STATISTICA_NEW_ORDINI.CONSEGNE_MAGAZZINO Then
                _parameters(0) = GestioneDB.GetPar__IN("@tipoOrdine", 2, SqlDbType.Int, 0)
            Else
                _parameters(0) = GestioneDB.GetPar__IN("@tipoOrdine", 3, SqlDbType.Int, 0)
            End If

            _parameters(1) = GestioneDB.GetPar_OUT("@totQtaSingoli", String.Empty, SqlDbType.NVarChar, 50)
            _parameters(2) = GestioneDB.GetPar_OUT("@totQtaConf", String.Empty, SqlDbType.NVarChar, 50)
            _parameters(3) = GestioneDB.GetPar_OUT("@totValore", String.Empty, SqlDbType.NVarChar, 50)
            _parameters(4) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            _parameters(5) = GestioneDB.GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)

            Dim TR As SqlClient.SqlTransaction = Nothing
            GestioneDB.FillDataTableBySPInTransazione(cn, TR, "SP_NEW_ORDINI_STATISTICHE_ORDINI_SOLOTOTALI", _parameters, TBload)


            totsingoli = _parameters(1).Value
            totConfezioni = _parameters(2).Value
            totValore = _parameters(3).Value

        Catch ex As Exception
            Call GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            Throw ex
        Finally
            Call GestioneDB.KillConn(cn)
        End Try

        Return TBload

    End Function

    Private Function GetDatiForStampaNewOrdini(ByVal dataIni As DateTime, ByVal dataFin As DateTime, ByVal getCodiceStatisticaRichiesta As Integer) As DataTable
        Dim _connection As New SqlClient.SqlConnection
        Dim _command As SqlClient.SqlCommand = Nothing
        Dim sqlDataAdapterInstance As SqlClient.SqlDataAdapter = Nothing
        Dim sqlDataTableInstance As New DataTable("RPT_NEWORDINI")
        Try
            If _
                IsNothing(_connection) Then _
                    _connection = New SqlClient.SqlConnection
            _connection.ConnectionString = GestioneDB.CNS(0)
            _connection.Open()
            _command = _connection.CreateCommand()
            With _command
                ' A CommandTimeout of 0 lets the report procedure run without an ADO.NET time
                ' limit, which matters for wide date ranges.
                .CommandTimeout = 0
                .CommandText = "SP_REPORT_NEW_ORDINI"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()

                ' The dates are sent as SmallDateTime, which SQL Server stores to the minute, so
                ' seconds in the caller's values do not reach the procedure.
                OLD_FUNCTION.AddParameter(_command, "@datainizio", ParameterDirection.Input, dataIni, SqlDbType.SmallDateTime, 0)
                OLD_FUNCTION.AddParameter(_command, "@datafine", ParameterDirection.Input, dataFin, SqlDbType.SmallDateTime, 0)
                OLD_FUNCTION.AddParameter(_command, "@codFornitore", ParameterDirection.Input, _codFornitore, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(_command, "@keyAz", ParameterDirection.Input, GetCodAziendaByDenominazione(), SqlDbType.NChar,
                             3)

                If getCodiceStatisticaRichiesta = _Costanti.CODICE_STAMPA_ESTERNO_STATISTICA_NEW_ORDINI.ORDINI_CLIENTI Then
                    OLD_FUNCTION.AddParameter(_command, "@tipoOrdine", ParameterDirection.Input, 1, SqlDbType.Int, 0)
                ElseIf getCodiceStatisticaRichiesta = _Costanti.CODICE_STAMPA_ESTERNO_STATISTICA_NEW_ORDINI.CONSEGNE_MAGAZZINO Then
                    OLD_FUNCTION.AddParameter(_command, "@tipoOrdine", ParameterDirection.Input, 2, SqlDbType.Int, 0)
                Else
                    OLD_FUNCTION.AddParameter(_command, "@tipoOrdine", ParameterDirection.Input, 3, SqlDbType.Int, 0)
                End If

            End With

            sqlDataAdapterInstance = New SqlClient.SqlDataAdapter(_command)
            ' Fill opens a reader on the already open connection, runs the procedure, and loads
            ' every returned row into the RPT_NEWORDINI table.
            sqlDataAdapterInstance.Fill(sqlDataTableInstance)
        Catch ex As Exception
            Call GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            Throw ex
        Finally
            Call GestioneDB.KillConn(_connection)
        End Try

        Return sqlDataTableInstance
    End Function

#End Region

    ''' <summary>
    ''' Keeps residui, ricariche and passaggi from being combined. Each box is handled separately
    ''' according to which one raised the event. VB evaluates And before Or, so the test reads as
    ''' (ricariche And residui) Or passaggi. Example: ticking ricariche while passaggi is ticked
    ''' makes the test True, so residui and passaggi are cleared. Ticking ricariche alone makes it
    ''' False, so nothing changes.
    ''' </summary>
    Private Sub _chk_filtri_cliente_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chk_residui.CheckedChanged, _chk_ricariche.CheckedChanged, _chk_passaggi.CheckedChanged
        Try

            ' The Static flag survives between calls and blocks re-entry. Setting another box's
            ' Checked property inside this handler raises CheckedChanged again, and without the
            ' flag the handlers would keep clearing each other.
            Static cambio As Boolean = False

            If cambio Then Exit Sub

            cambio = True
            If CType(sender, System.Windows.Forms.Control).Name = "_chk_ricariche" Then
                If _chk_ricariche.Checked = True And _chk_residui.Checked = True Or _chk_passaggi.Checked = True Then
                    _chk_residui.Checked = False
                    _chk_passaggi.Checked = False
                End If
            ElseIf CType(sender, System.Windows.Forms.Control).Name = "_chk_residui" Then
                If _chk_ricariche.Checked = True And _chk_residui.Checked = True Or _chk_passaggi.Checked = True Then
                    _chk_ricariche.Checked = False
                    _chk_passaggi.Checked = False
                End If
            Else
                If _chk_ricariche.Checked = True And _chk_residui.Checked = True Or _chk_passaggi.Checked = True Then
                    _chk_residui.Checked = False
                    _chk_ricariche.Checked = False
                End If
            End If

            cambio = False
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The handler is attached only to _rbOpzione01 but fires on every change of that button's
    ''' state. This is how the _rbOpzione02 and _rbOpzione03 branches get evaluated when those
    ''' options take over. Exceptions are swallowed silently.
    ''' </summary>
    Private Sub _rbOpzione01_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbOpzione01.CheckedChanged
        Try
            ' In fidelity mode the client filters are reset and the single-client choice is forced
            ' before the option decides which controls stay enabled.
            If _rbFidelity.Checked = True Then
                _chk_residui.Checked = False
                _chk_ricariche.Checked = False
                _chk_passaggi.Checked = False

                _txtTipoCliente.Text = ""
                _txtCliente.Text = ""

                _rbCliente.Checked = True

                ' Option 02 locks the client-type choice and all three filter boxes. Option 01
                ' unlocks them. With neither selected, the enabled state is left as it was.
                If _rbOpzione02.Checked = True Then

                    _rbTipoCliente.Enabled = False
                    _txtTipoCliente.Enabled = False
                    _bnTipoCliente.Enabled = False
                    _chk_residui.Enabled = False
                    _chk_ricariche.Enabled = False
                    _chk_passaggi.Enabled = False

                ElseIf _rbOpzione01.Checked = True Then

                    _rbTipoCliente.Enabled = True
                    _txtTipoCliente.Enabled = True
                    _bnTipoCliente.Enabled = True
                    _chk_residui.Enabled = True
                    _chk_ricariche.Enabled = True
                    _chk_passaggi.Enabled = True

                End If

            ElseIf _rbGiacenze.Checked = True Then

                ' For stock reports the selected option is stored in _modalitaGiacenza as 1 or 2.
                ' If neither option 01 nor option 03 is selected, the previous value is kept.
                If _rbOpzione01.Checked = True Then
                    _modalitaGiacenza = 1
                ElseIf _rbOpzione03.Checked = True Then
                    _modalitaGiacenza = 2
                End If

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Acts only when the client-type radio is being checked and the report is not sales. The
    ''' period choice is then forced to periodic and both period radios are locked.
    ''' </summary>
    Private Sub _rbTipoCliente_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rbTipoCliente.CheckedChanged
        If _rbTipoCliente.Checked = True Then
            If _rbVendite.Checked = False Then
                _rb_periodico.Checked = True
                _rb_giornaliero.Enabled = False
                _rb_periodico.Enabled = False
                _txtCliente.Text = ""

                ' Setting these boxes to False raises _chk_filtri_cliente_CheckedChanged, whose
                ' guard flag keeps the cascade to a single pass.
                _chk_residui.Checked = False
                _chk_ricariche.Checked = False
                _chk_residui.Enabled = True
                _chk_ricariche.Enabled = True
                _chk_passaggi.Enabled = True
                _chk_passaggi.Checked = False

                ' Client-type mode turns off the single-client picker button and turns on the
                ' client-type picker, so only one lookup can be used at a time.
                _bnCliente.Enabled = False
                _bnTipoCliente.Enabled = True
            End If
        End If

    End Sub

#End Region

#Region "VENDITE"

    ''' <summary>
    ''' Runs the category totals sales report directly. The operator's sales-statistics permission
    ''' is checked first. A long click selects archive T and refreshes the archive state through
    ''' gestioneStatiArchivi, while a normal click selects archive P.
    ''' </summary>
    Private Sub _PBpLUS_VENDITE_CATEGORIE_ClickPlus(ByVal sender As Object, ByVal e As EventArgs, longClick As Boolean) _
        Handles _PBpLUS_VENDITE_CATEGORIE.ClickPlus
        Try
            If Not Operatore._permessi.STATISTICHE_FILTRO_VENDITE Then
                Call Msg.Info("L'operatore non ha i permessi per eseguire questo report.", True, 0)
                Exit Sub
            End If



            If longClick = True Then
                _cmbTipoArchivio.SelectedValue = ItemsListaArchivi.T
                gestioneStatiArchivi()
            Else
                _cmbTipoArchivio.SelectedValue = ItemsListaArchivi.P
            End If

            ' The report runs with whatever archive was just selected. The radio buttons are set
            ' only afterwards, restoring the form to sales, category, periodic, no subdivision and
            ' archive P for the next action.
            StampaReportVenditeCategorieSoloTotali()
            _rbVendite.Checked = True
            _rbCategoria.Checked = True
            _rb_periodico.Checked = True
            _rdbNessunaSuddivisione.Checked = True
            _cmbTipoArchivio.SelectedValue = ItemsListaArchivi.P
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, String.Empty, String.Empty, Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the start and end moments from the date pickers plus the hour and minute text boxes,
    ''' with seconds fixed at 0. Example: a date of 5 March with "08" and "30" gives 08:30:00 on
    ''' that day. Non-numeric text makes Integer.Parse throw, and the catch below reports it.
    ''' </summary>
    Private Sub StampaReportVenditeCategorieSoloTotali()
        Try
            Dim listaParametri(2) As _Strutture.ParametroReport
            Dim dataInizio As New Date(Year(_dtpDalladata.Value), Month(_dtpDalladata.Value), _
                                           DateAndTime.Day(_dtpDalladata.Value), Integer.Parse(_txtBoxOraIn.Text), _
                                           Integer.Parse(_txtBoxMinIn.Text), 0)
            Dim dataFine As New Date(Year(_dtpAlladata.Value), Month(_dtpAlladata.Value), _
                                               DateAndTime.Day(_dtpAlladata.Value), Integer.Parse(_txtBoxOraFi.Text), _
                                               Integer.Parse(_txtBoxMinFi.Text), 0)

            listaParametri(0).NomeCampo = "dataInizioVendita"
            listaParametri(0).Valore = dataInizio.ToString()
            listaParametri(1).NomeCampo = "dataFineVendita"
            listaParametri(1).Valore = dataFine.ToString()
            listaParametri(2).NomeCampo = "nomeRagioneSociale"
            listaParametri(2).Valore = AppParameters.Proprietario

            Dim dataset As New DataSet("SETDATI")
            Dim keyAzienda As String = GetCodAziendaByDenominazione()

            ' The group radio chooses both the data table and the template path below. The two
            ' must match, so a template change has to be made together with the procedure and
            ' table name in GetDatiForStampaReportCategorieSoloTotali.
            dataset.Tables.Add(GetDatiForStampaReportCategorieSoloTotali(dataInizio, dataFine))
            Dim nuovoReport As New NuovaReportViewer
            Dim Pathreport As String = IIf(_rbGruppo.Checked, "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\VenditeCategorieSoloTotaliNEW.rpt", "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\VenditeCategorieSoloTotali.rpt")
            nuovoReport.VisualizzaReport(Pathreport, listaParametri, dataset, String.Empty)
            ' Show opens the viewer without blocking, so the button handler continues and resets
            ' the form while the report stays open.
            nuovoReport.Show(Me)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, String.Empty, String.Empty, Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Fetches category totals for the period. When _rbGruppo is checked, both the DataTable name
    ''' and the stored procedure switch to their _NEW versions; otherwise the plain ones are used.
    ''' </summary>
    Private Function GetDatiForStampaReportCategorieSoloTotali(ByVal dataIni As DateTime, _
        ByVal dataFin As DateTime) As DataTable

        Dim _connection As New SqlClient.SqlConnection
        Dim _command As SqlClient.SqlCommand = Nothing
        Dim sqlDataAdapterInstance As SqlClient.SqlDataAdapter = Nothing
        Dim sqlDataTableInstance As New DataTable(IIf(_rbGruppo.Checked, "RPT_CATEGORIE_SOLO_TOTALI_NEW", "RPT_CATEGORIE_SOLO_TOTALI"))

        Try
            If _
                IsNothing(_connection) Then _
                    _connection = New SqlClient.SqlConnection
            _connection.ConnectionString = GestioneDB.CNS(0)
            _connection.Open()
            _command = _connection.CreateCommand()
            With _command
                .CommandTimeout = 0
                If _rbGruppo.Checked Then
                    .CommandText = "SP_REPORT_VENDITE_X_CATEGORIE_SOLO_TOTALI_NEW"
                Else
                    .CommandText = "SP_REPORT_VENDITE_X_CATEGORIE_SOLO_TOTALI"
                End If
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()

                OLD_FUNCTION.AddParameter(_command, "@initdate", ParameterDirection.Input, dataIni, SqlDbType.SmallDateTime, 0)
                OLD_FUNCTION.AddParameter(_command, "@enddate", ParameterDirection.Input, dataFin, SqlDbType.SmallDateTime, 0)
                ' @type is a bit that is True only when the selected archive type is 2. All other
                ' archive values send False.
                OLD_FUNCTION.AddParameter(_command, "@type", ParameterDirection.Input, IIf(Me._tipoArchivioSelezionato = 2, True, False), SqlDbType.Bit, 0)
                OLD_FUNCTION.AddParameter(_command, "@GIORNALIERO", ParameterDirection.Input, _rb_giornaliero.Checked, SqlDbType.Bit, 0)
                OLD_FUNCTION.AddParameter(_command, "@CODGRUPPO", ParameterDirection.Input, _codGruppo, SqlDbType.NChar, 16)

                OLD_FUNCTION.AddParameter(_command, "@KEYAZ", ParameterDirection.Input, GetCodAziendaByDenominazione(),
                             SqlDbType.NChar, 3)
                ' The value of escludiVenditeVendingMachineWithWs is passed as a bit flag and is
                ' evaluated each time the command is built.
                OLD_FUNCTION.AddParameter(_command, "@noVenditeWsMachines", ParameterDirection.Input, Me.escludiVenditeVendingMachineWithWs(), SqlDbType.Bit, 0)

            End With

            sqlDataAdapterInstance = New SqlClient.SqlDataAdapter(_command)
            sqlDataAdapterInstance.Fill(sqlDataTableInstance)
        Catch ex As Exception
            ' This function rethrows without tracing. Logging and the message box are left to the
            ' calling print routine.
            Throw ex
        Finally
            Call GestioneDB.KillConn(_connection)
        End Try

        Return sqlDataTableInstance


    End Function

    ''' <summary>
    ''' Reuses the generic execute handler for the issued-documents report. The radio buttons are
    ''' set first because _bnEsegui_Click reads them. The form is then returned to the sales,
    ''' no-subdivision defaults.
    ''' </summary>
    Private Sub _bn_docemessi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_docemessi.Click
        Try
            _rb_docEmessi.Checked = True
            _rbCliente.Checked = True
            _bnEsegui_Click(Nothing, Nothing)
            _rbVendite.Checked = True
            _rdbNessunaSuddivisione.Checked = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, String.Empty, String.Empty, Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region "Stampa Giacenze Magazzino Categoria"
    ''' <summary>
    ''' Runs the stock-by-category report through _bnEsegui_Click in the same way as the
    ''' issued-documents button. The selections must come first, and the defaults are restored
    ''' afterwards.
    ''' </summary>
    Private Sub _bn_stampaMaga_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_stampaMaga.Click
        Try
            _rbGiacenze.Checked = True
            _rbCategoria.Checked = True
            _bnEsegui_Click(Nothing, Nothing)
            _rbVendite.Checked = True
            _rdbNessunaSuddivisione.Checked = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, String.Empty, String.Empty, Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
#End Region
#Region "VENDITE IN RAGGRUPPAMENTO CON AGIO"
    ''' <summary>
    ''' Prints sales with agio (premium) for the period. The end moment is set to second 59 and
    ''' millisecond 999 so the whole final minute is covered. Example: an end of 18:30 becomes
    ''' 18:30:59.999.
    ''' </summary>
    Private Sub VenditeXagio()
        Cursor.Current = Cursors.WaitCursor
        Try

            Dim listaParametri(3) As _Strutture.ParametroReport
            Dim dataInizio As New Date(Year(_dtpDalladata.Value), Month(_dtpDalladata.Value), DateAndTime.Day(_dtpDalladata.Value), Integer.Parse(_txtBoxOraIn.Text), Integer.Parse(_txtBoxMinIn.Text), 0, 0)
            Dim dataFine As New Date(Year(_dtpAlladata.Value), Month(_dtpAlladata.Value), DateAndTime.Day(_dtpAlladata.Value), Integer.Parse(_txtBoxOraFi.Text), Integer.Parse(_txtBoxMinFi.Text), 59, 999)
            listaParametri(0).NomeCampo = "dataInizioVendita"
            listaParametri(0).Valore = dataInizio.ToString()
            listaParametri(1).NomeCampo = "dataFineVendita"
            listaParametri(1).Valore = dataFine.ToString()
            listaParametri(2).NomeCampo = "nomeRagioneSociale"
            listaParametri(2).Valore = AppParameters.Proprietario

            Dim dataset As New DataSet("SETDATI_2")

            Dim SQLazienda As SqlClient.SqlParameter = Nothing

            ' The company name comes back from the procedure as an output parameter. Parameter 3
            ' can only be filled after the data call has returned it.
            dataset.Tables.Add(GetDatiForVenditeXagio(SQLazienda, dataInizio, dataFine))
            listaParametri(3).NomeCampo = "Azienda"
            listaParametri(3).Valore = CStr(SQLazienda.Value)

            Dim nuovoReport As New NuovaReportViewer

            Dim Pathreport As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\VenditeWithAgio.rpt"
            nuovoReport.VisualizzaReport(Pathreport, listaParametri, dataset, String.Empty)
            ' ShowDialog blocks until the viewer closes, and the viewer is then disposed
            ' explicitly. The wait cursor is restored in Finally whatever the outcome.
            nuovoReport.ShowDialog(Me)
            nuovoReport.Dispose()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, String.Empty, String.Empty, Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Function GetDatiForVenditeXagio(ByRef azienda As SqlClient.SqlParameter, ByVal dataIni As DateTime, ByVal dataFin As DateTime) As DataTable
        Dim _connection As New SqlClient.SqlConnection
        Dim _command As SqlClient.SqlCommand = Nothing

        Dim sqlDataAdapterInstance As SqlClient.SqlDataAdapter = Nothing
        Dim sqlDataTableInstance As New DataTable("REPORT_VENDITE_AGIO")
        Try
            If _
                IsNothing(_connection) Then _
                    _connection = New SqlClient.SqlConnection
            _connection.ConnectionString = GestioneDB.CNS(0)
            _connection.Open()
            _command = _connection.CreateCommand()
            With _command
                .CommandTimeout = 0
                .CommandText = "SP_REPORT_VENDITE_AGIO"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()

                ' Unlike the category totals query, these dates are sent as DateTime, so the
                ' seconds and milliseconds set by the caller are kept.
                OLD_FUNCTION.AddParameter(_command, "@datainizio", ParameterDirection.Input, dataIni, SqlDbType.DateTime, 0)
                OLD_FUNCTION.AddParameter(_command, "@datafine", ParameterDirection.Input, dataFin, SqlDbType.DateTime, 0)
                OLD_FUNCTION.AddParameter(_command, "@keyaz", ParameterDirection.Input, GetCodAziendaByDenominazione, SqlDbType.NChar, 3)
                OLD_FUNCTION.AddParameter(_command, "@codCliente", ParameterDirection.Input, _codCliente, SqlDbType.NChar, 16)
                ' The archive type is sent as its raw TinyInt value here, not reduced to a bit as
                ' in the category totals query.
                OLD_FUNCTION.AddParameter(_command, "@type", ParameterDirection.Input, _tipoArchivioSelezionato, SqlDbType.TinyInt, 0)
                OLD_FUNCTION.AddParameter(_command, "@escludiGenerico", ParameterDirection.Input, _chk_escludiGenerico.Checked, SqlDbType.Bit, 0)
                ' AddParameter's return value is what lets the caller reach this output value
                ' after the procedure has run.
                azienda = OLD_FUNCTION.AddParameter(_command, "@AZIENDA", ParameterDirection.Output, String.Empty, SqlDbType.NVarChar, 100)

                OLD_FUNCTION.AddParameter(_command, "@noVenditeWsMachines", ParameterDirection.Input, Me.escludiVenditeVendingMachineWithWs(), SqlDbType.Bit, 0)

            End With

            sqlDataAdapterInstance = New SqlClient.SqlDataAdapter(_command)
            sqlDataAdapterInstance.Fill(sqlDataTableInstance)
        Catch ex As Exception
            Throw ex
        Finally
            Call GestioneDB.KillConn(_connection)
        End Try


        Return sqlDataTableInstance

    End Function
#End Region
#Region "Spostamenti Merce"
    ''' <summary>
    ''' Prints the goods movement history. At least one of category, product or operator must
    ''' already be selected. When all three codes are empty, the routine shows a message and exits,
    ''' and Finally still restores the cursor.
    ''' </summary>
    Private Sub SpostamentiMerce()
        Cursor.Current = Cursors.WaitCursor
        Try
            If _codCategoria = String.Empty AndAlso _codProdotto = String.Empty AndAlso _codOperatore = String.Empty Then
                Call Msg.Info("Selezionare l'oggetto Specifico", True, 0)
                Exit Sub
            End If
            ' The period is built the same way as in VenditeXagio: the start is at 0 seconds and
            ' the end is stretched to 59.999 seconds of its minute.
            Dim dataInizio As New Date(Year(_dtpDalladata.Value), Month(_dtpDalladata.Value), DateAndTime.Day(_dtpDalladata.Value), Integer.Parse(_txtBoxOraIn.Text), Integer.Parse(_txtBoxMinIn.Text), 0, 0)
            Dim dataFine As New Date(Year(_dtpAlladata.Value), Month(_dtpAlladata.Value), DateAndTime.Day(_dtpAlladata.Value), Integer.Parse(_txtBoxOraFi.Text), Integer.Parse(_txtBoxMinFi.Text), 59, 999)
            Dim listaParametri(4) As _Strutture.ParametroReport

            listaParametri(0).NomeCampo = "dataInizio"
            listaParametri(0).Valore = dataInizio.ToString()
            listaParametri(1).NomeCampo = "dataFine"
            listaParametri(1).Valore = dataFine.ToString()
            listaParametri(2).NomeCampo = "nomeRagioneSociale"
            listaParametri(2).Valore = AppParameters.Proprietario

            Dim dataset As New DataSet("NEW_REPORT")
            Dim SQLAzienda As SqlClient.SqlParameter = Nothing
            Dim SQLCategoria As SqlClient.SqlParameter = Nothing
            ' The procedure returns the company name and the category description as output
            ' parameters. These fill report parameters 3 and 4 once the table has been loaded.
            dataset.Tables.Add(GetDatiForSpostamentiMerce(SQLAzienda, SQLCategoria, dataInizio, dataFine))

            listaParametri(3).NomeCampo = "Azienda"
            listaParametri(3).Valore = CStr(SQLAzienda.Value)

            listaParametri(4).NomeCampo = "categoria"
            listaParametri(4).Valore = CStr(SQLCategoria.Value)

            Dim newViewer As New NuovaReportViewer
            Dim Pathreport As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\STORICO_SPOSTAMENTI_MERCI_REPORT_CONTROLLO.rpt"
            newViewer.VisualizzaReport(Pathreport, listaParametri, dataset, String.Empty)
            ' The viewer is modal and is disposed as soon as it is closed.
            newViewer.ShowDialog(Me)
            newViewer.Dispose()

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, String.Empty, String.Empty, Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
#End Region

#End Region

End Class
