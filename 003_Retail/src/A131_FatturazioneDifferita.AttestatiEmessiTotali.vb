' Builds and records a deferred billing summary for one client over the period chosen in
' `_dtpDalladata` and `_dtpAlladata`, then shows its totals and prints it. `InsertAttestatoEmesso`
' sets `_codDocumento`, and `UpdateAttestatiVendite`, `gestionePagamentiDocumenti` and
' `SalvataggioPeriodoFatturazione` all write that code, so the insert has to run first in the same
' transaction. The step methods reuse one caller-owned command and report failure through a ByRef
' `errCode` of -1. `GetProgIdForCodeAttestatiEmessi` and `IncrementaContatoreAttestatiEmessi`
' rethrow instead, so their failures land in the calling step's handler. `calcoloTotali` opens its
' own connection for the totals, and `StampaReport` picks the invoice or attestation output from
' the radio buttons.
Imports Retail._Costanti
Imports Retail._Costanti.REGEX_TYPE
Imports Retail._Enumerazioni.MOD_PAYMENT
Imports System.Data.SqlClient
Imports Newtonsoft.Json

Partial Public Class A131_FatturazioneDifferita
    Inherits System.Windows.Forms.Form

#Region "Inserimento Attestati Emessi"
    ''' <summary>
    ''' Takes the next progressive id, inserts the issued-attestation row under it, and then
    ''' advances the counter with that same id. It reads the generated document code into
    ''' `_codDocumento`. Exceptions from the progid lookup, the counter update or `Integer.Parse`
    ''' are all caught here and turned into `errCode` = -1.
    ''' </summary>
    Private Sub InsertAttestatoEmesso(ByVal pCmd As System.Data.SqlClient.SqlCommand, ByVal trans As System.Data.SqlClient.SqlTransaction, ByRef errCode As Short)
        Try

            ' The lookup runs on its own command created from `_conn`, but it is bound to `trans`,
            ' so `_conn` must be the connection that owns `trans`.
            Dim Progid As Integer = GetProgIdForCodeAttestatiEmessi(_conn, trans)

            With pCmd
                ' `pCmd` is shared with the other steps, so parameters left over from the previous
                ' procedure must be removed first.
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_INSERT_ATTESTATIVENDITA_EMESSI"
                .CommandType = CommandType.StoredProcedure

                AddParameter(pCmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                AddParameter(pCmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                AddParameter(pCmd, "@progid", ParameterDirection.Input, Progid, SqlDbType.Int, 0)
                AddParameter(pCmd, "@codAzienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 16)                                                                         'AZIENDA / RADICE
                AddParameter(pCmd, "@codVettore", ParameterDirection.Input, "", SqlDbType.NChar, 16)                                                                                             'VUOTO NON UTILIZZATO
                AddParameter(pCmd, "@iban", ParameterDirection.Input, _Cliente.IBAN, SqlDbType.VarChar, 50)
                ' A document number that is not a plain integer makes `Parse` throw, which ends in
                ' `errCode` = -1 through the handler below.
                AddParameter(pCmd, "@numero", ParameterDirection.Input, Integer.Parse(_DatiGeneraliDoc.Numero), SqlDbType.Int, 0)                                                                'NUMERO N
                AddParameter(pCmd, "@data", ParameterDirection.Input, _DatiGeneraliDoc.Data, SqlDbType.SmallDateTime, 0)                                                                          'DATA D
                AddParameter(pCmd, "@codOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)                                                                             'OPERATORE
                AddParameter(pCmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 1)                                                                                               'ANNULLATO
                AddParameter(pCmd, "@sezionale", ParameterDirection.Input, _Esercente._FE_sezionale, SqlDbType.NVarChar, 100)                                                  'SEZIONALE 
                AddParameter(pCmd, "@codEsercente", ParameterDirection.Input, _Esercente._codice, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@TipoSezionale", ParameterDirection.Input, _Esercente._FE_TipoSezionale, SqlDbType.Bit, 1)                                                                    'Tipo sezionale 

                ' Keeping the `SqlParameter` reference matters: the counter update clears
                ' `pCmd.Parameters` before `_codDocumento` is read, yet the value stays readable
                ' on this object.
                Dim par As SqlParameter = AddParameter(pCmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                Dim rows As Integer = .ExecuteNonQuery()

                ' `ExecuteNonQuery` returns -1 when the procedure does not report row counts, so
                ' the success path depends on the procedure reporting affected rows.
                If rows > 0 Then

                    IncrementaContatoreAttestatiEmessi(pCmd, Progid)

                    _codDocumento = CStr(par.Value)

                Else
                    Msg.Err(_DG("88880503"), True)
                    errCode = -1
                End If

            End With

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        End Try

    End Sub
    ''' <summary>
    ''' Sets neither `CommandType` nor `Transaction`, so it relies on `pCmd` still holding
    ''' StoredProcedure and the transaction from `InsertAttestatoEmesso`. After logging it rethrows,
    ''' so the caller decides the error code.
    ''' </summary>
    Private Sub IncrementaContatoreAttestatiEmessi(ByVal pCmd As System.Data.SqlClient.SqlCommand, ByVal Icount As Integer)

        Try

            With pCmd
                .Parameters.Clear()
                .CommandText = "SP_INSERT_CONTATORE_ATTESTATIVENDITA_EMESSI"
                AddParameter(pCmd, "@count", ParameterDirection.Input, Icount, SqlDbType.Int, 0)

                .ExecuteNonQuery()
            End With

        Catch ex As System.Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Throw ex
        End Try

    End Sub


    ''' <summary>
    ''' Marks the client's attestations for this operator and esercente in the search period as
    ''' invoiced, linking them to `_codDocumento`. Zero updated rows only shows a message and leaves
    ''' `errCode` untouched, so the surrounding save can still commit.
    ''' </summary>
    Private Sub UpdateAttestatiVendite(ByVal pCmd As System.Data.SqlClient.SqlCommand, ByVal trans As System.Data.SqlClient.SqlTransaction, ByRef errCode As Short)


        Try

            With pCmd
                .Parameters.Clear()
                .Transaction = trans

                .CommandText = "SP_UPDATE_ATTESTATIVENDITA_FROM_CODATTESTATOEMESSO"
                .CommandType = System.Data.CommandType.StoredProcedure

                AddParameter(pCmd, "@codazienda", ParameterDirection.Input, _wrapperAzienda, SqlDbType.NChar, 3)
                AddParameter(pCmd, "@codOpertore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@dataInizioRicerca", ParameterDirection.Input, _dtpDalladata.Value, SqlDbType.SmallDateTime)
                AddParameter(pCmd, "@dataFineRicerca", ParameterDirection.Input, _dtpAlladata.Value, SqlDbType.SmallDateTime)
                AddParameter(pCmd, "@escluso", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                AddParameter(pCmd, "@fatturato", ParameterDirection.Input, True, SqlDbType.Bit, 1)
                AddParameter(pCmd, "@codFattura", ParameterDirection.Input, _codDocumento, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                AddParameter(pCmd, "@codcliente", ParameterDirection.Input, _Cliente.codice, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codEsercente", ParameterDirection.Input, _Esercente._codice, SqlDbType.NChar, 16)

                Dim rows As Integer = .ExecuteNonQuery()

                If rows = 0 Then
                    Msg.Err(_DG("88880504") & " ATT_EMESSI", True)
                End If

            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            errCode = -1
        End Try

    End Sub


    ''' <summary>
    ''' Reads the next progressive id from an output parameter within the caller's transaction. A
    ''' database error is logged and rethrown. The `CInt` conversion sits outside the Try, so a NULL
    ''' output would throw to the caller without being logged here.
    ''' </summary>
    Private Function GetProgIdForCodeAttestatiEmessi(ByVal pConn As SqlConnection, ByVal trans As SqlTransaction) As Integer

        Dim cmd As System.Data.SqlClient.SqlCommand = pConn.CreateCommand
        Dim value As New System.Data.SqlClient.SqlParameter
        Try

            With cmd
                .Transaction = trans
                .CommandText = "SP_SELECT_PROGID_ATTESTATIVENDITA_EMESSI"
                .CommandType = CommandType.StoredProcedure

                value = AddParameter(cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Throw ex
        End Try

        Return CInt(value.Value)

    End Function
#End Region

#Region "Funzioni gestione Pagamento Documenti"
    ''' <summary>
    ''' Stores the payment state of the new document. When `_VG_GESTIONE_PAGATO_DOC_enabled` is off,
    ''' `pagato` stays False and nothing is asked. Otherwise the user's answer decides it, and the
    ''' question appears while the transaction is still open.
    ''' </summary>
    Private Sub gestionePagamentiDocumenti(ByVal cmd As SqlCommand, ByRef trans As SqlTransaction, ByRef errCode As Short)

        Dim pagato As Boolean = False

        Try

            If _VG_GESTIONE_PAGATO_DOC_enabled Then
                ' `IIf` returns Object, so `CBool` turns the answer back into a Boolean. The
                ' result is simply the answer given to `Msg.Question`.
                pagato = CBool(IIf(Msg.Question("Il Documento Riepilogativo è stato pagato?", True), True, False))
            End If

            With cmd
                ' The payment code is always the literal "NOSET", and the payment date is taken
                ' from the invoice date picker, not from the search period.
                .CommandText = "SP_NEW_DOCUMENTI_INSERT_PAGAMENTO"
                .CommandType = CommandType.StoredProcedure
                .Transaction = trans
                .Parameters.Clear()
                ' A `CommandTimeout` of 0 lets the procedure run without a time limit.
                .CommandTimeout = 0

                AddParameter(cmd, "@CODDOCUMENTO", ParameterDirection.Input, _codDocumento, SqlDbType.NChar, 16)
                AddParameter(cmd, "@PAGATO", ParameterDirection.Input, pagato, SqlDbType.Bit)
                AddParameter(cmd, "@CODPAGAMENTO", ParameterDirection.Input, "NOSET", SqlDbType.NChar, 16)
                AddParameter(cmd, "@DATAPAGAMENTO", ParameterDirection.Input, _dtp_DataFatturaDifferita.Value, SqlDbType.SmallDateTime)
                AddParameter(cmd, "@CODOPERATORE", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                AddParameter(cmd, "@CODPOSTAZIONE", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                AddParameter(cmd, "@CODAZIENDA", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            errCode = -1
        End Try

    End Sub
#End Region

#Region "Salvataggio Periodo di Fatturazione"
    ''' <summary>
    ''' Saves the start and end of the billing period against `_codDocumento`, using the same
    ''' pickers that chose which attestations were totalled and marked.
    ''' </summary>
    Private Sub SalvataggioPeriodoFatturazione(ByVal cmd As SqlCommand, ByRef trans As SqlTransaction, ByRef errCode As Short)

        Try

            With cmd
                .CommandText = "SP_NEW_DOCUMENTI_INSERT_RIF_DATE"
                .CommandType = CommandType.StoredProcedure
                .Transaction = trans
                .Parameters.Clear()
                .CommandTimeout = 0

                AddParameter(cmd, "@CODDOCUMENTO", ParameterDirection.Input, _codDocumento, SqlDbType.NChar, 16)
                AddParameter(cmd, "@DATAINIZIO", ParameterDirection.Input, _dtpDalladata.Value, SqlDbType.SmallDateTime)
                AddParameter(cmd, "@DATAFINE", ParameterDirection.Input, _dtpAlladata.Value, SqlDbType.SmallDateTime)
                AddParameter(cmd, "@CODOPERATORE", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                AddParameter(cmd, "@CODPOSTAZIONE", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                AddParameter(cmd, "@CODAZIENDA", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            errCode = -1
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Recalculates the figure shown in `_txtTotaleFattura` on a private connection with a
    ''' ReadUncommitted transaction. The transaction is committed or rolled back according to the
    ''' error code that the chosen calculation leaves behind.
    ''' </summary>
    Private Sub calcoloTotali()

        Dim cmd As SqlCommand = Nothing

        Dim conn As New SqlConnection

        Try

            ' VB string comparison treats Nothing and "" as equal, so an empty client code also
            ' shows "0,00". The Finally block still runs `KillConn` on this early exit.
            If _Cliente.codice = Nothing Then
                _txtTotaleFattura.Text = "0,00"
                Exit Sub
            End If

            conn.ConnectionString = GestioneDB.CNS
            conn.Open()

            Dim trans As SqlClient.SqlTransaction = conn.BeginTransaction(Data.IsolationLevel.ReadUncommitted)

            cmd = conn.CreateCommand

            Dim _ERR As Short = 0

            If _rbAttestati.Checked Then
                Call CalcoloDatiRiepilogoATT(cmd, trans, _ERR)
                ' `CStr` formats the decimal sum using the current culture.
                _txtTotaleFattura.Text = CStr(_totaleImponibile + _totaleIva)
            Else
                Call CalcoloDatiRiepilogoDoc(_ERR)
                ' The "." becomes the decimal comma used on screen: "1234.50" is shown as
                ' "1234,50", and an empty total is shown as "0,00".
                _txtTotaleFattura.Text = CStr(IIf(_DatiGeneraliDoc.ImportoTotaleDocumento.Replace(".", ",") = String.Empty, "0,00", _DatiGeneraliDoc.ImportoTotaleDocumento.Replace(".", ",")))
            End If

            ' -2 gets its own message about split payment versus reverse charge. Any other nonzero
            ' code gets a generic error. In both cases the calculation's transaction is rolled
            ' back, and Finally still closes the connection after the Exit Sub.
            Select Case _ERR
                Case -2
                    trans.Rollback()
                    Msg.Info("La Scissione dei pagamenti nell'Esigibilità IVA non è compatibile con la natura Reverse Charge, modificare i dati.", True)
                    Exit Sub
                Case 0
                    trans.Commit()
                Case Else
                    trans.Rollback()
                    Msg.Err(_DG("88880575"), True)
            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.KillConn(conn)
        End Try

    End Sub

    ''' <summary>
    ''' Fills `_tabellaAliquote` with the procedure's result set and stores four totals in fields.
    ''' The outcome reaches callers through those fields and `errCode`, since `ret` is never
    ''' changed.
    ''' </summary>
    Private Function CalcoloDatiRiepilogoATT(ByVal cmd As SqlCommand, ByRef trans As SqlTransaction, ByRef errCode As Short) As Integer

        Dim ret As Integer = 0

        Try

            ' The table is cleared first, so repeated recalculations replace its rows instead of
            ' appending to them.
            _tabellaAliquote.Clear()

            ' The adapter keeps a reference to `cmd`, so `Fill` runs it with the text and
            ' parameters set below.
            Dim sqlDa As New SqlClient.SqlDataAdapter(cmd)
            With cmd
                .CommandText = "SP_CALCOLO_TOTALI_FOR_EMISSIONEATTESTATO"
                .CommandType = CommandType.StoredProcedure
                .Transaction = trans
                .CommandTimeout = 0
                .Parameters.Clear()

                AddParameter(cmd, "@codazienda", ParameterDirection.Input, _wrapperAzienda, SqlDbType.NChar, 3)
                AddParameter(cmd, "@codcliente", ParameterDirection.Input, _Cliente.codice, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                AddParameter(cmd, "@dataInizioRicerca", ParameterDirection.Input, _dtpDalladata.Value, SqlDbType.SmallDateTime)
                AddParameter(cmd, "@dataFineRicerca", ParameterDirection.Input, _dtpAlladata.Value, SqlDbType.SmallDateTime)
                ' The procedure rounds to 4 decimals when price precision is active, and to 2
                ' otherwise.
                AddParameter(cmd, "@decimali", ParameterDirection.Input, IIf(_VG_PRECISIONEPREZZI_Attivo, 4, 2), SqlDbType.TinyInt)

                Dim pTOTIMPONIBILE, pTOTIVA, pTOTMERCE, pTOTVARIAZIONE As SqlParameter

                ' The outputs are Decimal(18,9), so the final rounding happens on the client
                ' through `_stringaFormattazione`.
                pTOTIMPONIBILE = GestioneDB.GetParDecimal_OUT("@totaleImponibile", 0, 18, 9)
                .Parameters.Add(pTOTIMPONIBILE)
                pTOTIVA = GestioneDB.GetParDecimal_OUT("@totaleIva", 0, 18, 9)
                .Parameters.Add(pTOTIVA)
                pTOTMERCE = GestioneDB.GetParDecimal_OUT("@totaleMerce", 0, 18, 9)
                .Parameters.Add(pTOTMERCE)
                pTOTVARIAZIONE = GestioneDB.GetParDecimal_OUT("@totaleVariazione", 0, 18, 9)
                .Parameters.Add(pTOTVARIAZIONE)

                AddParameter(cmd, "@codesercente", ParameterDirection.Input, _Esercente._codice, SqlDbType.NChar, 16)

                ' Output parameters are filled only after the result set has been read, which
                ' `Fill` does, so the values below are available.
                sqlDa.Fill(_tabellaAliquote)

                ' `Format` and `CDec` use the same current culture, so the text converts back
                ' cleanly; with a two-decimal format, 10.126 becomes 10.13.
                _totaleImponibile = CDec(Format(pTOTIMPONIBILE.Value, _stringaFormattazione))
                _totaleIva = CDec(Format(pTOTIVA.Value, _stringaFormattazione))
                _totaleMerce = CDec(Format(pTOTMERCE.Value, _stringaFormattazione))
                _totaleVariazione = CDec(Format(pTOTVARIAZIONE.Value, _stringaFormattazione))

            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            errCode = -1
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' The detailed layout forces A4 paper and locks the combo box, while the other layout unlocks
    ''' it again.
    ''' </summary>
    Private Sub _rbDettagliata_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            _cmb_FormatoCarta.Enabled = True
            If _rbDettagliata.Checked Then
                _cmb_FormatoCarta.Text = "Formato A4 (210 x 297 mm)"
                _cmb_FormatoCarta.Enabled = False
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' Invoices go either to the electronic invoicing path or to `GeneraReportFT`, whose failure
    ''' sets -2. Attestations print in detailed or simplified form. Any exception sets -1 without a
    ''' message or log here, and with neither radio button checked nothing happens.
    ''' </summary>
    Private Sub StampaReport(ByRef errCode As Integer)
        Try

            If _rbFatture.Checked Then
                If isForFE() Then
                    Call ADE_Gestione_FT_Differita()
                Else
                    If Not GeneraReportFT(_Esercente, _Cliente, _DatiLineeDoc, False) Then
                        errCode = -2
                    End If
                End If

            ElseIf _rbAttestati.Checked Then

                If _rbDettagliata.Checked Then
                    StampaReportAttestatoVenditaDettagliato()
                Else
                    StampaReportAttestatoVenditaSemplificato()
                End If

            End If

        Catch ex As Exception
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Builds the header data for the detailed attestation, hands it and the search period to the
    ''' viewer, and records the PDF file path. It rethrows after logging, so `StampaReport` sets
    ''' `errCode` to -1.
    ''' </summary>
    Private Sub StampaReportAttestatoVenditaDettagliato()
        Try

            'definisco un oggetto che mi consente di iniziale il report
            _frmViewer = New ReportViewer(_Enumerazioni.Report.STAMPA_ATTESTATO_VENDITA_DETTAGLIATO)

            Dim datiReport As _Strutture.DatiReportATTESTATOVENDITAEMESSO

            ' When there is no company name, the heading becomes the surname and first name joined
            ' by " - ".
            If _Esercente._DA_denominazione.Trim <> String.Empty Then
                datiReport.AziendaR1 = _Esercente._DA_denominazione.Trim
            Else
                datiReport.AziendaR1 = _Esercente._DA_cognome.Trim & " - " & _Esercente._DA_nome.Trim
            End If
            datiReport.AziendaR2 = _Esercente._DA_indirizzo & " n. " & _Esercente._DA_numCivico
            datiReport.AziendaR3 = _Esercente._DA_cap & " " & _Esercente._DA_comune & "(" & _Esercente._DA_prov & ") - " & _Esercente._DA_nazione
            Dim datiAzienda As String = ""

            ' Each tax or bank line is added only when it has a value, with lines separated by
            ' `vbNewLine`. A missing VAT number therefore leaves the text starting with a line
            ' break.
            If _Esercente._DA_codice <> "" Then
                datiAzienda = "P.IVA: " & _Esercente._DA_codice & " "
            End If

            If _Esercente._DA_cFiscale <> "" Then
                datiAzienda = datiAzienda & vbNewLine & "C.FISC: " & _Esercente._DA_cFiscale & " "
            End If

            If AppParameters.ProprietarioBanca <> "" Then
                datiAzienda = datiAzienda & vbNewLine & "Banca: " & AppParameters.ProprietarioBanca.Trim
            End If


            If _Esercente._DA_Iban.Trim <> "" Then
                datiAzienda = datiAzienda & vbNewLine & "Iban: " & _Esercente._DA_Iban.Trim
            End If


            datiReport.AziendaR4 = datiAzienda


            datiReport.DestinatarioR1 = _Cliente.denominazione
            datiReport.DestinatarioR2 = _Cliente.via
            datiReport.DestinatarioR3 = _Cliente.nomecomune
            Dim datiCliente As String = ""

            ' The client's VAT and tax codes share one line, each preceded by a label from `_DG`.
            If _Cliente.piva <> "" Then
                datiCliente = _DG("00270522") & _Cliente.piva & " "
            End If

            If _Cliente.codfisc <> "" Then
                datiCliente = datiCliente & _DG("00270523") & _Cliente.codfisc & " "
            End If

            datiReport.DestinatarioR4 = datiCliente
            datiReport.DestinatarioR5 = ""
            datiReport.DestinatarioR6 = ""
            datiReport.DestinatarioR7 = ""
            datiReport.Note = ""
            datiReport.Iban = ""
            datiReport.Banca = ""
            datiReport.Pagamento = ""
            ' The period is hidden on the report when its display check box is unchecked.
            datiReport.OmettiDate = Not _chkVisualizzaPeriodo.Checked
            datiReport.codiceAzienda = AppParameters.Azienda
            datiReport.dataInizioRicerca = _dtpDalladata.Value
            datiReport.dataFineRicerca = _dtpAlladata.Value
            datiReport.NumeroDocumento = _DatiGeneraliDoc.Numero
            ' Builds the date as day/month/year with zero padding, so day 5 of month 3 becomes
            ' "05/03/" followed by the four-digit year.
            datiReport.DataDocumento = Format(_DatiGeneraliDoc.Data.Day, "00").ToString & "/" & Format(_DatiGeneraliDoc.Data.Month, "00").ToString & "/" & Format(_DatiGeneraliDoc.Data.Year, "0000").ToString

            With _frmViewer

                .DatiAttestatoVenditaEmesso = datiReport

                .Azienda = AppParameters.Azienda
                .DataInizioVendita = _dtpDalladata.Value
                .DataFineVendita = _dtpAlladata.Value
                .Cliente = _Cliente.denominazione
                .codCliente = _Cliente.codice
                .NumeroDocumento = _DatiGeneraliDoc.Numero
                ' Unlike the struct field above, this value uses `CStr`, so its format follows the
                ' current culture.
                .DataDocumento = CStr(_DatiGeneraliDoc.Data)
            End With

            ' The PDF path is recorded even when the viewer is not shown.
            _reportPathSave = _frmViewer.GetDiskFileName & ".pdf"

            ' The dialog opens only when `_generaInSequenza` is 1 or less. Otherwise the viewer is
            ' prepared but not displayed.
            If _generaInSequenza <= 1 Then _frmViewer.ShowDialog(Me)

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            Throw ex

        End Try
    End Sub


End Class
