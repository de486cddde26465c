' Builds and shows the printed return-to-supplier document, and lets the user pick a document
' number from a drop-down grid. generazioneReportDDT drives the report: GetFullFornitoreByCode
' fills the shared _anaFornitore field, CalcoloTotali fills _tabellaAliquote and the total fields,
' then 29 name/value parameters and a dataset from GetDatiForDocumento go to NuovaReportViewer.
' Both lookups must run before the parameters are built, because the parameters read the fields
' they set. The number picker fills TABELLAHOLES from a stored procedure and binds it to
' _dgv_ListaNumDoc. The picker writes the chosen NUMDOC into _txtNumeroDoc, then hides the grid
' and empties the table.
Partial Public Class A207_ResoFornitore
    Inherits System.Windows.Forms.Form

#Region "reportistica"

    Private Sub generazioneReportDDT()

        Try

            ' The Finally block restores the default cursor, so the wait cursor never stays on
            ' after an error.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor


            ' The return value is ignored; the parameters below read the _anaFornitore field that
            ' this call fills.
            GetFullFornitoreByCode()

            ' If this throws, the exception goes to the Catch below and no report is shown; it
            ' also refills _tabellaAliquote, which the Aliquote block reads.
            CalcoloTotali()

            ' An upper bound of 28 gives 29 elements, indexes 0 to 28, and each one is given a
            ' field name and value below.
            Dim _arrayParReport(28) As _Strutture.ParametroReport


            _arrayParReport(0).NomeCampo = "IntestatarioR1"
            _arrayParReport(0).Valore = _anaFornitore.Denominazione

            _arrayParReport(1).NomeCampo = "IntestatarioR2"
            _arrayParReport(1).Valore = _anaFornitore.Via

            _arrayParReport(2).NomeCampo = "IntestatarioR3"
            ' cap and prov come from GetComune_Dati_ByCode with tipo 2 and 1, so a cap of 00100 in
            ' province RM becomes "00100 - <comune> (RM)".
            _arrayParReport(2).Valore = _anaFornitore.cap & " - " & _anaFornitore.Comune & " (" & _anaFornitore.prov & ")"

            _arrayParReport(3).NomeCampo = "PartitaIva"
            _arrayParReport(3).Valore = _anaFornitore.PIVA

            _arrayParReport(4).NomeCampo = "CodiceFiscale"
            _arrayParReport(4).Valore = _anaFornitore.CodiceFiscale

            _arrayParReport(5).NomeCampo = "Agente"
            _arrayParReport(5).Valore = Operatore._nome

            _arrayParReport(6).NomeCampo = "NumeroDocumento"
            _arrayParReport(6).Valore = _txtNumeroDoc.Text

            _arrayParReport(7).NomeCampo = "DataDocumento"

            ' Subtracting the current seconds sets seconds to zero; the string below uses only
            ' day, month, year, hour and minute anyway.
            Dim data As DateTime = _dtp_DataDoc.Value.AddSeconds(-_dtp_DataDoc.Value.Second)
            Dim ora As DateTime = _dtp_OraDoc.Value.AddSeconds(-_dtp_OraDoc.Value.Second)

            ' The parts are not zero-padded, so a time of 9 hours and 5 minutes prints as "9:5".
            _arrayParReport(7).Valore = data.Day & "/" & data.Month & "/" & data.Year & " " & ora.Hour & ":" & ora.Minute


            _arrayParReport(8).NomeCampo = "DescrizionePagamento"
            _arrayParReport(8).Valore = ""

            _arrayParReport(9).NomeCampo = "Deposito"
            ' Deposito and Destinazione (index 25) both take the same trimmed causale combo text.
            _arrayParReport(9).Valore = _cmbCausali.Text.Trim

            _arrayParReport(10).NomeCampo = "BancaAppoggio"
            _arrayParReport(10).Valore = ""

            _arrayParReport(11).NomeCampo = "TotaleMerce"
            _arrayParReport(11).Valore = _totaleMerce

            _arrayParReport(12).NomeCampo = "TotaleImponibile"
            _arrayParReport(12).Valore = _totaleImponibile

            _arrayParReport(13).NomeCampo = "TotaleIva"
            _arrayParReport(13).Valore = _totaleIva

            _arrayParReport(14).NomeCampo = "TotaleDocumento"
            ' The document total is taxable plus VAT, not _totaleMerce: a taxable of 100 and VAT
            ' of 22 give 122.
            _arrayParReport(14).Valore = _totaleImponibile + _totaleIva


            _arrayParReport(15).NomeCampo = "Vettori"
            _arrayParReport(15).Valore = ""


            _arrayParReport(16).NomeCampo = "NumeroColli"
            _arrayParReport(16).Valore = ""

            _arrayParReport(17).NomeCampo = "Peso"
            _arrayParReport(17).Valore = ""

            '**********************Informazioni sull'intestazione****************************

            _arrayParReport(18).NomeCampo = "AziendaR1"
            ' From index 18 on, the parameters describe the issuing company from AppParameters
            ' instead of the supplier.
            _arrayParReport(18).Valore = AppParameters.Proprietario.ToString

            _arrayParReport(19).NomeCampo = "AziendaR2"
            _arrayParReport(19).Valore = AppParameters.ProprietarioIndirizzo

            _arrayParReport(20).NomeCampo = "AziendaR3"
            _arrayParReport(20).Valore = AppParameters.ProprietarioCAP & " " & AppParameters.ProprietarioCitta & "(" & AppParameters.ProprietarioProvincia & ")"

            _arrayParReport(21).NomeCampo = "AziendaR4"
            Dim codiciFiscali As String = ""
            If AppParameters.ProprietarioPIVA <> "" Then
                ' There is no space between the label and the code, and each part ends with a
                ' space, for example "P.Iva<piva> C.Fisc<cf> ". If both codes are empty, the value
                ' stays empty.
                codiciFiscali = "P.Iva" & AppParameters.ProprietarioPIVA & " "
            End If
            If AppParameters.ProprietarioCFIS <> "" Then
                codiciFiscali = codiciFiscali & "C.Fisc" & AppParameters.ProprietarioCFIS & " "
            End If
            _arrayParReport(21).Valore = codiciFiscali


            '**********************Sconto totale****************************(Vendita diretta)

            _arrayParReport(22).NomeCampo = "ScontoSuTotale"
            _arrayParReport(22).Valore = ""

            _arrayParReport(23).NomeCampo = "ScontoSuCliente"
            _arrayParReport(23).Valore = ""

            _arrayParReport(24).NomeCampo = "Note"
            _arrayParReport(24).Valore = _txtNote.Text.Trim()

            _arrayParReport(25).NomeCampo = "Destinazione"
            _arrayParReport(25).Valore = _cmbCausali.Text.Trim

            '************************STAMPA ALIQUOTE*****************
            Dim Aliquote As String = GestioneStringhe.UniformaStringa("", 19, True) +
                                     GestioneStringhe.UniformaStringa("Imponibile", 19, True) +
                                     GestioneStringhe.UniformaStringa("Iva", 19, True) & vbNewLine & vbNewLine

            ' One block of three columns per VAT rate row from _tabellaAliquote, each cell padded
            ' to width 19 and formatted with _stringaFormattazione. Each row ends with a blank
            ' line.
            For Each _riga As DataRow In _tabellaAliquote.Rows
                Aliquote = Aliquote +
                            GestioneStringhe.UniformaStringa(_riga("DENOMINAZIONE"), 19, True) +
                            GestioneStringhe.UniformaStringa(Format(_riga("IMPONIBILE"), _stringaFormattazione), 19, True) +
                            GestioneStringhe.UniformaStringa(Format(_riga("IVA"), _stringaFormattazione), 19, True) & vbNewLine & vbNewLine
            Next

            _arrayParReport(26).NomeCampo = "Aliquote"
            _arrayParReport(26).Valore = Aliquote


            '******************Condizioni di pagamento*******************

            _arrayParReport(27).NomeCampo = "varTotPerc"
            _arrayParReport(27).Valore = ""

            _arrayParReport(28).NomeCampo = "iban"
            _arrayParReport(28).Valore = ""

            '************************************************************
            ' Creo il dataset da passare al report
            '***********************************************************
            Dim _DS As New DataSet("SETDATI")

            ' The dataset holds one table, RPT_NEW_DOCUMENTO. If that query fails, its error is
            ' shown and an empty table is added, so the report still opens.
            _DS.Tables.Add(GetDatiForDocumento(_codDoc))

            '' Creo un'istanza al form per visualizzare il report
            Dim myReportViewer As New NuovaReportViewer

            Dim _report As String = ""

            ' The template path is fixed, so the report only works where this exact file exists.
            _report = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\DDT_EMESSI Templates\NEW_RESI_FORNITORE.rpt"

            myReportViewer.VisualizzaReport(_report, _arrayParReport, _DS, "")

            ' Modal with this form as owner; the Finally block resets the cursor only after the
            ' viewer closes.
            myReportViewer.ShowDialog(Me)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        End Try

    End Sub


    ''' <summary>
    ''' Reads the body lines of document codDocumento through
    ''' SP_RESI_FORNITORE_GET_CORPO_FOR_REPORT, rounded to the decimals typed in _txtDecimali.
    ''' </summary>
    Private Function GetDatiForDocumento(ByVal codDocumento As String) As DataTable

        Dim _conn As New SqlClient.SqlConnection
        Dim dati As New DataTable("RPT_NEW_DOCUMENTO")

        Try
            _conn.ConnectionString = GestioneDB.CNS(0)

            _conn.Open()

            Dim _arPar(1) As SqlClient.SqlParameter
            _arPar(0) = GestioneDB.GetPar__IN("@codDocumento", codDocumento, SqlDbType.NChar, 16)
            ' CByte fails on text that is not a whole number from 0 to 255. The Catch then shows
            ' the error and the method returns the table as it is.
            _arPar(1) = GestioneDB.GetPar__IN("@DECIMALI", CByte(_txtDecimali.Text), SqlDbType.TinyInt, 0)

            GestioneDB.FillDataTableBySPInTransazione(_conn, Nothing, "SP_RESI_FORNITORE_GET_CORPO_FOR_REPORT", _arPar, dati)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Runs on success and on failure, so the connection is released either way.
            GestioneDB.KillConn(_conn)
        End Try

        Return dati

    End Function

