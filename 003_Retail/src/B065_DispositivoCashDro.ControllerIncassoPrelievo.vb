' Runs the operator actions of the cash-device form: cash-in, transfer to the cassette and a keyed
' cash-out. Each button handler first lists operations still running on the device and ends them
' one by one after the operator confirms. It then asks the device for a new operation, acquires
' its id and stores it in _operazioneInCorso. Finally it enables _tmrCONTROLLER, whose ticks poll
' that id, update the amount labels and the cassette levels, and finish the operation once its
' state is "F". The sign of _importoPagamentoErogazione, shared between the buttons and the timer,
' tells the tick which kind of operation it is following.
Imports System.Threading
Imports Newtonsoft.Json
Imports Retail.B065_DispositivoCashDro.Models

Partial Public Class B065_DispositivoCashDro
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Polls the operation stored in _operazioneInCorso on every tick. While the operation is open,
    ''' it only refreshes the labels and the levels view. When the state is "F", it stops the timer,
    ''' reports the result to the caller if _modalita is 0, and confirms receipt of the operation to
    ''' the device. It then clears the id, reloads the levels and, if _modalita is 0, closes the
    ''' form.
    ''' </summary>
    Private Sub _tmrCONTROLLER_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _tmrCONTROLLER.Tick
        ' Static flag that stops the tick from re-entering. Message boxes raised inside the tick
        ' run a modal message loop, and the WinForms timer keeps firing during that loop.
        Static inEsecuzione As Boolean = False

        ' Skips a tick that arrives while an earlier one is still working.
        If inEsecuzione Then Exit Sub

        Try
            inEsecuzione = True
            Dim risposta As RESP_StatoIdOperazione_2_4

            ' Asks the device for the state of the current operation. The call is synchronous, so
            ' the UI thread waits for the reply.
            Dim jsonResponse As String = Cashdro.StatoIdOperazione_2_4(_VG_CashDro_IpAddress, _VG_CashDro_UID, _VG_CashDro_PWD, _operazioneInCorso)
            ' Mirrors the last command, the web request and the trimmed raw reply into the output
            ' box, so each exchange can be read on screen; the same pattern follows every device
            ' call in this file.
            _rtbOutput.Text = Cashdro.LastCmdExecDEBUG & "|" & Cashdro.LastWebReqDEBUG : _rtbOutput.Text &= vbNewLine & jsonResponse.Trim

            ' Returns Nothing when either JSON layer fails to parse. In that case the labels keep
            ' their previous values and only the level check at the end of the tick runs.
            risposta = INTERPRETE_StatoIdOperazione_2_4(jsonResponse)
            If IsNothing(risposta) = False Then
                ' The sign of _importoPagamentoErogazione picks the view. It is 0 for cash-in and
                ' transfer, positive for a payment and negative for a cash-out. Device amounts are
                ' integer cents, so each one is divided by 100 before formatting.
                Select Case _importoPagamentoErogazione
                    Case 0
                        _lblDepositoDESC.Text = "DEPOSITO"
                        _lblTOTALESCONTRINO.Text = Format(0, "#,##0.00")
                        ' Example: a totalin of "1250" is shown as 12.50. With no receipt total,
                        ' progressPartial fills the change label.
                        _lblDEPOSITO.Text = Format(CInt(risposta.operation.totalin) / 100, "#,##0.00")
                        _lblCAMBIO.Text = Format(CInt(risposta.operation.progressPartial) / 100, "#,##0.00")

                    Case Is > 0
                        'PAGAMENTO
                        _lblDepositoDESC.Text = "DEPOSITO"
                        ' For a payment, the label shows the requested total next to what has been
                        ' inserted so far.
                        _lblTOTALESCONTRINO.Text = Format(CInt(risposta.operation.total) / 100, "#,##0.00")
                        _lblDEPOSITO.Text = Format(CInt(risposta.operation.totalin) / 100, "#,##0.00")
                        ' The label shows total minus inserted, so it goes negative once the
                        ' customer overpays. Example: total 1000 and totalin 1500 give
                        ' (1000-1500)/100 = -5.00.
                        _lblCAMBIO.Text = Format(CDec((CInt(risposta.operation.total) - CInt(risposta.operation.totalin)) / 100), "#,##0.00")

                    Case Is < 0
                        'EROGAZIONE
                        _lblDepositoDESC.Text = "EROGATO"
                        ' For a cash-out, progressPartial plays the part that totalin plays in a
                        ' payment: it is the amount paid out so far.
                        _lblTOTALESCONTRINO.Text = Format(CInt(risposta.operation.total) / 100, "#,##0.00")
                        _lblDEPOSITO.Text = Format(CInt(risposta.operation.progressPartial) / 100, "#,##0.00")
                        ' Shows the amount still to pay out. Example: total 2000 and
                        ' progressPartial 500 give 15.00.
                        _lblCAMBIO.Text = Format(CDec((CInt(risposta.operation.total) - CInt(risposta.operation.progressPartial)) / 100), "#,##0.00")
                End Select

                'CHIUSURA OPERAZIONE
                If risposta.operation.state = "F" Then
                    ' Stops polling before any dialog or follow-up call, so a finished operation
                    ' is handled only once.
                    _tmrCONTROLLER.Enabled = False
                    ' With _modalita 0, the form was opened by a receipt form (A012_Scontrino),
                    ' and the results are written into that form's trigger fields.
                    If _modalita = 0 Then

                        With risposta.operation
                            ' Both change triggers are reset to zero before the switch below. This
                            ' way, any branch that does not set them leaves zeros rather than
                            ' values from an earlier operation.
                            DirectCast(_chiamante, A012_Scontrino)._trigger_lastOperationIDCashDro = _operazioneInCorso
                            DirectCast(_chiamante, A012_Scontrino)._trigger_RestoCashDro = 0
                            DirectCast(_chiamante, A012_Scontrino)._trigger_RestoNonErogatoCashDro = 0

                            ' Same sign rule as the label switch above.
                            Select Case _importoPagamentoErogazione
                                Case 0
                                    DirectCast(_chiamante, A012_Scontrino)._trigger_TransazioneCashDroAperta = False
                                    DirectCast(_chiamante, A012_Scontrino)._trigger_RestoCashDro = 0
                                    DirectCast(_chiamante, A012_Scontrino)._trigger_RestoNonErogatoCashDro = 0
                                Case Is > 0
                                    'PAGAMENTO
                                    DirectCast(_chiamante, A012_Scontrino)._trigger_TransazioneCashDroAperta = False
                                    ' Passes the inserted amount to the receipt in currency units,
                                    ' for example totalin 1500 becomes 15.00.
                                    DirectCast(_chiamante, A012_Scontrino).CTRLREMOTO_Resto_Direct(CDec(.totalin) / 100)
                                    ' Change due in cents, computed as inserted minus total.
                                    ' Example: total 1000 and totalin 1500 give 500.
                                    DirectCast(_chiamante, A012_Scontrino)._trigger_RestoCashDro = 0 - CInt(.total) + CInt(.totalin)
                                    ' Adds totalout to the change. Example: with total 1000 and
                                    ' totalin 1500, a totalout of x makes this 500 + x.
                                    DirectCast(_chiamante, A012_Scontrino)._trigger_RestoNonErogatoCashDro = 0 - CInt(.total) + CInt(.totalin) + CInt(.totalout)
                                ' A cash-out counts as done only when total + totalout is 0 or
                                ' less, for example total 2000 with totalout -2000. Otherwise
                                ' _trigger_TransazioneCashDroAperta is left unchanged and only a
                                ' message is shown.
                                Case Is < 0
                                    'EROGAZIONE
                                    If CInt(.total) + CInt(.totalout) > 0 Then
                                        Msg.Info("Erogazione non riuscita.")
                                        'non erogato - rimane aperto
                                    Else
                                        DirectCast(_chiamante, A012_Scontrino)._trigger_TransazioneCashDroAperta = False
                                        DirectCast(_chiamante, A012_Scontrino)._trigger_RestoCashDro = 0
                                        DirectCast(_chiamante, A012_Scontrino)._trigger_RestoNonErogatoCashDro = 0
                                    End If
                            End Select
                        End With

                    Else
                        ' When no receipt form is waiting, only a failed cash-out is reported;
                        ' other outcomes need no action here.
                        Select Case _importoPagamentoErogazione
                            Case Is < 0
                                'EROGAZIONE
                                If CInt(risposta.operation.total) + CInt(risposta.operation.totalout) > 0 Then
                                    Msg.Info("Erogazione non riuscita.")
                                    'non erogato - rimane aperto
                                End If
                        End Select

                    End If






                    ' Confirms to the device that the finished operation has been received. This
                    ' runs in every mode, and whether or not a cash-out failed.
                    jsonResponse = Cashdro.ConfermaRicezioneIdOperazione_2_6(_VG_CashDro_IpAddress, _VG_CashDro_UID, _VG_CashDro_PWD, _operazioneInCorso)
                    _rtbOutput.Text = Cashdro.LastCmdExecDEBUG & "|" & Cashdro.LastWebReqDEBUG : _rtbOutput.Text &= vbNewLine & jsonResponse.Trim
                    Me.Refresh()
                    ' Success is recognised only by an exact string match on the trimmed reply.
                    ' Any other text, even JSON with the same meaning, triggers the message.
                    If jsonResponse.Trim <> "{""code"":1,""data"":""""}" Then
                        Msg.Info("Importazione operazione " & _operazioneInCorso & " non riuscita.")
                    End If

                    Me.Refresh()

                    ' Clears the id, so _btnTermina no longer acts on an operation that has
                    ' already ended.
                    _operazioneInCorso = ""

                    ' Reloads the cassette levels, showing the cassette contents according to the
                    ' _chbVediCassetto checkbox. If this fails, the form stays open even when
                    ' _modalita is 0.
                    jsonResponse = Cashdro.ControlloLivelli_2_8(_VG_CashDro_IpAddress, _VG_CashDro_UID, _VG_CashDro_PWD, "1")
                    If INTERPRETE_VISUALIZZATORE_ControlloLivelli_2_8(jsonResponse, Me._chbVediCassetto.Checked) = False Then
                        Msg.Info("Recupero livelli macchina non riuscito.")
                        Exit Sub
                    Else
                        ' Closing happens only after both the confirmation and the level reload,
                        ' so the receipt form reads its triggers once the device work is done.
                        If _modalita = 0 Then
                            Me.Close()
                            Exit Sub
                        End If
                    End If


                End If
            End If

            ' Runs on every tick that reaches this point, so the level view stays current while
            ' the operation is in progress.
            jsonResponse = Cashdro.ControlloLivelli_2_8(_VG_CashDro_IpAddress, _VG_CashDro_UID, _VG_CashDro_PWD, "1")
            If INTERPRETE_VISUALIZZATORE_ControlloLivelli_2_8(jsonResponse, Me._chbVediCassetto.Checked) = False Then
                Msg.Info("Recupero livelli macchina non riuscito.")
                Exit Sub
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, messaggio:="", addInfo:="", debugMode:=_VG_errMode))
            Exit Sub
        Finally
            ' Resetting the flag in Finally lets the next tick run even after an exception or an
            ' early Exit Sub.
            inEsecuzione = False
        End Try


    End Sub

    ''' <summary>
    ''' Starts a transfer to the cassette. It needs the CASHKEEPER_TRASFERIMENTO permission, first
    ''' ends any pending device operation, and then acquires the new operation id for the timer.
    ''' </summary>
    Private Sub _btnTrasfToCass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnTrasfToCass.Click

        Try

            'INTERVENTO OPERATORE

            'PREREQUISITO DI ABILITAZIONE PERMESSO (ISTRUZIONE)
            If Operatore._permessi.CASHKEEPER_TRASFERIMENTO = False Then
                Msg.Info("Abilitare permesso TRASFERIMENTO.")
                Exit Sub
            End If

            Dim risposta As RESP_OperazioneInEsecuzione_2_15
            Dim jsonResponse As String

            'INIZIO: ANNULLAMENTO ID OPERAZIONE EVENTUALMENTE IN SOSPESO
            'RICHIEDERE LISTA OPERAZIONI IN CORSO (2.15)
            While 1

                ' Asks for the operations currently running on the device. The loop repeats until
                ' none is reported.
                jsonResponse = Cashdro.ListaOperazioniInEsecuzione_2_15(_VG_CashDro_IpAddress, _VG_CashDro_UID, _VG_CashDro_PWD)
                _rtbOutput.Text = Cashdro.LastCmdExecDEBUG & "|" & Cashdro.LastWebReqDEBUG : _rtbOutput.Text &= vbNewLine & jsonResponse.Trim

                risposta = INTERPRETE_OperazioneInEsecuzione_2_15(jsonResponse)
                ' An OperationId of "-1", or a reply that cannot be parsed, ends the cleanup.
                If IsNothing(risposta) OrElse risposta.OperationId = "-1" Then
                    Exit While
                End If

                'ESEGUIRE CANCELLAZIONE ID OPERAZIONE
                If Msg.Question("Operazione numero " & risposta.OperationId & " in corso." & vbNewLine & "Terminarla?") = False Then
                    Exit Sub
                End If

                ' Ends the listed operation with code "2". The operator can refuse the prompt
                ' above, which aborts the whole action and starts nothing new.
                jsonResponse = Cashdro.CancellaTerminaIdOperazione_2_5(_VG_CashDro_IpAddress, _VG_CashDro_UID, _VG_CashDro_PWD, risposta.OperationId, "2")
                _rtbOutput.Text = Cashdro.LastCmdExecDEBUG & "|" & Cashdro.LastWebReqDEBUG : _rtbOutput.Text &= vbNewLine & jsonResponse.Trim

                ' Waits one second before listing again, so the next reply reflects the
                ' cancellation.
                Thread.Sleep(1000)

            End While

            'FINE: ANNULLAMENTO ID OPERAZIONE EVENTUALMENTE IN SOSPESO


            _importoPagamentoErogazione = 0

            'RICHIEDERE IMPORTAZIONE TOTALE (2.2.9)
            jsonResponse = Cashdro.TrasferimentoAlCassetto_2_2_9(_VG_CashDro_IpAddress, _VG_CashDro_UID, _VG_CashDro_PWD, AppParameters.Postazione, Operatore._codice)
            ' Setting _importoPagamentoErogazione to 0 just before this makes the timer treat the
            ' operation as cash-in/transfer: no receipt total, and a plain close for the caller.
            _rtbOutput.Text = Cashdro.LastCmdExecDEBUG & "|" & Cashdro.LastWebReqDEBUG : _rtbOutput.Text &= vbNewLine & jsonResponse.Trim

            Dim rispTrasferimentoAlCassetto_2_2_9 As RESP_GENERIC_RESPONSE
            ' The envelope's data field holds the new operation id, which is used for the
            ' acquisition below and then kept for polling.
            rispTrasferimentoAlCassetto_2_2_9 = JsonConvert.DeserializeObject(Of RESP_GENERIC_RESPONSE)(jsonResponse)

            'RICHIEDERE ACQUISIZIONE ID OPERAZIONE (2.3)
            If rispTrasferimentoAlCassetto_2_2_9.code = 1 Then
                ' The operation only becomes active after this acquisition step; the request alone
                ' does not start polling.
                jsonResponse = Cashdro.AcquisizioneIdOperazione_2_3(_VG_CashDro_IpAddress, _VG_CashDro_UID, _VG_CashDro_PWD, AppParameters.Postazione, Operatore._codice, rispTrasferimentoAlCassetto_2_2_9.data)
                _rtbOutput.Text = Cashdro.LastCmdExecDEBUG & "|" & Cashdro.LastWebReqDEBUG : _rtbOutput.Text &= vbNewLine & jsonResponse.Trim

                Dim rispAcquisizioneIdOperazione As RESP_GENERIC_RESPONSE
                rispAcquisizioneIdOperazione = JsonConvert.DeserializeObject(Of RESP_GENERIC_RESPONSE)(jsonResponse)

                If rispAcquisizioneIdOperazione IsNot Nothing AndAlso rispAcquisizioneIdOperazione.code = 1 Then
                    ' The id comes from the first request's reply, not from the acquisition reply.
                    _operazioneInCorso = rispTrasferimentoAlCassetto_2_2_9.data
                    _tmrCONTROLLER.Enabled = True
                Else
                    Msg.Info("Avvio trasferimento non riuscito.")
                End If

            Else
                Msg.Info("Trasferimento non riuscito.")
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, messaggio:="", addInfo:="", debugMode:=_VG_errMode))
        End Try


    End Sub

    ''' <summary>
    ''' Starts a cash-in and follows the same sequence as the transfer: cleanup of pending
    ''' operations, request, acquisition, timer. No permission is checked first.
    ''' </summary>
    Private Sub _btnIncasso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnIncasso.Click

        Try

            Dim risposta As RESP_OperazioneInEsecuzione_2_15
            Dim jsonResponse As String

            'INIZIO: ANNULLAMENTO ID OPERAZIONE EVENTUALMENTE IN SOSPESO
            'RICHIEDERE LISTA OPERAZIONI IN CORSO (2.15)
            While 1

                ' The cleanup loop is the same as in the transfer handler: list, ask, end with
                ' code "2", wait one second, repeat.
                jsonResponse = Cashdro.ListaOperazioniInEsecuzione_2_15(_VG_CashDro_IpAddress, _VG_CashDro_UID, _VG_CashDro_PWD)
                _rtbOutput.Text = Cashdro.LastCmdExecDEBUG & "|" & Cashdro.LastWebReqDEBUG : _rtbOutput.Text &= vbNewLine & jsonResponse.Trim

                risposta = INTERPRETE_OperazioneInEsecuzione_2_15(jsonResponse)
                If IsNothing(risposta) OrElse risposta.OperationId = "-1" Then
                    Exit While
                End If

                'ESEGUIRE CANCELLAZIONE ID OPERAZIONE
                If Msg.Question("Operazione numero " & risposta.OperationId & " in corso." & vbNewLine & "Terminarla?") = False Then
                    Exit Sub
                End If

                jsonResponse = Cashdro.CancellaTerminaIdOperazione_2_5(_VG_CashDro_IpAddress, _VG_CashDro_UID, _VG_CashDro_PWD, risposta.OperationId, "2")
                _rtbOutput.Text = Cashdro.LastCmdExecDEBUG & "|" & Cashdro.LastWebReqDEBUG : _rtbOutput.Text &= vbNewLine & jsonResponse.Trim

                Thread.Sleep(1000)

            End While
            'FINE: ANNULLAMENTO ID OPERAZIONE EVENTUALMENTE IN SOSPESO


            _importoPagamentoErogazione = 0

            'RICHIEDERE IMPORTAZIONE TOTALE (2.2.5)
            jsonResponse = Cashdro.Incasso_2_2_5(_VG_CashDro_IpAddress, _VG_CashDro_UID, _VG_CashDro_PWD, AppParameters.Postazione, Operatore._codice)
            _rtbOutput.Text = Cashdro.LastCmdExecDEBUG & "|" & Cashdro.LastWebReqDEBUG : _rtbOutput.Text &= vbNewLine & jsonResponse.Trim

            Dim rispIncasso_2_2_5 As RESP_GENERIC_RESPONSE
            ' Reads the reply envelope. A code of 1 is the only value treated as accepted.
            rispIncasso_2_2_5 = JsonConvert.DeserializeObject(Of RESP_GENERIC_RESPONSE)(jsonResponse)

            'RICHIEDERE ACQUISIZIONE ID OPERAZIONE (2.3)
            If rispIncasso_2_2_5.code = 1 Then
                jsonResponse = Cashdro.AcquisizioneIdOperazione_2_3(_VG_CashDro_IpAddress, _VG_CashDro_UID, _VG_CashDro_PWD, AppParameters.Postazione, Operatore._codice, rispIncasso_2_2_5.data)
                _rtbOutput.Text = Cashdro.LastCmdExecDEBUG & "|" & Cashdro.LastWebReqDEBUG : _rtbOutput.Text &= vbNewLine & jsonResponse.Trim

                Dim rispAcquisizioneIdOperazione As RESP_GENERIC_RESPONSE
                rispAcquisizioneIdOperazione = JsonConvert.DeserializeObject(Of RESP_GENERIC_RESPONSE)(jsonResponse)

                If rispAcquisizioneIdOperazione IsNot Nothing AndAlso rispAcquisizioneIdOperazione.code = 1 Then
                    ' Storing the id and enabling the timer together hands control to
                    ' _tmrCONTROLLER_Tick.
                    _operazioneInCorso = rispIncasso_2_2_5.data
                    _tmrCONTROLLER.Enabled = True
                Else
                    Msg.Info("Avvio incasso non riuscito.")
                End If

            Else
                Msg.Info("Incasso non riuscito.")
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, messaggio:="", addInfo:="", debugMode:=_VG_errMode))
        End Try

    End Sub

    ''' <summary>
    ''' Starts a cash-out of an amount typed on the keypad. It needs the CASHKEEPER_EMISSIONE
    ''' permission and clears pending operations first. The amount is stored as a negative number of
    ''' cents, so the timer handles it as a payout.
    ''' </summary>
    Private Sub _btnPrelievo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnPrelievo.Click

        Try
            'INTERVENTO OPERATORE

            'PREREQUISITO DI ABILITAZIONE PERMESSO (ISTRUZIONE)
            If Operatore._permessi.CASHKEEPER_EMISSIONE = False Then
                Msg.Info("Abilitare permesso EMISSIONE.")
                Exit Sub
            End If

            Dim risposta As RESP_OperazioneInEsecuzione_2_15
            Dim jsonResponse As String

            'INIZIO: ANNULLAMENTO ID OPERAZIONE EVENTUALMENTE IN SOSPESO
            'RICHIEDERE LISTA OPERAZIONI IN CORSO (2.15)
            While 1

                jsonResponse = Cashdro.ListaOperazioniInEsecuzione_2_15(_VG_CashDro_IpAddress, _VG_CashDro_UID, _VG_CashDro_PWD)
                _rtbOutput.Text = Cashdro.LastCmdExecDEBUG & "|" & Cashdro.LastWebReqDEBUG : _rtbOutput.Text &= vbNewLine & jsonResponse.Trim

                risposta = INTERPRETE_OperazioneInEsecuzione_2_15(jsonResponse)
                If IsNothing(risposta) OrElse risposta.OperationId = "-1" Then
                    Exit While
                End If

                'ESEGUIRE CANCELLAZIONE ID OPERAZIONE
                If Msg.Question("Operazione numero " & risposta.OperationId & " in corso." & vbNewLine & "Terminarla?") = False Then
                    Exit Sub
                End If

                jsonResponse = Cashdro.CancellaTerminaIdOperazione_2_5(_VG_CashDro_IpAddress, _VG_CashDro_UID, _VG_CashDro_PWD, risposta.OperationId, "2")
                _rtbOutput.Text = Cashdro.LastCmdExecDEBUG & "|" & Cashdro.LastWebReqDEBUG : _rtbOutput.Text &= vbNewLine & jsonResponse.Trim

                Thread.Sleep(1000)

            End While
            'FINE: ANNULLAMENTO ID OPERAZIONE EVENTUALMENTE IN SOSPESO


            _importoPagamentoErogazione = 0

            ' Both keypad buffers are reset before the dialog opens. The keypad events fill them
            ' while ShowDialog blocks, so stale values cannot leak in from an earlier entry.
            _bufferTastierino = 0
            _bufferAnnulloTastierino = False
            ' The new keypad instance is assigned to _tastNum, so its valoreConfermato and
            ' annullamento events reach the handlers below.
            _tastNum = New V006_CommonKeypad(Me.ParentForm, "Inserire il totale da emettere...", 0, False, True, False, 2, True)



            ' ShowDialog blocks until the keypad closes. By then RicezioneDaTastierino or
            ' ImmissioneAnnullataDaTastierino has already updated the buffers.
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            ' If the keypad was cancelled, _importoPagamentoErogazione stays 0, and the request
            ' block below is skipped.
            If _bufferAnnulloTastierino = True Then
                'nessun incasso
            Else
                'Cash ha confermato l'importo

                Dim pagamentoConfermato As Integer = CInt(_bufferTastierino * 100)

                'Verifica limiti
                If pagamentoConfermato < 0 Then
                    ' The keyed value is converted to cents. Example: 25.50 becomes 2550. Negative
                    ' values are refused.
                    Msg.Info("Importo negativo non consentito.")
                    Exit Sub
                End If

                ' The upper limit is 999999 cents, which is 9,999.99 in currency units.
                If pagamentoConfermato > 999999 Then
                    Msg.Info("Importo superiore al massimo consentito.")
                    Exit Sub
                End If

                'Cash ha confermato l'importo

                _importoPagamentoErogazione = 0 - pagamentoConfermato
                ' The amount is stored as negative, for example -2550. The negative sign is what
                ' the tick uses to select the cash-out branches.
                Me.Refresh()

            End If

            ' An amount of 0, from a cancelled entry or a confirmed zero, sends nothing to the
            ' device.
            If _importoPagamentoErogazione = 0 Then
            Else
                'RICHIEDERE PAGAMENTO/EROGAZIONE (2.2.2)
                jsonResponse = Cashdro.Pagamento_2_2_2(_VG_CashDro_IpAddress, _VG_CashDro_UID, _VG_CashDro_PWD, AppParameters.Postazione, Operatore._codice, "{""amount"":""" & 0 - _importoPagamentoErogazione & """}")
                ' The amount was sent as 0 minus the stored value, which gives back the positive
                ' cents. Example: -2550 is sent as {"amount":"2550"}.
                _rtbOutput.Text = Cashdro.LastCmdExecDEBUG & "|" & Cashdro.LastWebReqDEBUG : _rtbOutput.Text &= vbNewLine & jsonResponse.Trim

                Dim rispPagamentoErogazione_2_2_2 As RESP_GENERIC_RESPONSE
                rispPagamentoErogazione_2_2_2 = JsonConvert.DeserializeObject(Of RESP_GENERIC_RESPONSE)(jsonResponse)

                'RICHIEDERE ACQUISIZIONE ID OPERAZIONE (2.3)
                If rispPagamentoErogazione_2_2_2.code = 1 Then
                    jsonResponse = Cashdro.AcquisizioneIdOperazione_2_3(_VG_CashDro_IpAddress, _VG_CashDro_UID, _VG_CashDro_PWD, AppParameters.Postazione, Operatore._codice, rispPagamentoErogazione_2_2_2.data)
                    _rtbOutput.Text = Cashdro.LastCmdExecDEBUG & "|" & Cashdro.LastWebReqDEBUG : _rtbOutput.Text &= vbNewLine & jsonResponse.Trim

                    Dim rispAcquisizioneIdOperazione As RESP_GENERIC_RESPONSE
                    rispAcquisizioneIdOperazione = JsonConvert.DeserializeObject(Of RESP_GENERIC_RESPONSE)(jsonResponse)

                    If rispAcquisizioneIdOperazione IsNot Nothing AndAlso rispAcquisizioneIdOperazione.code = 1 Then
                        ' From here on the cash-out is followed by the timer exactly like the
                        ' other operations.
                        _operazioneInCorso = rispPagamentoErogazione_2_2_2.data
                        _tmrCONTROLLER.Enabled = True
                    Else
                        Msg.Info("Avvio erogazione non riuscita.")
                    End If
                Else
                    Msg.Info("Erogazione non riuscita.")
                End If
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, messaggio:="", addInfo:="", debugMode:=_VG_errMode))
        End Try

    End Sub

    ''' <summary>
    ''' Ends the operation being followed, using code "1". This differs from the code "2" used by
    ''' the cleanup loops.
    ''' </summary>
    Private Sub _btnTermina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnTermina.Click

        Try
            ' Does nothing when no operation is being followed, for example after the tick has
            ' cleared the id on completion.
            If _operazioneInCorso.Trim <> "" Then
                ' Only sends the request. Polling continues, and the tick sees the resulting state
                ' and performs the usual closing steps.
                Dim jsonResponse As String = Cashdro.CancellaTerminaIdOperazione_2_5(_VG_CashDro_IpAddress, _VG_CashDro_UID, _VG_CashDro_PWD, _operazioneInCorso.Trim, "1")
                _rtbOutput.Text = Cashdro.LastCmdExecDEBUG & "|" & Cashdro.LastWebReqDEBUG : _rtbOutput.Text &= vbNewLine & jsonResponse.Trim
            End If



        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, messaggio:="", addInfo:="", debugMode:=_VG_errMode))
            Exit Sub

        End Try

    End Sub

    ''' <summary>
    ''' Si scatena quando viene immesso un valore da tastierino e premuto Conferma.
    ''' </summary>
    ''' <param name="valore">Valore comprensivo di eventuali decimali.</param>
    ''' <param name="inPercentuale">Indica se il valore deve essere considerato come % o cifra. [ NON UTILIZZARE ]</param>
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        'Scatta quando viene confermato un valore con Invio (Enter) o il tasto in basso
        Try

            ' Stores the confirmed value in currency units with decimals. _btnPrelievo_Click reads
            ' it after the keypad dialog returns.
            _bufferTastierino = valore
            _bufferInPercentuale = inPercentuale


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, messaggio:="", addInfo:="", debugMode:=_VG_errMode))

        End Try

    End Sub

    ''' <summary>
    ''' Si scatena quando viene digitato un tasto diverso da quello per la cancellazione
    ''' </summary>
    ''' <param name="valore">Nuovo valore ottenuto digitando il numero stesso.</param>
    ''' <param name="inPercentuale">Indica se il valore deve essere considerato come % o cifra. [ NON UTILIZZARE ]</param>
    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato

        ' Intermediate keystrokes are ignored; only the confirmed value is used.
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, messaggio:="", addInfo:="", debugMode:=_VG_errMode))

        End Try

    End Sub

    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        'Questa viene usata quando l'utente preme il pulsante in alto a destra

        Try
            ' Marks the entry as cancelled, so the cash-out handler sends no request.
            _bufferAnnulloTastierino = True

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, messaggio:="", addInfo:="", debugMode:=_VG_errMode))

        End Try

    End Sub

    ''' <summary>
    ''' Decodes a status reply in two stages: first the generic envelope, then its data field, which
    ''' is itself a JSON string describing the operation.
    ''' </summary>
    Private Function INTERPRETE_StatoIdOperazione_2_4(ByVal jsonResponse As String) As RESP_StatoIdOperazione_2_4

        Dim risposta As RESP_StatoIdOperazione_2_4

        Try

            Dim rispStatoIdOperazione_2_4 As RESP_GENERIC_RESPONSE
            ' A reply that is not valid JSON fails here.
            rispStatoIdOperazione_2_4 = JsonConvert.DeserializeObject(Of RESP_GENERIC_RESPONSE)(jsonResponse)

            ' A missing or malformed data field fails here. Every such exception is caught below.
            risposta = JsonConvert.DeserializeObject(Of RESP_StatoIdOperazione_2_4)(rispStatoIdOperazione_2_4.data)

        Catch ex As Exception
            ' Every parsing failure collapses to Nothing, which callers treat as no usable state.
            risposta = Nothing
        End Try

        Return risposta

    End Function


    ''' <summary>
    ''' Uses the same two-stage decoding as the status reply, for the list of running operations. A
    ''' Nothing result ends the cleanup loops just like an id of "-1".
    ''' </summary>
    Private Function INTERPRETE_OperazioneInEsecuzione_2_15(ByVal jsonResponse As String) As RESP_OperazioneInEsecuzione_2_15

        Dim risposta As RESP_OperazioneInEsecuzione_2_15

        Try

            Dim rispOperazioneInEsecuzione_2_15 As RESP_GENERIC_RESPONSE
            rispOperazioneInEsecuzione_2_15 = JsonConvert.DeserializeObject(Of RESP_GENERIC_RESPONSE)(jsonResponse)

            ' The inner object supplies the OperationId compared against "-1" by the button
            ' handlers.
            risposta = JsonConvert.DeserializeObject(Of RESP_OperazioneInEsecuzione_2_15)(rispOperazioneInEsecuzione_2_15.data)

        Catch ex As Exception
            risposta = Nothing
        End Try

        Return risposta

    End Function


End Class
