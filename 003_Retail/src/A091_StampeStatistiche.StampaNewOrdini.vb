' Builds and shows the statistics reports for internal and external orders from the dates, times
' and selections on this form. Each print routine first combines the date pickers with the hour
' and minute boxes into a start and end time. It then calls a pre-get procedure that receives that
' range and the workstation and returns the company name. Next, according to the checked option, a
' fetch function fills one DataTable and returns totals as strings through ByRef arguments. Most
' fetch calls send the workstation but no dates, so the range reaches the database only through
' the pre-get call that runs before them.
Imports System.Data.SqlClient

Partial Public Class A091_StampeStatistiche
    Inherits System.Windows.Forms.Form

#Region "NEW ORDINI INTERNI"
    ''' <summary>
    ''' Prints the internal-orders statistic for either the selected product or the selected
    ''' category, into one report template with seven named parameters.
    ''' </summary>
    Private Sub StampaNewOrdiniInterni(ByVal getCodiceStatisticaRichiesta As Integer)
        Try

            Dim nomeReport As String
            Dim ds As DataSet
            Dim DIni As DateTime
            Dim DFin As DateTime
            Dim _VC_ParRep() As _Strutture.ParametroReport

            nomeReport = String.Empty

            'costruisce date intere con ore,minuti,secondi
            DIni = New Date(Year(_dtpDalladata.Value), Month(_dtpDalladata.Value), DateAndTime.Day(_dtpDalladata.Value), Integer.Parse(_txtBoxOraIn.Text), Integer.Parse(_txtBoxMinIn.Text), 0)
            DFin = New Date(Year(_dtpAlladata.Value), Month(_dtpAlladata.Value), DateAndTime.Day(_dtpAlladata.Value), Integer.Parse(_txtBoxOraFi.Text), Integer.Parse(_txtBoxMinFi.Text), 0)

            ' Passed below to ByRef String parameters: VB converts this Object to String for the
            ' call and assigns the returned string back into it.
            Dim totsingoli As Object = String.Empty
            Dim totConfezioni As String = String.Empty
            Dim nomeAzienda As String = String.Empty

            Dim totINsingoli As String = String.Empty

            ' Runs before the selection checks, so the pre-get procedure has already executed when
            ' the method later exits with a "select" message. It fills nomeAzienda by reference.
            getBaseDatiForOrdiniInterni(DIni, DFin, nomeAzienda)

            Dim codAzienda As String = GetCodAziendaByDenominazione()

            ds = New DataSet("NEW_REPORT")

            ' The product and category options are tested separately; if neither is checked, no
            ' table is added and nomeReport is still empty when handed to the viewer.
            If _rbProdotti.Checked Then
                If _codProdotto = String.Empty Then
                    Msg.Info("Selezionare il prodotto per l'analisi", True, 0)
                    Exit Sub
                End If
                ' The totals come back through the ByRef arguments; they stay empty strings only
                ' if this branch is skipped.
                ds.Tables.Add(GetDatiForStampaNewOrdiniInterni_prodotto(getCodiceStatisticaRichiesta, totsingoli, totConfezioni, codAzienda, totINsingoli))
                nomeReport = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\STATISTICHE Templates\NEW_ORDINI_INTERNI_REPORT_STATISTICHE.rpt"
            End If
            If _rbCategoria.Checked Then
                If _codCategoria <> String.Empty Then
                    ' Same template as the product branch, since both fetches return a table with
                    ' the same name and the same three totals.
                    ds.Tables.Add(GetDatiForStampaNewOrdiniInterni_categoria(getCodiceStatisticaRichiesta, totsingoli, totConfezioni, codAzienda, totINsingoli))
                    nomeReport = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\STATISTICHE Templates\NEW_ORDINI_INTERNI_REPORT_STATISTICHE.rpt"
                Else
                    Msg.Info("Selezionare la Categoria per l'analisi", True, 0)
                    Exit Sub
                End If
            End If
            ' Seven elements, indices 0 to 6, one per named report parameter set below.
            ReDim _VC_ParRep(6)

            _VC_ParRep(0).NomeCampo = "dataInizio"
            ' ToString uses the current culture's date format, so the text printed in the report
            ' follows the machine's regional settings.
            _VC_ParRep(0).Valore = DIni.ToString

            _VC_ParRep(1).NomeCampo = "dataFine"
            _VC_ParRep(1).Valore = DFin.ToString

            _VC_ParRep(2).NomeCampo = "nomeRagioneSociale"
            _VC_ParRep(2).Valore = AppParameters.Proprietario

            _VC_ParRep(3).NomeCampo = "TotSingoli"
            _VC_ParRep(3).Valore = totsingoli

            _VC_ParRep(4).NomeCampo = "TotConf"
            _VC_ParRep(4).Valore = totConfezioni

            _VC_ParRep(5).NomeCampo = "NomeAz"
            _VC_ParRep(5).Valore = nomeAzienda

            _VC_ParRep(6).NomeCampo = "TotINsingoli"
            _VC_ParRep(6).Valore = totINsingoli

            ' Using disposes the viewer once the modal dialog returns.
            Using N_Viewer As New NuovaReportViewer()

                N_Viewer.VisualizzaReport(nomeReport, _VC_ParRep, ds, "")

                N_Viewer.ShowDialog(Me)
            End Using

        Catch ex As Exception
            ' The text returned by the tracing call is what the user sees; errors rethrown by the
            ' helper methods end up here.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Calls the pre-get procedure with the company, the date range and the workstation, and
    ''' returns the company name through nomeAz. Errors are traced here and rethrown, so the
    ''' caller shows them and prints nothing.
    ''' </summary>
    Private Sub getBaseDatiForOrdiniInterni(ByVal DIni As Date, ByVal DFin As Date, ByRef nomeAz As String)
        ' Created outside the inner Try so the Finally can release it even when setting the
        ' connection string or opening fails.
        Dim Conn As New SqlClient.SqlConnection
        Try
            Dim PARS() As SqlClient.SqlParameter
            Const nomeSP As String = "SP_NEW_ORDINI_INTERNI_PREGET_STATISTICHE"
            Try
                Conn.ConnectionString = GestioneDB.CNS(0)
                Conn.Open()
                ' Five parameters: four inputs and the company-name output in the last slot, read
                ' back after execution.
                ReDim PARS(4)
                PARS(0) = GetPar__IN("@keyAz", AppParameters.Azienda, SqlDbType.NChar, 3)
                PARS(1) = GetPar__IN("@dataInizio", DIni, SqlDbType.SmallDateTime, 0)
                PARS(2) = GetPar__IN("@dataFine", DFin, SqlDbType.SmallDateTime, 0)
                PARS(3) = GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
                PARS(4) = GetPar_OUT("@nomeAz", String.Empty, SqlDbType.NVarChar, 100)
                EseguiSPInTransazione(Conn, Nothing, nomeSP, PARS, 0)
                ' A NULL output arrives as DBNull, and CStr of DBNull throws InvalidCastException.
                ' Here that is traced and rethrown like any other error.
                nomeAz = CStr(PARS(4).Value)
            Catch ex As Exception
                GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                Throw ex
            End Try
        Finally
            GestioneDB.KillConn(Conn)
        End Try
    End Sub


    ''' <summary>
    ''' Sends the selected product code, the receiving company code and the workstation, fills a
    ''' table named RPT_NEWORDINI_INTERNI and returns three totals as text. No dates are sent here,
    ''' so the result depends on the pre-get call made earlier for the same workstation.
    ''' </summary>
    Private Function GetDatiForStampaNewOrdiniInterni_prodotto(ByVal getCodiceStatisticaRichiesta As Integer, ByRef totsingoli As String, ByRef totConfezioni As String, ByVal codiceAzienda As String, ByRef totINsingoli As String) As DataTable
        Dim Conn As New SqlClient.SqlConnection
        Dim Dt As New DataTable("RPT_NEWORDINI_INTERNI")
        Try
            Dim PARS() As SqlClient.SqlParameter
            Const nomeSP As String = "SP_NEW_ORDINI_INTERNI_STATISTICHE_PRODOTTO"
            Try
                Conn.ConnectionString = GestioneDB.CNS(0)
                Conn.Open()
                ' Six parameters, three inputs and three outputs, interleaved; the indices read
                ' after the fill (1, 2 and 5) must match the output slots here.
                ReDim PARS(5)
                PARS(0) = GetPar__IN("@codProdotto", _codProdotto, SqlDbType.NChar, 16)
                PARS(1) = GetPar_OUT("@totQtaSingoli", String.Empty, SqlDbType.NVarChar, 50)
                PARS(2) = GetPar_OUT("@totQtaConf", String.Empty, SqlDbType.NVarChar, 50)
                PARS(3) = GetPar__IN("@codAzRicevente", codiceAzienda, SqlDbType.NChar, 3)
                PARS(4) = GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
                PARS(5) = GetPar_OUT("@totQtaInSingoli", String.Empty, SqlDbType.NVarChar, 50)
                ' Output parameters hold their values only after the procedure has run, so the
                ' totals are read after the fill returns, not before.
                FillDataTableBySPInTransazione(Conn, Nothing, nomeSP, PARS, Dt)
                ' CStr of a NULL output (DBNull) throws InvalidCastException, which is traced and
                ' rethrown like any other error, so the caller prints nothing.
                totsingoli = CStr(PARS(1).Value)
                totConfezioni = CStr(PARS(2).Value)
                totINsingoli = CStr(PARS(5).Value)
            Catch ex As Exception
                GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                Throw ex
            End Try
        Finally
            GestioneDB.KillConn(Conn)
        End Try
        Return Dt
    End Function
    ''' <summary>
    ''' Same as the product version, except that it filters by the selected category code; it
    ''' returns the same table name and the same three totals.
    ''' </summary>
    Private Function GetDatiForStampaNewOrdiniInterni_categoria(ByVal getCodiceStatisticaRichiesta As Integer, ByRef totsingoli As String, ByRef totConfezioni As String, ByVal codiceAzienda As String, ByRef totINsingoli As String) As DataTable
        Dim Conn As New SqlClient.SqlConnection
        Dim Dt As New DataTable("RPT_NEWORDINI_INTERNI")
        Try
            Dim PARS() As SqlClient.SqlParameter
            Const nomeSP As String = "SP_NEW_ORDINI_INTERNI_STATISTICHE_CATEGORIA"
            Try
                Conn.ConnectionString = GestioneDB.CNS(0)
                Conn.Open()
                ReDim PARS(5)
                ' The category code is sent as NChar 16, like the product code in the product
                ' version.
                PARS(0) = GetPar__IN("@codCategoria", _codCategoria, SqlDbType.NChar, 16)
                PARS(1) = GetPar_OUT("@totQtaSingoli", String.Empty, SqlDbType.NVarChar, 50)
                PARS(2) = GetPar_OUT("@totQtaConf", String.Empty, SqlDbType.NVarChar, 50)
                PARS(3) = GetPar__IN("@codAzRicevente", codiceAzienda, SqlDbType.NChar, 3)
                PARS(4) = GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
                PARS(5) = GetPar_OUT("@totQtaInSingoli", String.Empty, SqlDbType.NVarChar, 50)
                FillDataTableBySPInTransazione(Conn, Nothing, nomeSP, PARS, Dt)
                totsingoli = CStr(PARS(1).Value)
                totConfezioni = CStr(PARS(2).Value)
                totINsingoli = CStr(PARS(5).Value)
            Catch ex As Exception
                GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                Throw ex
            End Try
        Finally
            GestioneDB.KillConn(Conn)
        End Try
        Return Dt
    End Function

