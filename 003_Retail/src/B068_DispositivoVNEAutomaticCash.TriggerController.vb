' Each timer tick refreshes the change shown for the current receipt, then polls the cash device
' through EseguiCMD with hand-built JSON requests and reads the replies with JavaScriptSerializer.
' A pending payment id (_codicePagamentoInCorso) is polled with a type 2 request, and a pending
' withdrawal id (_codiceErogazioneInCorso) with a type 11 request. A terminal outcome clears that
' id, which stops further polling, and in daScontrino mode it reports back to the calling
' A012_Scontrino through its trigger fields and closes the form. Last, a type 20 status request
' redraws the note recycler and coin hopper inventories whenever the reply text changes. A failed
' payment or withdrawal poll exits the tick early, so the status poll is skipped until a later
' tick.
Imports System.Net
Imports System.Web.Script.Serialization

Partial Public Class B068_DispositivoVNEAutomaticCash
    Inherits System.Windows.Forms.Form

#Region " TRIGGER CONTROLLER "

    ''' <summary>
    ''' Gestione controllo della spedizione di comandi pendenti in fase di Timer Tick
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _tmrCONTROLLER_Tick(sender As Object, e As EventArgs) Handles _tmrCONTROLLER.Tick

        ' Outer handler: any exception not caught by the inner status-poll block, such as a label
        ' that cannot be parsed, goes to the error report at the end of the method.
        Try
            Dim i_ValoreTransazione As Decimal
            Dim i_ValoreDeposito As Decimal
            ' Both labels hold amounts formatted by stdFRM, and CDec parses them back. Text that
            ' is not numeric throws here, before any device request is sent.
            i_ValoreTransazione = CDec(_lblTOTALESCONTRINO.Text)
            i_ValoreDeposito = CDec(_lblDEPOSITO.Text)
            ' Change is the total minus the deposit. For example, a total of 10.00 with 12.00
            ' deposited gives -2.00.
            _lblCAMBIO.Text = stdFRM(i_ValoreTransazione - i_ValoreDeposito)
            Me.Refresh()

            ' The payment is polled only while a payment id is pending. Clearing the id in a
            ' terminal case below stops this polling on later ticks.
            If Not _codicePagamentoInCorso.Trim = "" Then
                'Stato pagamento in corso
                '----------------------------------------------------------
                Dim cmdResp As String = ""
                Dim cmd As String = ""

                ' The id is concatenated unquoted, so the pending code must already be a valid
                ' JSON value. An id of 57 gives {"tipo":2,"id":57}.
                cmd = "{" & Chr(34) & "tipo" & Chr(34) & ":" & "2,"                                         '{"tipo":2,
                cmd = cmd & Chr(34) & "id" & Chr(34) & ":" & _codicePagamentoInCorso
                cmd = cmd & "}"                                                                             '}

                Dim tStat As HttpStatusCode
                ' tStat and cmdResp are read back after the call as the HTTP outcome and the raw
                ' JSON reply.
                EseguiCMD(cmd, tStat, cmdResp, True)

                If tStat = HttpStatusCode.OK Then
                    Dim jSend As New JavaScriptSerializer
                    ' Deserialize(Of Object) turns a JSON object into nested Dictionary(Of String,
                    ' Object) values, which are indexed late-bound below by key.
                    Dim stato = jSend.Deserialize(Of Object)(cmdResp)
                    If Not IsNothing(stato) Then
                        ' Only req_status 1 counts as a valid answer. Any other value is logged
                        ' and ends the tick.
                        If stato("req_status") = 1 Then
                            'Analizzo e gestisco lo stato del pagamento
                            Dim inserted As Decimal
                            ' The device reports amounts in cents. An inserted value of 1250
                            ' becomes a deposit of 12.50.
                            inserted = CInt(stato("payment_details")("inserted")) / 100
                            _lblDEPOSITO.Text = stdFRM(inserted)
                            ' In receipt mode the updated deposit is also forwarded through
                            ' SendDepositChange on every poll, not only when the payment ends.
                            If _modalita = ModalitaLavoro.daScontrino Then SendDepositChange(inserted)
                            ' The change is recomputed from the fresh deposit instead of the label
                            ' value parsed at the start of the tick.
                            _lblCAMBIO.Text = stdFRM(i_ValoreTransazione - inserted)
                            Me.Refresh()
                            ' The status word is appended with no separator, so successive polls
                            ' run together in the log box.
                            _rtbTEST.AppendText(stato("payment_details")("status").ToString)
                            _rtbTEST.ScrollToCaret()

                            ' The status string selects the outcome. Every branch except
                            ' notCompleted and the Else case clears the labels and the pending id.
                            Select Case stato("payment_details")("status").ToString
                                ' In receipt mode this is the only outcome that reports success:
                                ' it clears the caller's open-transaction flag, then closes the
                                ' form.
                                Case "completed"
                                    'Pagamento completato correttamente
                                    _lblTOTALESCONTRINO.Text = stdFRM(0)
                                    _lblDEPOSITO.Text = stdFRM(0)
                                    _codicePagamentoInCorso = ""
                                    _txtPagamentoPendente.Text = _codicePagamentoInCorso
                                    Me.Refresh()
                                    'finalizzo il pagamento
                                    If _modalita = ModalitaLavoro.daScontrino Then
                                        'setto flag per indicare conclusione pagamento e chiusura transazione con successo
                                        CType(_chiamante, A012_Scontrino)._trigger_TransazioneVNEAutomaticCashAperta = False
                                        'chiudo maschera form
                                        Me.Close()
                                    End If
                                ' This branch leaves the labels and the pending id untouched. In
                                ' receipt mode it hands the computed amount to the caller and
                                ' closes the form.
                                Case "notCompleted"
                                    'Pagamento non completato
                                    Dim rest As Integer
                                    ' All values are in cents. With inserted 2000, amount 1500 and
                                    ' rest 300, the result is 2000-1500-300 = 200, which is passed
                                    ' to the caller as an integer number of cents.
                                    rest = CInt(stato("payment_details")("inserted")) - CInt(stato("payment_details")("amount")) - CInt(stato("payment_details")("rest"))
                                    If _modalita = ModalitaLavoro.daScontrino Then
                                        'setto il "resto" non erogato nell'apposito trigger segnalazione resto su transazione non completata (A012_Scontrino)
                                        CType(_chiamante, A012_Scontrino)._trigger_RestoNonErogatoVNEAutomaticCash = rest
                                        'setto flag per indicare conclusione pagamento e chiusura transazione
                                        CType(_chiamante, A012_Scontrino)._trigger_TransazioneVNEAutomaticCashAperta = False
                                        'chiudo maschera form
                                        Me.Close()
                                    End If
                                ' The reset matches the completed case, but in receipt mode the
                                ' form closes without changing the caller's trigger fields.
                                Case "deleted"
                                    'Pagamento cancellato
                                    _lblTOTALESCONTRINO.Text = stdFRM(0)
                                    _lblDEPOSITO.Text = stdFRM(0)
                                    _codicePagamentoInCorso = ""
                                    _txtPagamentoPendente.Text = _codicePagamentoInCorso
                                    Me.Refresh()
                                    If _modalita = ModalitaLavoro.daScontrino Then
                                        'chiudo maschera form
                                        Me.Close()
                                    End If
                                ' This branch has the same reset and close as deleted. The
                                ' caller's flags are not touched.
                                Case "partial"
                                    'Pagamento solo parziale
                                    _lblTOTALESCONTRINO.Text = stdFRM(0)
                                    _lblDEPOSITO.Text = stdFRM(0)
                                    _codicePagamentoInCorso = ""
                                    _txtPagamentoPendente.Text = _codicePagamentoInCorso
                                    Me.Refresh()
                                    If _modalita = ModalitaLavoro.daScontrino Then
                                        'chiudo maschera form
                                        Me.Close()
                                    End If
                                ' This branch has the same reset and close as deleted and partial,
                                ' again without touching the caller's trigger fields.
                                Case "returned"
                                    'Pagamento finito perchè richiesto il ritorno dei soldi
                                    _lblTOTALESCONTRINO.Text = stdFRM(0)
                                    _lblDEPOSITO.Text = stdFRM(0)
                                    _codicePagamentoInCorso = ""
                                    _txtPagamentoPendente.Text = _codicePagamentoInCorso
                                    Me.Refresh()
                                    If _modalita = ModalitaLavoro.daScontrino Then
                                        'chiudo maschera form
                                        Me.Close()
                                    End If
                                ' Any other status leaves the payment id pending, so the next tick
                                ' asks again.
                                Case Else
                                    'Pagamento non gestito nella propria implementazione -> fine pagamento posticipata
                            End Select

                        Else
                            ' An answer with req_status other than 1 ends the tick here, so the
                            ' withdrawal and machine-status polls below are skipped.
                            _rtbTEST.AppendText("Richiesta esito pagamento VNEAutomatiCash non riuscita.")
                            _rtbTEST.ScrollToCaret()
                            Exit Sub
                        End If
                    Else
                        ' A reply that deserializes to Nothing is treated the same as a refused
                        ' request.
                        _rtbTEST.AppendText("Richiesta esito pagamento VNEAutomatiCash non riuscita.")
                        _rtbTEST.ScrollToCaret()
                        Exit Sub
                    End If

                Else
                    ' A non-OK HTTP status ends the tick as well, and the pending id stays set so
                    ' the next tick retries.
                    _rtbTEST.AppendText("Richiesta esito pagamento VNEAutomatiCash non riuscita.")
                    _rtbTEST.ScrollToCaret()
                    Exit Sub
                End If

            End If

            ' This block runs in the same tick as the payment block when both ids are set and the
            ' payment poll did not exit early.
            If Not _codiceErogazioneInCorso.Trim = "" Then
                'Stato erogazione in corso
                '----------------------------------------------------------
                Dim cmdResp As String = ""
                Dim cmd As String = ""

                ' The type 11 request carries the pending withdrawal id, e.g. {"tipo":11,"id":12}.
                ' The same unquoted-id rule applies as for payments.
                cmd = "{" & Chr(34) & "tipo" & Chr(34) & ":" & "11,"
                cmd = cmd & Chr(34) & "id" & Chr(34) & ":" & _codiceErogazioneInCorso
                cmd = cmd & "}"

                Dim tStat As HttpStatusCode
                EseguiCMD(cmd, tStat, cmdResp, True)

                If tStat = HttpStatusCode.OK Then
                    Dim jSend As New JavaScriptSerializer
                    Dim stato = jSend.Deserialize(Of Object)(cmdResp)
                    If Not IsNothing(stato) Then
                        If stato("req_status") = 1 Then
                            'Analizzo e gestisco lo stato dell'erogazione
                            _rtbTEST.AppendText(stato("withdraw_status").ToString & "   -------------------------------------------------------" & vbNewLine)
                            ' Only withdraw_status "1" is treated as finished. Any other value
                            ' logs the status and leaves the id pending for the next tick.
                            If stato("withdraw_status").ToString = "1" Then
                                _rtbTEST.AppendText(stato("payment_details")("amount").ToString & vbNewLine)
                                _rtbTEST.AppendText(stato("payment_details")("withdrawed").ToString & vbNewLine)
                            End If
                            _rtbTEST.ScrollToCaret()
                            If stato("withdraw_status").ToString = "1" Then
                                Dim restoNonErogato As Decimal
                                ' The undelivered amount is requested minus delivered in cents.
                                ' For amount 500 and withdrawed 300 the result is 200, logged as
                                ' "Non erogato: 2 €".
                                restoNonErogato = CInt(stato("payment_details")("amount")) - CInt(stato("payment_details")("withdrawed"))
                                If restoNonErogato <> 0 Then
                                    _rtbTEST.AppendText(vbNewLine & "Non erogato: " & CStr(restoNonErogato / 100) & " € ")
                                End If
                                _lblTOTALESCONTRINO.Text = stdFRM(0)
                                _lblDEPOSITO.Text = stdFRM(0)
                                _lblCAMBIO.Text = stdFRM(0)
                                ' This follows a finished withdrawal and carries no id. Its HTTP
                                ' status and reply overwrite tStat and cmdResp but are not
                                ' checked.
                                cmd = "{" & Chr(34) & "tipo" & Chr(34) & ":" & "12}"                                '{"tipo":12}
                                EseguiCMD(cmd, tStat, cmdResp, False)
                                ' Clearing the id stops withdrawal polling from the next tick on.
                                _codiceErogazioneInCorso = ""
                                _txtPrelievoPendente.Text = _codiceErogazioneInCorso
                                Me.Refresh()

                                If _modalita = ModalitaLavoro.daScontrino Then
                                    'setto il "resto" non erogato nell'apposito trigger segnalazione resto su transazione (A012_Scontrino)
                                    If restoNonErogato <> 0 Then
                                        ' The caller receives the shortfall in cents, and only
                                        ' when it is non-zero. The open-transaction flag is
                                        ' cleared in both cases.
                                        CType(_chiamante, A012_Scontrino)._trigger_RestoNonErogatoVNEAutomaticCash = CInt(restoNonErogato)
                                    End If
                                    'setto flag per indicare conclusione erogazione e chiusura transazione
                                    CType(_chiamante, A012_Scontrino)._trigger_TransazioneVNEAutomaticCashAperta = False
                                    'chiudo maschera form
                                    Me.Close()
                                End If
                            End If
                        Else
                            ' Failures while asking for the withdrawal result end the tick, so the
                            ' status poll below does not run.
                            _rtbTEST.AppendText("Richiesta esito emissione VNEAutomatiCash non riuscita.")
                            _rtbTEST.ScrollToCaret()
                            Exit Sub
                        End If
                    Else
                        ' A reply that deserializes to Nothing ends the tick the same way.
                        _rtbTEST.AppendText("Richiesta esito emissione VNEAutomatiCash non riuscita.")
                        _rtbTEST.ScrollToCaret()
                        Exit Sub
                    End If
                Else
                    ' A non-OK HTTP status ends the tick too. The withdrawal id stays pending, so
                    ' the next tick asks again.
                    _rtbTEST.AppendText("Richiesta esito emissione VNEAutomatiCash non riuscita.")
                    _rtbTEST.ScrollToCaret()
                    Exit Sub
                End If
            End If

            ' The inner handler logs status-poll failures to the log box instead of raising the
            ' error dialog of the outer handler.
            Try
                '----------------------------------------------------------------------------
                'gestione timer per la richiesta dello "Stato" periodico della macchina
                '----------------------------------------------------------------------------

                '1) controllo se è cambiato lo stato per scrivere in finestra
                'se non c'è stato nessun comando -> _oldStatoMachina è vuoto -> scrivo finestra
                'se stato diverso -> scrivo
                Static _oldStatoMachina As String = ""

                ' _oldStatoMachina is Static, so it keeps the last reply text across ticks and the
                ' whole panel is redrawn only when the reply changes.
                Dim cmd As String = ""
                Dim cmdResp As String = ""
                Dim tStat As HttpStatusCode
                ' The status request is sent on every tick that gets this far, whether or not a
                ' payment or withdrawal is pending.
                cmd = "{" & Chr(34) & "tipo" & Chr(34) & ":" & "20}"                                        '{"tipo":20}
                EseguiCMD(cmd, tStat, cmdResp, True)

                ' An empty reply never matches as unchanged, because the empty-string test forces
                ' a redraw each time.
                If _oldStatoMachina <> cmdResp Or _oldStatoMachina = "" Then
                    _oldStatoMachina = cmdResp
                    ' The label shows the numeric HTTP status, e.g. 200 for OK, and is refreshed
                    ' only when the reply text changes.
                    _lblStatus.Text = CInt(tStat)
                    _rtbTEST.AppendText("(TICK) " & cmdResp)
                    _rtbTEST.ScrollToCaret()
                    'segnalo la ricezione dello stato della macchina nel campo NoteState

                    'Rappresentazione completa sullo stato delle note/monete
                    'Recepimento della stringa JSON

                    Dim jSend As New JavaScriptSerializer
                    Dim stato = jSend.Deserialize(Of Object)(cmdResp)
                    If Not IsNothing(stato) Then
                        ' The recycler and hopper objects each carry error and mess fields, which
                        ' are joined into the two state labels.
                        _lblNoteState.Text = "Stato riciclatore - " & "Err: " & stato("recycler")("error") & " Msg: " & stato("recycler")("mess")
                        'trattamento dell'indicatore stato per quello che riguarda il livello "alert"

                        'STATO BANCONOTE
                        '------------------------------------------------------------------------------------------------------------------
                        Dim bcn_200euro As Dictionary(Of String, Object) = stato("recycler")("banconota_1")
                        ' Each note slot banconota_1..5 supplies valore (cents), quantita and
                        ' alert. GetColorByLevel reads the alert key from the slot's dictionary.
                        _pcbBanconota_1.BackgroundImage = GetImmagineByTaglio(bcn_200euro("valore"))
                        _lblBanconota_1Level.BackColor = GetColorByLevel(bcn_200euro, "alert")
                        _lblBanconota_1QTA.Text = CInt(bcn_200euro("quantita"))

                        Dim bcn_100euro As Dictionary(Of String, Object) = stato("recycler")("banconota_2")
                        _pcbBanconota_2.BackgroundImage = GetImmagineByTaglio(bcn_100euro("valore"))
                        _lblBanconota_2Level.BackColor = GetColorByLevel(bcn_100euro, "alert")
                        _lblBanconota_2QTA.Text = CInt(bcn_100euro("quantita"))

                        Dim bcn_50euro As Dictionary(Of String, Object) = Nothing
                        ' The configured note count decides how many slots exist. Slots 1 and 2
                        ' are always read, while slot 3 needs a count above 2, slot 4 above 3, and
                        ' slot 5 above 4.
                        If Libreria_Impostazioni._VG_VNEAutomaticCash_NoteNumber > 2 Then
                            bcn_50euro = stato("recycler")("banconota_3")
                            _pcbBanconota_3.BackgroundImage = GetImmagineByTaglio(bcn_50euro("valore"))
                            _lblBanconota_3Level.BackColor = GetColorByLevel(bcn_50euro, "alert")
                            _lblBanconota_3QTA.Text = CInt(bcn_50euro("quantita"))
                        End If

                        Dim bcn_20euro As Dictionary(Of String, Object) = Nothing
                        If Libreria_Impostazioni._VG_VNEAutomaticCash_NoteNumber > 3 Then
                            bcn_20euro = stato("recycler")("banconota_4")
                            _pcbBanconota_4.BackgroundImage = GetImmagineByTaglio(bcn_20euro("valore"))
                            _lblBanconota_4Level.BackColor = GetColorByLevel(bcn_20euro, "alert")
                            _lblBanconota_4QTA.Text = CInt(bcn_20euro("quantita"))
                        End If

                        Dim bcn_10euro As Dictionary(Of String, Object) = Nothing
                        If Libreria_Impostazioni._VG_VNEAutomaticCash_NoteNumber > 4 Then
                            bcn_10euro = stato("recycler")("banconota_5")
                            _pcbBanconota_5.BackgroundImage = GetImmagineByTaglio(bcn_10euro("valore"))
                            _lblBanconota_5Level.BackColor = GetColorByLevel(bcn_10euro, "alert")
                            _lblBanconota_5QTA.Text = CInt(bcn_10euro("quantita"))
                        End If

                        'STACKER
                        Dim subBanconote As Integer

                        ' Each slot contributes valore times quantita in cents. A slot with valore
                        ' 5000 and quantita 4 adds 20000, shown as 200.00 €.
                        subBanconote = CInt(bcn_200euro("valore")) * CInt(bcn_200euro("quantita")) + CInt(bcn_100euro("valore")) * CInt(bcn_100euro("quantita"))
                        ' These guards repeat those used when filling the dictionaries, so a slot
                        ' is summed only when it was read.
                        If Libreria_Impostazioni._VG_VNEAutomaticCash_NoteNumber > 2 Then
                            subBanconote = subBanconote + CInt(bcn_50euro("valore")) * CInt(bcn_50euro("quantita"))
                        End If
                        If Libreria_Impostazioni._VG_VNEAutomaticCash_NoteNumber > 3 Then
                            subBanconote = subBanconote + CInt(bcn_20euro("valore")) * CInt(bcn_20euro("quantita"))
                        End If
                        If Libreria_Impostazioni._VG_VNEAutomaticCash_NoteNumber > 4 Then
                            subBanconote = subBanconote + CInt(bcn_10euro("valore")) * CInt(bcn_10euro("quantita"))
                        End If
                        _lblNoteSubTot.Text = Format(subBanconote / 100, "0.00") & " €"

                        Dim stackerBanconote As Integer
                        ' The stacker is given as a single amount in cents and is added to the
                        ' recycler subtotal for the note total.
                        stackerBanconote = stato("recycler")("stacker")
                        _lblNoteStacker.Text = Format(stackerBanconote / 100, "0.00") & " €"
                        _lblNoteTotale.Text = Format((subBanconote + stackerBanconote) / 100, "0.00") & " €"

                        _lblCoinState.Text = "Stato hopper - " & "Err: " & stato("hopper")("error") & " Msg: " & stato("hopper")("mess")

                        'trattamento dell'indicatore stato per quello che riguarda il livello "alert"
                        Dim m_1 As Dictionary(Of String, Object) = stato("hopper")
                        ' The hopper alert keys are named moneta_N_alert, where N matches the
                        ' coin's face value in cents used in the sum below.
                        _lbl001Level.BackColor = GetColorByLevel(m_1, "moneta_1_alert")
                        _lbl002Level.BackColor = GetColorByLevel(m_1, "moneta_2_alert")
                        _lbl005Level.BackColor = GetColorByLevel(m_1, "moneta_5_alert")

                        _lbl010Level.BackColor = GetColorByLevel(m_1, "moneta_10_alert")
                        _lbl020Level.BackColor = GetColorByLevel(m_1, "moneta_20_alert")
                        _lbl050Level.BackColor = GetColorByLevel(m_1, "moneta_50_alert")

                        _lbl100Level.BackColor = GetColorByLevel(m_1, "moneta_100_alert")
                        _lbl200Level.BackColor = GetColorByLevel(m_1, "moneta_200_alert")

                        ' The quantities are written to the labels as plain counts, while the
                        ' levels above are shown as colours.
                        _lbl001QTA.Text = CInt(m_1("moneta_1"))
                        _lbl002QTA.Text = CInt(m_1("moneta_2"))
                        _lbl005QTA.Text = CInt(m_1("moneta_5"))

                        _lbl010QTA.Text = CInt(m_1("moneta_10"))
                        _lbl020QTA.Text = CInt(m_1("moneta_20"))
                        _lbl050QTA.Text = CInt(m_1("moneta_50"))

                        _lbl100QTA.Text = CInt(m_1("moneta_100"))
                        _lbl200QTA.Text = CInt(m_1("moneta_200"))

                        'sottotot e conversione euro
                        'stato delle monete
                        Dim subMonete As Integer
                        ' Each coin count is multiplied by its face value in cents. Ten of
                        ' moneta_50 add 500, which is 5.00 €.
                        subMonete = CInt(m_1("moneta_1")) * 1 + CInt(m_1("moneta_2")) * 2 + CInt(m_1("moneta_5")) * 5 + CInt(m_1("moneta_10")) * 10 + CInt(m_1("moneta_20")) * 20 +
                                    CInt(m_1("moneta_50")) * 50 + CInt(m_1("moneta_100")) * 100 + CInt(m_1("moneta_200")) * 200
                        _lblCoinSubTot.Text = Format(subMonete / 100, "0.00") & " €"
                        'stato dello stacker
                        Dim stackerMonete As Integer
                        ' The coin stacker is read like the note stacker, as a cent amount added
                        ' to the coin subtotal.
                        stackerMonete = stato("hopper")("stacker")
                        _lblCoinStacker.Text = Format(stackerMonete / 100, "0.00") & " €"
                        _lblCoinTotale.Text = Format((subMonete + stackerMonete) / 100, "0.00") & " €"

                        Dim granTot As Integer
                        ' The grand total adds the four cent figures (notes, note stacker, coins,
                        ' coin stacker) before the single division by 100.
                        granTot = subBanconote + stackerBanconote + subMonete + stackerMonete
                        _lblGRANTotale.Text = Format(granTot / 100, "0.00") & " €"

                    Else
                        ' An unreadable status reply is only logged. _oldStatoMachina already
                        ' holds it, so the same reply will not be retried until it changes.
                        _rtbTEST.AppendText("Polling stato macchina fallito:deserializzazione non riuscita.")
                        _rtbTEST.ScrollToCaret()
                    End If
                End If

            Catch ex As Exception
                ' A missing key or a failed conversion in the status reply lands here, and the
                ' panel keeps whatever values it had already set.
                _rtbTEST.AppendText("Polling stato macchina fallito:" & ex.Message)
                _rtbTEST.ScrollToCaret()
            End Try

        Catch ex As Exception
            ' Errors from parsing the labels, or from the payment and withdrawal blocks, are
            ' traced with the configured root and mode and shown through Msg.Err.
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

    End Sub

#End Region

End Class