#End Region

#Region "Calcoli e Query "

    ''' <summary>
    ''' Asks SP_NEWRESIFORNITORE_CALCOLO_TOTALI for one row per VAT rate, loaded into
    ''' _tabellaAliquote, and for the totals as output parameters. Errors are rethrown, so
    ''' generazioneReportDDT stops before building a report with stale totals.
    ''' </summary>
    Private Sub CalcoloTotali()

        Dim _conn As SqlClient.SqlConnection = Nothing

        Try
            ' Emptied first so rows from an earlier calculation do not stay alongside the new
            ' ones.
            _tabellaAliquote.Clear()

            _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()

            Dim _arPar(5) As SqlClient.SqlParameter
            _arPar(0) = GestioneDB.GetPar__IN("@codDocumento", _codDoc, SqlDbType.NChar, 16)
            _arPar(1) = GestioneDB.GetPar__IN("@decimali", CByte(_txtDecimali.Text), SqlDbType.TinyInt, 0)
            ' Output parameters are declared as decimal with precision 18 and scale 9 and start at
            ' zero.
            _arPar(2) = GestioneDB.GetParDecimal_OUT("@totaleImponibile", 0D, 18, 9, 0)
            _arPar(3) = GestioneDB.GetParDecimal_OUT("@totaleIva", 0D, 18, 9, 0)
            _arPar(4) = GestioneDB.GetParDecimal_OUT("@totaleMerce", 0D, 18, 9, 0)
            _arPar(5) = GestioneDB.GetParDecimal_OUT("@totaleVariazione", 0D, 18, 9, 0)

            GestioneDB.FillDataTableBySPInTransazione(_conn, Nothing, "SP_NEWRESIFORNITORE_CALCOLO_TOTALI", _arPar, _tabellaAliquote)

            ' Format then CDec rounds each total to the decimals of _stringaFormattazione; with a
            ' two-decimal format, 12.345678 becomes 12.35. The parsing uses the current culture.
            _totaleImponibile = CDec(Format(_arPar(2).Value, _stringaFormattazione))
            _totaleIva = CDec(Format(_arPar(3).Value, _stringaFormattazione))
            _totaleMerce = CDec(Format(_arPar(4).Value, _stringaFormattazione))

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(_conn)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the supplier _codFornitore into the _anaFornitore field and returns that same field.
    ''' If several rows come back, the last one wins. With no rows, the field keeps its earlier
    ''' values.
    ''' </summary>
    Private Function GetFullFornitoreByCode() As _Strutture.Fornitore

        Dim _conn As New SqlClient.SqlConnection
        Dim _rsDati As SqlClient.SqlDataReader = Nothing

        Try
            _conn.ConnectionString = GestioneDB.CNS(0)

            _conn.Open()

            Dim _arPar(0) As SqlClient.SqlParameter
            _arPar(0) = GestioneDB.GetPar__IN("@code", _codFornitore, SqlDbType.NChar, 16)

            GestioneDB.FillReaderBySPInTransazione(_conn, Nothing, "SP_SELECT_FULL_FORNITORE_FROM_CODICE", _arPar, _rsDati)

            ' Each row makes four more database calls (comune, payment type, cap, province), each
            ' on its own connection.
            While _rsDati.Read

                _anaFornitore.Codice = _codFornitore
                _anaFornitore.Denominazione = _rsDati("DENOMINAZIONE")
                _anaFornitore.Via = _rsDati("VIA")
                ' The comune code is stored as the description here, while the raw code goes to
                ' CodiceComune below.
                _anaFornitore.Comune = GetComuneByCode(_rsDati("CODICECOMUNE"))
                _anaFornitore.Telefono = _rsDati("TELEFONO")
                _anaFornitore.TipologiaPagamento = GetTipologiaPagamentoByCode(_rsDati("CODICEPAGAMENTO"))
                _anaFornitore.Fax = _rsDati("FAX")
                _anaFornitore.Cellulare = _rsDati("NUMEROCELLULARE")
                _anaFornitore.Mail = _rsDati("INDIRIZZOMAIL")
                _anaFornitore.CodiceFiscale = _rsDati("CODICEFISCALE")
                _anaFornitore.PIVA = _rsDati("PIVA")
                _anaFornitore.NomeBreve = _rsDati("NOMEBREVE")
                _anaFornitore.cognome = _rsDati("COGNOME")
                _anaFornitore.nome = _rsDati("NOME")
                _anaFornitore.IBAN = _rsDati("IBAN")
                _anaFornitore.IBANDESC = _rsDati("IBANDESC")
                _anaFornitore.web = _rsDati("WEB")

                ' tipo 2 gives the cap and tipo 1 the province for the same comune code.
                _anaFornitore.cap = GetComune_Dati_ByCode(_rsDati("CODICECOMUNE"), 2)
                _anaFornitore.prov = GetComune_Dati_ByCode(_rsDati("CODICECOMUNE"), 1)
                _anaFornitore.CodiceComune = _rsDati("CODICECOMUNE")

            End While

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' The reader is closed before the connection is released.
            _rsDati.Close()
            _rsDati = Nothing
            GestioneDB.KillConn(_conn)
        End Try

        Return _anaFornitore

    End Function

    Private Function GetComuneByCode(ByVal code As String) As String

        Dim _cn As SqlClient.SqlConnection = Nothing

        If IsNothing(_cn) Then
            _cn = New SqlClient.SqlConnection
        End If

        _cn.ConnectionString = GestioneDB.CNS(0)

        _cn.Open()

        Dim _cmd As SqlClient.SqlCommand = _cn.CreateCommand
        Dim _outPar As New SqlClient.SqlParameter

        With _cmd
            .CommandText = "SP_SELECT_COMUNE_FROM_CODICE"
            .CommandType = CommandType.StoredProcedure

            .Parameters.Add(New SqlClient.SqlParameter("@code", code))

            With _outPar
                .Direction = ParameterDirection.Output
                .ParameterName = "@value"
                .SqlDbType = SqlDbType.VarChar
                .Size = 50
                .Value = ""
            End With

            .Parameters.Add(_outPar)
        End With

        ' The output parameter is only filled once the command has run, so it is read after this
        ' call.
        _cmd.ExecuteNonQuery()

        GestioneDB.KillConn(_cn)

        Return _outPar.Value

    End Function

    ''' <summary>
    ''' Returns one item of comune data chosen by tipo; the caller uses 1 for the province and 2 for
    ''' the cap.
    ''' </summary>
    Private Function GetComune_Dati_ByCode(ByVal code As String, ByVal tipo As Integer) As String

        Dim _cn As SqlClient.SqlConnection = Nothing

        If IsNothing(_cn) Then
            _cn = New SqlClient.SqlConnection
        End If

        _cn.ConnectionString = GestioneDB.CNS(0)

        _cn.Open()

        Dim _cmd As SqlClient.SqlCommand = _cn.CreateCommand
        Dim _outPar As New SqlClient.SqlParameter

        With _cmd
            .CommandText = "SP_SELECT_DATI_COMUNE_FROM_CODICE"
            .CommandType = CommandType.StoredProcedure

            .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            .Parameters.Add(New SqlClient.SqlParameter("@tipo", tipo))

            With _outPar
                .Direction = ParameterDirection.Output
                .ParameterName = "@value"
                .SqlDbType = SqlDbType.VarChar
                ' A size of 5 limits the returned text to five characters.
                .Size = 5
                .Value = ""
            End With

            .Parameters.Add(_outPar)
        End With

        _cmd.ExecuteNonQuery()

        GestioneDB.KillConn(_cn)

        Return _outPar.Value

    End Function

    Private Function GetTipologiaPagamentoByCode(ByVal code As String) As String

        Dim _cn As SqlClient.SqlConnection = Nothing

        If IsNothing(_cn) Then
            _cn = New SqlClient.SqlConnection
        End If

        _cn.ConnectionString = GestioneDB.CNS(0)

        _cn.Open()

        Dim _cmd As SqlClient.SqlCommand = _cn.CreateCommand
        Dim _outPar As New SqlClient.SqlParameter

        With _cmd
            .CommandText = "SP_SELECT_TIPOLOGIAPAGAMENTO_BY_CODE"
            .CommandType = CommandType.StoredProcedure

            .Parameters.Add(New SqlClient.SqlParameter("@code", code))

            With _outPar
                .Direction = ParameterDirection.Output
                .ParameterName = "@value"
                .SqlDbType = SqlDbType.VarChar
                .Size = 50
                .Value = ""
            End With

            .Parameters.Add(_outPar)
        End With

        _cmd.ExecuteNonQuery()

        GestioneDB.KillConn(_cn)

        Return _outPar.Value

    End Function

