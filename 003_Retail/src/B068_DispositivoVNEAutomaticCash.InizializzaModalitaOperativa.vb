' Drives a cash-handling device over HTTP by posting small JSON commands, each keyed by a numeric
' "tipo", and reading a JSON reply whose "req_status" must be 1 for success. INIZIALIZZA logs the
' operator in, then sets which controls show through REFRESH_MODALITA_OPERATIVA_DINAMICA. When
' _modalita is 0 it starts a payment or withdrawal at once, chosen by the sign of
' _importoPagamentoErogazione; in other modes the operator starts them from buttons that read an
' amount from a keypad dialog. Device ids for pending transactions are kept in
' _codicePagamentoInCorso and _codiceErogazioneInCorso, and either being non-blank makes both
' buttons refuse a new one. Amounts travel as whole cents, capped at 999999.
Imports System.Net
Imports System.Web.Script.Serialization
Imports System.Text

Partial Public Class B068_DispositivoVNEAutomaticCash
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends command tipo 41 by calling HttpPostResponse directly on the configured URL rather than
    ''' through EseguiCMD, so being Shared it needs no form instance. The return value is set to
    ''' False before the call and again in the Catch.
    ''' </summary>
    Public Shared Function TERMINATE_DEVICE() As Boolean
        TERMINATE_DEVICE = False
        Try
            Dim cmdString As String = ""
            Dim respString As String = ""

            cmdString = "{""tipo"":41}"

            Dim result As Byte()
            ' Starts at ExpectationFailed so the variable holds a non-OK value unless the post
            ' reports a different one.
            Dim status As HttpStatusCode = HttpStatusCode.ExpectationFailed
            result = HttpPostResponse(_VG_VNEAutomaticCash_URL, cmdString, status)
            ' A missing reply is turned into the text "NULL" rather than decoded as UTF-8.
            If Not result Is Nothing Then
                respString = Encoding.UTF8.GetString(result)
            Else
                respString = "NULL"
            End If
        Catch ex As Exception
            ' Errors here are only traced, not shown, unlike the form methods, which hand the
            ' trace result to Msg.Err.
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            TERMINATE_DEVICE = False
            Exit Function
        End Try
    End Function

    '********************************************************************************************************************************************************************
    'INIZIALIZZA
    '********************************************************************************************************************************************************************
    Private Sub INIZIALIZZA()
        ' Order matters: login first, then control layout, then in mode 0 the automatic
        ' transaction. A failed login closes the form, and any exception is shown through Msg.Err
        ' and also closes it.
        Try
            '------------------------------------------------------------------------------------------------------------------------------------------------------------
            Dim d_READSTATUS As HttpStatusCode
            Dim cmdString As String
            Dim respString As String
            '------------------------------------------------------------------------------------------------------------------------------------------------------------
            Dim js As JavaScriptSerializer
            ' result and json are late-bound Objects, so json("req_status") is resolved at run
            ' time against the Dictionary(Of String, Object) that JavaScriptSerializer returns for
            ' a JSON object; a reply without that key throws and ends in the Catch.
            Dim result
            Dim json As Object
            '------------------------------------------------------------------------------------------------------------------------------------------------------------

            _codiceOperatoreINTERO = CInt(Mid(Operatore._codice, 9, 8))

            ' _importoPagamentoErogazione is in cents; for example 1250 becomes 12.5 before stdFRM
            ' formats it for the label.
            _lblTOTALESCONTRINO.Text = GestioneMatematica.stdFRM(_importoPagamentoErogazione / 100)

            ' opName is the integer cut earlier from characters 9 to 16 of Operatore._codice, so a
            ' code ending in 00001234 sends 1234; a short or non-numeric slice makes CInt throw,
            ' which the Catch reports before closing the form.
            cmdString = "{""tipo"":40,""opName"":" & _codiceOperatoreINTERO & "}"
            respString = ""
            ' d_READSTATUS and respString are read back after the call; login counts as done only
            ' when the HTTP status is OK and the reply also carries req_status 1.
            Call EseguiCMD(cmdString, d_READSTATUS, respString, False)
            If d_READSTATUS <> HttpStatusCode.OK Then
                Msg.Info("LogIn VNEAutomatiCash non riuscito.", True, 0)
                Me.Close()
                Exit Sub
            Else
                js = New JavaScriptSerializer
                result = js.Deserialize(Of Object)(respString)
                json = result
                ' OrElse stops before indexing, so a reply that deserializes to Nothing is treated
                ' as a failure instead of throwing.
                If IsNothing(json) OrElse json("req_status") <> 1 Then
                    Msg.Info("LogIn VNEAutomatiCash non riuscito.", True, 0)
                    Me.Close()
                    Exit Sub
                End If
            End If

            ' Layout runs in every mode once login has succeeded; only mode 0 continues below into
            ' an automatic transaction.
            Call REFRESH_MODALITA_OPERATIVA_DINAMICA()

            If _modalita = 0 Then
                ' The sign picks the operation: -2500 sends a withdrawal (tipo 10) of 2500 cents,
                ' 0 closes the form since nothing is to be moved, and 1250 sends a payment (tipo
                ' 1) of 1250 cents.
                Select Case _importoPagamentoErogazione
                    Case Is < 0
                        ' The cap is checked on the absolute value, so -1000000 is refused and the
                        ' form closes before anything is sent.
                        If (0 - _importoPagamentoErogazione) > 999999 Then
                            Call Msg.Info("Importo superiore al massimo consentito.", True, 0)
                            Me.Close()
                            Exit Sub
                        End If
                        'Prelievo------------------------------------------------------------------------------------------
                        respString = ""
                        ' The denomination is whatever text _cmbTaglio holds at this point; in
                        ' mode 0 the layout step has just hidden that combo, so the operator
                        ' cannot change it here.
                        cmdString = "{""tipo"":10,""importo"":" & CInt(0 - _importoPagamentoErogazione).ToString & ",""taglio"":""" & _cmbTaglio.Text & """}"
                        Call EseguiCMD(cmdString, d_READSTATUS, respString, False)
                        ' Unlike the payment branch, a failed withdrawal request only shows the
                        ' message and leaves the form open.
                        If d_READSTATUS <> HttpStatusCode.OK Then
                            Msg.Info("Richiesta prelievo VNEAutomatiCash non riuscita.", True, 0)
                            Exit Sub
                        Else
                            js = New JavaScriptSerializer
                            result = js.Deserialize(Of Object)(respString)
                            json = result
                            If IsNothing(json) OrElse json("req_status") <> 1 Then
                                Msg.Info("Richiesta prelievo VNEAutomatiCash non riuscita.", True, 0)
                                Exit Sub
                            Else
                                ' Storing the returned id marks the withdrawal as pending, which
                                ' makes the command buttons refuse new transactions; Refresh
                                ' repaints so the id appears straight away.
                                _codiceErogazioneInCorso = json("id")
                                _txtPrelievoPendente.Text = _codiceErogazioneInCorso
                                Me.Refresh()
                            End If
                        End If
                    Case 0
                        Me.Close()
                    Case Is > 0
                        If _importoPagamentoErogazione > 999999 Then
                            Call Msg.Info("Importo superiore al massimo consentito.", True, 0)
                            Me.Close()
                            Exit Sub
                        End If
                        'Pagamento-----------------------------------------------------------------------------------------
                        respString = ""
                        ' A positive amount is sent unchanged, already in cents, after passing the
                        ' same 999999 cap.
                        cmdString = "{""tipo"":1,""importo"":" & _importoPagamentoErogazione.ToString & "}"
                        Call EseguiCMD(cmdString, d_READSTATUS, respString, False)
                        If d_READSTATUS <> HttpStatusCode.OK Then
                            Msg.Info("Richiesta pagamento VNEAutomatiCash non riuscita.", True, 0)
                            Me.Close()
                            Exit Sub
                        Else
                            js = New JavaScriptSerializer
                            result = js.Deserialize(Of Object)(respString)
                            json = result
                            If IsNothing(json) OrElse json("req_status") <> 1 Then
                                Msg.Info("Richiesta pagamento VNEAutomatiCash non riuscita.", True, 0)
                                Me.Close()
                                Exit Sub
                            Else
                                ' The payment id is kept as pending in the same way as a
                                ' withdrawal id, blocking further manual transactions while
                                ' non-blank.
                                _codicePagamentoInCorso = json("id")
                                _txtPagamentoPendente.Text = _codicePagamentoInCorso
                                Me.Refresh()
                            End If
                        End If
                End Select
            End If

        Catch ex As Exception
            ' The text returned by TraceErr is what the user sees, and the form then closes, so a
            ' start-up error never leaves it half initialised.
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Me.Close()
            Exit Sub
        End Try
    End Sub

    '********************************************************************************************************************************************************************
    'REFRESH_MODALITA_OPERATIVA_DINAMICA
    '********************************************************************************************************************************************************************
    Private Sub REFRESH_MODALITA_OPERATIVA_DINAMICA()
        ' Visibility depends only on _modalita, operator permissions and
        ' _VG_VNEAutomaticCash_ViewDebug. In mode 0 every command button and both option buttons
        ' are hidden because the transaction runs on its own, while content panels and totals
        ' follow CASHKEEPER_VEDICONTENUTO and debug controls follow the debug flag in both modes.
        Try
            '-------------------------------------------------------------------------------------------------------------------------------------------------------
            If _modalita = 0 Then
                _btnCMD_01.Visible = False
                _btnCMD_03.Visible = False

                _rdbRestituisci.Visible = False
                _rdbAccettaPagamentoParziale.Visible = False

                _btnCMD_10.Visible = False
                _cmbTaglio.Visible = False

                _btnCMD_30.Visible = False
                _btnCMD_31.Visible = False

                _btnCMD_50.Visible = False
                _btnCMD_51.Visible = False

                _btnCMD_55.Visible = False

                _btnCMD_60.Visible = False

                _grbBANCONOTE.Visible = Operatore._permessi.CASHKEEPER_VEDICONTENUTO
                _grbMONETE.Visible = Operatore._permessi.CASHKEEPER_VEDICONTENUTO
                _lblGRANTotaleDESC.Visible = Operatore._permessi.CASHKEEPER_VEDICONTENUTO
                _lblGRANTotale.Visible = Operatore._permessi.CASHKEEPER_VEDICONTENUTO

                _rtbTEST.Visible = _VG_VNEAutomaticCash_ViewDebug
                _lblStatus.Visible = _VG_VNEAutomaticCash_ViewDebug
            Else
                ' Outside mode 0 the payment, option, 30, 31, 50 and 51 controls are always shown;
                ' the rest are gated by permissions below.
                _btnCMD_01.Visible = True
                _btnCMD_03.Visible = True

                _rdbRestituisci.Visible = True
                _rdbAccettaPagamentoParziale.Visible = True

                ' The withdrawal button and its denomination combo share CASHKEEPER_EMISSIONE, so
                ' a withdrawal can only be started from the form when the combo is also visible.
                _btnCMD_10.Visible = Operatore._permessi.CASHKEEPER_EMISSIONE
                _cmbTaglio.Visible = Operatore._permessi.CASHKEEPER_EMISSIONE

                _btnCMD_30.Visible = True
                _btnCMD_31.Visible = True

                _btnCMD_50.Visible = True
                _btnCMD_51.Visible = True

                ' Commands 55 and 60 each follow their own permission, CASHKEEPER_RESET and
                ' CASHKEEPER_CASSETTO.
                _btnCMD_55.Visible = Operatore._permessi.CASHKEEPER_RESET

                _btnCMD_60.Visible = Operatore._permessi.CASHKEEPER_CASSETTO

                _grbBANCONOTE.Visible = Operatore._permessi.CASHKEEPER_VEDICONTENUTO
                _grbMONETE.Visible = Operatore._permessi.CASHKEEPER_VEDICONTENUTO
                _lblGRANTotaleDESC.Visible = Operatore._permessi.CASHKEEPER_VEDICONTENUTO
                _lblGRANTotale.Visible = Operatore._permessi.CASHKEEPER_VEDICONTENUTO

                _rtbTEST.Visible = _VG_VNEAutomaticCash_ViewDebug
                _lblStatus.Visible = _VG_VNEAutomaticCash_ViewDebug
            End If
        Catch ex As Exception
            ' A layout error is shown but, unlike in INIZIALIZZA, does not close the form.
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Exit Sub
        End Try
    End Sub

    '********************************************************************************************************************************************************************
    'ESEGUI PAGAMENTO - 1
    '
    '
    'cmd response:
    '  "{""id"":" & id & ",""importo"":" & importo & ",""tipo"":1}"
    '********************************************************************************************************************************************************************
    Private Sub _btnCMD_01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCMD_01.Click
        ' Starts a manual payment: refuses while any transaction is pending, reads an amount from
        ' the keypad, converts it to cents, checks range, sends tipo 1 and records the returned
        ' id.
        Try
            '------------------------------------------------------------------------------------------------------------------------------------------------------------
            Dim d_READSTATUS As System.Net.HttpStatusCode
            Dim cmdString As String
            Dim respString As String
            '------------------------------------------------------------------------------------------------------------------------------------------------------------
            Dim js As JavaScriptSerializer
            Dim result
            Dim json As Object
            Dim contoIMPORTO As Integer 'Senza virgola!!!!!
            '------------------------------------------------------------------------------------------------------------------------------------------------------------

            If _codicePagamentoInCorso.Trim <> "" Or _codiceErogazioneInCorso.Trim <> "" Then
                ' Either pending id being non-blank means a transaction is already open, so at
                ' most one is started from these buttons at a time.
                Call Msg.Info("Transazione in corso.", True, 0)
                Exit Sub
            End If

            '---------------------------------------------------------------------------------------------------------------
            'TASTIERINO: Importo da incassare
            _bufferTastierino = 0
            ' Both buffers are reset before the dialog and read after it closes, so a previous
            ' entry or cancel cannot be read back as this one.
            _bufferAnnulloTastierino = False
            _tastNum = New V006_CommonKeypad(Me.ParentForm, "Inserire il totale da incassare...", 0, False, True, False, 2, True)
            _tastNum.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, hence the explicit
            ' Dispose before dropping the reference.
            _tastNum.Dispose()
            _tastNum = Nothing
            If _bufferAnnulloTastierino = False Then
                ' The keypad value is in currency units, so 12.34 becomes 1234 cents.
                contoIMPORTO = _bufferTastierino * 100
                If contoIMPORTO < 0 Then
                    Call Msg.Info("Importo negativo non consentito.", True, 0)
                    Exit Sub
                End If
                ' 999999 cents is 9999.99 on the keypad; entering 10000 gives 1000000 and is
                ' refused before any command is sent.
                If contoIMPORTO > 999999 Then
                    Call Msg.Info("Importo superiore al massimo consentito.", True, 0)
                    Exit Sub
                End If
                respString = ""
                cmdString = "{""tipo"":1,""importo"":" & contoIMPORTO.ToString & "}"
                Call EseguiCMD(cmdString, d_READSTATUS, respString, False)
                ' Here a failed request only shows the message; the form stays open so the
                ' operator can try again.
                If d_READSTATUS <> HttpStatusCode.OK Then
                    Msg.Info("Richiesta pagamento VNEAutomatiCash non riuscita.", True, 0)
                    Exit Sub
                Else
                    js = New JavaScriptSerializer
                    result = js.Deserialize(Of Object)(respString)
                    json = result
                    If IsNothing(json) OrElse json("req_status") <> 1 Then
                        Msg.Info("Richiesta pagamento VNEAutomatiCash non riuscita.", True, 0)
                        Exit Sub
                    Else
                        ' The total label changes only after the device has accepted the payment
                        ' and returned req_status 1.
                        _lblTOTALESCONTRINO.Text = GestioneMatematica.stdFRM(contoIMPORTO / 100)
                        _codicePagamentoInCorso = json("id")
                        _txtPagamentoPendente.Text = _codicePagamentoInCorso
                    End If
                End If
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Exit Sub
        End Try
    End Sub

    '********************************************************************************************************************************************************************
    'ESEGUI PRELIEVO - 10
    '
    '
    'cmd response:
    '  "{""id"":" & id & ",""importo"":" & importo & "}"
    '********************************************************************************************************************************************************************
    Private Sub _btnCMD_10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCMD_10.Click
        ' Starts a manual withdrawal using the same steps as the payment button, but sends tipo 10
        ' with the denomination text from _cmbTaglio.
        Try
            '------------------------------------------------------------------------------------------------------------------------------------------------------------
            Dim d_READSTATUS As System.Net.HttpStatusCode
            Dim cmdString As String
            Dim respString As String
            '------------------------------------------------------------------------------------------------------------------------------------------------------------
            Dim js As JavaScriptSerializer
            Dim result
            Dim json As Object
            Dim contoIMPORTO As Integer 'Senza virgola!!!!!
            '------------------------------------------------------------------------------------------------------------------------------------------------------------
            If _codicePagamentoInCorso.Trim <> "" Or _codiceErogazioneInCorso.Trim <> "" Then
                ' A pending payment blocks a withdrawal just as a pending withdrawal does.
                Call Msg.Info("Transazione in corso.", True, 0)
                Exit Sub
            End If

            '---------------------------------------------------------------------------------------------------------------
            'TASTIERINO: Prelievo da erogare
            _bufferTastierino = 0
            ' Reset here for the same reason as in the payment button, since both handlers share
            ' these keypad buffers.
            _bufferAnnulloTastierino = False
            _tastNum = New V006_CommonKeypad(Me.ParentForm, "Inserire il totale da emettere...", 0, False, True, False, 2, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing
            If _bufferAnnulloTastierino = False Then
                ' For example an entry of 50 becomes 5000 cents.
                contoIMPORTO = _bufferTastierino * 100
                If contoIMPORTO < 0 Then
                    Call Msg.Info("Importo negativo non consentito.", True, 0)
                    Exit Sub
                End If
                ' Same cap as for payments: 9999.99 is the largest amount accepted.
                If contoIMPORTO > 999999 Then
                    Call Msg.Info("Importo superiore al massimo consentito.", True, 0)
                    Exit Sub
                End If
                respString = ""
                ' The denomination is sent as a quoted JSON string built from the combo text
                ' exactly as it stands.
                cmdString = "{""tipo"":10,""importo"":" & contoIMPORTO.ToString & ",""taglio"":""" & _cmbTaglio.Text & """}"
                Call EseguiCMD(cmdString, d_READSTATUS, respString, False)
                If d_READSTATUS <> HttpStatusCode.OK Then
                    Msg.Info("Richiesta prelievo VNEAutomatiCash non riuscita.", True, 0)
                    Exit Sub
                Else
                    js = New JavaScriptSerializer
                    result = js.Deserialize(Of Object)(respString)
                    json = result
                    If IsNothing(json) OrElse json("req_status") <> 1 Then
                        Msg.Info("Richiesta prelievo VNEAutomatiCash non riuscita.", True, 0)
                        Exit Sub
                    Else
                        ' A withdrawal is shown as a negative total, so 5000 cents shows as -50,
                        ' matching the sign INIZIALIZZA uses to pick a withdrawal.
                        _lblTOTALESCONTRINO.Text = GestioneMatematica.stdFRM(-contoIMPORTO / 100)
                        _codiceErogazioneInCorso = json("id")
                        _txtPrelievoPendente.Text = _codiceErogazioneInCorso
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception is shown through Msg.Err; the form stays open and no id is stored.
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Exit Sub
        End Try
    End Sub

End Class