#End Region
#Region "NEW ORDINI ESTERNI"
    ''' <summary>
    ''' Prints the external-orders statistic for a product, a category, a supplier or the orders
    ''' themselves, choosing one of three report templates and eight named parameters.
    ''' </summary>
    Private Sub StampaNewOrdini(ByVal getCodiceStatisticaRichiesta As Integer)
        Try

            Dim nomeReport As String = String.Empty
            Dim ds As DataSet
            Dim DIni As DateTime
            Dim DFin As DateTime
            Dim _VC_ParRep() As _Strutture.ParametroReport
            'costruisce date intere con ore,minuti,secondi
            DIni = New Date(Year(_dtpDalladata.Value), Month(_dtpDalladata.Value), DateAndTime.Day(_dtpDalladata.Value), Integer.Parse(_txtBoxOraIn.Text), Integer.Parse(_txtBoxMinIn.Text), 0)
            DFin = New Date(Year(_dtpAlladata.Value), Month(_dtpAlladata.Value), DateAndTime.Day(_dtpAlladata.Value), Integer.Parse(_txtBoxOraFi.Text), Integer.Parse(_txtBoxMinFi.Text), 0)

            Dim totsingoli As String = String.Empty
            Dim totConfezioni As String = String.Empty
            Dim totValore As String = String.Empty
            Dim nomeAzienda As String = String.Empty
            Dim totINsingoli As String = String.Empty

            ' May stop to ask the user a question before any data is fetched, depending on the
            ' requested statistic code.
            getBaseDatiForOrdiniEsterni(DIni, DFin, nomeAzienda)

            ds = New DataSet("NEW_REPORT")

            ' Each option is tested in turn; when more than one branch runs, the last one decides
            ' nomeReport and the dataset holds every table added.
            If _rbProdotti.Checked Then
                If _codProdotto = String.Empty Then
                    Msg.Info("Selezionare il prodotto per l'analisi", True, 0)
                    Exit Sub
                End If
                ds.Tables.Add(GetDatiForStampaNewOrdini_prodotto(getCodiceStatisticaRichiesta, totsingoli, totConfezioni, totValore, totINsingoli))
                nomeReport = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\STATISTICHE Templates\NEW_ORDINI_REPORT_STATISTICHE.rpt"
            End If
            If _rbCategoria.Checked Then
                ' With no category selected the branch falls back to the totals-only query when
                ' the totals-only box is checked, and otherwise asks for a category and stops.
                If _codCategoria <> String.Empty Then
                    ds.Tables.Add(GetDatiForStampaNewOrdini_categoria(getCodiceStatisticaRichiesta, totsingoli, totConfezioni, totValore, totINsingoli))
                    nomeReport = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\STATISTICHE Templates\NEW_ORDINI_REPORT_STATISTICHE.rpt"
                Else
                    If _chkOrdiniEstSoloTotali.Checked Then
                        ' The totals-only call takes no totINsingoli argument, so TotINsingoli
                        ' reaches the report as an empty string and a different template is used.
                        ds.Tables.Add(GetDatiForStampaNewOrdini_categoriaSoloTotali(getCodiceStatisticaRichiesta, totsingoli, totConfezioni, totValore))
                        nomeReport = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\STATISTICHE Templates\NEW_ORDINI_REPORT_STATISTICHE_SOLOTOTALI.rpt"
                    Else
                        Msg.Info("Selezionare la Categoria per l'analisi", True, 0)
                        Exit Sub
                    End If

                End If
            End If
            If _rbFornitore.Checked Then
                ' A supplier must be selected; the supplier fetch also sends the current category
                ' code, which may be empty.
                If _codFornitore = String.Empty Then
                    Msg.Info("Selezionare il fornitore per l'analisi", True, 0)
                    Exit Sub
                End If
                ds.Tables.Add(GetDatiForStampaNewOrdini_Fornitore(getCodiceStatisticaRichiesta, totsingoli, totConfezioni, totValore, totINsingoli))
                nomeReport = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\STATISTICHE Templates\NEW_ORDINI_REPORT_STATISTICHE.rpt"
            End If
            If _rbScontrini.Checked Then
                If _chkOrdiniEstSoloTotali.Checked Then
                    ' Totals-only by order uses the totals-only template; again TotINsingoli stays
                    ' empty.
                    ds.Tables.Add(GetDatiForStampaNewOrdini_OrdiniSoloTotali(getCodiceStatisticaRichiesta, totsingoli, totConfezioni, totValore))
                    nomeReport = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\STATISTICHE Templates\NEW_ORDINI_REPORT_STATISTICHE_SOLOTOTALI.rpt"
                Else
                    ' The detail call receives the dates directly and returns no totals, so all
                    ' four total parameters reach Report_NewOrdini.rpt as empty strings.
                    ds.Tables.Add(GetDatiForStampaNewOrdini(DIni, DFin, getCodiceStatisticaRichiesta))
                    nomeReport = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\STATISTICHE Templates\Report_NewOrdini.rpt"
                End If

            End If

            ' Eight elements, indices 0 to 7; TotValore is the extra one compared with the
            ' internal-orders report.
            ReDim _VC_ParRep(7)

            _VC_ParRep(0).NomeCampo = "dataInizio"
            _VC_ParRep(0).Valore = DIni.ToString

            _VC_ParRep(1).NomeCampo = "dataFine"
            _VC_ParRep(1).Valore = DFin.ToString

            _VC_ParRep(2).NomeCampo = "nomeRagioneSociale"
            _VC_ParRep(2).Valore = AppParameters.Proprietario

            _VC_ParRep(3).NomeCampo = "TotSingoli"
            _VC_ParRep(3).Valore = totsingoli

            _VC_ParRep(4).NomeCampo = "TotConf"
            _VC_ParRep(4).Valore = totConfezioni

            _VC_ParRep(5).NomeCampo = "TotValore"
            _VC_ParRep(5).Valore = totValore

            _VC_ParRep(6).NomeCampo = "NomeAz"
            _VC_ParRep(6).Valore = nomeAzienda

            _VC_ParRep(7).NomeCampo = "TotINsingoli"
            _VC_ParRep(7).Valore = totINsingoli

            Using N_Viewer As New NuovaReportViewer()

                ' The viewer gets the chosen template path, the parameters and the dataset holding
                ' the tables added above.
                N_Viewer.VisualizzaReport(nomeReport, _VC_ParRep, ds, "")

                N_Viewer.ShowDialog(Me)
            End Using

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Pre-get step for external orders: sends company, date range, workstation and an order-type
    ''' number, and returns the company name through nomeAz.
    ''' </summary>
    Private Sub getBaseDatiForOrdiniEsterni(ByVal DIni As Date, ByVal DFin As Date, ByRef nomeAz As String)
        Dim Conn As New SqlClient.SqlConnection
        Try
            Dim PARS() As SqlClient.SqlParameter
            Const nomeSP As String = "SP_NEW_ORDINI_PREGET_STATISTICHE"
            Try
                Conn.ConnectionString = GestioneDB.CNS(0)
                Conn.Open()
                ' Six parameters; the order type fills slot 4 and the company-name output is in
                ' slot 5.
                ReDim PARS(5)
                PARS(0) = GetPar__IN("@keyAz", AppParameters.Azienda, SqlDbType.NChar, 3)
                PARS(1) = GetPar__IN("@dataInizio", DIni, SqlDbType.SmallDateTime, 0)
                PARS(2) = GetPar__IN("@dataFine", DFin, SqlDbType.SmallDateTime, 0)
                PARS(3) = GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
                ' getCodiceStatisticaRichiesta is not a parameter of this method but a class
                ' member, called again for each comparison. Code 30 sends order type 1 and code 31
                ' sends 2.
                If getCodiceStatisticaRichiesta() = 30 Then
                    PARS(4) = GetPar__IN("@tipoOrdine", 1, SqlDbType.Int, 0)
                ElseIf getCodiceStatisticaRichiesta() = 31 Then
                    PARS(4) = GetPar__IN("@tipoOrdine", 2, SqlDbType.Int, 0)
                Else
                    ' For any other code the user chooses: order type 3 by default, or 4 when
                    ' Msg.Question returns True, followed by a notice that loads in the period
                    ' without linked documents are also included.
                    Dim caso As Integer = 3
                    ' The question is shown while the connection opened above is still open; it
                    ' stays open until the user answers.
                    If Msg.Question("Fare riferimento alle date dei documenti dei Fornitori o alle date di registrazione dei carichi?", True, 0) Then
                        caso = 4
                        Msg.Info("Saranno presi in considerazione anche eventuali carichi rientranti nel periodo senza documenti collegati.", True, 0)
                    End If
                    PARS(4) = GetPar__IN("@tipoOrdine", caso, SqlDbType.Int, 0)
                End If
                PARS(5) = GetPar_OUT("@nomeAz", String.Empty, SqlDbType.NVarChar, 100)
                EseguiSPInTransazione(Conn, Nothing, nomeSP, PARS, 0)
                ' Read after execution; a NULL output makes CStr throw, and that is traced and
                ' rethrown to the caller.
                nomeAz = CStr(PARS(5).Value)
            Catch ex As Exception
                GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                Throw ex
            End Try
        Finally
            GestioneDB.KillConn(Conn)
        End Try
    End Sub

    ''' <summary>
    ''' Sends product and supplier codes, an order type and the workstation; fills
    ''' RPT_NEWORDINI_ESTERNI and returns four totals as text through the ByRef arguments.
    ''' </summary>
    Private Function GetDatiForStampaNewOrdini_prodotto(ByVal getCodiceStatisticaRichiesta As Integer, ByRef totsingoli As String, ByRef totConfezioni As String, ByRef totValore As String, ByRef totINsingoli As String) As DataTable
        Dim Conn As New SqlClient.SqlConnection
        Dim Dt As New DataTable("RPT_NEWORDINI_ESTERNI")
        Try
            Dim PARS() As SqlClient.SqlParameter
            Const nomeSP As String = "SP_NEW_ORDINI_STATISTICHE_PRODOTTO"
            Try
                Conn.ConnectionString = GestioneDB.CNS(0)
                Conn.Open()
                ReDim PARS(7)
                PARS(0) = GetPar__IN("@codProdotto", _codProdotto, SqlDbType.NChar, 16)
                PARS(1) = GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
                ' Here the code comes from the argument: 30 gives 1, 31 gives 2 and any other code
                ' gives 3. No question is asked, so 3 is sent even when the pre-get step sent 4.
                If getCodiceStatisticaRichiesta = 30 Then
                    PARS(2) = GetPar__IN("@tipoOrdine", 1, SqlDbType.Int, 0)
                ElseIf getCodiceStatisticaRichiesta = 31 Then
                    PARS(2) = GetPar__IN("@tipoOrdine", 2, SqlDbType.Int, 0)
                Else
                    PARS(2) = GetPar__IN("@tipoOrdine", 3, SqlDbType.Int, 0)
                End If
                PARS(3) = GetPar_OUT("@totQtaSingoli", String.Empty, SqlDbType.NVarChar, 50)
                PARS(4) = GetPar_OUT("@totQtaConf", String.Empty, SqlDbType.NVarChar, 50)
                PARS(5) = GetPar_OUT("@totValore", String.Empty, SqlDbType.NVarChar, 50)
                PARS(6) = GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
                PARS(7) = GetPar_OUT("@totQtaInSingoli", String.Empty, SqlDbType.NVarChar, 50)
                ' The output indices read below (3, 4, 5 and 7) must match the output slots
                ' declared above.
                FillDataTableBySPInTransazione(Conn, Nothing, nomeSP, PARS, Dt)
                totsingoli = CStr(PARS(3).Value)
                totConfezioni = CStr(PARS(4).Value)
                totValore = CStr(PARS(5).Value)
                totINsingoli = CStr(PARS(7).Value)
            Catch ex As Exception
                GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                Throw ex
            End Try
        Finally
            GestioneDB.KillConn(Conn)
        End Try
        Return Dt
    End Function
    ''' <summary>
    ''' Same as the product version but filtered by category code, with the same supplier code,
    ''' order-type mapping and four totals.
    ''' </summary>
    Private Function GetDatiForStampaNewOrdini_categoria(ByVal getCodiceStatisticaRichiesta As Integer, ByRef totsingoli As String, ByRef totConfezioni As String, ByRef totValore As String, ByRef totINsingoli As String) As DataTable
        Dim Conn As New SqlClient.SqlConnection
        Dim Dt As New DataTable("RPT_NEWORDINI_ESTERNI")
        Try
            Dim PARS() As SqlClient.SqlParameter
            Const nomeSP As String = "SP_NEW_ORDINI_STATISTICHE_CATEGORIA"
            Try
                Conn.ConnectionString = GestioneDB.CNS(0)
                Conn.Open()
                ReDim PARS(7)
                PARS(0) = GetPar__IN("@codCategoria", _codCategoria, SqlDbType.NChar, 16)
                PARS(1) = GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
                If getCodiceStatisticaRichiesta = 30 Then
                    PARS(2) = GetPar__IN("@tipoOrdine", 1, SqlDbType.Int, 0)
                ElseIf getCodiceStatisticaRichiesta = 31 Then
                    PARS(2) = GetPar__IN("@tipoOrdine", 2, SqlDbType.Int, 0)
                Else
                    PARS(2) = GetPar__IN("@tipoOrdine", 3, SqlDbType.Int, 0)
                End If
                PARS(3) = GetPar_OUT("@totQtaSingoli", String.Empty, SqlDbType.NVarChar, 50)
                PARS(4) = GetPar_OUT("@totQtaConf", String.Empty, SqlDbType.NVarChar, 50)
                PARS(5) = GetPar_OUT("@totValore", String.Empty, SqlDbType.NVarChar, 50)
                PARS(6) = GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
                PARS(7) = GetPar_OUT("@totQtaInSingoli", String.Empty, SqlDbType.NVarChar, 50)
                FillDataTableBySPInTransazione(Conn, Nothing, nomeSP, PARS, Dt)
                totsingoli = CStr(PARS(3).Value)
                totConfezioni = CStr(PARS(4).Value)
                totValore = CStr(PARS(5).Value)
                totINsingoli = CStr(PARS(7).Value)
            Catch ex As Exception
                GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                Throw ex
            End Try
        Finally
            GestioneDB.KillConn(Conn)
        End Try
        Return Dt
    End Function
    ''' <summary>
    ''' Supplier version: sends both the current category code and the supplier code, with the same
    ''' order-type mapping and the same four totals as the other external fetches.
    ''' </summary>
    Private Function GetDatiForStampaNewOrdini_Fornitore(ByVal getCodiceStatisticaRichiesta As Integer, ByRef totsingoli As String, ByRef totConfezioni As String, ByRef totValore As String, ByRef totINsingoli As String) As DataTable
        Dim Conn As New SqlClient.SqlConnection
        Dim Dt As New DataTable("RPT_NEWORDINI_ESTERNI")
        Try
            Dim PARS() As SqlClient.SqlParameter
            Const nomeSP As String = "SP_NEW_ORDINI_STATISTICHE_FORNITORE"
            Try
                Conn.ConnectionString = GestioneDB.CNS(0)
                Conn.Open()
                ReDim PARS(7)
                PARS(0) = GetPar__IN("@codCategoria", _codCategoria, SqlDbType.NChar, 16)
                PARS(1) = GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)

                If getCodiceStatisticaRichiesta = 30 Then
                    PARS(2) = GetPar__IN("@tipoOrdine", 1, SqlDbType.Int, 0)
                ElseIf getCodiceStatisticaRichiesta = 31 Then
                    PARS(2) = GetPar__IN("@tipoOrdine", 2, SqlDbType.Int, 0)
                Else
                    PARS(2) = GetPar__IN("@tipoOrdine", 3, SqlDbType.Int, 0)
                End If

                PARS(3) = GetPar_OUT("@totQtaSingoli", String.Empty, SqlDbType.NVarChar, 50)
                PARS(4) = GetPar_OUT("@totQtaConf", String.Empty, SqlDbType.NVarChar, 50)
                PARS(5) = GetPar_OUT("@totValore", String.Empty, SqlDbType.NVarChar, 50)
                PARS(6) = GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
                PARS(7) = GetPar_OUT("@totQtaInSingoli", String.Empty, SqlDbType.NVarChar, 50)
                ' Totals are read from the output parameters only after the fill completes; any
                ' failure, including CStr of a NULL output, is traced and rethrown.
                FillDataTableBySPInTransazione(Conn, Nothing, nomeSP, PARS, Dt)
                totsingoli = CStr(PARS(3).Value)
                totConfezioni = CStr(PARS(4).Value)
                totValore = CStr(PARS(5).Value)
                totINsingoli = CStr(PARS(7).Value)
            Catch ex As Exception
                GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                Throw ex
            End Try
        Finally
            ' Runs on success and on error, so the connection is released in both cases.
            GestioneDB.KillConn(Conn)
        End Try
        Return Dt
    End Function

#End Region

End Class