#End Region

#Region "Gestione Checklist Code"

    ''' <summary>
    ''' Rebuilds the picker grid with two read-only text columns. NUMDOC (width 30) and DATA (width
    ''' 100) are bound by DataPropertyName to the same-named columns of the table that
    ''' ManualDropDown loads. Headers are hidden.
    ''' </summary>
    Private Sub formattagrigliaHoles()
        Try
            Dim _colonnaNDoc As DataGridViewTextBoxColumn
            Dim _colonnaData As DataGridViewTextBoxColumn


            'Setto le intestazioni della griglia
            With _dgv_ListaNumDoc
                .RowHeadersVisible = False
                .ColumnHeadersVisible = False
                ' Clearing first lets this run more than once without doubling the columns.
                .Columns.Clear()

                'Backcolor e ForeColor di default delle celle
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black

                'disabilito multiselezione
                .MultiSelect = False

                'se è true seleziona tutta la riga altrimenti permette la selezione della singola cella 
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            End With

            'Creo la colonna
            _colonnaNDoc = New DataGridViewTextBoxColumn

            'Gestisco le proprietà della colonna
            With _colonnaNDoc
                .Visible = True

                'scrive il nome dell'intestazione della colonna
                .HeaderText = ""

                'nome del campo che verrà compilato nella griglia 
                .DataPropertyName = "NUMDOC"

                'nome della colonna
                .Name = "NUMDOC"

                'setta la larghezza della colonna
                .Width = 30

                'forecolor del titolo
                .HeaderCell.Style.ForeColor = Color.SteelBlue

                'Allineamento del testo
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                'formato del testo
                .CellTemplate.Style.Format = ""

                'setta il tipo di colonna in sola lettura
                .ReadOnly = True

                'setta il tipo di valore  visulaizzato nella colonna
                .ValueType = GetType(System.String)
            End With

            'Creo la colonna
            _colonnaData = New DataGridViewTextBoxColumn

            'Gestisco le proprietà della colonna
            With _colonnaData
                .Visible = True

                'scrive il nome dell'intestazione della colonna
                .HeaderText = ""

                'nome del campo che verrà compilato nella griglia 
                .DataPropertyName = "DATA"

                'nome della colonna
                .Name = "DATA"

                'setta la larghezza della colonna
                .Width = 100

                'forecolor del titolo
                .HeaderCell.Style.ForeColor = Color.SteelBlue

                'Allineamento del testo
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                'formato del testo
                .CellTemplate.Style.Format = ""

                'setta il tipo di colonna in sola lettura
                .ReadOnly = True

                'setta il tipo di valore  visulaizzato nella colonna
                .ValueType = GetType(System.String)
            End With

            _dgv_ListaNumDoc.Columns.Add(_colonnaNDoc)
            _dgv_ListaNumDoc.Columns.Add(_colonnaData)

            For Each colonna As DataGridViewColumn In _dgv_ListaNumDoc.Columns
                'disabilita l'ordinamento della griglia per evitare errori sul SortedColumn
                colonna.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Toggles the picker: hiding it also empties TABELLAHOLES; showing it reloads the table first.
    ''' </summary>
    Private Sub _bn_ManualDropDoc_Click(sender As System.Object, e As System.EventArgs) Handles _bn_ManualDropDoc.Click

        Try

            If _dgv_ListaNumDoc.Visible Then
                _dgv_ListaNumDoc.Visible = False
                TABELLAHOLES.Rows.Clear()
            Else
                ManualDropDown()
                ' The grid is set visible here even when ManualDropDown found no rows.
                _dgv_ListaNumDoc.Visible = True
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Fills TABELLAHOLES from SP_NEWDOCUMENTI_SELECT_HOLES for the current company, the year of
    ''' _dtp_DataDoc, document type 3 and an empty esercente code.
    ''' </summary>
    Private Sub ManualDropDown()

        Dim _conn As New SqlClient.SqlConnection

        Try

            ' Cleared before the fill so each open shows only the latest rows.
            TABELLAHOLES.Rows.Clear()

            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()

            Dim _arPar(3) As SqlClient.SqlParameter
            _arPar(0) = GestioneDB.GetPar__IN("@codazienda", AppParameters.Azienda, SqlDbType.NChar, 3)
            ' Only the year is sent, so changing the day or month within the same year gives the
            ' same list.
            _arPar(1) = GestioneDB.GetPar__IN("@anno", Year(_dtp_DataDoc.Value), SqlDbType.Int, 0)
            _arPar(2) = GestioneDB.GetPar__IN("@tipoDoc", 3, SqlDbType.TinyInt, 0)
            _arPar(3) = GestioneDB.GetPar__IN("@codEsercente", String.Empty, SqlDbType.NChar, 16)

            GestioneDB.FillDataTableBySPInTransazione(_conn, Nothing, "SP_NEWDOCUMENTI_SELECT_HOLES", _arPar, TABELLAHOLES)

            ' The grid is bound and shown only when rows came back.
            If TABELLAHOLES.Rows.Count > 0 Then
                _dgv_ListaNumDoc.DataSource = TABELLAHOLES
                _dgv_ListaNumDoc.Visible = True
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(_conn)
        End Try

    End Sub

    Private Sub _txt_KeyUpNumero(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _txtNumeroDoc.KeyUp
        Try
            ' Down arrow with the list open moves focus into the grid on the first row. Any other
            ' key released in the number box hides the list.
            If e.KeyData = Keys.Down And _dgv_ListaNumDoc.Visible Then
                _dgv_ListaNumDoc.ClearSelection()
                _dgv_ListaNumDoc.Rows(0).Cells(0).Selected = True
                _dgv_ListaNumDoc.Select()
            Else
                _dgv_ListaNumDoc.Visible = False
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Mouse pick: copies NUMDOC of the current row into the number box, then hides the grid.
    ''' </summary>
    Private Sub _dgv_ListaNumDoc_CellMouseClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgv_ListaNumDoc.CellMouseClick

        ' RowIndex -1 is the column header row, which holds no document.
        If e.RowIndex = -1 Then
            Exit Sub
        End If

        Dim _grigliaNumDoc As DataGridView = Nothing

        Try

            _grigliaNumDoc = CType(sender, DataGridView)

            _txtNumeroDoc.Text = _grigliaNumDoc("NUMDOC", _grigliaNumDoc.CurrentCell.RowIndex).Value

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally

            If Not IsNothing(_grigliaNumDoc) Then
                _grigliaNumDoc.Visible = False
                _grigliaNumDoc = Nothing
                ' Emptying the bound table is deferred until after this click handler returns, so
                ' rows are not removed while the grid is still handling its own click.
                BeginInvoke(New MethodInvoker(AddressOf TABELLAHOLES.Rows.Clear))
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Keyboard pick: Enter copies NUMDOC of the current row, then hides the grid and empties the
    ''' table at once.
    ''' </summary>
    Private Sub _dgv_ListaNumDoc_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _dgv_ListaNumDoc.KeyDown

        Dim _grigliaNumDocKey As DataGridView = Nothing

        Try

            If e.KeyData = Keys.Enter Then
                _grigliaNumDocKey = CType(sender, DataGridView)

                _txtNumeroDoc.Text = _grigliaNumDocKey("NUMDOC", _grigliaNumDocKey.CurrentCell.RowIndex).Value
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally

            ' Other keys leave the grid open for normal navigation.
            If e.KeyData = Keys.Enter Then
                If Not IsNothing(_grigliaNumDocKey) Then
                    _grigliaNumDocKey.Visible = False
                    _grigliaNumDocKey = Nothing
                    TABELLAHOLES.Rows.Clear()
                End If
            End If

        End Try

    End Sub

#End Region

    ''' <summary>
    ''' A change to either the date or the time picker runs inserisceDoc, and any error is shown
    ''' instead of being raised.
    ''' </summary>
    Private Sub _dtp_s_ValueChanged(sender As System.Object, e As System.EventArgs) Handles _dtp_DataDoc.ValueChanged, _dtp_OraDoc.ValueChanged

        Try

            inserisceDoc()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

End Class
