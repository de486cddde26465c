' Closes the active bill `_matriceConti(_idCA)` as a sales document in two stages. First, the
' payment goes through each enabled card, wallet or cash device whose payment code matches, in a
' fixed order; any device may abandon the close or set the change and cash fields on the bill.
' Then the receipt is written by one stored procedure inside a SQL transaction. After the commit
' come the side actions: export, linked-order updates, register output, fidelity movements,
' resetting the bill and reloading. Dialog-based devices share state with this method through
' `_trigger_` fields: a flag is set to True before the modal dialog, and if it is still True
' afterwards the close stops. Success is signalled only at the very end, by filling
' `_codiceScontrino` and setting `esito` to 0.
#Region "IMPORT"

Imports System.Data.SqlClient

#End Region

Partial Public Class A012_Scontrino
    Inherits UserControl

#Region "Pagamento / Registratori"

    ''' <summary>
    ''' `esito` keeps the value the caller passed (default -1) on every early `Exit Sub`; only a
    ''' completed close sets it to 0. Exceptions inside the device stages are logged and end the
    ''' method quietly. Exceptions in the database and post-commit stage are logged and rethrown.
    ''' </summary>
    Private Sub NuovaChiudiConto(ByVal codDocumento As String, ByVal codPagamento As String, ByVal docType As _Enumerazioni.ValueDocumentType, ByVal codPostazioneAlternativo As String, ByVal codCausale As String, Optional ByRef esito As Integer = -1)

        ' Cleared first so that any early exit below leaves it empty; it is filled with the new
        ' receipt code only once the whole close succeeds.
        _codiceScontrino = String.Empty

        'DEVICE PER LE TRANSAZIONI ELETTRONICHE
        'VeriFone
        Try

            ' Both result strings are cleared before any terminal transaction can start, so a
            ' value from an earlier call cannot remain in them.
            _trigger_TransazioneVeriFoneTicket = ""
            _trigger_TransazioneVeriFoneEsito = ""

            ' Four conditions must all hold: the terminal is enabled, its configured payment code
            ' is non-blank, the trimmed argument equals that code, and the document is not
            ' `CorrispettivoNonRiscosso`. Otherwise the block is skipped and the close carries on.
            If _VG_VeriFone_state AndAlso _VG_VeriFone_CodPagamento.Trim <> "" AndAlso codPagamento.Trim = _VG_VeriFone_CodPagamento AndAlso Not docType = _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso Then

                ' The device guard repeated by every block. It runs when the total is non-zero and
                ' no vouchers are used, or when the total is positive and vouchers are used. For
                ' example, total -5 with vouchers 0 runs the block; total -5 with vouchers 10
                ' skips it; total 0 always skips it. `And`/`Or` evaluate both sides here.
                If (TOTCONTO <> 0 And _matriceConti(_idCA).totaleBuoni = 0) Or (TOTCONTO > 0 And _matriceConti(_idCA).totaleBuoni <> 0) Then

                    ' A negative total only gets past the guard when `totaleBuoni` is 0, so the
                    ' `Else` branch handles refunds without vouchers: it shows a message and
                    ' abandons the close.
                    If TOTCONTO > 0 Then

                        'LANCIO TRANSAZIONE CON VERIFONE
                        Dim importoDecimale As Decimal = TOTCONTO * 100D
                        ' The amount is sent in cents. `Convert.ToInt32` on a `Decimal` rounds
                        ' half to even, so 12.345 becomes 1234.5 and then 1234, while 12.50
                        ' becomes 1250. A value beyond the `Int32` range throws, which the `Catch`
                        ' logs before abandoning the close.
                        Dim importoIntero As Integer = Convert.ToInt32(importoDecimale)

                        ' Set before the modal dialog opens. This method does not touch the flag
                        ' again until the dialog has closed, so only a change made during the
                        ' dialog lets the close go on.
                        _trigger_TransazioneVeriFoneAperta = True
                        Me.SuspendLayout()
                        ' The last argument is True only for bill ids below 8500, the same
                        ' boundary the next block uses to allow its device at all.
                        Using frm As New B080_VeriFone(Me, Nothing, 0, 0, importoIntero, (_idCA < 8500))
                            frm.ShowDialog(Me)
                        End Using
                        Me.ResumeLayout()

                        ' When the flag is still True, the bill keeps the terminal's payment code,
                        ' normalised by `UniformaStringa` to 16, and the method returns without
                        ' writing a receipt.
                        If _trigger_TransazioneVeriFoneAperta Then
                            _matriceConti(_idCA).codicePagamento = GestioneStringhe.UniformaStringa(_VG_VeriFone_CodPagamento.Trim, 16, True)
                            Exit Sub
                        End If

                    Else

                        'NON SI ACCETTANO RESI CON BUONI
                        Msg.Info("Emissione con VeriFone non consentita.", True, MsgStato.Extra)
                        Exit Sub

                    End If

                End If

            End If

        Catch ex As Exception

            ' Any failure while talking to the terminal abandons the close after logging, so no
            ' receipt is written for a payment of unknown outcome.
            GestioneErrori.TraceErr(ex, _VG_errRoot, debugMode:=_VG_errMode)

            Exit Sub

        End Try

        'SatisPay
        Try

            ' Same gate as the terminal block above, plus the bill id must be below 8500.
            If _VG_SatisPay_state AndAlso _idCA < 8500L AndAlso _VG_SatisPay_CodPagamento.Trim <> "" AndAlso codPagamento.Trim = _VG_SatisPay_CodPagamento AndAlso Not docType = _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso Then

                If (TOTCONTO <> 0 And _matriceConti(_idCA).totaleBuoni = 0) Or (TOTCONTO > 0 And _matriceConti(_idCA).totaleBuoni <> 0) Then

                    ' `Not` binds tighter than `Or`, so this reads as (cloud services off) Or
                    ' `_HandycapProgramma`; either one stops the close with a message.
                    If Not _Mod_CloudServices Or _HandycapProgramma Then

                        Msg.Info("Servizio SatisPay non attivo, contattare assistenza.", True, MsgStato.Extra)

                        Exit Sub

                    End If

                    ' As with the terminal, only positive totals start a transaction; negative
                    ' totals are refused and the close is abandoned.
                    If TOTCONTO > 0 Then

                        'LANCIO TRANSAZIONE
                        Dim importoDecimale As Decimal = TOTCONTO * 100D
                        Dim importoIntero As Integer = Convert.ToInt32(importoDecimale)

                        _trigger_TransazioneSatisPayAperta = True
                        Me.SuspendLayout()
                        ' The current customer's phone number is handed to the dialog together
                        ' with the amount in cents.
                        Using frm As New B070_SatisPay(Me, Nothing, 0, 0, importoIntero, _entClienteCorrente._telefono)
                            frm.ShowDialog(Me)
                        End Using
                        Me.ResumeLayout()

                        ' A still-set flag means the dialog did not clear it. The bill is tagged
                        ' with this device's payment code and the method returns without closing.
                        If _trigger_TransazioneSatisPayAperta Then
                            _matriceConti(_idCA).codicePagamento = GestioneStringhe.UniformaStringa(_VG_SatisPay_CodPagamento.Trim, 16, True)
                            Exit Sub
                        End If

                    Else
                        Msg.Info("Emissione con SatisPay non consentita.", True, MsgStato.Extra)
                        Exit Sub
                    End If

                End If

            End If

        Catch ex As Exception
            ' Errors here end the method after logging, like the other device blocks.
            GestioneErrori.TraceErr(ex, _VG_errRoot, debugMode:=_VG_errMode)
            Exit Sub
        End Try

        '***GESTIONE PER BYPASS SISTEMI DI CASSA***

        If _codiceFidelityPassata = "" OrElse _tipologiaFidelity <> _Enumerazioni.FidelityType.Carta_Sconti_30 Then

            'SafePay_IN
            Try

                ' VB `Mid` is 1-based, so this compares the uppercased, trimmed payment code from
                ' its 9th character onward with the cash payment code. For example, "ABCDEFGH01"
                ' yields "01". Every cash device below uses this same test.
                If _VG_SafePay_state AndAlso Mid(codPagamento.Trim.ToUpper, 9) = _VG_SCONTRINO_codicePagamentoContanti AndAlso Not docType = _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso Then

                    If (TOTCONTO <> 0 And _matriceConti(_idCA).totaleBuoni = 0) Or (TOTCONTO > 0 And _matriceConti(_idCA).totaleBuoni <> 0) Then

                        'CREDO CHE PER EMISSIONE CON BUONIOPASTO DA WEB INFORMATIVO SI DEBBA ASSUMERE I BUONI AS CASH.
                        'EFFETTUO QUINDI DEI SETTAGGI ALLA TRANSAZIONE SAFEPAY AL FINE DI NON FAR RICHIEDERE RESTO
                        '(IL RESTO RISULTA AUTOMATICAMENTE CALCOLATO, A PRESCINDERE)
                        Dim forzaTicketUsoPasto As Boolean = _idCA > 8500 And _idCA < 9500
                        ' Assigning `Nothing` to a `Decimal` gives 0. After the call, the
                        ' `Success` branch reads this variable as the amount the customer
                        ' inserted.
                        Dim IMPInserito As Decimal = Nothing

                        ' In refund mode the total is negated before it is passed on; for example,
                        ' -8.00 becomes 8.00. `IIf` returns `Object`, which is converted back to
                        ' `Decimal`.
                        Dim totaleBuoniPasto As Decimal = IIf(_nuovaGestioneResi, TOTCONTO * (-1), TOTCONTO)
                        ' The third argument is True only for bill ids strictly between 8500 and
                        ' 9500.
                        Dim ris As Integer = BYPASS_SafePay(totaleBuoniPasto, IMPInserito, forzaTicketUsoPasto)
                        Select Case ris

                            Case SafePay.Enumerations.ValueResults.Success

                                'RESTO
                                If TOTCONTO > 0 Then

                                    ' Change is derived from the inserted amount, and only for
                                    ' positive totals. For example, 20.00 inserted against 12.30
                                    ' gives `restoConto` 7.70 and `contanteConto` 20.00.
                                    _matriceConti(_idCA).restoConto = IMPInserito - TOTCONTO
                                    _matriceConti(_idCA).contanteConto = IMPInserito

                                End If

                            ' These results are turned into an exception so the `Catch` below logs
                            ' them and abandons the close.
                            Case SafePay.Enumerations.ValueResults.GenericError, SafePay.Enumerations.ValueResults.Custom1, SafePay.Enumerations.ValueResults.DeviceNative
                                Throw New Exception("Errore di gestione SafePay " & ris)
                            Case SafePay.Enumerations.ValueResults.CommunicationError
                                ' A communication error or an operator cancel abandons the close
                                ' without a message.
                                Exit Sub
                            Case SafePay.Enumerations.ValueResults.UserCanceledOperation
                                Exit Sub

                            ' Warnings, a disabled device and any other result are only logged.
                            ' The close then continues without the device having taken the
                            ' payment.
                            Case SafePay.Enumerations.ValueResults.Warning_SistemaInizializzazione, SafePay.Enumerations.ValueResults.Warning_SistemaOccupato, SafePay.Enumerations.ValueResults.Warning_SistemaOffline, SafePay.Enumerations.ValueResults.SafePay_NotEnabled
                                GestioneErrori.TraceMsg(_VG_errRoot, "SafePayERR: " & ris.ToString)

                            Case Else
                                GestioneErrori.TraceMsg(_VG_errRoot, "SafePayERR: " & ris.ToString)

                        End Select

                    End If

                End If

            Catch ex As Exception

                ' Any exception in this block, including the ones raised for device errors above,
                ' ends the method after logging.
                GestioneErrori.TraceErr(ex, _VG_errRoot, debugMode:=_VG_errMode)

                Exit Sub

            End Try

        End If

        'GLORYCashEVO
        Try

            ' Runs only for the cash payment code, identified by the characters from position 9,
            ' and never for `CorrispettivoNonRiscosso`.
            If _VG_GLORYCashEVO_state AndAlso Mid(codPagamento.Trim.ToUpper, 9) = _VG_SCONTRINO_codicePagamentoContanti AndAlso Not docType = _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso Then

                If (TOTCONTO <> 0 And _matriceConti(_idCA).totaleBuoni = 0) Or (TOTCONTO > 0 And _matriceConti(_idCA).totaleBuoni <> 0) Then

                    ' In refund mode, when refunds on this device are not allowed, `Exit Try`
                    ' leaves the block and the close continues without the device, rather than
                    ' being abandoned.
                    If _nuovaGestioneResi And Not _VG_GLORYCashEVO_ConsentiResi Then
                        Exit Try
                    End If

                    ' A negative total means paying money out, which needs its own operator
                    ' permission; without it the close is abandoned.
                    If TOTCONTO < 0 AndAlso Not Operatore._permessi.GLORYCASHEVO_VENDITA_EMISSIONE Then
                        Msg.Info("Permessi insufficenti.", True, MsgStato.Extra)
                        Exit Sub
                    End If

                    'LANCIO TRANSAZIONE CON GLORYCashEVO
                    _trigger_TransazioneGLORYCASHEVOAperta = True
                    ' Both flags are prepared before the remote call: "open" True and "cancelled"
                    ' False. Afterwards the cancelled flag is checked first, so a cancel is
                    ' reported even if the open flag was never cleared.
                    _trigger_TransazioneGLORYCASHEVOAnnullata = False
                    Me.SuspendLayout()

                    If _nuovaGestioneResi Then
                        ' Amounts are in cents. In refund mode the sign is flipped, so a total of
                        ' -7.50 sends 750. The value is passed as a `Decimal` product, without an
                        ' integer conversion.
                        CTRLREMOTO_GLORYCashEVO(CTRLREMOTO_GLORYCashEVO_OperationTypeClass.VendSale, -TOTCONTO * 100)
                    Else
                        CTRLREMOTO_GLORYCashEVO(CTRLREMOTO_GLORYCashEVO_OperationTypeClass.VendSale, TOTCONTO * 100)
                    End If

                    Me.ResumeLayout()

                    ' A cancelled transaction is reported, logged with a timestamp and the total,
                    ' and the close is abandoned.
                    If _trigger_TransazioneGLORYCASHEVOAnnullata Then

                        Msg.Info("Transazione con GLORYCash annullata.", True, MsgStato.Extra)
                        GestioneErrori.TraceMsg(_VG_errRoot, Now.ToString & " Transazione annullata dall'utente con il seguente importo: " & TOTCONTO, "", True)

                        Exit Sub

                    ElseIf _trigger_TransazioneGLORYCASHEVOAperta Then

                        ' The transaction neither completed nor was cancelled, so the close is
                        ' abandoned after logging the amount.
                        Msg.Info("Transazione con GLORYCash non conclusa.", True, MsgStato.Extra)
                        GestioneErrori.TraceMsg(_VG_errRoot, Now.ToString & " Transazione non conclusa con il seguente importo: " & TOTCONTO, "", True)

                        Exit Sub

                    End If

                End If

            End If

        Catch ex As Exception

            ' Exceptions from the remote call end the method after logging.
            GestioneErrori.TraceErr(ex, _VG_errRoot, debugMode:=_VG_errMode)

            Exit Sub

        End Try

        'CASHLOGY
        Try

            ' Same cash-code and document-type gate as the other cash devices.
            If _VG_CASHLOGY_state AndAlso Mid(codPagamento.Trim.ToUpper, 9) = _VG_SCONTRINO_codicePagamentoContanti AndAlso Not docType = _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso Then

                If (TOTCONTO <> 0 And _matriceConti(_idCA).totaleBuoni = 0) Or (TOTCONTO > 0 And _matriceConti(_idCA).totaleBuoni <> 0) Then

                    ' In refund mode this device only pays out, using the dispensing command in a
                    ' loop that can resume a partial payout.
                    If _nuovaGestioneResi Then

                        Try

                            'LANCIO TRANSAZIONE CON CASHLOGY

                            If Not Operatore._permessi.CASHLOGY_CAMBIO_ABILITAEMISSIONE Then
                                ' Paying out needs the emission permission; without it the close
                                ' is abandoned.
                                Msg.Info("Emissione con CASHLOGY non consentita, permessi insufficenti.", True, MsgStato.Extra)
                                Exit Sub
                            End If

                            ' The amount is in cents, the same for every request in this branch.
                            Dim cashRichiesto As Decimal = TOTCONTO * 100
                            Dim cashRichiestoInteger As Integer = Convert.ToInt32(cashRichiesto)

                            Do

                                ' The dispensing request is '#'-separated: the command, the amount
                                ' in cents, a screen-on-top flag taken from the operator's
                                ' permission, then two fixed fields.
                                Dim strRequest As String = "#P#" & cashRichiestoInteger.ToString & "#" & IIf(Operatore._permessi.CASHLOGY_ABILITA_SCREENONTOP, "1#", "0#") & "1#0#"

                                Dim strReply As String

                                ' Either a one-shot connection to the configured address and port
                                ' (with 5 as the last argument) or the persistent socket object
                                ' kept in `_VG_CASHLOGY_SocketTCPClient`, depending on
                                ' `_VG_CASHLOGY_SocketAlwaysOn`.
                                If Not _VG_CASHLOGY_SocketAlwaysOn Then
                                    strReply = Cls_SocketTCPClient.INVIA_Indipendente(_VG_CASHLOGY_serverIP, _VG_CASHLOGY_serverPort, strRequest, 5)
                                Else
                                    strReply = _VG_CASHLOGY_SocketTCPClient.INVIA(_VG_CASHLOGY_serverIP, _VG_CASHLOGY_serverPort, strRequest)
                                End If

                                ' The status is the second '#'-separated field of the reply. A
                                ' reply with fewer fields throws, which the inner `Catch` handles
                                ' by logging, telling the operator and abandoning the close.
                                Select Case strReply.Split("#"c)(1)

                                    ' `Exit Try` leaves both the loop and the inner `Try`, so the
                                    ' close continues with the next device.
                                    Case "0"
                                        'Movimento andato a buon fine
                                        Exit Try

                                    ' A level warning still counts as a completed payout: after
                                    ' the optional message the code reaches `Exit Do`.
                                    Case "WR:LEVEL"
                                        If _VG_CASHLOGY_WARNING_MESSAGES Then
                                            Msg.Info("Controllare livelli dispositivo CASHLOGY.", True, MsgStato.Extra)
                                        End If

                                    ' Field 3 of the reply is subtracted from the amount still
                                    ' owed. For example, 5000 requested with 3000 reported leaves
                                    ' 2000, and the operator is asked whether to retry 20.00 €. A
                                    ' retry resends only the remainder. Declining closes the bill
                                    ' anyway.
                                    Case "ER:GENERIC"
                                        cashRichiestoInteger -= CInt(strReply.Split("#"c)(2))
                                        If cashRichiestoInteger > 0 Then
                                            If Msg.Question("Emissione non riuscita per " & GestioneMatematica.stdFRM((cashRichiestoInteger / 100D)) & "€" & vbCrLf & " Tentare l'erogazione?", True, MsgStato.Extra) Then
                                                'Riprovo
                                                Continue Do
                                            Else

                                                Msg.Info("Il sistema deve restituire " & GestioneMatematica.stdFRM((cashRichiestoInteger / 100D)) & "€" & vbCrLf & " Il conto verrà comunque chiuso.", True, MsgStato.Extra)

                                                Exit Try

                                            End If
                                        End If

                                    ' Any other status is logged and shown, and the bill is not
                                    ' closed.
                                    Case Else
                                        GestioneErrori.TraceMsg(_VG_errRoot, "Emissione con CASHLOGY non riuscita. Codice: " & strReply)
                                        Msg.Info("Emissione con CASHLOGY non riuscita. Codice: " & strReply, True, MsgStato.Extra)
                                        Exit Sub

                                End Select

                                ' Reached after a warning, or after an error that left nothing
                                ' owed; either way the loop stops and the close continues.
                                Exit Do

                            Loop

                        Catch ex As Exception

                            ' Transport or parsing failures during the payout abandon the close.
                            GestioneErrori.TraceErr(ex, _VG_errRoot, debugMode:=_VG_errMode)
                            Msg.Info("Emissione con CASHLOGY non riuscita.", True, MsgStato.Extra)
                            Exit Sub

                        End Try

                    Else

                        'LANCIO TRANSAZIONE CON CASHLOGY

                        Select Case TOTCONTO

                            ' A positive total means cash is collected, using the '#C#' payment
                            ' command. A zero total does nothing, and a negative total pays out as
                            ' in refund mode.
                            Case Is > 0

                                Try

                                    ' The total in cents; the change calculations below compare
                                    ' the device's figures against it.
                                    Dim cashInteger As Integer = Convert.ToInt32(TOTCONTO * 100)

                                    ' The fields are appended in a fixed order. The amount and
                                    ' screen position come from configuration, and each remaining
                                    ' flag is "1#" or "0#" from the operator's permissions.
                                    ' Inserting or reordering fields changes their meaning to the
                                    ' receiver.
                                    Dim comandoCashlogy As String
                                    comandoCashlogy = "#C#"
                                    comandoCashlogy &= "1#" 'Operazione
                                    comandoCashlogy &= "1#" 'AutoClosingEnabled
                                    comandoCashlogy &= cashInteger.ToString & "#" 'totToPay
                                    comandoCashlogy &= IIf(Operatore._permessi.CASHLOGY_CAMBIO_SEESECONDSCREEN, "1#", "0#") 'SEESECONDSCREEN
                                    comandoCashlogy &= _VG_CASHLOGY_FLAG_secondScreenPosX & "#" 'secondScreenPos(x)
                                    comandoCashlogy &= _VG_CASHLOGY_FLAG_secondScreenPosY & "#" 'secondScreenPos(y)
                                    comandoCashlogy &= IIf(Operatore._permessi.CASHLOGY_CAMBIO_ACCEPTBUTTON, "1#", "0#") 'Permesso: ACCEPTBUTTON
                                    comandoCashlogy &= IIf(Operatore._permessi.CASHLOGY_CAMBIO_PARTIALCHARGING, "1#", "0#") 'Permesso: PARTIALCHARGING
                                    comandoCashlogy &= IIf(Operatore._permessi.CASHLOGY_ABILITA_SCREENONTOP, "1#", "0#") 'Permesso: SCREENONTOP
                                    comandoCashlogy &= IIf(Operatore._permessi.CASHLOGY_CAMBIO_INTRODUCECENTSMANUALLY, "1#", "0#") 'Permesso: INTRODUCECENTSMANUALLY
                                    comandoCashlogy &= IIf(Operatore._permessi.CASHLOGY_CAMBIO_MANUALDEPOSITBUTTON, "1#", "0#") 'Permesso: MANUALDEPOSITBUTTON

                                    Dim stringaRisposta As String
                                    If Not _VG_CASHLOGY_SocketAlwaysOn Then
                                        stringaRisposta = Cls_SocketTCPClient.INVIA_Indipendente(_VG_CASHLOGY_serverIP, _VG_CASHLOGY_serverPort, comandoCashlogy, 5)
                                    Else
                                        stringaRisposta = _VG_CASHLOGY_SocketTCPClient.INVIA(_VG_CASHLOGY_serverIP, _VG_CASHLOGY_serverPort, comandoCashlogy)
                                    End If

                                    ' The second '#'-separated field of the reply selects the
                                    ' outcome. Fields 3 to 6 (indexes 2 to 5) are read as cent
                                    ' amounts in the branches below.
                                    Select Case stringaRisposta.Split("#"c)(1)

                                        ' On success, when `_VG_CASHLOGY_GetTotalInserted` is set,
                                        ' the inserted cash is fields 3 + 5. For example, 2000 +
                                        ' 500 gives 25.00; against a total of 18.40 that yields
                                        ' `restoConto` 6.60 and `contanteConto` 25.00.
                                        Case "0"
                                            'ESITO POSITIVO

                                            If _VG_CASHLOGY_GetTotalInserted And TOTCONTO > 0 Then

                                                'RESTO
                                                Dim inserito As Integer = CInt(stringaRisposta.Split("#"c)(2)) + CInt(stringaRisposta.Split("#"c)(4))
                                                Dim importoDaAccreditare As Decimal = inserito / 100D

                                                _matriceConti(_idCA).restoConto = importoDaAccreditare - TOTCONTO
                                                _matriceConti(_idCA).contanteConto = importoDaAccreditare

                                            End If

                                            ' Leaves the inner `Try`, so the close continues to
                                            ' the next device.
                                            Exit Try

                                        ' Treated like success: the same change accounting runs
                                        ' after the optional level warning.
                                        Case "WR:LEVEL"
                                            'ESITO POSITIVO, MA DEPOSITO DISABILITATO!!!
                                            If _VG_CASHLOGY_WARNING_MESSAGES Then
                                                Msg.Info("Controllare livelli dispositivo CASHLOGY.", True, MsgStato.Extra)
                                            End If

                                            If _VG_CASHLOGY_GetTotalInserted And TOTCONTO > 0 Then

                                                'RESTO
                                                Dim inserito As Integer = CInt(stringaRisposta.Split("#"c)(2)) + CInt(stringaRisposta.Split("#"c)(4))
                                                Dim importoDaAccreditare As Decimal = inserito / 100D

                                                _matriceConti(_idCA).restoConto = importoDaAccreditare - TOTCONTO
                                                _matriceConti(_idCA).contanteConto = importoDaAccreditare

                                            End If

                                            Exit Try

                                        ' On a device error the change owed is the inserted amount
                                        ' minus the total, and what was actually paid back is
                                        ' fields 4 + 6. For example, 5000 inserted against 3260
                                        ' owes 1740; if 1000 was paid back, 740 is still due.
                                        ' `restoConto` is not updated on this path.
                                        Case "ER:GENERIC"
                                            'ESITO NEGATIVO

                                            'Conteggio il resto non erogato (e gli errori)
                                            Dim inserito As Integer = CInt(stringaRisposta.Split("#"c)(2)) + CInt(stringaRisposta.Split("#"c)(4))
                                            Dim resto As Integer = inserito - cashInteger
                                            Dim resto_NON_erogato As Integer = resto - (CInt(stringaRisposta.Split("#"c)(3)) + CInt(stringaRisposta.Split("#"c)(5)))

                                            ' Only a positive shortfall leads to a payout attempt.
                                            ' Otherwise nothing is done and the close continues.
                                            If resto_NON_erogato > 0 Then

                                                If Msg.Question("Resto non erogato per " & GestioneMatematica.stdFRM((resto_NON_erogato / 100D)) & "€" & vbCrLf & " Tentare l'erogazione?", True, MsgStato.Extra) Then

                                                    'CASHLOGY TENTA DI EROGARE IL RESTO NON EROGATO
                                                    Dim stringaTemp_resto As String
                                                    ' The remaining change is dispensed with the same
                                                    ' request format as the refund payout. Each error
                                                    ' reduces `resto_NON_erogato` by the amount
                                                    ' reported, until it is paid, the operator declines,
                                                    ' or another status arrives.
                                                    Do

                                                        stringaTemp_resto = "#P#" & resto_NON_erogato.ToString & "#" & IIf(Operatore._permessi.CASHLOGY_ABILITA_SCREENONTOP, "1#", "0#") & "1#0#"

                                                        If Not _VG_CASHLOGY_SocketAlwaysOn Then
                                                            stringaRisposta = Cls_SocketTCPClient.INVIA_Indipendente(_VG_CASHLOGY_serverIP, _VG_CASHLOGY_serverPort, stringaTemp_resto, 5)
                                                        Else
                                                            stringaRisposta = _VG_CASHLOGY_SocketTCPClient.INVIA(_VG_CASHLOGY_serverIP, _VG_CASHLOGY_serverPort, stringaTemp_resto)

                                                        End If

                                                        ' Both "0" and "WR:LEVEL" end the loop through `Exit
                                                        ' Do` and let the close continue.
                                                        Select Case stringaRisposta.Split("#"c)(1)

                                                            Case "0"
                                                                'ESITO POSITIVO

                                                            Case "WR:LEVEL"
                                                                'ESITO POSITIVO, MA DEPOSITO DISABILITATO!!!
                                                                If _VG_CASHLOGY_WARNING_MESSAGES Then
                                                                    Msg.Info("Controllare livelli dispositivo CASHLOGY.", True, MsgStato.Extra)
                                                                End If

                                                            ' Field 3 is the amount paid in this attempt.
                                                            ' Whatever is still missing is offered again, or
                                                            ' reported as owed by the system while the bill is
                                                            ' closed anyway.
                                                            Case "ER:GENERIC"
                                                                'ESITO NEGATIVO

                                                                'Conteggio il resto non erogato (e gli errori)
                                                                resto_NON_erogato -= CInt(stringaRisposta.Split("#"c)(2))

                                                                If resto_NON_erogato > 0 Then

                                                                    If Msg.Question("Resto non erogato per " & GestioneMatematica.stdFRM((resto_NON_erogato / 100D)) & "€" & vbCrLf & " Tentare l'erogazione?", True, MsgStato.Extra) Then
                                                                        Continue Do
                                                                    End If

                                                                    Msg.Info("Il sistema deve restituire " & GestioneMatematica.stdFRM((resto_NON_erogato / 100D)) & "€" & vbCrLf & " Il conto verrà comunque chiuso.", True, MsgStato.Extra)

                                                                End If

                                                            ' An unknown status here abandons the close even
                                                            ' though the sale's cash was already taken.
                                                            Case Else
                                                                Msg.Info("Emissione con CASHLOGY non riuscita. Codice: " & stringaRisposta, True, MsgStato.Extra)
                                                                Exit Sub

                                                        End Select

                                                        Exit Do

                                                    Loop

                                                Else

                                                    ' The operator declined the retry, so the shortfall
                                                    ' is only shown and the close continues.
                                                    Msg.Info("Il sistema deve restituire " & GestioneMatematica.stdFRM((resto_NON_erogato / 100D)) & "€" & vbCrLf & " Il conto verrà comunque chiuso.", True, MsgStato.Extra)

                                                End If

                                            Else

                                                'NON fare NULLA. Nessun resto da erogare.

                                            End If

                                        ' An unknown reply to the payment command abandons the
                                        ' close with the raw reply shown.
                                        Case Else
                                            'ESITO NEGATIVO (probabilmente non connesso)

                                            Msg.Info("Transazione con CASHLOGY non riuscita. Codice: " & stringaRisposta, True, MsgStato.Extra)

                                            Exit Sub

                                    End Select

                                Catch ex As Exception

                                    ' Transport or parsing failures abandon the close after
                                    ' logging.
                                    GestioneErrori.TraceErr(ex, _VG_errRoot, debugMode:=_VG_errMode)
                                    Msg.Info("Transazione con CASHLOGY non riuscita.", True, MsgStato.Extra)
                                    Exit Sub

                                End Try

                            ' `Exit Try` here leaves the outer device `Try`, so a zero total skips
                            ' straight to the next device.
                            Case 0

                                'Non fare alcunchè

                                Exit Try

                            ' Same payout loop as the refund-mode branch. The amount is negated so
                            ' the device receives a positive cent value; for example, a total of
                            ' -12.50 sends 1250.
                            Case Is < 0

                                'Il cliente vuole riavere il denaro in contanti per un
                                'reso su di una precendente vendita.

                                Try

                                    ' Paying cash out needs the emission permission, even outside
                                    ' refund mode.
                                    If Not Operatore._permessi.CASHLOGY_CAMBIO_ABILITAEMISSIONE Then
                                        Msg.Info("Emissione con CASHLOGY non consentita, permessi insufficenti.", True, MsgStato.Extra)
                                        Exit Sub
                                    End If

                                    Dim cashRichiesto As Decimal = -(TOTCONTO * 100)
                                    Dim cashRichiestoInteger As Integer = Convert.ToInt32(cashRichiesto)

                                    Do

                                        Dim strRequest As String = "#P#" & cashRichiestoInteger.ToString & "#" & IIf(Operatore._permessi.CASHLOGY_ABILITA_SCREENONTOP, "1#", "0#") & "1#0#"

                                        Dim strReply As String
                                        If Not _VG_CASHLOGY_SocketAlwaysOn Then
                                            strReply = Cls_SocketTCPClient.INVIA_Indipendente(_VG_CASHLOGY_serverIP, _VG_CASHLOGY_serverPort, strRequest, 5)
                                        Else
                                            strReply = _VG_CASHLOGY_SocketTCPClient.INVIA(_VG_CASHLOGY_serverIP, _VG_CASHLOGY_serverPort, strRequest)

                                        End If

                                        Select Case strReply.Split("#"c)(1)

                                            ' Leaves this inner `Try` and the loop; the close
                                            ' continues with the next device.
                                            Case "0"
                                                'Movimento andato a buon fine
                                                Exit Try

                                            Case "WR:LEVEL"
                                                If _VG_CASHLOGY_WARNING_MESSAGES Then
                                                    Msg.Info("Controllare livelli dispositivo CASHLOGY.", True, MsgStato.Extra)
                                                End If

                                            ' The reported amount is subtracted and only the
                                            ' remainder is retried. Declining informs the operator
                                            ' and closes the bill anyway.
                                            Case "ER:GENERIC"
                                                cashRichiestoInteger -= CInt(strReply.Split("#"c)(2))
                                                If cashRichiestoInteger > 0 Then
                                                    If Msg.Question("Emissione non riuscita per " & GestioneMatematica.stdFRM((cashRichiestoInteger / 100D)) & "€" & vbCrLf & " Tentare l'erogazione?", True, MsgStato.Extra) Then
                                                        'Riprovo
                                                        Continue Do
                                                    Else

                                                        Msg.Info("Il sistema deve restituire " & GestioneMatematica.stdFRM((cashRichiestoInteger / 100D)) & "€" & vbCrLf & " Il conto verrà comunque chiuso.", True, MsgStato.Extra)

                                                        Exit Try

                                                    End If
                                                End If

                                            ' Unlike the refund-mode branch, this unknown status
                                            ' is shown but not logged before the close is
                                            ' abandoned.
                                            Case Else
                                                Msg.Info("Emissione con CASHLOGY non riuscita. Codice: " & strReply, True, MsgStato.Extra)
                                                Exit Sub

                                        End Select

                                        Exit Do

                                    Loop

                                Catch ex As Exception

                                    GestioneErrori.TraceErr(ex, _VG_errRoot, debugMode:=_VG_errMode)
                                    Msg.Info("Emissione con CASHLOGY non riuscita.", True, MsgStato.Extra)
                                    Exit Sub


                                End Try

                        End Select

                    End If

                End If

            End If

        Catch ex As Exception

            ' Errors not caught by the inner handlers end the method after logging.
            GestioneErrori.TraceErr(ex, _VG_errRoot, debugMode:=_VG_errMode)

            Exit Sub

        End Try

        'CASHKEEPER
        Try

            ' Cash code, document type and device-enable gate, the same as the other cash devices.
            If _VG_CashKeeper_Enable AndAlso Mid(codPagamento.Trim.ToUpper, 9) = _VG_SCONTRINO_codicePagamentoContanti AndAlso Not docType = _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso Then

                If (TOTCONTO <> 0 And _matriceConti(_idCA).totaleBuoni = 0) Or (TOTCONTO > 0 And _matriceConti(_idCA).totaleBuoni <> 0) Then

                    'LANCIO TRANSAZIONE CON CashKeeper
                    Dim importoDecimale As Decimal = TOTCONTO * 100D
                    ' Cents via `Convert.ToInt32` (rounded half to even); negative totals are
                    ' passed with their sign.
                    Dim importoIntero As Integer = Convert.ToInt32(importoDecimale)

                    ' The flag is left True for the dialog to settle. If it is still True when the
                    ' dialog closes, the method returns without writing a receipt.
                    _trigger_TransazioneCashKeeperAperta = True
                    Me.SuspendLayout()
                    Using frm As New B064_DispositivoCustomCashKeeper(Me, Nothing, 0, 0, 0, importoIntero)
                        frm.ShowDialog(Me)
                    End Using
                    Me.ResumeLayout()

                    If _trigger_TransazioneCashKeeperAperta Then
                        Exit Sub
                    End If

                End If

            End If

        Catch ex As Exception

            ' Exceptions from the dialog abandon the close after logging.
            GestioneErrori.TraceErr(ex, _VG_errRoot, debugMode:=_VG_errMode)

            Exit Sub

        End Try

        'CASHGUARD
        Try

            ' Identical pattern to the previous device: gate, guard, cents, flag, modal dialog.
            If _VG_CashGuard_Enable AndAlso Mid(codPagamento.Trim.ToUpper, 9) = _VG_SCONTRINO_codicePagamentoContanti AndAlso Not docType = _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso Then

                If (TOTCONTO <> 0 And _matriceConti(_idCA).totaleBuoni = 0) Or (TOTCONTO > 0 And _matriceConti(_idCA).totaleBuoni <> 0) Then

                    'LANCIO TRANSAZIONE CON CashGuard
                    Dim importoDecimale As Decimal = TOTCONTO * 100D
                    Dim importoIntero As Integer = Convert.ToInt32(importoDecimale)

                    _trigger_TransazioneCashGuardAperta = True
                    Me.SuspendLayout()
                    Using frm As New B066_DispositivoCashGuard(Me, Nothing, 0, 0, 0, importoIntero)
                        frm.ShowDialog(Me)
                    End Using
                    Me.ResumeLayout()

                    ' A flag still True after the dialog stops the close, with no receipt and no
                    ' message.
                    If _trigger_TransazioneCashGuardAperta Then
                        Exit Sub
                    End If

                End If

            End If

        Catch ex As Exception

            ' Errors here also abandon the close.
            GestioneErrori.TraceErr(ex, _VG_errRoot, debugMode:=_VG_errMode)

            Exit Sub

        End Try

        'VNE AUTOMATIC CASH

        Try

            ' Same gate as the other cash devices.
            If _VG_VNEAutomaticCash_Enable AndAlso Mid(codPagamento.Trim.ToUpper, 9) = _VG_SCONTRINO_codicePagamentoContanti AndAlso Not docType = _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso Then

                If (TOTCONTO <> 0 And _matriceConti(_idCA).totaleBuoni = 0) Or (TOTCONTO > 0 And _matriceConti(_idCA).totaleBuoni <> 0) Then

                    Dim importoDecimale As Decimal = TOTCONTO * 100D
                    Dim importoIntero As Integer = Convert.ToInt32(importoDecimale)

                    _trigger_TransazioneVNEAutomaticCashAperta = True
                    ' The change-not-dispensed value is zeroed before the dialog so that a message
                    ' after it reflects only this transaction.
                    _trigger_RestoNonErogatoVNEAutomaticCash = 0
                    Me.SuspendLayout()
                    ' A dialog is created only when no instance is held in `_frmVNEAutomaticCash`.
                    ' If one is held, nothing is shown, the flag stays True and the close is
                    ' abandoned.
                    If IsNothing(_frmVNEAutomaticCash) Then
                        _frmVNEAutomaticCash = New B068_DispositivoVNEAutomaticCash(Me, Nothing, 0, 0, 0, importoIntero)
                        ' `ShowDialog` is skipped when the new form is already disposed after
                        ' construction. The field is always disposed and cleared afterwards, so
                        ' the next call builds a fresh form.
                        If Not _frmVNEAutomaticCash.IsDisposed Then _frmVNEAutomaticCash.ShowDialog(Me)
                        _frmVNEAutomaticCash.Dispose() : _frmVNEAutomaticCash = Nothing
                    End If
                    Me.ResumeLayout()

                    ' A flag still True means the transaction did not complete, and the bill stays
                    ' open.
                    If _trigger_TransazioneVNEAutomaticCashAperta Then
                        Exit Sub
                    End If

                    ' The undispensed change is held in cents and shown in euro; for example, 350
                    ' displays as 3.50 €. The close still continues.
                    If _trigger_RestoNonErogatoVNEAutomaticCash <> 0 Then
                        Msg.Info("Resto non erogato per: " & GestioneMatematica.stdFRM(_trigger_RestoNonErogatoVNEAutomaticCash / 100) & " €", True, MsgStato.Extra)
                    End If

                End If

            End If

        Catch ex As Exception

            ' Exceptions abandon the close after logging.
            GestioneErrori.TraceErr(ex, _VG_errRoot, debugMode:=_VG_errMode)

            Exit Sub

        End Try

        'CASHMATIC
        Try

            ' This device exchanges data through text files in `_VG_CASHMATIC_path`; the folder is
            ' created first if it does not exist.
            If _VG_CASHMATIC_state AndAlso Mid(codPagamento.Trim.ToUpper, 9) = _VG_SCONTRINO_codicePagamentoContanti AndAlso Not docType = _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso Then

                If (TOTCONTO <> 0 And _matriceConti(_idCA).totaleBuoni = 0) Or (TOTCONTO > 0 And _matriceConti(_idCA).totaleBuoni <> 0) Then

                    'Creo la cartella che conterrà i file se non esiste
                    If Not IO.Directory.Exists(_VG_CASHMATIC_path) Then IO.Directory.CreateDirectory(_VG_CASHMATIC_path)

                    'CERCO I FILE RESIDUALI E LI CANCELLO

                    Dim tentativiRimasti As Integer = _VG_CASHMATIC_delayBeforeRead

                    ' The five result files are deleted so that none left over from an earlier run
                    ' remains. On an IO error the code waits about two seconds and retries. Total
                    ' attempts are `_VG_CASHMATIC_delayBeforeRead` + 1; for example, a setting of
                    ' 3 allows 4 attempts over roughly 6 seconds.
                    Do

                        Try  'forzo loop di 2 sec
                            If IO.File.Exists(_VG_CASHMATIC_path & "saldato.txt") Then IO.File.Delete(_VG_CASHMATIC_path & "saldato.txt")
                            If IO.File.Exists(_VG_CASHMATIC_path & "pagato.txt") Then IO.File.Delete(_VG_CASHMATIC_path & "pagato.txt")
                            If IO.File.Exists(_VG_CASHMATIC_path & "erogato.txt") Then IO.File.Delete(_VG_CASHMATIC_path & "erogato.txt")
                            If IO.File.Exists(_VG_CASHMATIC_path & "nonerogato.txt") Then IO.File.Delete(_VG_CASHMATIC_path & "nonerogato.txt")
                            If IO.File.Exists(_VG_CASHMATIC_path & "annulla.txt") Then IO.File.Delete(_VG_CASHMATIC_path & "annulla.txt")

                            Exit Do

                        Catch ex As Exception

                            ' Once no retries remain, the exception goes to the outer `Catch`,
                            ' which logs it and abandons the close.
                            If tentativiRimasti = 0 Then Throw ex

                            Dim myDurata As DateTime = Now

                            ' A busy wait that spins until `DateDiff` reports 2 seconds since the
                            ' start, without yielding while it waits.
                            Do
                            Loop While DateDiff(DateInterval.Second, myDurata, Now) < 2

                            tentativiRimasti -= 1

                        End Try

                    Loop

                    ' Cents, with the sign flipped in refund mode. `IIf` evaluates both
                    ' expressions and returns `Object`, which is then converted.
                    Dim Spesa As Decimal = IIf(Not _nuovaGestioneResi, TOTCONTO * 100, -TOTCONTO * 100)
                    Dim SpesaInt As Integer = Convert.ToInt32(Spesa)

                    'Aggiorno i dati della Spesa
                    Dim Segno As String = ""
                    ' The sign is kept apart so that only the magnitude is zero-padded below.
                    If SpesaInt < 0 Then
                        Segno = "-"
                        SpesaInt = 0 - SpesaInt
                    End If

                    Dim ImportoEduro As String = SpesaInt.ToString

                    ' The magnitude must fit 9 digits and is left-padded with zeros; for example,
                    ' 1250 becomes "000001250". Ten digits (1,000,000,000 cents or more) show a
                    ' message, and `GoTo CONTINUA` skips this device and moves on to the next
                    ' block.
                    Select Case ImportoEduro.Length

                        Case < 1
                            Msg.Info("Lunghezza totale non conforme.", True, MsgStato.Extra)
                            GoTo CONTINUA

                        Case 1 To 8
                            ImportoEduro = New String("0"c, (9 - ImportoEduro.Length)) & ImportoEduro

                        Case 9

                        Case > 9
                            Msg.Info("Lunghezza totale non conforme.", True, MsgStato.Extra)
                            GoTo CONTINUA

                    End Select

                    ' The sign goes in front of the padded digits; for example, a refund of 12.50
                    ' becomes "-000001250".
                    ImportoEduro = Segno & ImportoEduro

                    ' The value is encoded with `DISPOSITIVO_CASHMATIC.Encode` unless a debug.txt
                    ' file exists in the same folder, in which case it is written in plain form.
                    If Not IO.File.Exists(_VG_CASHMATIC_path & "debug.txt") Then ImportoEduro = DISPOSITIVO_CASHMATIC.Encode(ImportoEduro)

                    ' Overwrites subtotale.txt with the amount for this transaction before the
                    ' dialog starts.
                    IO.File.WriteAllText(_VG_CASHMATIC_path & "subtotale.txt", ImportoEduro)


                    'LANCIO CICLO DEL DISPOSITIVIO e ATTESA FINE DI ESSO

                    _trigger_TransazioneCASHMATICAperta = True
                    ' The deposited amount is zeroed so that the change logic below reads only
                    ' what this transaction reports.
                    _trigger_TransazioneCASHMATICContanteDepositato = 0

                    Me.SuspendLayout()
                    If IsNothing(_frmCASHMATIC) Then
                        ' The fifth argument is True for non-negative amounts, and the amount is
                        ' passed as the unsigned cent string. As with the other held dialog,
                        ' nothing is shown if an instance is already stored.
                        _frmCASHMATIC = New B051_DispositivoCashMatic(Me, Nothing, 0, 0, (Segno = ""), SpesaInt.ToString)
                        _frmCASHMATIC.ShowDialog(Me)
                        _frmCASHMATIC.Dispose() : _frmCASHMATIC = Nothing
                    End If
                    Me.ResumeLayout()

                    If _trigger_TransazioneCASHMATICAperta Then
                        ' A still-set flag means the bill stays open.
                        Exit Sub
                    End If

                    'RESTO
                    If TOTCONTO > 0 Then
                        ' Change is only recorded when more than the total was deposited. For
                        ' example, 50.00 deposited against 42.80 gives `restoConto` 7.20. An exact
                        ' deposit leaves both fields untouched.
                        If _trigger_TransazioneCASHMATICContanteDepositato > TOTCONTO Then
                            _matriceConti(_idCA).restoConto = _trigger_TransazioneCASHMATICContanteDepositato - TOTCONTO
                            _matriceConti(_idCA).contanteConto = _trigger_TransazioneCASHMATICContanteDepositato
                        End If
                    End If

                End If

            End If

        Catch ex As Exception

            ' Exceptions, including an exhausted file-delete retry, abandon the close.
            GestioneErrori.TraceErr(ex, _VG_errRoot, debugMode:=_VG_errMode)

            Exit Sub

        End Try

        'FINE CASHMATIC GESTIONE
CONTINUA:

        'INIZIO MISTERUP GESTIONE

        Try

            ' The skip flag is consumed once: when set, this device is bypassed for this close
            ' only and the flag is cleared, so the next close uses the device again.
            If _trigger_TransazioneMISTERUPSKIP Then

                _trigger_TransazioneMISTERUPSKIP = False

            Else

                ' Same cash-code and document-type gate as the other cash devices.
                If _VG_MISTERUP_state AndAlso Mid(codPagamento.Trim.ToUpper, 9) = _VG_SCONTRINO_codicePagamentoContanti AndAlso Not docType = _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso Then

                    If (TOTCONTO <> 0 And _matriceConti(_idCA).totaleBuoni = 0) Or (TOTCONTO > 0 And _matriceConti(_idCA).totaleBuoni <> 0) Then

                        Dim importoDecimale As Decimal = TOTCONTO * 100D
                        Dim importoIntero As Integer = Convert.ToInt32(importoDecimale)

                        'LANCIO CICLO DEL DISPOSITIVIO e ATTESA FINE DI ESSO

                        _trigger_TransazioneMISTERUPAperta = True
                        ' Zeroed before the dialog so the change check reads only this
                        ' transaction's deposit.
                        _trigger_TransazioneMISTERUPContanteDepositato = 0

                        Me.SuspendLayout()
                        ' The dialog is shown only when no instance is held in `_frmMISTERUP`; the
                        ' instance is disposed and cleared afterwards.
                        If IsNothing(_frmMISTERUP) Then
                            _frmMISTERUP = New B057_DispositivoMisterUp(Me, Nothing, 0, 0, importoIntero)
                            _frmMISTERUP.ShowDialog(Me)
                            _frmMISTERUP.Dispose() : _frmMISTERUP = Nothing
                        End If
                        Me.ResumeLayout()

                        ' A flag still True after the dialog means the bill is not closed.
                        If _trigger_TransazioneMISTERUPAperta Then
                            Exit Sub
                        End If

                        'RESTO
                        If TOTCONTO > 0 Then
                            ' Change is set only when the deposit exceeds the total, as in the
                            ' previous file-based device.
                            If _trigger_TransazioneMISTERUPContanteDepositato > TOTCONTO Then
                                _matriceConti(_idCA).restoConto = _trigger_TransazioneMISTERUPContanteDepositato - TOTCONTO
                                _matriceConti(_idCA).contanteConto = _trigger_TransazioneMISTERUPContanteDepositato
                            End If
                        End If

                    End If

                End If

            End If

        Catch ex As Exception

            ' Exceptions abandon the close after logging.
            GestioneErrori.TraceErr(ex, _VG_errRoot, debugMode:=_VG_errMode)

            Exit Sub

        End Try

        'CASHDRO
        Try

            ' Same gate as the other cash devices.
            If _VG_CashDro_Enabled AndAlso Mid(codPagamento.Trim.ToUpper, 9) = _VG_SCONTRINO_codicePagamentoContanti AndAlso Not docType = _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso Then

                If (TOTCONTO <> 0 And _matriceConti(_idCA).totaleBuoni = 0) Or (TOTCONTO > 0 And _matriceConti(_idCA).totaleBuoni <> 0) Then

                    Dim importoDecimale As Decimal = TOTCONTO * 100D
                    Dim importoIntero As Integer = Convert.ToInt32(importoDecimale)

                    'LANCIO CICLO DEL DISPOSITIVIO e ATTESA FINE DI ESSO

                    _trigger_TransazioneCashDroAperta = True
                    ' The operation id, change and undispensed change are reset so that values
                    ' from an earlier transaction cannot be read after this dialog.
                    _trigger_lastOperationIDCashDro = ""
                    _trigger_RestoCashDro = 0
                    _trigger_RestoNonErogatoCashDro = 0

                    Me.SuspendLayout()
                    Using frm As New B065_DispositivoCashDro(Me, Nothing, 0, 0, 0, importoIntero)
                        frm.ShowDialog(Me)
                    End Using
                    Me.ResumeLayout()

                    ' A still-set flag abandons the close.
                    If _trigger_TransazioneCashDroAperta Then
                        Exit Sub
                    End If

                    ' The undispensed change is shown in euro from cents; the close continues.
                    If _trigger_RestoNonErogatoCashDro <> 0 Then
                        Msg.Info("Resto non erogato per: " & GestioneMatematica.stdFRM(_trigger_RestoNonErogatoCashDro / 100) & " €", True, MsgStato.Extra)
                    End If


                End If

            End If

        Catch ex As Exception

            ' Exceptions abandon the close after logging.
            GestioneErrori.TraceErr(ex, _VG_errRoot, debugMode:=_VG_errMode)

            Exit Sub

        End Try

        ' `str` receives the new receipt code. It is used as the stored-procedure key and then by
        ' every post-commit step.
        Dim str As String = ""
        ' Declared outside the `Try` so that the `Catch` can roll back and close them.
        Dim _tran As SqlTransaction = Nothing
        Dim _conn As SqlConnection = Nothing
        Dim _comm As SqlCommand = Nothing
        ' Stays 0 unless a fidelity sale is accepted; it is later passed to the fidelity and
        ' fingerprint movements.
        Dim _buoniUsati As Decimal = 0

        'Se è stato fatto un incasso con l'utilizzo di una
        'carta fedeltà, vado ad aggiornare il codice di pagamento correttamente
        If Not _codiceFidelityPassata = "" Then
            ' For an accepted fidelity sale the payment code is replaced by a fixed code. That
            ' code adds "/1" to the description, reaches the stored procedure and is passed to
            ' `CheckDocTypeForRegistratori`.
            If _okCardForSell Then
                codPagamento = "1UTAUA0112"
                'La variabile che contiene l'importo da abbonare ad ogni articolo venduto, viene settata ad ogni
                'selezione di articolo e riporta già il valore calcolato tenendo conto delle promozioni attuali
                _buoniUsati = _matriceConti(_idCA).TOTDaFidelity
            End If
        End If

        Try

            ' The wait cursor is set only now, after all device stages have passed.
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            '' Chiudo il conto definitivamente.. LO FACCIO CON 1 SOLA QUERY, CREANDO L'UNICA PROCEDURA 
            '' CHE CHIUDE IN TRANSAZIONE E FA TUTTO INSIEME......
            '' 1) Vado a generare il codice di scontrino
            str = AUTOINCID_Scontrini()


            Dim newDescr As String
            Dim codCliente As String = ""
            ' `Nothing` on a `Decimal` is 0; the value is then copied from the bill.
            Dim restoConto As Decimal = Nothing

            codCliente = _entClienteCorrente._codice
            restoConto = _matriceConti(_idCA).restoConto
            newDescr = ""

            ' The description is built as a chain of tags: "/M" for refund mode, "/1" for the
            ' fidelity payment code, "/2" when vouchers are present, then one letter for the
            ' document type. For example, a refund with no vouchers on a `Scontrino` gives "/M/G".
            If _nuovaGestioneResi Then
                newDescr += "/M"
            End If

            If codPagamento = "1UTAUA0112" Then
                newDescr = newDescr + "/1"
            End If

            If _matriceConti(_idCA).totaleBuoni > 0 Then
                newDescr = newDescr + "/2"
            End If

            Select Case docType

                Case _Enumerazioni.ValueDocumentType.AttestatoVendita
                    newDescr = newDescr + "/A"

                Case _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso
                    ' A `CorrispettivoNonRiscosso` also carries a reference to
                    ' `A130_Documentistica._prossimoNumeroScontrino`. Document types not listed
                    ' add no tag.
                    newDescr = newDescr + "/B/(Rif.S.F. " & A130_Documentistica._prossimoNumeroScontrino & ")"

                Case _Enumerazioni.ValueDocumentType.DDT
                    newDescr = newDescr + "/C"

                Case _Enumerazioni.ValueDocumentType.Fattura
                    newDescr = newDescr + "/D"

                Case _Enumerazioni.ValueDocumentType.FatturaImmediata
                    newDescr = newDescr + "/E"

                Case _Enumerazioni.ValueDocumentType.Ricevuta
                    newDescr = newDescr + "/F"

                Case _Enumerazioni.ValueDocumentType.Scontrino
                    'STANDARD
                    newDescr = newDescr + "/G"

                Case _Enumerazioni.ValueDocumentType.ScontrinoParlante
                    newDescr = newDescr + "/H"

                Case _Enumerazioni.ValueDocumentType.U88_PAT
                    newDescr = newDescr + "/I"

                Case _Enumerazioni.ValueDocumentType.VenditaCarteValori
                    newDescr = newDescr + "/L"

                Case _Enumerazioni.ValueDocumentType.AttestatoVenditaImmediato
                    newDescr = newDescr + "/N"

                Case _Enumerazioni.ValueDocumentType.DocumentoInterno
                    newDescr = newDescr + "/O"

                Case _Enumerazioni.ValueDocumentType.FatturaAcconto
                    newDescr = newDescr + "/P"

            End Select

            'GESTIONE VARIAZIONI SU TOTALE
            VentilazioneVariazioneSuTotale(_matriceConti(_idCA).VARSUTOTAssoluta, _matriceConti(_idCA).VARCLIAssoluta, _VG_vendita_variazioneArticoliEsenti_DINAMICO(_matriceConti(_idCA).codiceCliente), _nuovaGestioneResi)

            ' Vouchers are distributed over non-exempt articles only outside refund mode; in
            ' refund mode 0 is passed.
            Dim totaleBuoni_ANCORA_NON_CALCOLATO As Decimal = 0
            If Not _nuovaGestioneResi Then
                totaleBuoni_ANCORA_NON_CALCOLATO = _matriceConti(_idCA).totaleBuoni
            End If
            ' The distributed voucher total is what the register call receives later, not the raw
            ' `totaleBuoni`.
            Dim totaleBuoni_VENTILATO As Decimal = VentilazioneBuoniPastoSuArticoliNonEsenti(totaleBuoni_ANCORA_NON_CALCOLATO)

            ' `_conn` is always `Nothing` at this point, so a new connection is created on every
            ' call.
            If _conn Is Nothing Then _conn = New SqlClient.SqlConnection

            _conn.ConnectionString = GestioneDB.CNS()
            _conn.Open()
            ' The command must be enlisted in the open transaction, or `ExecuteNonQuery` fails on
            ' a connection with a pending local transaction.
            _tran = _conn.BeginTransaction(IsolationLevel.ReadCommitted)
            _comm = _conn.CreateCommand
            _comm.Transaction = _tran

            With _comm

                ' The whole receipt is written by this one procedure, so the parameters below must
                ' match its signature by name and type.
                .CommandText = "SP_NEWCHIUSURASCONTRINO_INSERT_SCONTRINO"
                .CommandType = CommandType.StoredProcedure

            End With

            ' The key is the receipt code generated just above. Every later step that refers to
            ' this sale uses the same `str`.
            OLD_FUNCTION.AddParameter(_comm, "@nuovoCodiceScontrino", ParameterDirection.Input, str, Data.SqlDbType.NChar, 16)

            OLD_FUNCTION.AddParameter(_comm, "@key", ParameterDirection.Input, AppParameters.Radice, Data.SqlDbType.NChar, 3)
            OLD_FUNCTION.AddParameter(_comm, "@keyaz", ParameterDirection.Input, AppParameters.Azienda, Data.SqlDbType.NChar, 3)
            OLD_FUNCTION.AddParameter(_comm, "@idConto", ParameterDirection.Input, _idCA, Data.SqlDbType.BigInt)
            OLD_FUNCTION.AddParameter(_comm, "@codOperatore", ParameterDirection.Input, Operatore._codice, Data.SqlDbType.NChar, 16)
            OLD_FUNCTION.AddParameter(_comm, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, Data.SqlDbType.NChar, 10)
            OLD_FUNCTION.AddParameter(_comm, "@descrizione", ParameterDirection.Input, newDescr, Data.SqlDbType.NVarChar, 100)
            OLD_FUNCTION.AddParameter(_comm, "@codTurno", ParameterDirection.Input, _codTurnoOpzionato, Data.SqlDbType.NChar, 16)
            OLD_FUNCTION.AddParameter(_comm, "@codDocumento", ParameterDirection.Input, codDocumento, Data.SqlDbType.NChar, 16)
            OLD_FUNCTION.AddParameter(_comm, "@codPagamento", ParameterDirection.Input, codPagamento, Data.SqlDbType.NChar, 16)
            ' The VAT number and tax code come straight from the form's text boxes, sized 11 and
            ' 16.
            OLD_FUNCTION.AddParameter(_comm, "@partitaIva", ParameterDirection.Input, _txtPiva.Text, Data.SqlDbType.NChar, 11)
            OLD_FUNCTION.AddParameter(_comm, "@codiceFiscale", ParameterDirection.Input, _txtCodFisc.Text, Data.SqlDbType.NChar, 16)
            OLD_FUNCTION.AddParameter(_comm, "@codCliente", ParameterDirection.Input, codCliente, Data.SqlDbType.NChar, 16)
            ' The refund-mode flag travels as a bit, along with the description tag "/M".
            OLD_FUNCTION.AddParameter(_comm, "@isReso", ParameterDirection.Input, _nuovaGestioneResi, Data.SqlDbType.Bit)
            ' 4 decimals when price precision is enabled, otherwise 2.
            Dim decimali As Integer = IIf(_VG_PRECISIONEPREZZI_Attivo, 4, 2) 'precisione prezzi
            OLD_FUNCTION.AddParameter(_comm, "@decimali", ParameterDirection.Input, decimali, Data.SqlDbType.TinyInt)
            Dim tavoliPermanenti As Boolean = Libreria_Impostazioni._VG_MAPPA_TAVOLIPERMANENTI 'tavoli permanenti
            OLD_FUNCTION.AddParameter(_comm, "@tavoliPermanenti", ParameterDirection.Input, tavoliPermanenti, Data.SqlDbType.Bit)
            OLD_FUNCTION.AddParameter(_comm, "@codPostazioneAlternativo", ParameterDirection.Input, codPostazioneAlternativo, Data.SqlDbType.NChar, 10)
            OLD_FUNCTION.AddParameter(_comm, "@esportaLYBRO", ParameterDirection.Input, Libreria_Impostazioni._VG_LYBRO_Attiva, Data.SqlDbType.Bit)
            OLD_FUNCTION.AddParameter(_comm, "@codCausale", ParameterDirection.Input, codCausale, Data.SqlDbType.NChar, 16)
            OLD_FUNCTION.AddParameter(_comm, "@scartaConfezioneInChiusura", ParameterDirection.Input, _VG_SCONTRINO_SCARTACONFEZIONE_IN_CHIUSURA, Data.SqlDbType.Bit)
            'Aggiunto dato di Output
            Dim P_Out_scartoTrovato As SqlParameter
            ' An output parameter that the procedure sets to report whether a discard occurred; it
            ' is read after execution.
            P_Out_scartoTrovato = OLD_FUNCTION.AddParameter(_comm, "@scartoAvvenutoGenerico", ParameterDirection.Output, False, Data.SqlDbType.Bit)
            OLD_FUNCTION.AddParameter(_comm, "@usaOperatoreIniziale", ParameterDirection.Input, _VG_SCONTRINO_UsaOperatoreIniziale, Data.SqlDbType.Bit)
            OLD_FUNCTION.AddParameter(_comm, "@codOperatoreInizialeImposto", ParameterDirection.Input, CodOperatoreInizialeImposto, Data.SqlDbType.NChar, 16)
            OLD_FUNCTION.AddParameter(_comm, "@numerazioneGestionaleAbilitata", ParameterDirection.Input, _VG_SCONTRINO_NumGestionaleEnabled, Data.SqlDbType.Bit)
            OLD_FUNCTION.AddParameter(_comm, "@codiceCassetto", ParameterDirection.Input, _VG_CASSETTO_OPERATORE._codCassetto_, Data.SqlDbType.NChar, 16)
            OLD_FUNCTION.AddParameter(_comm, "@smartEdi", Data.ParameterDirection.Input, Libreria_Impostazioni._VG_SMARTEDI_ENABLED_TYPE, Data.SqlDbType.TinyInt)
            ' The imposed initial operator is cleared once it has been passed on, so the next
            ' close starts without it.
            _nomeOperatoreInizialeImposto = ""
            CodOperatoreInizialeImposto = ""

            ' Any failure here skips the commit and reaches the `Catch`, which rolls back.
            _comm.ExecuteNonQuery()

            ' Voucher rows are added on the same command and transaction, keyed by the new receipt
            ' code, only outside refund mode. `And` evaluates `CheckIsPresentBuoniPasto` in both
            ' modes.
            If CheckIsPresentBuoniPasto() And _nuovaGestioneResi = False Then

                'Con gestione resi non si può emettere lo scontrino con buoni pasto !!!
                'Bisogna emettere prima lo scontrino senza buono pasto e poi fare una seconda vendita con 
                'buono pasto!!!!! (Come si fa oggi con i resi)
                InsertIntoScontriniBuoniPasto(_comm, str)

            End If

            'Posso inserire l'informazione dello scarto correttamente?
            If _VG_SCONTRINO_SCARTACONFEZIONE_IN_CHIUSURA AndAlso Not IsNothing(P_Out_scartoTrovato.Value) AndAlso CBool(P_Out_scartoTrovato.Value) Then

                'Scarto da analizzare
                If IO.File.Exists("C:\PROGETTI_RETAIL\MASTER\SUONI\scarta.wav") Then
                    ' The sound plays only when the file exists at that fixed path; otherwise only
                    ' the visual signal below is started.
                    Dim suono As New System.Media.SoundPlayer("C:\PROGETTI_RETAIL\MASTER\SUONI\scarta.wav")
                    suono.Play()
                End If

                ' Records the start time and enables `scartaConfezioni`, after a discard was
                ' reported with discarding enabled.
                _inizioVisLabelScartaConf = Now
                scartaConfezioni.Enabled = True

            End If

            ' The commit comes after the procedure, the voucher rows and the discard check.
            ' Everything after it runs with the receipt already stored.
            _tran.Commit()
            GestioneDB.KillConn(_conn)

            'INVIO DATI SCONTRINO A I_LYBRO
            If Libreria_Impostazioni._VG_LYBRO_Attiva Then

                ' The export runs after the commit, using data fetched by receipt code.
                Dim _DtBufferLybro As DataTable = LYBRO_GET_DT_VENDITE(str)

                If Not IsNothing(_DtBufferLybro) Then

                    For Each _articoloScontrino As DataRow In _DtBufferLybro.Rows

                        ' Each row's SELL text has "@OPER@" replaced by the operator name before
                        ' being sent with this control's window handle. The third argument is True
                        ' only when `_VG_errMode` equals 700.
                        I_Lybro.InvioVenditaArticolo(Me.Handle, Replace(_articoloScontrino("SELL"), "@OPER@", Operatore._nome), _VG_errMode = 700)

                    Next

                End If

            End If

            ' The two id ranges do not overlap (10001–15000 and 15001–20000). Each passes its
            ' buffered order id with the new receipt code.
            If _idCA > 10000 And _idCA <= 15000 Then
                '-------------------NOMADE
                'se il ca è un nomade devo settare l'impegno come EFFETTUATO e pagato
                SELRILIA_LINK_SET_PAGATO(SELRILIA_IDIMPEGNO_Buffer, str)
            End If
            If _idCA > 15000 And _idCA <= 20000 Then
                '-------------------EXCELSIOR
                'se il ca è un delivery devo settare l'ordine come EFFETTUATO e pagato
                EXCELSIOR_LINK_SET_PAGATO(EXCELSIOR_IDIMPEGNO_Buffer, str)
            End If

            '' 6) Stampo lo scontrino cartaceo
            If Not _nuovaGestioneResi Then

                ' Register output, the drawer and the display only run outside refund mode and
                ' only when a receipt code exists.
                ScriviUltimaVendita(str)

                '' 7) Faccio le altre azioni speciali: 
                '' a) aprire il cassetto
                If str <> "" Then

                    ''pagamento con carta di credito Handycap
                    If _triggerSpecialSodexoMode = False Then
                        ' Normally the register call receives the document type, the distributed
                        ' vouchers, the change and the tax ids. With `_triggerSpecialSodexoMode`
                        ' set, only the drawer is opened.
                        CheckDocTypeForRegistratori(docType, _idCA, Operatore._codice, AppParameters.Postazione, totaleBuoni_VENTILATO, AppParameters.DescResiduoBuonoPasto, restoConto, _txtPiva.Text, _txtCodFisc.Text, _nonFiscaleOnDemand, _duplicazioneScontrino, codPagamento)
                    Else
                        ApriCassetto()
                    End If

                    ' The display receives the total and the change stored on the bill.
                    VisualizzaMessaggioDisplay(TOTCONTO, _matriceConti(_idCA).restoConto)

                End If

            End If

            If Not _codiceFidelityPassata = "" Then
                If _okCardForSell Then
                    ' The fidelity movement is recorded after the commit with the amount taken
                    ' from `TOTDaFidelity` and the receipt code. Results 0 and 5 are accepted; any
                    ' other result is shown as an error, without undoing the sale.
                    Dim result As Integer = movimentoFidelity(_codiceFidelityPassata, _buoniUsati, True, 3, str)

                    If Not result = 0 And Not result = 5 Then
                        Msg.Err(codificaErroreMovimentoFidelity(result), True, MsgStato.Extra)
                    End If

                    ' The fidelity slip is printed only when `_stampaFidelity` is set.
                    If _stampaFidelity Then
                        InviaStampaDatiFidelity(AppParameters.Postazione, _denominazioneClienteFidelity, _barcodeFidelity, _unitaFidelity, _tipologiaFidelity, _residuoFidelity, _valoreCorrenteFidelity, _triggerSpecialSodexoMode)

                    End If
                    ' The fingerprint movement uses the same amount, and only when a fingerprint
                    ' id is associated.
                    If _IDimprontaAssociataFidelity <> 0 Then
                        movimentoConImpronta(_IDimprontaAssociataFidelity, _buoniUsati)
                    End If
                End If

            End If

            'distruzione conto su pagato
            Select Case _idCA

                ' Bills 5001–7000 reset with the argument `Not _VG_MAPPA_TAVOLIPERMANENTI`; every
                ' other id resets with no argument.
                Case 5001 To 7000

                    ResetContoAttivo(Not _VG_MAPPA_TAVOLIPERMANENTI)

                Case 4996

                    ResetContoAttivo()

                Case 4997

                    ResetContoAttivo()

                Case 4998
                    ResetContoAttivo()

                Case 4999
                    ' For bill 4999 with the mode enabled, the buffered internal order is marked
                    ' to close, disposed and cleared before the reset.
                    If _VG_ZALVONOR_MODE_Enable AndAlso Not IsNothing(_buffer_ZALVONOR_MODE_OrdineInterno) Then
                        _buffer_ZALVONOR_MODE_OrdineInterno._chiudiOrdine_ = True
                        _buffer_ZALVONOR_MODE_OrdineInterno.Dispose()
                        _buffer_ZALVONOR_MODE_OrdineInterno = Nothing
                    End If
                    ResetContoAttivo()

                Case Else
                    ResetContoAttivo()

            End Select

            ' Outside refund mode the last sale is reloaded and its returned text is shown in
            ' `_txtArticoliNumber`.
            If Not _nuovaGestioneResi Then
                '' 8) faccio il reload del conto aperto del cliente corrente 
                ''   ( x segnalargli eventuali prezzi che hanno subito variazioni)
                _txtArticoliNumber.Text = CaricaUltimaVendita()

            End If

            '' 10) Imposto il valore di ritorno 
            _codiceScontrino = str
            ' The only place that reports success; it is reached only after the commit and every
            ' post-commit step.
            esito = 0

        Catch ex As Exception

            ' The error is logged, the transaction is rolled back if one was begun, and the
            ' connection is closed. The exception is then rethrown, so the caller sees it and
            ' `esito` keeps its incoming value.
            GestioneErrori.TraceErr(ex, _VG_errRoot, debugMode:=_VG_errMode)
            If _tran IsNot Nothing Then _tran.Rollback()
            GestioneDB.KillConn(_conn)

            Throw ex

        End Try

        ' The default cursor is restored after a completed close. The early device exits return
        ' before the wait cursor was ever set.
        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

#End Region

End Class
