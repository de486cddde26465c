' Builds the operator passes report and manages each operator's self-consumption settings on the
' operators form. Clicking the preview button makes sure at least one record type is checked. It
' then calls StampaPassaggi, which turns the date pickers and hour/minute boxes into a range. It
' checks and may switch the workstation attach state, and GetDatiForPassaggi fills a table from a
' stored procedure driven by form state. Shared fields tie this together: _filtro from the three
' type checkboxes, and _sequenza with the two _modalitaSecondaria flags from clicking three labels
' in order. The self-consumption functions read, insert or delete settings through stored
' procedures that report success in an output @result bit.
Imports System.Data.SqlClient
Imports System.Globalization.CultureInfo

Partial Public Class A023_Operatori
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns 0 for Nothing or non-numeric input; numeric input goes through CInt, which rounds
    ''' halves to even ("2.5" gives 2) and throws for values outside the Integer range.
    ''' </summary>
    Private Function ConvertiOggettoinInteger(ByVal Campo As Object) As Integer
        If IsNothing(Campo) Then
            Return 0
        End If
        If IsNumeric(Campo) Then Return CInt(Campo) Else Return 0

    End Function

    Private Sub _bn_Anteprima_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_Anteprima.Click
        Try
            ' If no record type is checked, the report falls back to products; checking the box
            ' also raises _chk_CheckedChanged, which sets _filtro to 0 as well.
            If Not _chk_prodotti.Checked And Not _chk_resi.Checked And Not _chk_annullati.Checked Then
                _filtro = 0
                _chk_prodotti.Checked = True
            End If
            StampaPassaggi()

        Catch Err As Exception
            Msg.Err(GestioneErrori.TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub _lblAnalizzaDalla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblAnalizzaDalla.Click
        ' First step of a hidden three-click sequence (this label, then _lblAlla, then
        ' _lblAzienda); clicking it again from any later step resets the sequence and both modes.
        If _sequenza = 0 Then
            _sequenza = 1
        Else
            _sequenza = 0
            _modalitaSecondaria_all = False
            _modalitaSecondaria = False
            _lblBoxMinFi.Text = "min"
        End If
    End Sub
    Private Sub _lblAlla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblAlla.Click
        ' Second step: only valid straight after the first click, it turns on the "all" secondary
        ' mode and marks the minute label with "*"; out of order it resets everything.
        If _sequenza = 1 Then
            _sequenza = 2
            _modalitaSecondaria_all = True
            _lblBoxMinFi.Text = "min*"
        Else
            _sequenza = 0
            _modalitaSecondaria_all = False
            _modalitaSecondaria = False
            _lblBoxMinFi.Text = "min"
        End If

    End Sub
    Private Sub _lblAzienda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblAzienda.Click
        ' Third step: from step 2 it swaps the "all" mode for the plain secondary mode, marked
        ' "!"; GetDatiForPassaggi gives the plain mode precedence when choosing @type.
        If _sequenza = 2 Then
            _sequenza = 3
            _modalitaSecondaria_all = False
            _modalitaSecondaria = True
            _lblBoxMinFi.Text = "min!"
        Else
            _sequenza = 0
            _modalitaSecondaria = False
            _lblBoxMinFi.Text = "min"
        End If

    End Sub
    ''' <summary>
    ''' Looks up the company code for the name typed or selected in _cmbAziende through an output
    ''' parameter, returning "" when the procedure leaves it NULL. Errors are traced and rethrown so
    ''' the caller's handler reports them, and the connection is released in Finally either way.
    ''' </summary>
    Private Function GetCodAziendaByDenominazione() As String
        Dim retVal As String = ""
        Dim Comando As SqlClient.SqlCommand = Nothing
        Dim Conn As SqlClient.SqlConnection = Nothing

        Try
            If IsNothing(Conn) Then
                Conn = New SqlClient.SqlConnection
            End If

            Conn.ConnectionString = GestioneDB.CNS
            Conn.Open()
            Comando = Conn.CreateCommand

            With Comando
                .CommandText = "SP_GET_CODAZIENDA_BY_DENOMINAZIONE"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(Comando, "@denominazione", ParameterDirection.Input, Trim(_cmbAziende.Text), SqlDbType.VarChar, 100)
                Dim par As SqlClient.SqlParameter = OLD_FUNCTION.AddParameter(Comando, "@codazienda", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                .ExecuteNonQuery()

                If Not IsDBNull(par.Value) Then
                    retVal = par.Value.ToString()
                End If
            End With

        Catch Err As Exception
            GestioneErrori.TraceErr(Err, _VG_errRoot, "", "", _VG_errMode)
            Throw Err
        Finally
            GestioneDB.KillConn(Conn)
        End Try

        Return retVal
    End Function


    ''' <summary>
    ''' Reloads the company list on every drop-down, using the shared _conn field, which is released
    ''' in Finally.
    ''' </summary>
    Private Sub _cmbAziende_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbAziende.DropDown
        Dim Comando As SqlClient.SqlCommand
        Dim oDataRd As SqlClient.SqlDataReader

        Try
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If

            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()
            Comando = _conn.CreateCommand

            With Comando
                .CommandText = "SP_SELECT_DENOMINAZIONE_AZIENDE"
                .CommandType = CommandType.Text
                oDataRd = .ExecuteReader
            End With

            _cmbAziende.Items.Clear()

            ' The empty first entry stands for "all companies"; selecting it checks _chkAllAziende
            ' through SelectedIndexChanged.
            _cmbAziende.Items.Add("")

            While oDataRd.Read
                If Not IsNothing(oDataRd(0)) Then _
                    _cmbAziende.Items.Add(oDataRd(0))
            End While
            oDataRd.Close()

        Catch Err As Exception

            Msg.Err(GestioneErrori.TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            GestioneDB.KillConn(_conn)
        End Try
    End Sub

    Private Sub _cmbAziende_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbAziende.SelectedIndexChanged
        ' Keeps the "all companies" checkbox consistent with the combo: any company name clears
        ' it, an empty text sets it.
        If _cmbAziende.Text <> "" Then
            _chkAllAziende.Checked = False
        Else
            _chkAllAziende.Checked = True
        End If
    End Sub

    Private Sub _chkAllAziende_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _chkAllAziende.CheckedChanged
        If _chkAllAziende.Checked Then
            _cmbAziende.Text = ""
        Else
            ' The checkbox cannot be cleared while no company is chosen; re-checking it here
            ' raises this handler again, which blanks the combo text.
            If _cmbAziende.Text = "" Then
                _chkAllAziende.Checked = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs the whole report: builds the range, ensures the attach state needed for the query,
    ''' fetches data, restores the state, then shows the report modally. Any parse, query or report
    ''' error ends up in the single Catch and is shown to the user.
    ''' </summary>
    Private Sub StampaPassaggi()

        Dim par(2) As _Strutture.ParametroReport
        Dim di As Date
        Dim df As Date

        Dim RV As NuovaReportViewer
        Dim reportPath As String
        Dim setdati As New DataSet("SETDATI")
        Dim attivazioneNonNecessaria As Boolean = False
        Dim attivazioneEffettuata As Boolean = False

        Try

            ' Start and end combine the picker's day with the hour and minute text boxes, seconds
            ' fixed at 0; for example, hour "8" and minute "30" give 08:30:00 on the chosen day.
            ' Non-numeric text makes Integer.Parse throw before any query runs.
            di = New Date(Year(_dtpDalladata.Value), Month(_dtpDalladata.Value), DateAndTime.Day(_dtpDalladata.Value), Integer.Parse(_txtBoxOraIn.Text), Integer.Parse(_txtBoxMinIn.Text), 0)
            df = New Date(Year(_dtpAlladata.Value), Month(_dtpAlladata.Value), DateAndTime.Day(_dtpAlladata.Value), Integer.Parse(_txtBoxOraFi.Text), Integer.Parse(_txtBoxMinFi.Text), 0)
            par(0).NomeCampo = "dataInizioVendita"
            par(0).Valore = di.ToString
            par(1).NomeCampo = "dataFineVendita"
            par(1).Valore = df.ToString
            par(2).NomeCampo = "nomeRagioneSociale"
            par(2).Valore = AppParameters.Proprietario

            ' attivazioneNonNecessaria records that the state was already attached;
            ' attivazioneEffettuata records that this call switched it. Both decide @type and
            ' whether to switch back afterwards.
            If DBG_COMMON.INFOSEC_GetAttachState(AppParameters.Postazione) Then
                attivazioneNonNecessaria = True
            Else
                If DBG_COMMON.INFOSEC_SwitchAttachDetach(AppParameters.Postazione) Then
                    attivazioneEffettuata = True
                End If
            End If
            ' The state is read again, so data is fetched and the report shown only if it is
            ' attached now; otherwise nothing is displayed and no message is given.
            If DBG_COMMON.INFOSEC_GetAttachState(AppParameters.Postazione) Then
                setdati.Tables.Add(GetDatiForPassaggi(di, CStr(df), attivazioneNonNecessaria, attivazioneEffettuata))
                ' Switches the state back only when this method switched it, leaving an already
                ' attached workstation as it was.
                If attivazioneEffettuata Then
                    DBG_COMMON.INFOSEC_SwitchAttachDetach(AppParameters.Postazione)
                End If

                ' The hidden mode lasts for one report: the sequence and both flags are reset
                ' after each fetch.
                _sequenza = 0
                _modalitaSecondaria = False
                _modalitaSecondaria_all = False
                _lblBoxMinFi.Text = Localizzazione._DG("00440521")
                RV = New NuovaReportViewer()
                reportPath = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\Passaggi_operatori.rpt"
                RV.VisualizzaReport(reportPath, par, setdati, "")
                RV.ShowDialog(Me)
                RV.Dispose()
            End If

        Catch Err As Exception

            Msg.Err(GestioneErrori.TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Fills a table named RPT_PASSAGGI_OPERATORI from SP_REPORT_PASSAGGI_OPERATORI, passing the
    ''' range, operator code, the report layout radio buttons as bits, _filtro and the mode and
    ''' company choices. Errors are traced and rethrown to StampaPassaggi.
    ''' </summary>
    Private Function GetDatiForPassaggi(ByVal dataIni As Date, ByVal dataFin As String, ByVal attivazioneNonNecessaria As Boolean, ByVal attivazioneEffettuata As Boolean) As DataTable


        Dim Conn As New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim DT As DataTable = New DataTable("RPT_PASSAGGI_OPERATORI")

        Dim da As SqlClient.SqlDataAdapter = Nothing
        Try
            If IsNothing(Conn) Then
                Conn = New SqlClient.SqlConnection
            End If

            Conn.ConnectionString = GestioneDB.CNS
            Conn.Open()
            cmd = Conn.CreateCommand

            With cmd
                ' A CommandTimeout of 0 lets the procedure run without a time limit.
                .CommandTimeout = 0
                .CommandText = "SP_REPORT_PASSAGGI_OPERATORI"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
                OLD_FUNCTION.AddParameter(cmd, "@datainizio", ParameterDirection.Input, dataIni, SqlDbType.SmallDateTime)
                OLD_FUNCTION.AddParameter(cmd, "@datafine", ParameterDirection.Input, dataFin, SqlDbType.SmallDateTime)
                OLD_FUNCTION.AddParameter(cmd, "@codOperatore", ParameterDirection.Input, _txtCodOperatore.Text, SqlDbType.NChar)
                OLD_FUNCTION.AddParameter(cmd, "@xGiorni", ParameterDirection.Input, _rb_giornaliero.Checked, SqlDbType.Bit)
                OLD_FUNCTION.AddParameter(cmd, "@xTotali", ParameterDirection.Input, _rb_periodico.Checked, SqlDbType.Bit)
                OLD_FUNCTION.AddParameter(cmd, "@Dettagliata", ParameterDirection.Input, _rb_dettagliata.Checked, SqlDbType.Bit)
                OLD_FUNCTION.AddParameter(cmd, "@tipoStampa", ParameterDirection.Input, _filtro, SqlDbType.Int)

                ' @type is 1 for the plain secondary mode and 2 for the "all" mode, both only when
                ' the attach state was on; every other case sends 0.
                If _modalitaSecondaria And (attivazioneNonNecessaria Or attivazioneEffettuata) Then
                    OLD_FUNCTION.AddParameter(cmd, "@type", ParameterDirection.Input, 1, SqlDbType.Int)
                ElseIf _modalitaSecondaria_all And (attivazioneNonNecessaria Or attivazioneEffettuata) Then
                    OLD_FUNCTION.AddParameter(cmd, "@type", ParameterDirection.Input, 2, SqlDbType.Int)
                Else
                    OLD_FUNCTION.AddParameter(cmd, "@type", ParameterDirection.Input, 0, SqlDbType.Int)
                End If

                ' An empty company combo sends an empty @codAz; otherwise the name is first
                ' resolved to a code with a separate database call.
                If _cmbAziende.Text = "" Then
                    OLD_FUNCTION.AddParameter(cmd, "@codAz", ParameterDirection.Input, "", SqlDbType.NChar, 3)
                Else
                    OLD_FUNCTION.AddParameter(cmd, "@codAz", ParameterDirection.Input, GetCodAziendaByDenominazione(), SqlDbType.NChar, 3)
                End If


            End With
            da = New SqlClient.SqlDataAdapter(cmd)

            da.Fill(DT)


        Catch Err As Exception
            GestioneErrori.TraceErr(Err, _VG_errRoot, "", "", _VG_errMode)
            Throw Err
        Finally
            GestioneDB.KillConn(Conn)
        End Try
        Return DT


    End Function
    Private Sub _chk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chk_resi.CheckedChanged, _chk_prodotti.CheckedChanged, _chk_annullati.CheckedChanged
        Try
            ' Unchecking the other boxes raises this same handler again; the static flag makes
            ' those nested calls return at once so only the user's click is processed.
            Static enter As Boolean = False
            If enter Then
                Exit Sub
            Else
                enter = True
            End If

            If CType(sender, Control).Name = "_chk_resi" Then
                ' When resi is checked, it stays as the only checked box and _filtro becomes 1;
                ' otherwise _filtro keeps its previous value.
                If _chk_resi.Checked Then
                    _chk_annullati.Checked = False
                    _chk_prodotti.Checked = False
                    _filtro = 1
                End If
            ElseIf CType(sender, Control).Name = "_chk_annullati" Then
                ' Same rule for cancelled: checking it clears the other two and sets _filtro to 2;
                ' unchecking leaves _filtro as it was.
                If _chk_annullati.Checked Then
                    _chk_prodotti.Checked = False
                    _chk_resi.Checked = False
                    _filtro = 2
                End If
            Else
                ' Reached for the products box; unchecking it can leave no box checked, which the
                ' preview button handles.
                If _chk_prodotti.Checked Then
                    _chk_resi.Checked = False
                    _chk_annullati.Checked = False
                    _filtro = 0
                End If
            End If

            enter = False

        Catch Err As Exception

            Msg.Err(GestioneErrori.TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the operator's self-consumption settings inside the caller's transaction, or deletes
    ''' them when the enable box is unchecked. Every error is traced and swallowed, so False covers
    ''' missing fields, a bad amount, a failed procedure or a failed delete; campiVuoti tells the
    ''' caller when the cause was empty required fields.
    ''' </summary>
    Private Function insertAutoconsumo(ByVal codOperatore As String, ByVal sqlcnn As SqlConnection, ByVal tran As SqlClient.SqlTransaction, Optional ByRef campiVuoti As Boolean = False) As Boolean

        ' Restituisce il risultato dell'operazione

        ' Dichiara il valore restituito e lo inizializza a FALSO
        ' (in questo modo, se nel corso della script si verifica un errore
        ' la funzione ritorna automaticamente risposta negativa)

        Dim Risposta As Boolean = False
        Dim Pars(7) As System.Data.SqlClient.SqlParameter

        Try

            If Not Me._chkAbilitaConsumi.Checked Then
                ' The delete runs on its own connection, not on sqlcnn and tran.
                Risposta = Me.eliminaAutoconsumo(codOperatore)
                If Not Risposta Then
                    Throw New Exception("Errore nell'eliminazione del settaggio AutoConsumo in fase di decheck dell'area.")
                End If
            Else
                If Me._txtImportoGiornaliero.Text.Trim = String.Empty OrElse Me._txtAllert.Text.Trim = String.Empty Then
                    campiVuoti = True
                    Throw New Exception("Riempire i campi Obbligatori nei settaggi Consumi.")
                End If
                ' CDec parses the amount with the current culture; text it cannot convert throws
                ' and the function returns False.
                Pars(0) = GestioneDB.GetParDecimal__IN("@importoMaxGiornaliero", CDec(Me._txtImportoGiornaliero.Text), 18, 9, 0)
                Pars(1) = GestioneDB.GetPar__IN("@bloccaVendita", Me._chkBloccaSforamento.Checked, SqlDbType.Bit)
                Pars(2) = GestioneDB.GetPar__IN("@escludiEsenti", Me._chkEscludiEsenti.Checked, SqlDbType.Bit)
                Pars(3) = GestioneDB.GetPar__IN("@textAllert", Me._txtAllert.Text.Trim, SqlDbType.NVarChar, 4000)
                ' The warning type is stored as 0 for the _rbAvviso option and 1 otherwise;
                ' selezionaAutoconsumo reads it back with the same mapping.
                Pars(4) = GestioneDB.GetPar__IN("@tipoAvviso", IIf(Me._rbAvviso.Checked, 0, 1), SqlDbType.TinyInt)
                Pars(5) = GestioneDB.GetPar_OUT("@result", False, SqlDbType.Bit)

                Pars(6) = GestioneDB.GetPar__IN("@codOperatore", codOperatore, SqlDbType.NChar, 16)
                Pars(7) = GestioneDB.GetPar__IN("@keyAz", AppParameters.Azienda, SqlDbType.NChar, 3)

                GestioneDB.EseguiSPInTransazione(sqlcnn, tran, "SP_OPERATORI_CONSUMI_INSERT", Pars)
                Risposta = CType(Pars(5).Value, Boolean)
            End If

        Catch iexc As Exception
            GestioneErrori.TraceErr(iexc, _VG_errRoot, "", "", _VG_errMode)
        End Try

        ' Restituisce il risultato dell'operazione
        Return Risposta

    End Function
    Private Function selezionaAutoconsumo(ByVal codOperatore As String) As Boolean

        ' Restituisce il risultato dell'operazione

        ' Dichiara il valore restituito e lo inizializza a FALSO
        ' (in questo modo, se nel corso della script si verifica un errore
        ' la funzione ritorna automaticamente risposta negativa)

        Dim Risposta As Boolean = False
        Dim righeTabella As DataTable
        Try

            ' Cleared first so that, when no record is found, the enable box stays unchecked and
            ' its handler disables the rest of the group.
            Me._chkAbilitaConsumi.Checked = False
            righeTabella = New DataTable("T")
            Dim Pars(2) As System.Data.SqlClient.SqlParameter
            Using sqlcnn As New SqlConnection(GestioneDB.CNS)
                sqlcnn.Open()
                Pars(0) = GestioneDB.GetPar_OUT("@result", False, SqlDbType.Bit)

                Pars(1) = GestioneDB.GetPar__IN("@codOperatore", codOperatore, SqlDbType.NChar, 16)
                Pars(2) = GestioneDB.GetPar__IN("@keyAz", AppParameters.Azienda, SqlDbType.NChar, 3)
                GestioneDB.FillDataTableBySPInTransazione(sqlcnn, Nothing, "SP_OPERATORI_CONSUMI_SELECT", Pars, righeTabella)
            End Using
            Risposta = CType(Pars(0).Value, Boolean)
            ' Controls are filled only when @result is true and exactly one row came back; any
            ' other count leaves them untouched.
            If Risposta AndAlso
                    righeTabella.Rows.Count = 1 Then
                Me._chkAbilitaConsumi.Checked = Risposta
                Me._txtImportoGiornaliero.Text = CDec(righeTabella.Rows(0)("IMPORTO_GIORNALIERO"))
                Me._chkBloccaSforamento.Checked = CBool(righeTabella.Rows(0)("BLOCCASFORAMENTO"))
                Me._chkEscludiEsenti.Checked = CBool(righeTabella.Rows(0)("ESCLUDI_ESENTI"))
                Me._txtAllert.Text = CStr(righeTabella.Rows(0)("TEXT_ALLERT")).Trim
                If CByte(righeTabella.Rows(0)("TIPO_ALLERT")) = 0 Then
                    Me._rbAvviso.Checked = True
                Else
                    Me._rbMsg.Checked = True
                End If
            End If

        Catch iexc As Exception
            GestioneErrori.TraceErr(iexc, _VG_errRoot, "", "", _VG_errMode)
        End Try

        ' Restituisce il risultato dell'operazione
        Return Risposta

    End Function
    Private Function eliminaAutoconsumo(ByVal codOperatore As String) As Boolean

        ' Restituisce il risultato dell'operazione

        ' Dichiara il valore restituito e lo inizializza a FALSO
        ' (in questo modo, se nel corso della script si verifica un errore
        ' la funzione ritorna automaticamente risposta negativa)

        Dim Risposta As Boolean = False
        Dim Pars() As System.Data.SqlClient.SqlParameter
        Try
            Using sqlcnn As New SqlConnection(GestioneDB.CNS)
                sqlcnn.Open()

                ReDim Pars(2)

                Pars(0) = GestioneDB.GetPar__IN("@codOperatore", codOperatore, SqlDbType.NChar, 16)
                Pars(1) = GestioneDB.GetPar__IN("@keyAz", AppParameters.Azienda, SqlDbType.NChar, 3)
                Pars(2) = GestioneDB.GetPar_OUT("@result", False, SqlDbType.Bit)

                GestioneDB.EseguiSPInTransazione(sqlcnn, Nothing, "SP_OPERATORI_CONSUMI_DELETE", Pars)
                Risposta = CType(Pars(2).Value, Boolean)
            End Using

        Catch iexc As Exception
            GestioneErrori.TraceErr(iexc, _VG_errRoot, "", "", _VG_errMode)
        End Try

        ' Restituisce il risultato dell'operazione
        Return Risposta

    End Function
    ''' <summary>
    ''' On a failed delete the user gets a message and the fields are kept; on success the group box
    ''' is cleared through Ripulisci. Exceptions are only traced, not shown.
    ''' </summary>
    Private Sub _bnEliminaConsumo_Click(sender As Object, e As EventArgs) Handles _bnEliminaConsumo.Click
        Try
            If Not Me.eliminaAutoconsumo(Me._txtCodOperatore.Text.Trim) Then
                Msg.Err("Errore nell'eliminazione del settaggio AutoConsumo", True)
                Exit Sub
            Else
                Me.Ripulisci(Me.gbSettaggiAutoConsumo)
            End If
        Catch iexc As Exception
            GestioneErrori.TraceErr(iexc, _VG_errRoot, "", "", _VG_errMode)
        End Try
    End Sub

#Region "AUTOMAZIONE CONSUMI"
    ''' <summary>
    ''' Enables or disables each direct child of the group box to match the checkbox. The checkbox
    ''' itself is skipped so it stays clickable when the area is off.
    ''' </summary>
    Private Sub _chkAbilitaConsumi_CheckedChanged(sender As Object, e As EventArgs) Handles _chkAbilitaConsumi.CheckedChanged

        Dim ctr As Control
        Try
            For Each ctr In Me.gbSettaggiAutoConsumo.Controls
                If ctr.Name = "_chkAbilitaConsumi" Then Continue For

                ctr.Enabled = CType(sender, CheckBox).Checked
            Next

        Catch iexc As Exception
            Msg.Err(GestioneErrori.TraceErr(iexc, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
#End Region

End Class
