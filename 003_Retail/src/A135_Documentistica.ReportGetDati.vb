' Supplies the document form with the data it needs to print reports and to apply a discount to a
' whole document, all through stored procedures on connections built from GestioneDB.CNS. Most
' methods are tied together by the form's shared state: _codDocumento picks the document,
' _bnAttivo its type, and _clienteCorrente and the _totale fields the report text. The report path
' builds named parameters and a dataset filled by GetDatiForDocumento, then shows them in a modal
' viewer. The customer loader reads one row and, for each row, calls three lookup helpers that
' each open a connection of their own. The discount button runs its procedure and then reloads the
' body with caricaCorpo.
Imports System.Data.SqlClient
Imports EldeRa.Interfaces
Imports EldeRa.Interfaces.Info
Imports Retail.AdE

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared


Imports Retail.bl
Imports Retail.dto

Partial Public Class A135_Documentistica
    Inherits System.Windows.Forms.Form

    '******************************************************
    '*****campi CLIENTE corrente nelle documentazioni******
    '******************************************************
    '****VARIABILI DI USCITA DATI (in form scelta lotto)****


    'totale testa che si porta dietro tutto

#Region "REPORTS"

    ''' <summary>
    ''' Reads the billing date range and a "not present" flag for the current document and company
    ''' through output parameters, and hands them back in the ByRef arguments.
    ''' </summary>
    Private Sub ReturnPeriodoFatturazione(ByRef dataInizio As DateTime, ByRef dataFine As DateTime, ByRef dateFatturazioneNonPresenti As Boolean)

        Dim ConnOrig As SqlConnection = Nothing
        Try
            ConnOrig = New SqlConnection
            ConnOrig.ConnectionString = GestioneDB.CNS

            ConnOrig.Open()
            ' Upper bound 4 gives five parameters; the indexes used after the call below depend on
            ' this order.
            Dim Par(4) As SqlParameter
            Par(0) = GestioneDB.GetPar__IN("@codDocumento", _codDocumento, SqlDbType.NChar, 16)
            Par(1) = GestioneDB.GetPar_OUT("@dataInizio", Nothing, SqlDbType.SmallDateTime)
            Par(2) = GestioneDB.GetPar_OUT("@dataFine", Nothing, SqlDbType.SmallDateTime)
            Par(3) = GestioneDB.GetPar__IN("@keyAz", AppParameters.Azienda, SqlDbType.NChar, 3)
            Par(4) = GestioneDB.GetPar_OUT("@nonPresenti", False, SqlDbType.Bit)

            Dim SPName As String = "SP_NEW_DOCUMENTI_SELECT_RIF_DATE"

            ' No transaction is passed, so the procedure runs directly on the open connection.
            GestioneDB.EseguiSPInTransazione(ConnOrig, Nothing, SPName, Par)

            ' Output values are only available after the procedure has run, so they are copied
            ' here rather than when the parameters are built.
            dateFatturazioneNonPresenti = Par(4).Value
            dataInizio = Par(1).Value
            dataFine = Par(2).Value


        Catch ex As Exception
            ' The exception goes back to the caller; the Finally block still runs first.
            Throw ex
        Finally
            ' Runs on both success and failure, so the connection opened above is handed to
            ' KillConn in every case.
            GestioneDB.KillConn(ConnOrig)
        End Try

    End Sub

    ''' <summary>
    ''' Fills 22 report fields (indexes 0 to 21) whose NomeCampo must match the field names in the
    ''' template, then previews the report modally. Errors are shown to the user and not rethrown.
    ''' </summary>
    Private Sub StampaReportAttestatoVenditaIMMSemplificato()

        Try

            ' Shared format for every amount below: with price precision on, 12.5 prints as
            ' "12.5000", otherwise as "12.50".
            Dim formato As String = IIf(Libreria_Impostazioni._VG_PRECISIONEPREZZI_Attivo, "0.0000", "0.00")

            Dim Parametro(21) As _Strutture.ParametroReport
            Parametro(0).NomeCampo = "AziendaR1"
            ' The company name is preferred; when it is blank the header falls back to "surname -
            ' name".
            If _EsercenteAttuale._DA_denominazione.Trim <> String.Empty Then
                Parametro(0).Valore = _EsercenteAttuale._DA_denominazione.Trim
            Else
                Parametro(0).Valore = _EsercenteAttuale._DA_cognome.Trim & " - " & _EsercenteAttuale._DA_nome.Trim
            End If
            Parametro(1).NomeCampo = "AziendaR2"
            Parametro(1).Valore = _EsercenteAttuale._DA_indirizzo & " n. " & _EsercenteAttuale._DA_numCivico
            Parametro(2).NomeCampo = "AziendaR3"
            Parametro(2).Valore = _EsercenteAttuale._DA_cap & " " & _EsercenteAttuale._DA_comune & "(" & _EsercenteAttuale._DA_prov & ") - " & _EsercenteAttuale._DA_nazione
            Parametro(3).NomeCampo = "AziendaR4"
            Dim Aziendar4 As String = ""
            ' Each line is appended only when its value is not empty. With a VAT code "123" and a
            ' tax code "ABC" the text is "P.IVA: 123 ", a new line, then "C.FISC: ABC ". With no
            ' VAT code, the text starts with a new line.
            If _EsercenteAttuale._DA_codice <> "" Then Aziendar4 = "P.IVA: " & _EsercenteAttuale._DA_codice & " "
            If _EsercenteAttuale._DA_cFiscale <> "" Then Aziendar4 = Aziendar4 & vbNewLine & "C.FISC: " & _EsercenteAttuale._DA_cFiscale & " "

            ' The bank name comes from the application settings, while the IBAN comes from the
            ' current merchant.
            If AppParameters.ProprietarioBanca <> "" Then Aziendar4 = Aziendar4 & vbNewLine & "Banca: " & AppParameters.ProprietarioBanca.Trim
            If _EsercenteAttuale._DA_Iban.Trim <> "" Then Aziendar4 = Aziendar4 & vbNewLine & "Iban: " & _EsercenteAttuale._DA_Iban.Trim

            Parametro(3).Valore = Aziendar4
            Parametro(4).NomeCampo = "DestinatarioR2"
            Parametro(4).Valore = _clienteCorrente.via
            Parametro(5).NomeCampo = "DestinatarioR3"
            Parametro(5).Valore = _clienteCorrente.nomecomune

            Parametro(6).NomeCampo = "DestinatarioR4"
            Parametro(6).Valore = _clienteCorrente.piva

            Parametro(7).NomeCampo = "DestinatarioR7"
            Parametro(7).Valore = _clienteCorrente.codfisc

            Parametro(8).NomeCampo = "Note"
            Parametro(8).Valore = _txt_note.Text.Trim

            Parametro(9).NomeCampo = "Iban"
            Parametro(9).Valore = _clienteCorrente.IBAN
            Parametro(10).NomeCampo = "Banca"
            Parametro(10).Valore = _clienteCorrente.IBANDESC
            Parametro(11).NomeCampo = "Pagamento"
            Parametro(11).Valore = getPagamentoDocumento()

            Parametro(12).NomeCampo = "DestinatarioR5"
            Parametro(12).Valore = _clienteCorrente.prov

            Parametro(13).NomeCampo = "DestinatarioR6"
            Parametro(13).Valore = _clienteCorrente.cap

            Parametro(14).NomeCampo = "Numero"
            Parametro(14).Valore = _numDocumento
            Parametro(15).NomeCampo = "DataDocumento"
            Parametro(15).Valore = _dataDocumento

            Parametro(16).NomeCampo = "DestinatarioR1"
            ' DestinatarioR1 is always sent empty; the customer's name goes to the "Cliente" field
            ' instead.
            Dim DestinatarioR1 As String
            DestinatarioR1 = String.Empty
            Parametro(16).Valore = DestinatarioR1


            Parametro(17).NomeCampo = "Cliente"
            Parametro(17).Valore = _clienteCorrente.denominazione


            'PARAMETRI SOLO PER TOTALI
            Parametro(18).NomeCampo = "TotaleMerceScontata"
            ' Sum of goods total and variation: a goods total of 100 with a variation of -10
            ' prints "90.00" at two decimals.
            Parametro(18).Valore = Format(_totaleMerce + _totaleVariazione, formato)

            Parametro(19).NomeCampo = "ScontoSuTotale"
            Parametro(19).Valore = Format(_totaleVariazione, formato)
            Parametro(20).NomeCampo = "TotaleMerce"
            Parametro(20).Valore = Format(_totaleMerce, formato)
            Parametro(21).NomeCampo = "TIPO"
            Parametro(21).Valore = ""
            ' TIPO stays empty unless the active document type is 6, in which case the report
            ' shows "PARZIALE".
            If _bnAttivo = 6 Then Parametro(21).Valore = "PARZIALE"

            ' The dataset holds a single table, RPT_NEW_DOCUMENTO, which GetDatiForDocumento
            ' returns.
            Dim dataset_ As New DataSet("SETDATI")
            dataset_.Tables.Add(GetDatiForDocumento)

            Dim ogg_Stampa As New NuovaReportViewer()

            ' The template is loaded from the Reports\Templates folder under AppParameters.Path.
            ogg_Stampa.VisualizzaReport(AppParameters.Path & "\Reports\Templates\ATTESTATI_EMESSI Templates\NEW_ATT_IMMEDIATO_DETTAGLIATO.rpt", Parametro, dataset_, "")
            ' Shown with this form as owner, so the user must close the preview to return here.
            ogg_Stampa.ShowDialog(Me)

        Catch ex As Exception
            ' Errors are traced and shown, then the method ends without rethrowing.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Fills the body table from the procedure and returns its totals and date through the ByRef
    ''' output parameters, which the caller reads after this returns. On error the failure is traced
    ''' but not shown, and the table comes back empty or partly filled.
    ''' </summary>
    Private Function GetDatiForU88Pat(ByRef qtaTotKg As SqlParameter, ByRef impTot As SqlParameter, ByRef agio As SqlParameter, ByRef impNetto As SqlParameter, ByRef dataDoc As SqlParameter) As DataTable

        Dim ConnOrig As New SqlConnection
        Dim cmd As SqlCommand = Nothing
        Dim RptDataTable As New DataTable("RPT_REPORTU88PATENTINO_FOR_ORDINI")
        Dim sdp As SqlDataAdapter = Nothing

        Try
            Dim Par As SqlParameter = Nothing
            If IsNothing(ConnOrig) = True Then
                ConnOrig = New SqlConnection
            End If
            ConnOrig.ConnectionString = GestioneDB.CNS
            ConnOrig.Open()
            cmd = ConnOrig.CreateCommand

            With cmd
                ' A timeout of 0 lets the command wait without limit.
                .CommandTimeout = 0
                .CommandText = "SP_NEWDOCUMENTI_GET_CORPO_U88_PATENTINO_FOR_REPORT"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
            End With

            AddParameter(cmd, "@codDocumento", ParameterDirection.Input, _codDocumento, SqlDbType.NChar, 16)
            qtaTotKg = AddParameter(cmd, "@qTotKg", ParameterDirection.Output, Nothing, SqlDbType.Float)
            impTot = AddParameter(cmd, "@impTot", ParameterDirection.Output, Nothing, SqlDbType.Float)
            agio = AddParameter(cmd, "@agio", ParameterDirection.Output, Nothing, SqlDbType.Float)
            impNetto = AddParameter(cmd, "@impNetto", ParameterDirection.Output, Nothing, SqlDbType.Float)
            ' The document date comes back as text of up to 10 characters, not as a date.
            dataDoc = AddParameter(cmd, "@dataDocumento", ParameterDirection.Output, "", SqlDbType.NChar, 10)
            sdp = New SqlDataAdapter(cmd)
            ' Fill reads the whole result set, and only after that do the output parameters hold
            ' their values.
            sdp.Fill(RptDataTable)

        Catch ex As Exception
            ' The trace result is not displayed here, so the caller sees only an empty table.
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        Finally
            GestioneDB.KillConn(ConnOrig)
        End Try

        Return RptDataTable


    End Function

    ''' <summary>
    ''' Returns the body lines of the current document for the report, using a second procedure that
    ''' leaves out one product group when an excluded group is set.
    ''' </summary>
    Private Function GetDatiForDocumento() As DataTable

        Dim ConnOrig As New SqlConnection

        Dim RptDataTable As New DataTable("RPT_NEW_DOCUMENTO")


        Try

            ConnOrig.ConnectionString = GestioneDB.CNS
            ConnOrig.Open()




            ' The upper bound is 2 when an excluded group is set and 1 otherwise. For example, a
            ' group "ABC" gives three parameters, none gives two.
            Dim Par(CType(IIf(_VG_DOCUMENTI_GRUPPO_ESCLUSO.Trim <> String.Empty, 2, 1), Integer)) As SqlParameter
            Par(0) = GestioneDB.GetPar__IN("@codDocumento", _codDocumento, SqlDbType.NChar, 16)

            ' The same _bnAttivo that sets the report's TIPO is passed here as the document type.
            Par(1) = GestioneDB.GetPar__IN("@tipoDoc", _bnAttivo, SqlDbType.TinyInt)

            If _VG_DOCUMENTI_GRUPPO_ESCLUSO.Trim <> String.Empty Then
                Par(2) = GestioneDB.GetPar__IN("@codGruppoEscluso", _VG_DOCUMENTI_GRUPPO_ESCLUSO, SqlDbType.NChar, 16)
                GestioneDB.FillDataTableBySPInTransazione(ConnOrig, Nothing, "SP_NEWDOCUMENTI_GET_CORPO_FOR_REPORT_WITH_ESCLUSIONE_CATEGORIA", Par, RptDataTable)
            Else
                GestioneDB.FillDataTableBySPInTransazione(ConnOrig, Nothing, "SP_NEWDOCUMENTI_GET_CORPO_FOR_REPORT", Par, RptDataTable)
            End If


        Catch ex As Exception
            ' On error the message is shown and the table is still returned, empty or partly
            ' filled.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))

        Finally
            GestioneDB.KillConn(ConnOrig)
        End Try

        Return RptDataTable

    End Function



    ''' <summary>
    ''' Loads the full customer record for a code into a new Cliente. With no rows, every field
    ''' keeps its default and even codice stays unset. With several rows, the last one read wins.
    ''' </summary>
    Private Function GetClienteByCodeForDocumentistica(ByVal code As String, ByRef errCode As Short) As _Strutture.Cliente
        Dim _cliente As New _Strutture.Cliente
        Dim conn As SqlConnection = Nothing
        Try

            Dim CMD As SqlCommand
            Dim reader As SqlDataReader

            If IsNothing(conn) = True Then
                conn = New SqlConnection
            End If

            conn.ConnectionString = GestioneDB.CNS
            conn.Open()

            CMD = conn.CreateCommand
            With CMD
                .CommandText = "SP_SELECT_FULL_CLIENTE_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlParameter("@code", code))
                reader = CMD.ExecuteReader
                While reader.Read

                    _cliente.codice = code
                    ' Only the first three text fields are trimmed; the others are copied as read.
                    _cliente.denominazione = reader("DENOMINAZIONE").trim
                    _cliente.cognome = reader("COGNOME").trim
                    _cliente.nome = reader("NOME").trim
                    _cliente.nomebreve = reader("NOMEBREVE")
                    _cliente.cellulare = reader("NUMEROCELLULARE")
                    _cliente.codfisc = reader("CODICEFISCALE")
                    _cliente.fax = reader("FAX")
                    _cliente.mail = reader("INDIRIZZOMAIL")
                    ' Each lookup opens its own connection while this reader is still open, so
                    ' each row costs three extra round trips for the municipality data alone.
                    _cliente.nomecomune = GetComuneByCode(reader("CODICECOMUNE"))
                    ' The result for tipo 2 is stored as the postal code and the result for tipo 1
                    ' as the province.
                    _cliente.cap = GetComune_Dati_ByCode(reader("CODICECOMUNE"), 2)
                    _cliente.prov = GetComune_Dati_ByCode(reader("CODICECOMUNE"), 1)
                    _cliente.piva = reader("PIVA")
                    _cliente.telefono = reader("TELEFONO")
                    _cliente.TipologiaPagamento = GetTipologiaPagamentoByCode(reader("CODICEPAGAMENTO"))
                    _cliente.via = reader("VIA")
                    _cliente.IBAN = reader("IBAN")
                    _cliente.IBANDESC = reader("IBANDESC")
                    _cliente.web = reader("WEB")
                    _cliente.Sconto = reader("SCONTO")
                    _cliente.Maggiorazione = reader("MAGGIORAZIONE")
                    _cliente.AliqSconto = reader("ALIQSCONTO")
                    _cliente.AliqMaggiorazione = reader("ALIQMAGGIORAZIONE")
                    _cliente.tipologiacliente = reader("TIPOLOGIECLIENTI")
                    _cliente.inordine = reader("INORDINE")
                    _cliente.nonInAutomatico = reader("NONINAUTOMATICO")
                    _cliente.note = reader("NOTE")
                    _cliente.dataDiNascita = reader("DATADINASCITA")
                    _cliente.sessoM = reader("SESSOM")
                    _cliente.professione = reader("PROFESSIONE")
                    _cliente.codiceComune = reader("CODICECOMUNE")
                    _cliente.consentiVariazioneSuEsenti = reader("VARIAZIONESUESENTI")

                    'ROUTINE PER INSERIMENTO DATI PER FATTURAZIONE
                    _cliente.ADE_PersonaFisica = reader("PERSONAFISICA")


                    _cliente.ADE_SoggettoNonObbligatoFE = reader("SOGGETTONONOBBLIGATOFE")
                    _cliente.ADE_PaeseAssegnante = reader("PAESEASSEGNANTE")

                    _cliente.ADE_NumeroCivico = reader("NUMEROCIVICO")
                    _cliente.ADE_Nazione = reader("NAZIONE")


                    _cliente.ADE_CodiceDestinatario = reader("CODICEDESTINATARIO")
                    ' Enum.Parse turns the stored text into the enum value. A value that matches
                    ' no member throws, skips every field below, and ends in the error message
                    ' with a partly filled customer.
                    _cliente.ADE_CodeCondizionePagamento = [Enum].Parse(GetType(CondizioniPagamentoType), reader("CODICECONDIZIONEPAGAMENTO"))
                    _cliente.ADE_CodeModalitaPagamento = [Enum].Parse(GetType(ModalitaPagamentoType), reader("CODICEMODALITAPAGAMENTO"))
                    _cliente.ADE_SpecificaStabileOrganizzazione = reader("SPECIFICASTABILEORGANIZZAZIONE")
                    _cliente.ADE_STAORG_Via = reader("STAORG_VIA")
                    _cliente.ADE_STAORG_NumeroCivico = reader("STAORG_NUMEROCIVICO")
                    _cliente.ADE_STAORG_NomeComune = reader("STAORG_NOMECOMUNE")
                    _cliente.ADE_STAORG_CAP = reader("STAORG_CAP")
                    _cliente.ADE_STAORG_Provincia = reader("STAORG_PROVINCIA")
                    _cliente.ADE_STAORG_Nazione = reader("STAORG_NAZIONE")


                    _cliente.ADE_SpecificaRappresentanteFiscale = reader("SPECIFICARAPPRESENTANTEFISCALE")
                    _cliente.ADE_RAPFIS_Denominazione = reader("RAPFIS_DENOMINAZIONE")
                    _cliente.ADE_RAPFIS_Cognome = reader("RAPFIS_COGNOME")
                    _cliente.ADE_RAPFIS_Nome = reader("RAPFIS_NOME")
                    _cliente.ADE_RAPFIS_IdCodice = reader("RAPFIS_IDCODICE")
                    _cliente.ADE_RAPFIS_Nazione = reader("RAPFIS_NAZIONE")


                    _cliente.ADE_ASSOCIAZIONE = reader("ASSOCIAZIONE")
                End While
                ' Closed here on the normal path; on an exception only the connection is handed to
                ' KillConn in Finally.
                reader.Close()

            End With

        Catch ex As Exception
            ' The error is shown and the customer built so far is still returned.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))

        Finally
            GestioneDB.KillConn(conn)

        End Try

        Return _cliente

    End Function


    ''' <summary>
    ''' Returns the municipality name for a code through a 50-character output parameter. The
    ''' connection is opened outside the Try, so a failure to open goes straight to the caller.
    ''' </summary>
    Private Function GetComuneByCode(ByVal code As String) As String
        Dim value As String
        Dim conn As SqlConnection = Nothing

        If IsNothing(conn) = True Then
            conn = New SqlConnection
        End If

        conn.ConnectionString = GestioneDB.CNS
        conn.Open()
        Dim command As SqlCommand
        command = conn.CreateCommand
        Dim par As New SqlParameter
        Try
            With command
                .CommandText = "SP_SELECT_COMUNE_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlParameter("@code", code))
                With par
                    .Direction = ParameterDirection.Output
                    .ParameterName = "@value"
                    .SqlDbType = SqlDbType.VarChar
                    .Size = 50
                    .Value = ""
                End With
                .Parameters.Add(par)
                command.ExecuteNonQuery()
                GestioneDB.KillConn(conn)
            End With
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(conn)
        End Try
        ' Read after the connection is released; the output parameter keeps the value the
        ' procedure set.
        value = par.Value
        GetComuneByCode = value
    End Function


    ''' <summary>
    ''' Returns one data item for a municipality, chosen by tipo, through a 5-character output
    ''' parameter. A longer value is cut to 5 characters by the declared size.
    ''' </summary>
    Private Function GetComune_Dati_ByCode(ByVal code As String, ByVal tipo As Integer) As String
        Dim value As String
        Dim conn As SqlConnection = Nothing
        If IsNothing(conn) = True Then
            conn = New SqlConnection
        End If

        conn.ConnectionString = GestioneDB.CNS
        conn.Open()
        Dim command As SqlCommand
        command = conn.CreateCommand
        Dim par As New SqlParameter
        Try
            With command
                .CommandText = "SP_SELECT_DATI_COMUNE_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlParameter("@code", code))
                .Parameters.Add(New SqlParameter("@tipo", tipo))
                With par
                    .Direction = ParameterDirection.Output
                    .ParameterName = "@value"
                    .SqlDbType = SqlDbType.VarChar
                    .Size = 5
                    .Value = ""
                End With
                .Parameters.Add(par)
                command.ExecuteNonQuery()
                GestioneDB.KillConn(conn)
            End With
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(conn)
        End Try
        ' Same pattern as the name lookup: the value survives the connection being released.
        value = par.Value()
        GetComune_Dati_ByCode = value
    End Function

    ''' <summary>
    ''' Returns the payment type description for a code through a 50-character output parameter,
    ''' using the same open, run and release pattern as the municipality lookups.
    ''' </summary>
    Private Function GetTipologiaPagamentoByCode(ByVal code As String) As String
        Dim value As String
        Dim conn As SqlConnection = Nothing
        If IsNothing(conn) = True Then
            conn = New SqlConnection
        End If

        conn.ConnectionString = GestioneDB.CNS
        conn.Open()

        Dim command As SqlCommand
        command = conn.CreateCommand
        Dim par As New SqlParameter
        Try
            With command
                .CommandText = "SP_SELECT_TIPOLOGIAPAGAMENTO_BY_CODE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlParameter("@code", code))
                With par
                    .Direction = ParameterDirection.Output
                    .ParameterName = "@value"
                    .SqlDbType = SqlDbType.VarChar
                    .Size = 50
                    .Value = ""
                End With
                .Parameters.Add(par)
                command.ExecuteNonQuery()
                GestioneDB.KillConn(conn)
            End With
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(conn)
        End Try
        value = par.Value
        GetTipologiaPagamentoByCode = value
    End Function
    ''' <summary>
    ''' Applies the entered discount to every product of the open document, then reloads the body.
    ''' It stops silently when no document is open, and with a message when the discount box is
    ''' empty. Nothing runs unless the user confirms.
    ''' </summary>
    Private Sub _bn_ScontoSuTot_Click(sender As Object, e As EventArgs) Handles _bn_ScontoSuTot.Click


        If _codDocumento = "" Then Exit Sub
        If _txt_Sconto.Text = "" Then
            Msg.Info("Valore Sconto NON valido.", True)
            Exit Sub
        End If

        ' The question quotes the discount-type checkbox caption, so the user sees which kind of
        ' discount is about to be applied.
        If Not Msg.Question("Si sta per Applicare lo sconto in " & _chk_tipoSconto.Text & " su tutti i prodotti del documento, CONTINUARE?") Then Exit Sub

        Dim ConnOrig As New SqlConnection


        Try

            ConnOrig.ConnectionString = GestioneDB.CNS
            ConnOrig.Open()

            Dim Par(6) As SqlParameter


            Par(0) = GestioneDB.GetPar__IN("@codDocumento", _codDocumento, SqlDbType.NChar, 16)
            ' The discount text is passed as a decimal with precision 18 and scale 9.
            Par(1) = GestioneDB.GetParDecimal__IN("@variazioneTotale", _txt_Sconto.Text, 18, 9)
            Par(2) = GestioneDB.GetPar__IN("@tipoDoc", _bnAttivo, SqlDbType.TinyInt)
            Par(3) = GestioneDB.GetPar__IN("@lngClick", _lngClick, SqlDbType.Bit)
            Par(4) = GestioneDB.GetPar__IN("@scontoEuro", _scontoEuro, SqlDbType.Bit)

            ' The mode for VAT-exempt items is looked up for the current customer, so it can
            ' differ between customers.
            Par(5) = GestioneDB.GetPar__IN("@modalityEsente", Libreria_Impostazioni._VG_vendita_variazioneArticoliEsenti_DINAMICO(_codCliente), SqlDbType.Bit)
            ' Same precision rule as the report format: 4 decimals with price precision on,
            ' otherwise 2.
            Dim dec As Integer = IIf(Libreria_Impostazioni._VG_PRECISIONEPREZZI_Attivo, 4, 2)
            Par(6) = GestioneDB.GetPar__IN("@decimali", dec, SqlDbType.TinyInt)

            ' The rows the procedure returns are loaded into TABELLA.
            GestioneDB.FillDataTableBySPInTransazione(ConnOrig, Nothing, "SP_NEWDOCUMENTI_APPLICA_SCONTO_SU_TOTALE", Par, TABELLA)


            ' Reached only when the procedure succeeded, so the displayed body reflects the
            ' discounted lines.
            caricaCorpo()


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            GestioneDB.KillConn(ConnOrig)
        End Try

    End Sub


End Class
