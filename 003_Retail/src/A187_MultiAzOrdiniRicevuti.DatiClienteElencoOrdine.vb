' Reads a customer's full record for fiscal documents and prints or processes the currently
' selected order, all through stored procedures called on short-lived connections built from CNS()
' and released with KillConn. The customer loader reads the main row and then calls three scalar
' lookup helpers for each row; each helper opens a second connection and returns a stored
' procedure's output parameter. Order work relies on the shared _codiceOrdine field: the report,
' the peripheral fulfilment and the weight/package totals all pass it as a 16-character NChar. The
' reasons combo and the _listaCausali array are rebuilt together so the same index points to a
' shown description and its stored code, which the selection handler copies into _codCausale.
Imports System.Data.SqlClient
Imports Retail.GestioneDB
Imports Retail.GestioneErrori
Imports Retail.Libreria_Impostazioni
Imports Retail.Msg

Partial Public Class A187_MultiAzOrdiniRicevuti
    Inherits System.Windows.Forms.Form

#Region " Variables "

#End Region

    ''' <summary>
    ''' Builds a Cliente from SP_SELECT_FULL_CLIENTE_FROM_CODICE. When no row comes back, the object
    ''' keeps its defaults and even codice stays unset. When several rows come back, the last row's
    ''' values win. Any failure, including a column value that will not convert to the target field,
    ''' is reported in the Catch, and the object is still returned with whatever fields were set
    ''' before the failure.
    ''' </summary>
    Private Function GetClienteByCodeForDocumentistica(code As String, ByRef errCode As Int16) As _Strutture.Cliente

        Dim ret As New _Strutture.Cliente

        Dim sqlConn As SqlConnection = Nothing
        Try
            If IsNothing(sqlConn) Then
                sqlConn = New SqlConnection
            End If
            sqlConn.ConnectionString = CNS()
            sqlConn.Open()
            Dim sqlCmd As SqlCommand = sqlConn.CreateCommand
            With sqlCmd
                .CommandText = "SP_SELECT_FULL_CLIENTE_FROM_CODICE"
                .CommandType = Data.CommandType.StoredProcedure
                .Parameters.Add(New SqlParameter("@code", code))
            End With
            Dim oDataReader As SqlDataReader = sqlCmd.ExecuteReader()
            While oDataReader.Read
                ret.codice = code
                ' Trim is called late-bound on the Object the reader returns, so a column holding
                ' DBNull throws here instead of yielding an empty string.
                ret.denominazione = oDataReader.Item("DENOMINAZIONE").trim
                ret.cognome = oDataReader.Item("COGNOME").trim
                ret.nome = oDataReader.Item("NOME").trim
                ret.nomebreve = oDataReader.Item("NOMEBREVE")
                ret.cellulare = oDataReader.Item("NUMEROCELLULARE")
                ret.codfisc = oDataReader.Item("CODICEFISCALE")
                ret.fax = oDataReader.Item("FAX")
                ret.mail = oDataReader.Item("INDIRIZZOMAIL")
                ' The comune code is looked up three times per row, once for the name and twice
                ' through GetComune_Dati_ByCode. Each lookup opens its own connection while this
                ' reader's connection is still open.
                ret.nomecomune = GetComuneByCode(oDataReader.Item("CODICECOMUNE"))
                ' tipo 2 is the value whose result fills cap, and tipo 1 on the next line fills
                ' prov. The helper caps either result at 5 characters.
                ret.cap = GetComune_Dati_ByCode(oDataReader.Item("CODICECOMUNE"), 2)
                ret.prov = GetComune_Dati_ByCode(oDataReader.Item("CODICECOMUNE"), 1)
                ret.piva = oDataReader.Item("PIVA")
                ret.telefono = oDataReader.Item("TELEFONO")
                ret.TipologiaPagamento = GetTipologiaPagamentoByCode(oDataReader.Item("CODICEPAGAMENTO"))
                ret.via = oDataReader.Item("VIA")

                ret.IBAN = oDataReader.Item("IBAN")
                ret.IBANDESC = oDataReader.Item("IBANDESC")
                ret.web = oDataReader.Item("WEB")
                ret.Sconto = oDataReader.Item("SCONTO")
                ret.Maggiorazione = oDataReader.Item("MAGGIORAZIONE")
                ret.AliqSconto = oDataReader.Item("ALIQSCONTO")
                ret.AliqMaggiorazione = oDataReader.Item("ALIQMAGGIORAZIONE")
                ret.tipologiacliente = oDataReader.Item("TIPOLOGIECLIENTI")
                ret.inordine = oDataReader.Item("INORDINE")
                ret.nonInAutomatico = oDataReader.Item("NONINAUTOMATICO")
                ret.note = oDataReader.Item("NOTE")
                ret.dataDiNascita = oDataReader.Item("DATADINASCITA")
                ret.sessoM = oDataReader.Item("SESSOM")
                ret.professione = oDataReader.Item("PROFESSIONE")
                ret.codiceComune = oDataReader.Item("CODICECOMUNE")

                ret.consentiVariazioneSuEsenti = oDataReader.Item("VARIAZIONESUESENTI")
                'DATI ANAGRAFICI PER LA DOCUMENTISTICA AdE

                ret.ADE_PersonaFisica = oDataReader.Item("PERSONAFISICA")
                ret.ADE_SoggettoNonObbligatoFE = oDataReader.Item("SOGGETTONONOBBLIGATOFE")

                ret.ADE_PaeseAssegnante = oDataReader.Item("PAESEASSEGNANTE")
                ret.ADE_NumeroCivico = oDataReader.Item("NUMEROCIVICO")
                ret.ADE_Nazione = oDataReader.Item("NAZIONE")
                ret.ADE_CodiceDestinatario = oDataReader.Item("CODICEDESTINATARIO")

                ' Enum.Parse accepts either a member name or a numeric string stored in the
                ' column. Text that matches neither throws, and the exception lands in the Catch
                ' with the remaining fields left unset.
                ret.ADE_CodeCondizionePagamento = CType([Enum].Parse(GetType(Retail.AdE.CondizioniPagamentoType), oDataReader.Item("CODICECONDIZIONEPAGAMENTO")), AdE.CondizioniPagamentoType)

                ret.ADE_CodeModalitaPagamento = CType([Enum].Parse(GetType(Retail.AdE.ModalitaPagamentoType), oDataReader.Item("CODICEMODALITAPAGAMENTO")), AdE.ModalitaPagamentoType)

                'DATI SpecificaStabileOrganizzazione PER LA DOCUMENTISTICA AdE
                ret.ADE_SpecificaStabileOrganizzazione = oDataReader.Item("SPECIFICASTABILEORGANIZZAZIONE")
                ret.ADE_STAORG_Via = oDataReader.Item("STAORG_VIA")
                ret.ADE_STAORG_NumeroCivico = oDataReader.Item("STAORG_NUMEROCIVICO")
                ret.ADE_STAORG_NomeComune = oDataReader.Item("STAORG_NOMECOMUNE")
                ret.ADE_STAORG_CAP = oDataReader.Item("STAORG_CAP")
                ret.ADE_STAORG_Provincia = oDataReader.Item("STAORG_PROVINCIA")
                ret.ADE_STAORG_Nazione = oDataReader.Item("STAORG_NAZIONE")

                'DATI SpecificaRappresentanteFiscale PER LA DOCUMENTISTICA AdE
                ret.ADE_SpecificaRappresentanteFiscale = oDataReader.Item("SPECIFICARAPPRESENTANTEFISCALE")
                ret.ADE_RAPFIS_Denominazione = oDataReader.Item("RAPFIS_DENOMINAZIONE")
                ret.ADE_RAPFIS_Cognome = oDataReader.Item("RAPFIS_COGNOME")
                ret.ADE_RAPFIS_Nome = oDataReader.Item("RAPFIS_NOME")
                ret.ADE_RAPFIS_IdCodice = oDataReader.Item("RAPFIS_IDCODICE")
                ret.ADE_RAPFIS_Nazione = oDataReader.Item("RAPFIS_NAZIONE")
                ret.ADE_ASSOCIAZIONE = oDataReader.Item("ASSOCIAZIONE")
            End While
            oDataReader.Close()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            KillConn(sqlConn)
        End Try
        Return ret
    End Function


    Private Function GetComuneByCode(code As String) As String

        Dim sqlConn As SqlConnection = Nothing
        If IsNothing(sqlConn) Then
            sqlConn = New SqlConnection
        End If
        sqlConn.ConnectionString = CNS()

        sqlConn.Open()
        Dim sqlCmd As SqlCommand = sqlConn.CreateCommand
        Dim parVal As New SqlParameter
        Try
            With sqlCmd
                .CommandText = "SP_SELECT_COMUNE_FROM_CODICE"
                .CommandType = Data.CommandType.StoredProcedure
                .Parameters.Add(New SqlParameter("@code", code))

                ' The output parameter is declared up front as a VarChar(50) holding an empty
                ' string. Whatever the procedure assigns is read back after execution, and
                ' anything longer than 50 characters is cut to that size.
                With parVal
                    .Direction = Data.ParameterDirection.Output
                    .ParameterName = "@value"
                    .SqlDbType = Data.SqlDbType.VarChar
                    .Size = 50
                    .Value = ""
                End With
                .Parameters.Add(parVal)

                sqlCmd.ExecuteNonQuery()
            End With
        Catch ex As Exception
            Throw ex
        Finally
            KillConn(sqlConn)
        End Try

        ' parVal.Value is an Object and is converted to the String return type on the way out.
        Return parVal.Value
    End Function
    Private Function GetComune_Dati_ByCode(code As String, tipo As Integer) As String

        Dim sqlConn As SqlConnection = Nothing
        If IsNothing(sqlConn) Then
            sqlConn = New SqlConnection
        End If
        sqlConn.ConnectionString = CNS()

        sqlConn.Open()
        Dim sqlCmd As SqlCommand = sqlConn.CreateCommand
        Dim parVal As New SqlParameter
        Try
            With sqlCmd
                .CommandText = "SP_SELECT_DATI_COMUNE_FROM_CODICE"
                .CommandType = Data.CommandType.StoredProcedure
                .Parameters.Add(New SqlParameter("@code", code))
                .Parameters.Add(New SqlParameter("@tipo", tipo))

                With parVal
                    .Direction = Data.ParameterDirection.Output
                    .ParameterName = "@value"
                    .SqlDbType = Data.SqlDbType.VarChar
                    .Size = 5
                    .Value = ""
                End With
                .Parameters.Add(parVal)

                sqlCmd.ExecuteNonQuery()
            End With
        Catch ex As Exception
            Throw ex
        Finally
            KillConn(sqlConn)
        End Try

        Return parVal.Value
    End Function
    Private Function GetTipologiaPagamentoByCode(code As String) As String

        Dim sqlConn As SqlConnection = Nothing
        If IsNothing(sqlConn) Then
            sqlConn = New SqlConnection
        End If
        sqlConn.ConnectionString = CNS()

        sqlConn.Open()
        Dim sqlCmd As SqlCommand = sqlConn.CreateCommand
        Dim parVal As New SqlParameter
        Try
            With sqlCmd
                .CommandText = "SP_SELECT_TIPOLOGIAPAGAMENTO_BY_CODE"
                .CommandType = Data.CommandType.StoredProcedure
                .Parameters.Add(New SqlParameter("@code", code))

                With parVal
                    .Direction = Data.ParameterDirection.Output
                    .ParameterName = "@value"
                    .SqlDbType = Data.SqlDbType.VarChar
                    .Size = 50
                    .Value = ""
                End With
                .Parameters.Add(parVal)
            End With

            sqlCmd.ExecuteNonQuery()
            ' Here the call sits outside the With block, with the same effect as in the two
            ' functions above.
        Catch ex As Exception
            Throw ex
        Finally
            KillConn(sqlConn)
        End Try

        Return parVal.Value
    End Function


    ''' <summary>
    ''' Grows the array by one empty slot and keeps the existing items. ByRef is required because
    ''' ReDim Preserve replaces the array reference. For example, an array with UBound 2 gives
    ''' dimensione 3, so the result has four slots and the new one is at index 3. A Nothing array
    ''' becomes a single slot at index 0.
    ''' </summary>
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe As String())

        Dim dimensione As Integer = 0
        If Not IsNothing(matriceStringhe) Then
            dimensione = UBound(matriceStringhe) + 1
        End If
        ReDim Preserve matriceStringhe(dimensione)

    End Sub
    ''' <summary>
    ''' Linear search that returns the index of the first item equal to elementoDaCercare, or -1
    ''' when there is no match or the array is Nothing. The VB = operator treats Nothing and an
    ''' empty string as equal.
    ''' </summary>
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe As String(), elementoDaCercare As String) As Integer

        Dim indiceTrovato As Integer = -1
        If Not IsNothing(matriceStringhe) Then
            For z As Integer = 0 To UBound(matriceStringhe)
                If matriceStringhe(z) = elementoDaCercare Then
                    indiceTrovato = z
                    Exit For
                End If
            Next
        End If

        Return indiceTrovato

    End Function

    ''' <summary>
    ''' Any error from building or showing the report surfaces here, because
    ''' generazioneReportElencoOrdine rethrows it.
    ''' </summary>
    Private Sub _bn_stampa_Elenco_Click(sender As Object, e As EventArgs) Handles _bn_stampa_Elenco.Click
        Try
            generazioneReportElencoOrdine()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Wraps the rows from GetNote in a DataSet named SETDATI and opens a modal viewer with three
    ''' named parameters: owner, order number and the current customer's name.
    ''' </summary>
    Private Sub generazioneReportElencoOrdine()

        Try
            'creo il dataset che riempirò con il datatable iniziale
            Dim ds As New DataSet("SETDATI")
            ds.Tables.Add(GetNote())

            ' The table name here must match the one GetNote creates. When the order has no rows
            ' for the chosen filter, nothing is shown and no message is given.
            If ds.Tables("RPT_MULTIAZ_ORDINE").Rows.Count = 0 Then Exit Sub

            ' A VB upper bound of 2 declares three elements, filled at indexes 0 to 2 below.
            Dim _parametriReport(2) As _Strutture.ParametroReport

            _parametriReport(0).NomeCampo = "nomeRagioneSociale"
            _parametriReport(0).Valore = AppParameters.Proprietario

            _parametriReport(1).NomeCampo = "nOrdine"
            _parametriReport(1).Valore = _numOrdine.ToString
            _parametriReport(2).NomeCampo = "Cliente"
            _parametriReport(2).Valore = _clienteCorrente.denominazione

            Using frw As New NuovaReportViewer

                ' The template is loaded from this fixed absolute path on the local machine.
                Dim _percorsoReport As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\MULTIAZ2_ELENCOPRODOTTI.rpt"

                frw.VisualizzaReport(_percorsoReport, _parametriReport, ds, "")
                frw.ShowDialog(Me)
            End Using

        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Loads the report rows for _codiceOrdine into a DataTable named RPT_MULTIAZ_ORDINE, the name
    ''' the report builder looks up.
    ''' </summary>
    Private Function GetNote() As DataTable

        Dim dt As New DataTable("RPT_MULTIAZ_ORDINE")

        Dim sqlConn As New SqlClient.SqlConnection
        Try

            sqlConn.ConnectionString = CNS()
            sqlConn.Open()

            Dim myParams(1) As SqlParameter

            myParams(0) = GetPar__IN("@codOrdine", _codiceOrdine, SqlDbType.NChar, 16)

            ' The radio buttons map to @tipo as follows: all rows gives 0, partial rows gives 1,
            ' completed rows gives 2. If none is checked, myParams(1) stays Nothing.
            If _rb_tutterighe.Checked = True Then
                myParams(1) = GetPar__IN("@tipo", 0, SqlDbType.Int, 0)
            ElseIf _rb_parzialirighe.Checked = True Then
                myParams(1) = GetPar__IN("@tipo", 1, SqlDbType.Int, 0)
            ElseIf _rb_completateRighe.Checked = True Then
                myParams(1) = GetPar__IN("@tipo", 2, SqlDbType.Int, 0)
            End If

            ' No transaction is passed, so the read runs on the plain open connection.
            FillDataTableBySPInTransazione(sqlConn, Nothing, "SP_MULTIAZ_SELECT_ORDINI_FOR_REPORT", myParams, dt)

        Catch ex As Exception
            Throw ex
        Finally
            KillConn(sqlConn)
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Asks SP_MULTIAZ_PREPARA_ORDINE_DA_EVADERE_SU_PERIFERICO to prepare the selected order for
    ''' fulfilment in the peripheral warehouse. It first requires an order and a confirmation, then
    ''' runs the procedure inside a RepeatableRead transaction.
    ''' </summary>
    Private Sub _bn_evadiOrdinePeriferico_Click(sender As Object, e As EventArgs) Handles _bn_evadiOrdinePeriferico.Click

        If _codiceOrdine = "" Then
            Msg.Err("Selezionare prima l'Ordine da evadere nel periferico.")
            Exit Sub
        End If

        If Not Msg.Question("Evadere l'Ordine Selezionato direttamente nel magazzino periferico?" _
                            ) Then Exit Sub

        Dim sqlConn As New SqlConnection
        Dim sqlTrans As SqlTransaction = Nothing

        Try
            sqlConn.ConnectionString = CNS()
            sqlConn.Open()

            sqlTrans = sqlConn.BeginTransaction(IsolationLevel.RepeatableRead)

            Dim myParam(1) As SqlParameter

            myParam(0) = GetPar__IN("@codOrdine", _codiceOrdine, SqlDbType.NChar, 16)
            ' @esito is a Bit output parameter. It reports whether any row was marked, and it
            ' decides which message the user sees.
            myParam(1) = GetPar_OUT("@esito", False, SqlDbType.Bit, 0)

            EseguiSPInTransazione(sqlConn, sqlTrans, "SP_MULTIAZ_PREPARA_ORDINE_DA_EVADERE_SU_PERIFERICO",
                                  myParam, 0)

            ' The output value is an Object converted to Boolean here, so a NULL result would
            ' throw and lead to a rollback.
            If myParam(1).Value Then


                Msg.Info("I prodotti inviati saranno aggiunti alle giacenze del magazzino periferico!")
            Else
                Msg.Err("Nessuna Riga Segnata!")
            End If

            ' The transaction commits in both the success and the "no rows" case. Only an
            ' exception rolls it back.
            sqlTrans.Commit()

        Catch ex As Exception
            ' sqlTrans is still Nothing if the failure happened before BeginTransaction, for
            ' example at Open, so there is nothing to roll back.
            If Not IsNothing(sqlTrans) Then
                sqlTrans.Rollback()
            End If

            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            sqlTrans = Nothing
            KillConn(sqlConn)
        End Try

    End Sub

    ''' <summary>
    ''' Shared by the package and weight picture boxes. A click on either one refreshes both text
    ''' boxes from the two VarChar(50) output parameters of SP_MULTIAZ_SELECT_GET_INFO for the
    ''' current order.
    ''' </summary>
    Private Sub _pcbInfo_Click(sender As Object, e As EventArgs) Handles _pcbColli.Click, _pcbTotPeso.Click

        Dim sqlConn As New SqlConnection
        Try
            sqlConn.ConnectionString = CNS()
            sqlConn.Open()

            Dim myParam(2) As SqlParameter

            myParam(0) = GetPar__IN("@codOrdine", _codiceOrdine, SqlDbType.NChar, 16)
            myParam(1) = GetPar_OUT("@totPeso", String.Empty, SqlDbType.VarChar, 50)
            myParam(2) = GetPar_OUT("@totColli", String.Empty, SqlDbType.VarChar, 50)

            EseguiSPInTransazione(sqlConn, Nothing, "SP_MULTIAZ_SELECT_GET_INFO", myParam, 0)

            _txt_peso.Text = myParam(1).Value
            _txt_colli.Text = myParam(2).Value

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            KillConn(sqlConn)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the lots and expiry dialog modally. While it is open, its product-record requests
    ''' reach aperturaAnagrafica through the _form_lottiScadenze field.
    ''' </summary>
    Private Sub _bn_lottiScadenze_Click(sender As Object, e As EventArgs) Handles _bn_lottiScadenze.Click
        Try
            _form_lottiScadenze = New A204_LottiScadenze(Me, Nothing, 0D, 0D)
            _form_lottiScadenze.ShowDialog(Me)
            If Not IsNothing(_form_lottiScadenze) Then
                _form_lottiScadenze.Dispose()
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            ' Clearing the field in Finally also detaches the event handler bound to it through
            ' Handles.
            _form_lottiScadenze = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Relays the dialog's request to open a product record by raising this form's own event of the
    ''' same name with the same product code.
    ''' </summary>
    Private Sub aperturaAnagrafica(codiceProdotto As String) Handles _form_lottiScadenze.richiestaAperturaRemotaAnagraficaProdotto
        Try
            RaiseEvent richiestaAperturaRemotaAnagraficaProdotto(codiceProdotto)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the reasons list every time the combo opens. Slot 0 is blank in both the combo and
    ''' _listaCausali, and every reader row is then appended to both. For example, the first row
    ''' read lands at index 1 in each, so a combo index can be used directly as an array index.
    ''' </summary>
    Private Sub _cmbCausali_DropDown(sender As Object, e As EventArgs) Handles _cmbCausali.DropDown
        Dim sqlConn As New SqlConnection
        Dim dataR As SqlClient.SqlDataReader = Nothing

        _listaCausali = Nothing
        _cmbCausali.Items.Clear()

        _cmbCausali.Items.Add(String.Empty)
        aggiungiElementoMatriceStringhe(_listaCausali)
        _listaCausali(0) = String.Empty

        Try

            sqlConn.ConnectionString = CNS()
            sqlConn.Open()

            FillReaderBySPInTransazione(sqlConn, Nothing, "SP_CAUSALI_ON_DEMAND_SELECT", Nothing, dataR)

            While dataR.Read

                aggiungiElementoMatriceStringhe(_listaCausali)

                ' Column 1 of the reader is kept as the code, while column 0, trimmed, is the text
                ' shown in the combo.
                _listaCausali(UBound(_listaCausali)) = dataR(1)

                _cmbCausali.Items.Add(dataR(0).trim)

            End While

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            If Not IsNothing(dataR) Then
                dataR.Close()
            End If
            dataR = Nothing

            KillConn(sqlConn)
        End Try
    End Sub

    ''' <summary>
    ''' An index of 0 (the blank entry) or -1 (no selection) leaves _codCausale empty. Otherwise the
    ''' parallel array supplies the code; for example, index 2 yields the code from the second row
    ''' read.
    ''' </summary>
    Private Sub _cmbCausali_selected(sender As Object, e As EventArgs) Handles _cmbCausali.SelectedIndexChanged
        Try

            _codCausale = String.Empty
            If _cmbCausali.SelectedIndex <= 0 Then
                Exit Sub
            End If

            _codCausale = _listaCausali(_cmbCausali.SelectedIndex)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Once checked, the box is disabled so the user cannot uncheck it. The rest runs on every
    ''' state change whenever an order is selected.
    ''' </summary>
    Private Sub _chk_EvadiAllRows_CheckedChanged(sender As Object, e As EventArgs) Handles _chk_EvadiAllRows.CheckedChanged
        Try

            If _chk_EvadiAllRows.Checked Then _chk_EvadiAllRows.Enabled = False

            If _codiceOrdine <> String.Empty Then

                ' The grid is reloaded first, then each row is walked so that QTAEVASA receives
                ' QTADAEVADERE.
                riempigrigliaOrdini()

                For Each riga As DataGridViewRow In _dgv_lista.Rows
                    ' The current cell is moved to the row's QTAEVASA cell before the edit
                    ' handlers are called with Nothing arguments. This puts the cell they will act
                    ' on under the cursor.
                    _dgv_lista.CurrentCell = _dgv_lista.Item("QTAEVASA", riga.Index)
                    CellbeginEdit(Nothing, Nothing)

                    ' Rows whose quantity to fulfil is negative keep their QTAEVASA value. A value
                    ' that CDec cannot convert throws, which stops the loop and reports the error.
                    If CDec(_dgv_lista.Item("QTADAEVADERE", riga.Index).Value) < 0 Then Continue For

                    _dgv_lista.Item("QTAEVASA", riga.Index).Value = CDec(_dgv_lista.Item("QTADAEVADERE", riga.Index).Value)

                    CellEndEdit(Nothing, Nothing)

                Next

            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

End Class
