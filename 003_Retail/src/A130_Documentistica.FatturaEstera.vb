' Builds the summary and header data for an electronic invoice from a stored procedure, checks
' amounts and purchase-order fields against regex patterns taken from _VG_ADE_dictOfRegex, and
' decides which form controls are shown. The choice depends on _documentType and _clienteCorrente.
' The methods share form state: the combo selections feed the stored procedure, results land in
' _DatiRiepilogoDoc and _DatiGeneraliDoc, and validated purchase-order data lands in
' _datiOrdineAcquisto. DecimalValidator relies on RimuoviZeriNonSignificativi and IsValid. isForFE
' is the common gate for the invoice-only controls and checks.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports Retail.AdE

Partial Public Class A130_Documentistica
    Inherits System.Windows.Forms.Form

#Region "FATTURA ESTERA"

    Private Sub CalcoloDatiRiepilogoDocESTERA(ByRef errCode As Integer)

        Try

            ' A new table on each call, so rows from an earlier calculation never mix with the
            ' current ones.
            _DatiRiepilogoDoc = New DataTable("ADE_FT_ORDINARIA_DATI_RIEPILOGO")
            ' Nine slots, indices 0 to 8. Indices 4, 5, 6 and 7 are read back below as outputs, so
            ' the positions here must stay in step with those reads.
            Dim ArrParam(8) As SqlClient.SqlParameter
            Using conn As New SqlConnection(GestioneDB.CNS)
                conn.Open()

                ArrParam(0) = GestioneDB.GetPar__IN("@contoAttivo", _contoAttivo, SqlDbType.BigInt, 0)
                ArrParam(1) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
                ' Needs an esigibilità item to be selected. A Nothing SelectedValue makes ToString
                ' throw, and that ends in errCode -1.
                ArrParam(2) = GestioneDB.GetPar__IN("@esigibilitaIVA", _cmbListaEsigibilitaIVA.SelectedValue.ToString(), SqlDbType.NVarChar, 2)
                ArrParam(3) = GestioneDB.GetPar__IN("@codGruppoEscluso", _VG_DOCUMENTI_GRUPPO_ESCLUSO, SqlDbType.NChar, 16)
                ArrParam(4) = GestioneDB.GetPar_OUT("@importoTotaleDocumento", String.Empty, SqlDbType.NVarChar, 50)
                ArrParam(5) = GestioneDB.GetPar_OUT("@arrotondamento", String.Empty, SqlDbType.NVarChar, 50)
                ArrParam(6) = GestioneDB.GetPar_OUT("@errCode", 0, SqlDbType.Int, 0)
                ArrParam(7) = GestioneDB.GetPar_OUT("@importoTotalePagamento", String.Empty, SqlDbType.NVarChar, 50)
                ArrParam(8) = GestioneDB.GetPar__IN("@idAliquota", _cmbAliquota.SelectedValue, SqlDbType.Int, 0)

                ' No transaction is passed. The output values are read from ArrParam after this
                ' call returns.
                GestioneDB.FillDataTableBySPInTransazione(conn, Nothing, "SP_DOCUMENTI_VENDITA_DATI_RIEPILOGO_FROM_CONTO_ESTERE", ArrParam, _DatiRiepilogoDoc)

                ' A non-zero code leaves _DatiGeneraliDoc with whatever values it held before this
                ' call.
                If CInt(ArrParam(6).Value) <> 0 Then
                    errCode = -2
                    Exit Sub
                Else
                    _DatiGeneraliDoc.TipoDocumento = _documentType.ToString()
                    If True Then
                        _DatiGeneraliDoc.Divisa = "EUR"
                    End If
                    ' The amounts are kept as the NVarChar strings the procedure returned, with no
                    ' numeric formatting here.
                    _DatiGeneraliDoc.ImportoTotaleDocumento = ArrParam(4).Value
                    _DatiGeneraliDoc.Arrotondamento = ArrParam(5).Value
                    If True Then
                        ' The trimmed text is capped at 200 characters: a 250-character causale
                        ' keeps its first 200, and blank text becomes String.Empty.
                        If _cmbCausali.Text.Trim.Length > 200 Then
                            _DatiGeneraliDoc.Causale = _cmbCausali.Text.Trim.Substring(0, 200)
                        ElseIf _cmbCausali.Text.Trim.Length > 0 Then
                            _DatiGeneraliDoc.Causale = _cmbCausali.Text.Trim
                        Else
                            _DatiGeneraliDoc.Causale = String.Empty
                        End If
                    End If
                    _DatiGeneraliDoc.ImportoPagamento = ArrParam(7).Value
                End If
            End Using

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Checks the shape first, optionally normalises trailing zeros, then matches a regex picked by
    ''' decimals: 2, -8 or 8. Any other value for decimals skips the regex step. Every failure
    ''' throws, with the original input in the message.
    ''' </summary>
    Private Function DecimalValidator(ByVal input As String, ByVal delimiter As Char, ByVal decimals As Integer, Lun As Byte, Optional ByVal formatter As String = "") As String
        Dim NewInput As String
        Try
            ' Lun is a Byte, so the length limit can be at most 255.
            If input.Length > Lun Then Throw New Exception("Valore troppo grande per il valore decimal: " + input)
            ' Strings shorter than 4 characters are rejected outright.
            If input.Length < 4 Then Throw New Exception("Errore nella struttura del valore decimal: " + input)
            If Split(input, " ").Length > 1 Then Throw New Exception("Errore nella struttura del valore decimal: " + input)
            ' Exactly one delimiter is allowed: "1.2.3" splits into 3 parts and fails.
            If Split(input, delimiter).Length <> 2 Then Throw New Exception("Errore nella struttura del valore decimal: " + input)
            ' The delimiter must sit 3rd from the end for 2 decimals and 9th from the end for 8.
            ' For example, "1234.5" with decimals 2 has "4" at that spot and throws. The value -8
            ' gets no position check here.
            If (decimals = 2 AndAlso input.Substring(input.Length - 3, 1) <> delimiter) OrElse (decimals = 8 AndAlso input.Substring(input.Length - 9, 1) <> delimiter) Then
                Throw New Exception("Errore nella struttura del valore decimal: " + input)
            End If
            NewInput = String.Empty
            ' With "#.00" the zero handling always uses the default "." separator, whatever
            ' delimiter was passed.
            Select Case formatter
                Case "#.00"
                    NewInput = RimuoviZeriNonSignificativi(input, 2)
                Case Else
                    NewInput = input
            End Select
            Select Case decimals
                Case 2
                    If Not IsValid(NewInput, _VG_ADE_dictOfRegex("Amount2DecimalType")) Then Throw New Exception("Errore nella formattazione del valore decimal: " + input)
                Case -8
                    If Not IsValid(NewInput, _VG_ADE_dictOfRegex("Amount8DecimalType")) Then Throw New Exception("Errore nella formattazione del valore decimal: " + input)
                Case 8
                    If Not IsValid(NewInput, _VG_ADE_dictOfRegex("QuantitaType")) Then Throw New Exception("Errore nella formattazione del valore decimal: " + input)
            End Select
            Return NewInput
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Strips trailing zeros after the separator, drops the separator if no decimals remain, then
    ''' pads with zeros up to numeroZeri decimals. For example, "3.000" with 0 gives "3", and
    ''' "12.500" with 2 becomes "12.5" then "12.50".
    ''' </summary>
    Private Function RimuoviZeriNonSignificativi(ByVal stringaNumero As String, ByVal numeroZeri As Byte, Optional separatore As Char = ".") As String
        Dim returnVal As String = stringaNumero
        Dim carattere As Object
        Dim numeroDaAggiungere As Integer

        Try

            ' A blank input is returned unchanged, so no separator or zeros are added to it.
            If stringaNumero.Trim.Length = 0 Then Return returnVal

            ' The loop only runs while a separator is present, so zeros in the integer part are
            ' never removed: "100" with 2 becomes "100.00".
            While returnVal.Contains(separatore)
                If returnVal.Length > 1 Then
                    carattere = Mid(returnVal, Len(returnVal), 1)
                Else
                    Exit While
                End If
                Select Case carattere
                    Case separatore
                        returnVal = Mid(returnVal, 1, Len(returnVal) - 1)
                        Exit While
                    Case "0"
                        returnVal = Mid(returnVal, 1, Len(returnVal) - 1)
                    Case Else
                        Exit While
                End Select
            End While

            If numeroZeri > 0 Then
                If Not returnVal.Contains(separatore) Then returnVal = returnVal & separatore
                ' The number of decimals wanted minus the number present. For "1.234" with 2 it is
                ' negative, so nothing is added and nothing is cut.
                numeroDaAggiungere = numeroZeri - (returnVal.Length - (returnVal.IndexOf(separatore) + 1))
                If numeroDaAggiungere > 0 Then returnVal = returnVal & StrDup(numeroDaAggiungere, "0")
            End If
        Catch ex As Exception
            Throw ex
        End Try

        Return returnVal
    End Function
    ''' <summary>
    ''' value is passed ByRef but never modified. A malformed pattern throws out of Regex.IsMatch to
    ''' the caller.
    ''' </summary>
    Private Function IsValid(ByRef value As String, pattern As String) As Boolean
        Try
            Return Regex.IsMatch(value, pattern)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' True only for the four invoice types, and only when the customer is not flagged
    ''' ADE_SoggettoNonObbligatoFE and _VG_ADE_stop is off.
    ''' </summary>
    Private Function isForFE() As Boolean
        Try
            Dim result As Boolean = False
            Select Case _documentType
                Case _Enumerazioni.ValueDocumentType.Fattura,
             _Enumerazioni.ValueDocumentType.FatturaImmediata,
             _Enumerazioni.ValueDocumentType.FatturaDoppia,
             _Enumerazioni.ValueDocumentType.FatturaAcconto
                    result = True
                Case Else
                    result = False
            End Select
            If _clienteCorrente.ADE_SoggettoNonObbligatoFE = True OrElse _VG_ADE_stop Then result = False
            If result Then Return True

            Return False
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Private Function isEsteraSocieta() As Boolean
        Try
            ' The nation code is trimmed and upper-cased first, so " it " counts as Italy. A
            ' natural person never qualifies, whatever the nation.
            If Not _clienteCorrente.ADE_Nazione.ToUpper.Trim = "IT" AndAlso Not _clienteCorrente.ADE_PersonaFisica Then Return True
            Return False
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Private Function GestioneOrdiniAcquisto() As Boolean
        Dim res As Boolean = False
        Try
            ' AndAlso binds tighter than OrElse, so the test reduces to "any of order number, CIG
            ' or CUP is filled". When all three are empty the method returns True and leaves
            ' _datiOrdineAcquisto as it was.
            If _txtIdOrdAcquisto.Text.Trim() = String.Empty AndAlso
            (_txtCIG.Text.Trim() <> String.Empty OrElse _txtCUP.Text.Trim() <> String.Empty) OrElse
            _txtIdOrdAcquisto.Text.Trim <> String.Empty Then

                ' CIG or CUP without an order number is refused. Exit Function returns the
                ' function's implicit default, False, not res.
                If _txtIdOrdAcquisto.Text.Trim() = String.Empty Then
                    res = False
                    Msg.Err("Campo Numero Ordine Acquisto vuoto")
                    Exit Function
                ElseIf Not IsValid(_txtIdOrdAcquisto.Text, _VG_ADE_dictOfRegex("String20Type")) Then
                    res = False
                    Msg.Err("Campo Numero Ordine Acquisto non valido")
                    Exit Function
                End If
                ' Rebuilt on each successful pass. ORDINE is stored as typed, while CUP and CIG
                ' are stored trimmed. CUP and CIG share the same String15Type pattern.
                _datiOrdineAcquisto = New Dictionary(Of String, String)
                Call _datiOrdineAcquisto.Add("ORDINE", _txtIdOrdAcquisto.Text)
                If _txtCUP.Text.Trim() <> String.Empty Then
                    If Not IsValid(_txtCUP.Text, _VG_ADE_dictOfRegex("String15Type")) Then
                        res = False
                        Msg.Err("Campo Numero CUP non valido")
                        Exit Function
                    Else
                        Call _datiOrdineAcquisto.Add("CUP", _txtCUP.Text.Trim())
                    End If
                End If
                If _txtCIG.Text.Trim() <> String.Empty Then
                    If Not IsValid(_txtCIG.Text, _VG_ADE_dictOfRegex("String15Type")) Then
                        res = False
                        Msg.Err("Campo Numero CIG non valido")
                        Exit Function
                    Else
                        Call _datiOrdineAcquisto.Add("CIG", _txtCIG.Text.Trim())
                    End If
                End If
            End If
            res = True
        Catch ex As Exception
            res = False
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
        Return res
    End Function
    ''' <summary>
    ''' The checks run in a fixed order, and True needs all of these: the service is enabled,
    ''' _VG_ADE_serviceType is 1, the user confirms, and both the merchant's _DA_mail and the
    ''' customer's mail match the Mail pattern. A warning is shown only where a message branch
    ''' applies, and any exception silently gives False.
    ''' </summary>
    Private Function sendBccToCliente() As Boolean
        Try
            If Not _VG_ADE_serviceEnabled AndAlso _Esercente._PEC_enabled Then
                Msg.Info("Installare il Servizio esterno BELNEZA o disabilitare l'invio Pec dell'esercente se abilitato per errore, non sarà inviata la notifica al cliente per questo Documento.")
                Return False
            ElseIf Not _VG_ADE_serviceEnabled Then
                Return False
            ElseIf _VG_ADE_serviceEnabled AndAlso _VG_ADE_serviceType <> 1 AndAlso _Esercente._PEC_enabled Then
                Msg.Info("Installare il Servizio esterno BELNEZA con i settaggi per l'Invio PEC o disabilitare l'invio Pec dell'esercente se abilitato per errore, non sarà inviata la notifica al cliente per questo Documento.")
                Return False
            ElseIf _VG_ADE_serviceType <> 1 Then
                Return False
            ElseIf Not Msg.Question("Si desidera inviare Una Notifica tramite Mail al cliente del documento Elettronico Generato?") Then
                Return False
            ElseIf Not IsValid(_Esercente._DA_mail, _VG_ADE_dictOfRegex("Mail")) Then
                Msg.Info("L'indirizzo Mail nei Contatti dell' Intestatario non risulta valido, non sarà inviata la notifica al cliente per questo Documento.")
                Return False
            ElseIf Not IsValid(_clienteCorrente.mail.Trim(), _VG_ADE_dictOfRegex("Mail")) Then
                Msg.Info("L'indirizzo Mail nell'anagrafica del Cliente non risulta valido, non sarà inviata la notifica per questo Documento.")
                Return False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Sends the selected payment code (4 characters) to the stored procedure and returns its
    ''' 16-character NChar output. On error the fault is shown and String.Empty is returned.
    ''' </summary>
    Private Function ADE_returnCodicePagamentoBELNEZA() As String
        Try
            Using conn As New SqlConnection(GestioneDB.CNS)
                conn.Open()
                Dim ArrPar(1) As SqlClient.SqlParameter
                ArrPar(0) = GestioneDB.GetPar__IN("@adeCode", _cmbDenPagamento.SelectedValue.ToString(), SqlDbType.NChar, 4)
                ArrPar(1) = GestioneDB.GetPar_OUT("@result", String.Empty, SqlDbType.NChar, 16)
                GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_ADE_RETURN_CODE_PAGAMENTO_BELNEZA", ArrPar, 0)

                Return CStr(ArrPar(1).Value)
            End Using
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
            Return String.Empty
        End Try
    End Function
    ''' <summary>
    ''' Loads the full customer through the generic search form and edits it in a modal dialog. It
    ''' then reloads _clienteCorrente from the database, so any changes saved in the dialog show up
    ''' in the form through ShowAnaCliente.
    ''' </summary>
    Private Sub OpenAnaCliente()
        Try
            Dim frm As New A041_Clienti(Me, Nothing, 0, 0)
            Dim ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "CLIENTI", _Enumerazioni.ValueCallerToReturned.Cliente, _Enumerazioni.ModalityQuery.General, "")
            frm.Cliente = ricerca.getfullclientebycode(_clienteCorrente.codice)
            ricerca.Dispose()
            ricerca = Nothing

            frm.ShowDialog(Me)
            frm.Dispose()

            Dim err As Short = 0
            'ricarico il cliente
            _clienteCorrente = getfullclientebycode(_clienteCorrente.codice)

            ShowAnaCliente(err)
            Dim errSet As Short = err
            If errSet <> 0 Then
                Msg.Err(_DG("88880505"))
                Exit Sub
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Each listed character becomes "_", so the length is kept: "a/b c" becomes "a_b_c". On an
    ''' exception the fault is only traced, and the partly replaced string is returned.
    ''' </summary>
    Private Function ReplaceCaratteriNonValidi(ByVal input As String) As String
        Dim toReturn As String = input
        Try
            toReturn = Replace(toReturn, "/", "_")
            toReturn = Replace(toReturn, "\", "_")
            toReturn = Replace(toReturn, "|", "_")
            toReturn = Replace(toReturn, ":", "_")
            toReturn = Replace(toReturn, " ", "_")
            toReturn = Replace(toReturn, ">", "_")
            toReturn = Replace(toReturn, "<", "_")
            toReturn = Replace(toReturn, "*", "_")
            toReturn = Replace(toReturn, "?", "_")
            toReturn = Replace(toReturn, "'", "_")
            toReturn = Replace(toReturn, "!", "_")
            toReturn = Replace(toReturn, "&", "_")
            toReturn = Replace(toReturn, "^", "_")
            toReturn = Replace(toReturn, "ì", "_")
            toReturn = Replace(toReturn, "%", "_")
            toReturn = Replace(toReturn, "$", "_")
            toReturn = Replace(toReturn, """", "_")
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        End Try
        Return toReturn
    End Function
    ''' <summary>
    ''' Counts the enabled cash-machine flags, but only whether the count is above zero matters.
    ''' </summary>
    Private Function cashMachineEnabled() As Boolean
        Dim toReturn As Boolean = False
        Dim result As Integer = 0

        Try
            If _VG_SafePay_state Then result += 1
            If _VG_GLORYCashEVO_state Then result += 1
            If _VG_CASHLOGY_state Then result += 1
            If _VG_CashKeeper_Enable Then result += 1
            If _VG_CashGuard_Enable Then result += 1
            If _VG_VNEAutomaticCash_Enable Then result += 1
            If _VG_CASHMATIC_state Then result += 1
            If _VG_MISTERUP_state Then result += 1
            If _VG_CashDro_Enabled Then result += 1

            ' Mid with start 9 takes the payment code from its 9th character (1-based) onward.
            ' Only that tail is compared with the cash payment code.
            If result > 0 AndAlso Mid(CodPagamento.Trim.ToUpper, 9) = _VG_SCONTRINO_codicePagamentoContanti Then toReturn = True
        Catch ex As Exception
            Throw ex
        End Try

        Return toReturn
    End Function
    ''' <summary>
    ''' Read-only access to the form's _docWithCashMachine field.
    ''' </summary>
    Public ReadOnly Property _docWithCashMachine_() As DocumentiWithCashMachines
        Get
            Return _docWithCashMachine
        End Get
    End Property
    ''' <summary>
    ''' isForFE is evaluated again for each control, and the six controls always end with the same
    ''' visibility.
    ''' </summary>
    Private Sub visualizzaDatiAordineAcquisto()
        Try
            _txtIdOrdAcquisto.Visible = isForFE()
            _lblIdAcq.Visible = isForFE()
            _txtCIG.Visible = isForFE()
            _lblCIG.Visible = isForFE()
            _txtCUP.Visible = isForFE()
            _lblCUP.Visible = isForFE()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' True only when the no-AdE payment option is on and the document does not go through isForFE.
    ''' Any exception gives False.
    ''' </summary>
    Private Function noAdEPagamenti() As Boolean
        Try
            If _VG_ModalityPagamenti_NoAdE_Enabled AndAlso Not isForFE() Then Return True
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Sub _chkAbilitaDataScadenza_CheckedChanged(sender As Object, e As EventArgs)
        Try
            _dtp_DataScadenzaPagamento.Enabled = DirectCast(sender, CheckBox).Checked
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Builds yyyy-MM-dd by zero-padding each part, independent of culture: month 3 and day 5
    ''' become "03" and "05". On failure it returns String.Empty after reporting.
    ''' </summary>
    Private Function ADE_FormattaData(ByVal data As Date) As String
        Dim retVal As String = String.Empty
        Try
            retVal = String.Concat(
            data.Year.ToString.PadLeft(4, "0"),
            "-",
            data.Month.ToString.PadLeft(2, "0"),
            "-",
            data.Day.ToString.PadLeft(2, "0"))
        Catch ex As Exception
            retVal = String.Empty
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
        Return retVal
    End Function
    ''' <summary>
    ''' The due-date controls show only for the four invoice types, and then only when the
    ''' customer's payment method is not MP01 or _VG_ADE_ForzaPagamento is set.
    ''' </summary>
    Private Sub ADE_VisualizzaDataScadenza()

        Try

            Dim res As Boolean = False

            Select Case _documentType
                Case _Enumerazioni.ValueDocumentType.Fattura,
             _Enumerazioni.ValueDocumentType.FatturaImmediata,
             _Enumerazioni.ValueDocumentType.FatturaDoppia,
             _Enumerazioni.ValueDocumentType.FatturaAcconto
                    res = True
            End Select

            If res Then
                If _clienteCorrente.ADE_CodeModalitaPagamento <> ModalitaPagamentoType.MP01 OrElse _VG_ADE_ForzaPagamento Then res = True Else res = False
            Else
                res = False
            End If

            If res Then
                _Lbl_DataScadenzaPagamento.Visible = True
                _dtp_DataScadenzaPagamento.Visible = True
                ' Both branches leave the checkbox unchecked, so a due date is only taken after
                ' the user ticks it again. The picker's Enabled state follows the checkbox through
                ' the handler above.
                _chkAbilitaDataScadenza.Checked = False
                _chkAbilitaDataScadenza.Visible = True
            Else
                _Lbl_DataScadenzaPagamento.Visible = False
                _dtp_DataScadenzaPagamento.Visible = False
                _chkAbilitaDataScadenza.Checked = False
                _chkAbilitaDataScadenza.Visible = False
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Acts only when _VG_Documenti_SMALL_Type is 1. If the user confirms, the type becomes 2 and
    ''' the document becomes FatturaImmediata. Otherwise both stay unchanged.
    ''' </summary>
    Private Sub DdtMascheratoDaFtDiCortesia()
        Try
            If _VG_Documenti_SMALL_Type = 1 Then
                If Msg.Question("Emetti il documento da Stampante RT?") Then
                    _VG_Documenti_SMALL_Type = 2
                    _documentType = _Enumerazioni.ValueDocumentType.FatturaImmediata
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Binds _cmbAliquota to CODICE → trimmed DENOMINAZIONE pairs from ListaAliquote through a
    ''' BindingSource. A duplicate CODICE makes Dictionary.Add throw, and the error is reported with
    ''' the combo left unbound.
    ''' </summary>
    Private Sub gestioneComboListaAliquote(Optional ByVal selectedValue As Integer = 26)
        Dim aliquote As New Dictionary(Of Integer, String)
        Try
            For Each dr As DataRow In ListaAliquote.Rows
                ' Both row values are Objects: CODICE is converted to Integer and DENOMINAZIONE is
                ' trimmed through late binding.
                aliquote.Add(dr("CODICE"), dr("DENOMINAZIONE").trim())
            Next
            With _cmbAliquota
                .DisplayMember = "Value"
                .ValueMember = "Key"
                .DataSource = New BindingSource(aliquote, Nothing)
                .SelectedValue = selectedValue
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
#End Region

End Class
