' Builds the two printed reports for the current order and handles the customer, discount,
' supplier and sort controls of the form. Each report fills an array of named ParametroReport
' values and loads one DataTable from a stored procedure into a DataSet named SETDATI. It then
' passes the template, parameters, data and an optional PDF name to a NuovaReportViewer shown
' modally. The methods share form fields such as _codOrdine, _numeroOrdine, _codCliente,
' _cartellaPDF and _anaFornitore. The customer combo must be dropped down before a selection can
' work, because the dropdown fills _listaClienti in step with the combo items.
Partial Public Class A192_New_Ordini_Info_Ordini
    Inherits System.Windows.Forms.Form

#Region " Report "

    ''' <summary>
    ''' Header fields come from AppParameters and Libreria_Impostazioni, plus dataConsegna as the
    ''' date. Any exception is shown through Msg.Err and the sub ends without opening the viewer.
    ''' </summary>
    Private Sub generazioneReportPrenotazioneValoriBollati()
        Try

            ' VB array bounds are inclusive, so param(15) holds 16 entries, indexes 0 to 15, and
            ' all of them are filled below. A seventeenth field needs a larger bound, otherwise
            ' its assignment throws IndexOutOfRangeException.
            Dim param(15) As _Strutture.ParametroReport

            param(0).NomeCampo = "cognome"
            param(0).Valore = AppParameters.Cognome_u88datafax

            param(1).NomeCampo = "nome"
            param(1).Valore = AppParameters.nome_u88datafax

            param(2).NomeCampo = "nrivendita"
            param(2).Valore = AppParameters.Nrivendita

            param(3).NomeCampo = "ragsoc"
            param(3).Valore = AppParameters.Proprietario

            param(4).NomeCampo = "via"
            param(4).Valore = AppParameters._proprietarioIndirizzo

            param(5).NomeCampo = "cap"
            param(5).Valore = AppParameters.ProprietarioCAP

            param(6).NomeCampo = "cfis"
            param(6).Valore = AppParameters.ProprietarioCFIS

            param(7).NomeCampo = "piva"
            param(7).Valore = AppParameters.ProprietarioPIVA

            param(8).NomeCampo = "tel"
            param(8).Valore = AppParameters.tel_u88datafax

            param(9).NomeCampo = "fax"
            param(9).Valore = Libreria_Impostazioni._VG_poste_fax

            param(10).NomeCampo = "cell"
            param(10).Valore = Libreria_Impostazioni._VG_poste_cell

            param(11).NomeCampo = "codice"
            param(11).Valore = Libreria_Impostazioni._VG_poste_codiceCliente

            param(12).NomeCampo = "mail"
            param(12).Valore = Libreria_Impostazioni._VG_poste_mail

            param(13).NomeCampo = "citta"
            param(13).Valore = AppParameters.ProprietarioCitta

            param(14).NomeCampo = "prov"
            param(14).Valore = AppParameters.ProprietarioProvincia

            param(15).NomeCampo = "data"
            param(15).Valore = dataConsegna

            ' The table keeps its own name, RPT_REPORTVALORIBOLLATI, inside the set, which is what
            ' lets the next lines look it up by that name.
            Dim set_ As New DataSet("SETDATI")
            Dim rpt_1 As DataTable = GetDatiForReportValoriBollati()
            set_.Tables.Add(rpt_1)
            ' No rows ends the sub silently. This covers a load that failed too, since
            ' GetDatiForReportValoriBollati reports its own error and still returns the empty
            ' table.
            If set_.Tables("RPT_REPORTVALORIBOLLATI").Rows.Count = 0 Then Exit Sub
            Dim reportForm As New NuovaReportViewer()

            ' File
            Dim nomePDF As String = ""
            ' An empty _cartellaPDF passes an empty name, so no PDF is written. Month and day are
            ' not zero-padded, hour, minute and second are: order 42 at 9:05:07 gives
            ' "ReportPrenotazioneValoriBollati_42 -- <year>-<month>-<day> 090507.pdf".
            If _cartellaPDF <> "" Then nomePDF = _cartellaPDF & "\ReportPrenotazioneValoriBollati_" & _numeroOrdine.ToString & " -- " & Now.ToString("yyyy-M-d HHmmss") & ".pdf"
            ' VisualizzaReport receives the template path, the parameters, the data set and the
            ' PDF name. ShowDialog(Me) then blocks this form until the viewer closes.
            reportForm.VisualizzaReport("C:\PROGETTI_RETAIL\MASTER\Reports\Templates\NEW_ORDINI_Templates\NEW_ORDINI_REPORT_VALORI_BOLLATI.rpt", param, set_, nomePDF)

            reportForm.ShowDialog(Me)
        Catch ex As Exception
            Msg.Err(Retail.GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
            Exit Sub
        End Try
    End Sub

    Private Function GetDatiForReportValoriBollati() As DataTable

        Dim conn As New SqlClient.SqlConnection
        Dim dt As New DataTable("RPT_REPORTVALORIBOLLATI")
        Dim par(5) As SqlClient.SqlParameter

        Try
            conn.ConnectionString = GestioneDB.CNS()
            conn.Open()

            par(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            par(1) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda, SqlDbType.NChar, 3)
            par(2) = GestioneDB.GetPar__IN("@tipoOrdine", _tipoOrdine, SqlDbType.TinyInt)
            ' @msg is an output of up to 400 characters that starts as "". The check below
            ' therefore only fires when the procedure writes some text.
            par(3) = GestioneDB.GetPar_OUT("@msg", "", SqlDbType.VarChar, 400)
            par(4) = GestioneDB.GetPar__IN("@nOrdine", _numeroOrdine, SqlDbType.BigInt)
            par(5) = GestioneDB.GetPar__IN("@codCliente", _codCliente, SqlDbType.NChar, 16)

            GestioneDB.FillDataTableBySPInTransazione(conn, Nothing, "SP_NEW_ORDINI_GET_CORPO_FOR_VALORI_BOLLATI", par, dt)
            If par(3).Value <> "" Then Msg.Info(par(3).Value)


        Catch ex As Exception
            Msg.Err(Retail.GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.KillConn(conn)
        End Try

        Return dt
    End Function

#Region " Report U88 PATENTINO "

    ''' <summary>
    ''' Quantity and totals are read from the form's text boxes rather than from the database. Every
    ''' address and name field is sent as the fixed text "_". As with the other report, any
    ''' exception is shown and no viewer opens.
    ''' </summary>
    Private Sub generazioneReportU88Pat()
        Try


            ' param(13) holds 14 entries, indexes 0 to 13.
            Dim param(13) As _Strutture.ParametroReport
            param(0).NomeCampo = "totaleQuantita"
            param(0).Valore = _txt_TABACCHI_KG.Text

            param(1).NomeCampo = "totaleImportoLordo"
            param(1).Valore = _txtTotaliTotOrdineVEN.Text

            param(2).NomeCampo = "aggi"
            ' CDec parses with the current culture. For example, a gross of "120,50" and a net of
            ' "100,00" under an Italian culture give 20.50. Empty or non-numeric text throws here,
            ' and the catch shows it before the viewer is built.
            param(2).Valore = CDec(_txtTotaliTotOrdineVEN.Text) - CDec(_txtTotaliTotOrdine.Text)

            param(3).NomeCampo = "importoNetto"
            param(3).Valore = _txtTotaliTotOrdine.Text

            param(4).NomeCampo = "daziDoganali"
            ' A fixed string, not a number and not read from any control.
            param(4).Valore = "00"

            param(5).NomeCampo = "importoComplessivo"
            param(5).Valore = _txtTotaliTotOrdine.Text

            param(6).NomeCampo = "numeroU88"
            param(6).Valore = _numeroOrdine.ToString

            param(7).NomeCampo = "comune"
            param(7).Valore = "_"

            param(8).NomeCampo = "via"
            param(8).Valore = "_"

            param(9).NomeCampo = "cliente"
            param(9).Valore = "_"

            param(10).NomeCampo = "viarivendita"
            param(10).Valore = "_"

            param(11).NomeCampo = "comuneRivendita"
            param(11).Valore = "_"

            param(12).NomeCampo = "nrivendita"
            param(12).Valore = "_"

            param(13).NomeCampo = "cognome"
            param(13).Valore = "_"
            Dim set_ As New DataSet("SETDATI")
            ' Unlike the stamp report there is no row check here, so an empty load still opens
            ' the viewer; a failed load ends in the catch below.
            Dim rpt_1 As DataTable = GetDatiForU88Pat()
            set_.Tables.Add(rpt_1)
            Dim reportForm As New NuovaReportViewer

            ' File
            Dim nomePDF As String = ""
            If _cartellaPDF <> "" Then nomePDF = _cartellaPDF & "\ReportU88PAT_ORDINI_" & _numeroOrdine.ToString & " -- " & Now.ToString("yyyy-M-d HHmmss") & ".pdf"
            reportForm.VisualizzaReport("C:\PROGETTI_RETAIL\MASTER\Reports\Templates\NEW_ORDINI_Templates\NEW_ORDINI_U88_PATENTINO.rpt", param, set_, nomePDF)

            reportForm.ShowDialog(Me)
        Catch ex As Exception
            Msg.Err(Retail.GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Uses the same connection pattern as the other report query. It also sends _catTabacchi as a
    ''' category description and _escludiValoriAZero as a bit, which decides whether zero-value
    ''' lines are included.
    ''' </summary>
    Private Function GetDatiForU88Pat() As DataTable

        Dim conn As New SqlClient.SqlConnection
        Dim dt As New DataTable("RPT_REPORTU88PATENTINO_FOR_ORDINI")
        Dim par(4) As SqlClient.SqlParameter

        Try
            conn.ConnectionString = GestioneDB.CNS()
            conn.Open()

            par(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            par(1) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda, SqlDbType.NChar, 3)
            par(2) = GestioneDB.GetPar__IN("@denCatTabacchi", _catTabacchi, SqlDbType.VarChar, 200)
            par(3) = GestioneDB.GetPar__IN("@codCliente", _codCliente, SqlDbType.NChar, 16)
            par(4) = GestioneDB.GetPar__IN("@escludiValoriAZero", _escludiValoriAZero, SqlDbType.Bit)
            GestioneDB.FillDataTableBySPInTransazione(conn, Nothing, "SP_NEW_ORDINI_GET_CORPO_FOR_REPORT_U88_PATENTINO", par, dt)
        Catch ex As Exception
            ' Errors are rethrown. The caller shows them and does not open the report.
            Throw ex
        Finally
            GestioneDB.KillConn(conn)
        End Try

        Return dt
    End Function


#End Region

    ''' <summary>
    ''' Reads the supplier whose code is in _fornitore into the shared _anaFornitore field and
    ''' returns that same field. If the procedure yields several rows, the last one wins. If it
    ''' yields none, _anaFornitore keeps whatever it held before, including its old Codice. On error
    ''' the message is shown and _anaFornitore is returned anyway.
    ''' </summary>
    Private Function GetFullFornitoreByCode() As _Strutture.Fornitore

        Dim conn As New SqlClient.SqlConnection
        Dim reader As SqlClient.SqlDataReader = Nothing
        Dim par(0) As SqlClient.SqlParameter

        Try

            conn.ConnectionString = GestioneDB.CNS()
            conn.Open()
            par(0) = GestioneDB.GetPar__IN("@code", _fornitore, SqlDbType.NChar, 16)

            ' The reader stays open on this connection while each lookup below opens a separate
            ' connection of its own.
            GestioneDB.FillReaderBySPInTransazione(conn, Nothing, "SP_SELECT_FULL_FORNITORE_FROM_CODICE", par, reader)
            While reader.Read()

                _anaFornitore.Codice = _fornitore
                _anaFornitore.Denominazione = reader.Item("DENOMINAZIONE")
                _anaFornitore.Via = reader.Item("VIA")
                ' Each row costs four extra round trips: comune name, payment type, cap and
                ' province. Each one opens and closes its own connection.
                _anaFornitore.Comune = GetComuneByCode(reader.Item("CODICECOMUNE"))
                _anaFornitore.Telefono = reader.Item("TELEFONO")
                _anaFornitore.TipologiaPagamento = GetTipologiaPagamentoByCode(reader.Item("CODICEPAGAMENTO"))
                _anaFornitore.Fax = reader.Item("FAX")
                _anaFornitore.Cellulare = reader.Item("NUMEROCELLULARE")
                _anaFornitore.Mail = reader.Item("INDIRIZZOMAIL")
                _anaFornitore.CodiceFiscale = reader.Item("CODICEFISCALE")
                _anaFornitore.PIVA = reader.Item("PIVA")
                _anaFornitore.NomeBreve = reader.Item("NOMEBREVE")
                _anaFornitore.cognome = reader.Item("COGNOME")
                _anaFornitore.nome = reader.Item("NOME")
                _anaFornitore.IBAN = reader.Item("IBAN")
                _anaFornitore.IBANDESC = reader.Item("IBANDESC")
                _anaFornitore.web = reader.Item("WEB")


                ' The same CODICECOMUNE is queried with tipo 2 for the cap and tipo 1 for the
                ' province, as used here.
                _anaFornitore.cap = GetComune_Dati_ByCode(reader.Item("CODICECOMUNE"), 2)


                _anaFornitore.prov = GetComune_Dati_ByCode(reader.Item("CODICECOMUNE"), 1)

                _anaFornitore.CodiceComune = reader.Item("CODICECOMUNE")

            End While
            ' This point is reached only when every row is read without error. An exception goes
            ' straight to the catch, and KillConn in Finally closes the connection.
            reader.Close()
            reader = Nothing

        Catch ex As Exception
            Msg.Err(Retail.GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.KillConn(conn)
        End Try
        Return _anaFornitore
    End Function

    Private Function GetComuneByCode(ByVal code As String) As String
        Dim conn As SqlClient.SqlConnection = Nothing
        If IsNothing(conn) Then
            conn = New SqlClient.SqlConnection
        End If
        conn.ConnectionString = GestioneDB.CNS()
        conn.Open()

        Dim cmd As SqlClient.SqlCommand = conn.CreateCommand

        Dim par As New SqlClient.SqlParameter
        With cmd
            .CommandText = "SP_SELECT_COMUNE_FROM_CODICE"
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            With par
                .Direction = ParameterDirection.Output
                .ParameterName = "@value"
                .SqlDbType = SqlDbType.VarChar
                .Size = 50
                .Value = ""
            End With
            .Parameters.Add(par)
        End With
        ' Output parameter values are readable only after execution, so par.Value is read after
        ' ExecuteNonQuery even though the connection has already been released.
        cmd.ExecuteNonQuery()
        GestioneDB.KillConn(conn)
        GetComuneByCode = par.Value
    End Function

    Private Function GetComune_Dati_ByCode(ByVal code As String, ByVal tipo As Integer) As String
        Dim conn As SqlClient.SqlConnection = Nothing
        If IsNothing(conn) Then
            conn = New SqlClient.SqlConnection
        End If
        conn.ConnectionString = GestioneDB.CNS()
        conn.Open()

        Dim cmd As SqlClient.SqlCommand = conn.CreateCommand

        Dim par As New SqlClient.SqlParameter
        With cmd
            .CommandText = "SP_SELECT_DATI_COMUNE_FROM_CODICE"
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            .Parameters.Add(New SqlClient.SqlParameter("@tipo", tipo))
            With par
                .Direction = ParameterDirection.Output
                .ParameterName = "@value"
                .SqlDbType = SqlDbType.VarChar
                .Size = 5
                .Value = ""
            End With
            .Parameters.Add(par)
        End With
        cmd.ExecuteNonQuery()
        GestioneDB.KillConn(conn)
        GetComune_Dati_ByCode = par.Value
    End Function

    ''' <summary>
    ''' Same single-value pattern, returning the payment-type text for a code, up to 50 characters.
    ''' Failures propagate to the caller.
    ''' </summary>
    Private Function GetTipologiaPagamentoByCode(ByVal code As String) As String
        Dim conn As SqlClient.SqlConnection = Nothing
        If IsNothing(conn) Then
            conn = New SqlClient.SqlConnection
        End If
        conn.ConnectionString = GestioneDB.CNS()
        conn.Open()

        Dim cmd As SqlClient.SqlCommand = conn.CreateCommand

        Dim par As New SqlClient.SqlParameter
        With cmd
            .CommandText = "SP_SELECT_TIPOLOGIAPAGAMENTO_BY_CODE"
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            With par
                .Direction = ParameterDirection.Output
                .ParameterName = "@value"
                .SqlDbType = SqlDbType.VarChar
                .Size = 50
                .Value = ""
            End With
            .Parameters.Add(par)
        End With
        cmd.ExecuteNonQuery()
        GestioneDB.KillConn(conn)
        GetTipologiaPagamentoByCode = par.Value
    End Function


#End Region

    ''' <summary>
    ''' Rebuilds the customer list every time the combo opens. Each row appends its code (column 0)
    ''' to _listaClienti and its trimmed display text (column 1) to the combo in the same iteration.
    ''' Combo index i therefore always pairs with _listaClienti(i). _listaClienti starts from
    ''' Nothing and is grown by aggiungiElementoMatriceStringhe before the write at UBound.
    ''' </summary>
    Private Sub _cmb_cliente_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_cliente.DropDown
        Dim conn As New SqlClient.SqlConnection
        Dim reader As SqlClient.SqlDataReader = Nothing
        _listaClienti = Nothing

        Me._cmb_cliente.Items.Clear()
        Try
            conn.ConnectionString = GestioneDB.CNS()
            conn.Open()
            ' The procedure takes no parameters, so the list does not depend on the current order.
            GestioneDB.FillReaderBySPInTransazione(conn, Nothing, "SP_NEW_ORDINI_SELECT_CLIENTI_FOR_REPORT", Nothing, reader)
            While reader.Read()
                aggiungiElementoMatriceStringhe(_listaClienti)
                _listaClienti(UBound(_listaClienti)) = reader.Item(0)
                Me._cmb_cliente.Items.Add(reader.Item(1).trim)
            End While
            reader.Close()
            reader = Nothing


        Catch ex As Exception
            Msg.Err(Retail.GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.KillConn(conn)
        End Try
    End Sub

    ''' <summary>
    ''' A SelectedIndex of -1 (nothing selected, e.g. after Items.Clear) is skipped. Otherwise the
    ''' index is mapped back to the customer code via the parallel array, and riempicontrolli runs
    ''' with the new _codCliente.
    ''' </summary>
    Private Sub _cmb_cliente_selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_cliente.SelectedIndexChanged
        Try
            If _cmb_cliente.SelectedIndex > -1 Then
                _codCliente = _listaClienti(_cmb_cliente.SelectedIndex)

                riempicontrolli()

            End If
        Catch ex As Exception
            Msg.Err(Retail.GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Enter saves the discount first, then riempicontrolli refreshes, so the refresh follows the
    ''' save.
    ''' </summary>
    Private Sub _txtPlusScontoFin_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtPlusScontoFin.KeyUp
        Try
            If e.KeyCode = Keys.Enter Then

                ModificaSconto()
                riempicontrolli()


            End If
        Catch ex As Exception
            Msg.Err(Retail.GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to LostFocus. Pressing Enter and then leaving the
    ''' box therefore runs the save and refresh twice.
    ''' </summary>
    Private Sub _txtPlusScontoFin_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtPlusScontoFin.LostFocus
        Try


            ModificaSconto()
            riempicontrolli()


        Catch ex As Exception
            Msg.Err(Retail.GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub ModificaSconto()
        Dim conn As New SqlClient.SqlConnection
        Try
            conn.ConnectionString = GestioneDB.CNS()
            conn.Open()
            Dim par(2) As SqlClient.SqlParameter
            par(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            ' Blank or whitespace-only text is sent as "0". For example, "  " becomes 0 and "5"
            ' becomes 5, passed as decimal(18,9).
            par(1) = GestioneDB.GetParDecimal__IN("@scontoFin", IIf(_txtPlusScontoFin.Text.Trim = String.Empty, "0", _txtPlusScontoFin.Text), 18, 9)
            ' @esito starts as False. If the procedure never sets it, the update counts as failed.
            par(2) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit)
            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_NEW_ORDINI_UPDATE_SCONTO_SU_TOTALE", par, 0)

            If Not CBool(par(2).Value) Then
                Throw New System.Exception("Errore nell'aggiornamento dello Sconto su Totale, Operazione Annullata.")
            End If

        Catch ex As Exception
            Msg.Err(Retail.GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.KillConn(conn)
        End Try
    End Sub


    ''' <summary>
    ''' Exposes _codCausale to callers without allowing it to be changed.
    ''' </summary>
    Public ReadOnly Property causaliOnDemand() As String
        Get
            causaliOnDemand = _codCausale
        End Get
    End Property


    ''' <summary>
    ''' Trims on read. _cartellaPDF must not be Nothing here, or Trim throws NullReferenceException.
    ''' The same holds for _nomePDF below.
    ''' </summary>
    Public ReadOnly Property _pathPDF_() As String
        Get
            _pathPDF_ = _cartellaPDF.Trim
        End Get
    End Property

    Public ReadOnly Property _nomePDF_() As String
        Get
            _nomePDF_ = _nomePDF.Trim
        End Get
    End Property


    ''' <summary>
    ''' Builds a dictionary from every value of filtriOrdinamentoReport to its text from
    ''' eDocumentoLoader.descrizioneEnumerazione and binds it to _cmbOrdinamentoReport. Two enum
    ''' names sharing one value would make Dictionary.Add throw ArgumentException. Errors are
    ''' rethrown to the caller.
    ''' </summary>
    Private Sub gestioneCombofiltriOrdinamentoReport(ByVal selectedValue As filtriOrdinamentoReport)
        Try

            Dim lista As New Dictionary(Of filtriOrdinamentoReport, String)

            For Each item As filtriOrdinamentoReport In [Enum].GetValues(GetType(filtriOrdinamentoReport))

                lista.Add(item, eDocumentoLoader.descrizioneEnumerazione(item))

            Next


            With _cmbOrdinamentoReport

                ' The display and value members name the Key and Value properties of the
                ' dictionary entries that the BindingSource exposes.
                .DisplayMember = "Value"
                .ValueMember = "Key"
                .DataSource = New BindingSource(lista, Nothing)
                ' Set after DataSource so the value can be matched against the bound keys,
                ' selecting the entry whose Key equals selectedValue.
                .SelectedValue = selectedValue

            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
