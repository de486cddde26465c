' Closes the active bill `_idCA` in two phases. In the first phase the payment code, the document
' type and the enabled flags decide which payment or cash-device branches run: modal device forms,
' direct TCP commands, or file exchange. Any branch can stop the closing, usually by returning
' while its `_trigger_...Aperta` field is still `True` after the device step. In the second phase
' the receipt is written through one stored procedure inside a SQL transaction, followed by
' post-commit steps: partner links, last-sale display, fidelity movement and resetting the bill.
' `_codiceScontrino` is cleared on entry and set to the new receipt code only on the last
' successful step, so it doubles as the outcome.
Imports System.Data.SqlClient

Partial Public Class A012_Scontrino
    Inherits UserControl

        ''' <summary>
        ''' `codPagamento` selects the device branches: every cash branch compares
        ''' `Mid(codPagamento.Trim.ToUpper, 9)`, the text from the ninth character on, with the cash
        ''' code. For example, "ABCDEFGH12345678" gives "12345678", and a code shorter than nine
        ''' characters gives "". `docType` `CorrispettivoNonRiscosso` skips every device branch.
        ''' `codDocumento` and `codPagamento` are passed unchanged to the stored procedure, except
        ''' that a valid fidelity card replaces `codPagamento`.
        ''' </summary>
        Private Sub NuovaChiudiContoSecondaria(ByVal codDocumento As String, ByVal codPagamento As String, ByVal docType As _Enumerazioni.ValueDocumentType)
            ' Cleared before any check, so every early `Return` or `Exit Sub` below leaves it
            ' empty, while a completed closing leaves the new receipt code.
            _codiceScontrino = String.Empty

            ' When `bloccaContoDaConsumi` returns `True`, nothing else runs: no device, no
            ' database write.
            If bloccaContoDaConsumi() Then Return

            Try
                ' This branch needs all four conditions: the flag is on, the bill id is below
                ' 8500, the configured payment code is not blank, and it equals the trimmed
                ' `codPagamento`.
                If _VG_SatisPay_state AndAlso _idCA < 8500 Then
                    If Libreria_Impostazioni._VG_SatisPay_CodPagamento.Trim <> "" Then

                        If codPagamento.Trim = Libreria_Impostazioni._VG_SatisPay_CodPagamento Then
                            If docType <> _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso Then
                                ' The same amount test guards every device branch. A non-zero
                                ' total with no vouchers qualifies, and so does a positive total
                                ' with vouchers. A zero total never qualifies. Traced: total -5
                                ' with vouchers 10 skips the device; total -5 with vouchers 0 uses
                                ' it.
                                If (TOTCONTO <> 0 And _matriceConti(_idCA).totaleBuoni = 0) _
                                    Or (TOTCONTO > 0 And _matriceConti(_idCA).totaleBuoni <> 0) Then

                                    ' When the cloud-services module is off, or
                                    ' `_HandycapProgramma` is set, the closing stops here with a
                                    ' message instead of continuing without this payment.
                                    If Not Guardian._Mod_CloudServices Or Guardian._HandycapProgramma Then  'Controllo modulo d'istanza
                                        Msg.Info("Servizio SatisPay non attivo, contattare assistenza.")
                                        Return
                                    Else
                                        ' Converts the total to integer cents: 12.34 becomes 1234.
                                        ' `CInt` rounds a fractional cent to the nearest even
                                        ' value, so 1234.5 becomes 1234.
                                        Dim IntTot As Integer = CInt(TOTCONTO * 100)


                                        ' Only positive totals can be paid this way. A negative
                                        ' total (a refund) stops the closing with a message.
                                        If TOTCONTO > 0 Then
                                            _trigger_TransazioneSatisPayAperta = True

                                            Me.SuspendLayout()
                                            ' The form receives this control as its owner, the
                                            ' amount in cents and the current customer's phone
                                            ' number.
                                            Using Satis As New B070_SatisPay(Me, Nothing, 0, 0, IntTot, _entClienteCorrente._telefono)
                                                Satis.ShowDialog(Me)
                                            End Using
                                            Me.ResumeLayout()

                                            ' Not completed: the bill keeps the padded payment
                                            ' code and the method returns, so no receipt is
                                            ' written in this call.
                                            If _trigger_TransazioneSatisPayAperta Then
                                                ' The width of 16 matches the `NChar(16)`
                                                ' `@codPagamento` parameter used at the end of the
                                                ' method.
                                                _matriceConti(_idCA).codicePagamento = UniformaStringa(Libreria_Impostazioni._VG_SatisPay_CodPagamento.Trim, 16, True)
                                                Return
                                            End If

                                        Else
                                            Msg.Info("Emissione con SatisPay non consentita.")
                                            Return
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

                End If
            Catch ex As Exception
                ' Any exception from the branch above is traced, and the closing stops without
                ' throwing to the caller.
                GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                Return
            End Try

            ' This branch is skipped only when a fidelity card was passed and its type is
            ' `Carta_Sconti_30`. With no card, or with any other type, it can run.
            If _codiceFidelityPassata = "" OrElse _tipologiaFidelity <> _Enumerazioni.FidelityType.Carta_Sconti_30 Then

                Try
                    If _VG_SafePay_state AndAlso Mid(codPagamento.Trim.ToUpper, 9) = _VG_SCONTRINO_codicePagamentoContanti Then
                        If docType <> _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso Then
                            If (TOTCONTO <> 0 And _matriceConti(_idCA).totaleBuoni = 0) _
                            Or (TOTCONTO > 0 And _matriceConti(_idCA).totaleBuoni <> 0) Then


                                Dim _RitornoSafePay As Int32

                                ' Set to `True` only for bill ids from 8501 to 9499, and passed to
                                ' `BYPASS_SafePay` with the amount.
                                Dim _SafePayBypass As Boolean = (_idCA > 8500 And _idCA < 9500)
                                Dim qtaBanc As Decimal = 0

                                _RitornoSafePay = BYPASS_SafePay(IIf(_nuovaGestioneResi, 0 - TOTCONTO, TOTCONTO), qtaBanc, _SafePayBypass)

                                ' Only codes 0, -3 and -8 are handled without a trace. -1 and -2
                                ' throw and stop the closing through the catch below. -4, -20,
                                ' -21, -23 and unknown codes are traced, and the closing
                                ' continues.
                                Select Case _RitornoSafePay

                                    Case 0 ''OK
                                        ' The change is computed only for positive totals. For
                                        ' example, `qtaBanc` 50 and total 37.40 give `restoConto`
                                        ' 12.60 and `contanteConto` 50.
                                        If TOTCONTO > 0 Then
                                            _matriceConti(_idCA).restoConto = qtaBanc - TOTCONTO
                                            _matriceConti(_idCA).contanteConto = qtaBanc
                                        End If

                                    Case -1, -2 ''ANNULLATA O INTERROTTA DAL CLIENTE
                                        ' Thrown so that the catch at the end of this block traces
                                        ' the code and returns, and no receipt is written.
                                        Throw New Exception("Errore di gestione SafePay " & _RitornoSafePay)

                                    Case -8 ''ANNULLATA DA TASTIERINO
                                        ' Codes -8 and -3 end the closing silently, with nothing
                                        ' traced.
                                        Exit Sub

                                    Case -3 ''TIMEOUT
                                        Exit Sub

                                    Case -4 ''ERRORE
                                        GestioneErrori.TraceMsg(_VG_errRoot, "SafePayERR: " & _RitornoSafePay.ToString)

                                    Case -20, -21, -23
                                        GestioneErrori.TraceMsg(_VG_errRoot, "SafePayERR: " & _RitornoSafePay.ToString)

                                    Case Else
                                        ' Unknown codes use the four-argument trace overload with
                                        ' `False`, unlike the -4 and -20 cases.
                                        GestioneErrori.TraceMsg(_VG_errRoot, "SafePayERR: " & _RitornoSafePay.ToString, "", False)

                                End Select

                            End If
                        End If
                    End If

                Catch ex As Exception
                    GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                    Return
                End Try

            End If

            Try
                ' Cash branch driven through `CTRLREMOTO_GLORYCashEVO`. The two shared triggers it
                ' sets are read back right after that call.
                If _VG_GLORYCashEVO_state AndAlso Mid(codPagamento.Trim.ToUpper, 9) = _VG_SCONTRINO_codicePagamentoContanti Then
                    If docType <> _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso Then
                        If (TOTCONTO <> 0 And _matriceConti(_idCA).totaleBuoni = 0) _
                        Or (TOTCONTO > 0 And _matriceConti(_idCA).totaleBuoni <> 0) Then

                            ' In refund mode, when `_VG_GLORYCashEVO_ConsentiResi` is off, `Exit
                            ' Try` skips just this device and the closing continues with the next
                            ' branch.
                            If _nuovaGestioneResi AndAlso Not _VG_GLORYCashEVO_ConsentiResi Then
                                Exit Try
                            End If

                            ' A negative total means money is paid out. That requires the
                            ' `GLORYCASHEVO_VENDITA_EMISSIONE` permission; without it the closing
                            ' stops.
                            If TOTCONTO < 0 Then
                                If Not _permessi.GLORYCASHEVO_VENDITA_EMISSIONE Then
                                    Msg.Info("Permessi insufficenti.")
                                    Exit Sub
                                End If
                            End If

                            ' Both triggers are set before the call. Afterwards, "cancelled" is
                            ' checked first, then "still open". Either one stops the closing with
                            ' a message and a trace line holding the total.
                            _trigger_TransazioneGLORYCASHEVOAperta = True
                            _trigger_TransazioneGLORYCASHEVOAnnullata = False

                            Me.SuspendLayout()
                            ' The amount is passed in cents with the sign flipped in refund mode:
                            ' 15.00 in refund mode is sent as -1500.
                            If _nuovaGestioneResi Then
                                CTRLREMOTO_GLORYCashEVO(0, -TOTCONTO * 100)
                            Else
                                CTRLREMOTO_GLORYCashEVO(0, TOTCONTO * 100)
                            End If
                            Me.ResumeLayout()

                            If _trigger_TransazioneGLORYCASHEVOAnnullata Then
                                Msg.Info("Transazione con GLORYCash annullata.")
                                GestioneErrori.TraceMsg(_VG_errRoot, Now.ToString & " Transazione annullata dall'utente con il seguente importo: " & TOTCONTO, "", True)
                                Return
                            End If

                            If _trigger_TransazioneGLORYCASHEVOAperta Then
                                Msg.Info("Transazione con GLORYCash non conclusa.")
                                GestioneErrori.TraceMsg(_VG_errRoot, Now.ToString & " Transazione non conclusa con il seguente importo: " & TOTCONTO, "", True)
                                Return
                            End If

                        End If
                    End If
                End If

            Catch ex As Exception
                GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                Return
            End Try

            Try
                ' This branch talks to the device over TCP with '#'-separated text commands. Each
                ' reply is split on '#', and its second field (index 1) is the status: "0",
                ' "WR:LEVEL", "ER:GENERIC" or anything else. A reply with no '#' makes index 1
                ' throw, which lands in the inner catch and stops the closing.
                If _VG_CASHLOGY_state AndAlso Mid(codPagamento.Trim.ToUpper, 9) = _VG_SCONTRINO_codicePagamentoContanti Then
                    If docType <> _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso Then
                        If (TOTCONTO <> 0 And _matriceConti(_idCA).totaleBuoni = 0) _
                        Or (TOTCONTO > 0 And _matriceConti(_idCA).totaleBuoni <> 0) Then

                            ' In refund mode, the whole amount is paid out by the device with a
                            ' payout ("#P#") command.
                            If _nuovaGestioneResi Then

                                Try
                                    ' Refund payouts require `CASHLOGY_CAMBIO_ABILITAEMISSIONE`;
                                    ' without it the closing stops before anything is sent.
                                    If Not _permessi.CASHLOGY_CAMBIO_ABILITAEMISSIONE Then

                                        Msg.Info("Emissione con CASHLOGY non consentita, permessi insufficenti.")
                                        Exit Sub

                                    End If

                                    Dim qty As Decimal = TOTCONTO * 100
                                    ' Assigning the `Decimal` to an `Integer` rounds to the
                                    ' nearest even cent, as `CInt` does: 1234.5 becomes 1234.
                                    Dim qtyInt As Integer = qty

' Retry point. Each pass sends a new payout for the `qtyInt` still outstanding.
check_erogazione2:

                                    ' The command has the form "#P#<cents>#<1 or 0>#1#0#". For
                                    ' example, 1250 cents with screen-on-top enabled gives
                                    ' "#P#1250#1#1#0#".
                                    Dim comandoPayout As String = "#P#" & qtyInt.ToString & "#" & IIf(_permessi.CASHLOGY_ABILITA_SCREENONTOP, "1#", "0#") & "1#0#"
                                    Dim rispostaPayout As String = ""

                                    ' Two transports: a one-off connection through
                                    ' `INVIA_Indipendente` (with 5 as its last argument), or the
                                    ' shared client object when `_VG_CASHLOGY_SocketAlwaysOn` is
                                    ' set.
                                    If Not _VG_CASHLOGY_SocketAlwaysOn Then
                                        rispostaPayout = Cls_SocketTCPClient.INVIA_Indipendente(_VG_CASHLOGY_serverIP, _VG_CASHLOGY_serverPort, comandoPayout, 5)
                                    Else
                                        rispostaPayout = _VG_CASHLOGY_SocketTCPClient.INVIA(_VG_CASHLOGY_serverIP, _VG_CASHLOGY_serverPort, comandoPayout)
                                    End If

                                    Select Case rispostaPayout.Split("#")(1)
                                        Case "0"

                                        ' A level warning does not block the closing; the message
                                        ' shows only when `_VG_CASHLOGY_WARNING_MESSAGES` is on.
                                        Case "WR:LEVEL"
                                            If _VG_CASHLOGY_WARNING_MESSAGES Then
                                                Msg.Info("Controllare livelli dispositivo CASHLOGY.")
                                            End If

                                        Case "ER:GENERIC"
                                            ' Field 2 of an error reply is subtracted as the cents
                                            ' already paid. For example, 1250 outstanding with
                                            ' field 2 "1000" leaves 250, and the operator is asked
                                            ' to retry for 2.50 €.
                                            qtyInt -= CInt(rispostaPayout.Split("#")(2))

                                            If qtyInt > 0 Then
                                                If Msg.Question("Emissione non riuscita per " & stdFRM(qtyInt / 100) & "€" & vbCrLf & " Tentare l'erogazione?") Then
                                                    GoTo check_erogazione2
                                                Else
                                                    ' When the operator declines, the shortfall is only
                                                    ' shown, and the closing goes on to write the
                                                    ' receipt.
                                                    Msg.Info("Il sistema deve restituire " & stdFRM(qtyInt / 100) & "€" & vbCrLf & " Il conto verrà comunque chiuso.")
                                                End If
                                            End If

                                        ' Any other status is traced, shown and stops the closing.
                                        Case Else

                                            GestioneErrori.TraceMsg(_VG_errRoot, "Emissione con CASHLOGY non riuscita. Codice: " & rispostaPayout)
                                            Msg.Info("Emissione con CASHLOGY non riuscita. Codice: " & rispostaPayout)
                                            Exit Sub

                                    End Select

                                Catch ex As Exception
                                    GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                                    Msg.Info("Emissione con CASHLOGY non riuscita.")
                                    Exit Sub

                                End Try

                            Else

                                ' Outside refund mode, the sign of the total picks the operation:
                                ' collecting cash for a positive total, paying out for a negative
                                ' one.
                                Select Case TOTCONTO
                                    Case Is > 0 ' ALLORA EMISSIONE
                                        Try
                                            Dim totaleInCentesimi As Decimal = TOTCONTO * 100
                                            Dim qty As Integer = totaleInCentesimi

                                            ' Builds "#C#1#1#<cents>#" followed by eight fields in
                                            ' a fixed order: second screen, its X, its Y, accept
                                            ' button, partial charging, screen on top, manual
                                            ' cents, manual deposit. With all flags off and
                                            ' positions 0 and 0, a 37.40 total gives
                                            ' "#C#1#1#3740#0#0#0#0#0#0#0#0#".
                                            Dim comandoAddCash As String = "#C#"
                                            comandoAddCash &= "1#" 'quantità
                                            comandoAddCash &= "1#" 'operazione CALCOLO 

                                            comandoAddCash &= qty.ToString & "#"

                                            If _permessi.CASHLOGY_CAMBIO_SEESECONDSCREEN Then comandoAddCash &= "1#" Else comandoAddCash &= "0#"
                                            comandoAddCash &= _VG_CASHLOGY_FLAG_secondScreenPosX & "#"
                                            comandoAddCash &= _VG_CASHLOGY_FLAG_secondScreenPosY & "#"
                                            If _permessi.CASHLOGY_CAMBIO_ACCEPTBUTTON Then comandoAddCash &= "1#" Else comandoAddCash &= "0#"
                                            If _permessi.CASHLOGY_CAMBIO_PARTIALCHARGING Then comandoAddCash &= "1#" Else comandoAddCash &= "0#"

                                            If _permessi.CASHLOGY_ABILITA_SCREENONTOP Then comandoAddCash &= "1#" Else comandoAddCash &= "0#"

                                            If _permessi.CASHLOGY_CAMBIO_INTRODUCECENTSMANUALLY Then comandoAddCash &= "1#" Else comandoAddCash &= "0#"
                                            If _permessi.CASHLOGY_CAMBIO_MANUALDEPOSITBUTTON Then comandoAddCash &= "1#" Else comandoAddCash &= "0#"

                                            Dim rispostaCashlogy As String = ""
                                            If Not _VG_CASHLOGY_SocketAlwaysOn Then
                                                rispostaCashlogy = Cls_SocketTCPClient.INVIA_Indipendente(_VG_CASHLOGY_serverIP, _VG_CASHLOGY_serverPort, comandoAddCash, 5)
                                            Else
                                                rispostaCashlogy = _VG_CASHLOGY_SocketTCPClient.INVIA(_VG_CASHLOGY_serverIP, _VG_CASHLOGY_serverPort, comandoAddCash)
                                            End If

                                            ' The inserted cash is read back only when
                                            ' `_VG_CASHLOGY_GetTotalInserted` is on; otherwise the
                                            ' bill's cash and change fields are not touched here.
                                            Select Case rispostaCashlogy.Split("#")(1)
                                                Case "0"
                                                    If _VG_CASHLOGY_GetTotalInserted AndAlso TOTCONTO > 0 Then

                                                        ''BISOGNA VERIFICARE IL RESTO E ACCREDITARLO
                                                        Dim TotaleInserito As Decimal = CInt(rispostaCashlogy.Split("#")(2)) + CInt(rispostaCashlogy.Split("#")(4))

                                                        Dim ContoFinale As Decimal = TotaleInserito / 100
                                                        _matriceConti(_idCA).restoConto = ContoFinale - TOTCONTO
                                                        _matriceConti(_idCA).contanteConto = ContoFinale

                                                    End If
                                                ' Same as status "0", after the optional level
                                                ' warning.
                                                Case "WR:LEVEL"
                                                    If _VG_CASHLOGY_WARNING_MESSAGES Then
                                                        Msg.Info("Controllare livelli dispositivo CASHLOGY.")
                                                    End If

                                                    If _VG_CASHLOGY_GetTotalInserted AndAlso TOTCONTO > 0 Then

                                                        ''BISOGNA VERIFICARE IL RESTO E ACCREDITARLO
                                                        Dim TotaleInserito As Decimal = CInt(rispostaCashlogy.Split("#")(2)) + CInt(rispostaCashlogy.Split("#")(4))

                                                        Dim ContoFinale As Decimal = TotaleInserito / 100
                                                        _matriceConti(_idCA).restoConto = ContoFinale - TOTCONTO
                                                        _matriceConti(_idCA).contanteConto = ContoFinale

                                                    End If
                                                ' On an error, the change still owed is worked out
                                                ' from the reply. It is the inserted cents (fields 2
                                                ' and 4) minus the bill's cents, minus the cents
                                                ' already paid out (fields 3 and 5). For example,
                                                ' 5000 inserted against 3740 owes 1260; with 1000
                                                ' paid out, 260 remain.
                                                Case "ER:GENERIC"

                                                    'CONTO CORRENTE
                                                    Dim Inserito As Integer = CInt(rispostaCashlogy.Split("#")(2)) + CInt(rispostaCashlogy.Split("#")(4))

                                                    'CALCOLO DEL RESTO
                                                    Dim ResDaErogare As Integer = Inserito - qty

                                                    'CALCOLO COSA è GIA STATO ROGATO DAL DISPOSITIVO
                                                    Dim Erogato As Integer = CInt(rispostaCashlogy.Split("#")(3)) + CInt(rispostaCashlogy.Split("#")(5))

                                                    'CALCOLO RESTO ROGATO
                                                    Dim restoRestante As Integer = ResDaErogare - Erogato

                                                    ' Only a positive remainder prompts the operator. A
                                                    ' zero or negative remainder lets the closing
                                                    ' continue without a message.
                                                    If restoRestante > 0 Then
                                                        If Msg.Question("Resto non erogato per " & stdFRM(restoRestante / 100) & "€" & vbCrLf & " Tentare l'erogazione?") Then
' This is the retry target. rispostaCashlogy now holds the payout reply, and its field 2 is subtracted
' as for the first payout.
check_erogazione3:
                                                            ' Same payout command format as the refund payout
                                                            ' above, for the remaining change in cents.
                                                            Dim comandoPayoutCash As String = "#P#" & restoRestante.ToString & "#" & IIf(_permessi.CASHLOGY_ABILITA_SCREENONTOP, "1#", "0#") & "1#0#"

                                                            If Not _VG_CASHLOGY_SocketAlwaysOn Then
                                                                rispostaCashlogy = Cls_SocketTCPClient.INVIA_Indipendente(_VG_CASHLOGY_serverIP, _VG_CASHLOGY_serverPort, comandoPayoutCash, 5)
                                                            Else
                                                                rispostaCashlogy = _VG_CASHLOGY_SocketTCPClient.INVIA(_VG_CASHLOGY_serverIP, _VG_CASHLOGY_serverPort, comandoPayoutCash)
                                                            End If

                                                            Select Case rispostaCashlogy.Split("#")(1)
                                                                Case "0"

                                                                Case "WR:LEVEL"
                                                                    If _VG_CASHLOGY_WARNING_MESSAGES Then
                                                                        Msg.Info("Controllare livelli dispositivo CASHLOGY.")
                                                                    End If
                                                                Case "ER:GENERIC"
                                                                    ' Field 2 of a failed payout reply is taken off the
                                                                    ' remainder before the operator is asked again, so
                                                                    ' each retry requests only what is still missing.
                                                                    restoRestante -= CInt(rispostaCashlogy.Split("#")(2))

                                                                    If restoRestante > 0 Then
                                                                        If Msg.Question("Resto non erogato per " & stdFRM(restoRestante / 100) & "€" & vbCrLf & " Tentare l'erogazione?") Then
                                                                            GoTo check_erogazione3
                                                                        Else
                                                                            Msg.Info("Il sistema deve restituire " & stdFRM(restoRestante / 100) & "€" & vbCrLf & " Il conto verrà comunque chiuso.")
                                                                        End If
                                                                    End If
                                                                ' Unlike the refund payout, an unknown status here
                                                                ' is only shown, not traced, before the closing
                                                                ' stops.
                                                                Case Else
                                                                    Msg.Info("Emissione con CASHLOGY non riuscita. Codice: " & rispostaCashlogy)
                                                                    Exit Sub
                                                            End Select
                                                        Else
                                                            ' Declining the first prompt leaves the change
                                                            ' unpaid; the message says so, and the receipt is
                                                            ' still written.
                                                            Msg.Info("Il sistema deve restituire " & stdFRM(restoRestante / 100) & "€" & vbCrLf & " Il conto verrà comunque chiuso.")
                                                        End If
                                                    End If

                                                ' Any unknown status from the collect command stops
                                                ' the closing with the raw reply shown.
                                                Case Else
                                                    Msg.Info("Transazione con CASHLOGY non riuscita. Codice: " & rispostaCashlogy)
                                                    Exit Sub
                                            End Select
                                        Catch ex As Exception
                                            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                                            Msg.Info("Transazione con CASHLOGY non riuscita.")
                                            Exit Sub
                                        End Try

                                    Case 0 ' ALLORA VUOL DIRE CHE è 0 E NON DEVO FARE NULLA

                                    ' A negative total outside refund mode is paid out by the
                                    ' device: -15.00 becomes a payout of 1500 cents.
                                    Case Is < 0 'ALLORA RESO QUINDI DECREMENTO
                                        Try
                                            ' Needs the same permission as refund payouts; without
                                            ' it nothing is sent and the closing stops.
                                            If Not _permessi.CASHLOGY_CAMBIO_ABILITAEMISSIONE Then

                                                Msg.Info("Emissione con CASHLOGY non consentita, permessi insufficenti.")
                                                Exit Sub

                                            End If

                                            Dim totaleInCentesimi As Decimal = -TOTCONTO * 100
                                            Dim qty As Integer = totaleInCentesimi

' Retry point for this payout. `qty` is lowered by each partial payment before jumping back here.
check_erogazione4:

                                            Dim comandoPayoutCash As String = "#P#" & qty.ToString & "#" & IIf(_permessi.CASHLOGY_ABILITA_SCREENONTOP, "1#", "0#") & "1#0#"
                                            Dim rispostaCashlogy = ""
                                            If Not _VG_CASHLOGY_SocketAlwaysOn Then
                                                rispostaCashlogy = Cls_SocketTCPClient.INVIA_Indipendente(_VG_CASHLOGY_serverIP, _VG_CASHLOGY_serverPort, comandoPayoutCash, 5)
                                            Else
                                                rispostaCashlogy = _VG_CASHLOGY_SocketTCPClient.INVIA(_VG_CASHLOGY_serverIP, _VG_CASHLOGY_serverPort, comandoPayoutCash)
                                            End If
                                            Select Case rispostaCashlogy.Split("#")(1)
                                                Case "0"

                                                Case "WR:LEVEL"
                                                    If _VG_CASHLOGY_WARNING_MESSAGES Then
                                                        Msg.Info("Controllare livelli dispositivo CASHLOGY.")
                                                    End If
                                                Case "ER:GENERIC"
                                                    ' Field 2 is the cents paid in this attempt. What is
                                                    ' left is offered for another try or reported as
                                                    ' owed.
                                                    qty -= CInt(rispostaCashlogy.Split("#")(2))

                                                    If qty > 0 Then
                                                        If Msg.Question("Emissione non riuscita per " & stdFRM(qty / 100) & "€" & vbCrLf & " Tentare l'erogazione?") Then
                                                            GoTo check_erogazione4
                                                        Else
                                                            Msg.Info("Il sistema deve restituire " & stdFRM(qty / 100) & "€" & vbCrLf & " Il conto verrà comunque chiuso.")
                                                        End If
                                                    End If
                                                Case Else
                                                    Msg.Info("Emissione con CASHLOGY non riuscita. Codice: " & rispostaCashlogy)
                                                    Exit Sub
                                            End Select
                                        Catch ex As Exception
                                            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                                            Msg.Info("Emissione con CASHLOGY non riuscita.")
                                            Exit Sub
                                        End Try
                                End Select

                            End If
                        End If
                    End If
                End If

            Catch ex As Exception
                ' Exceptions not caught by the inner handlers, for example from the amount test,
                ' are traced and stop the closing.
                GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                Return
            End Try

            Try
                ' The device form is modal. It is expected to clear
                ' `_trigger_TransazioneCashKeeperAperta`; a value still `True` after the dialog
                ' stops the closing.
                If _VG_CashKeeper_Enable AndAlso Mid(codPagamento.Trim.ToUpper, 9) = _VG_SCONTRINO_codicePagamentoContanti Then
                    If docType <> _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso Then
                        If (TOTCONTO <> 0 And _matriceConti(_idCA).totaleBuoni = 0) _
                        Or (TOTCONTO > 0 And _matriceConti(_idCA).totaleBuoni <> 0) Then

                            ' `CInt` gives integer cents with round-to-even. The same conversion
                            ' is used by the other device forms below.
                            Dim IntTot As Integer = CInt(TOTCONTO * 100)

                            _trigger_TransazioneCashKeeperAperta = True

                            Me.SuspendLayout()
                            Using ACK As New B064_DispositivoCustomCashKeeper(Me, Nothing, 0, 0, 0, IntTot)
                                ACK.ShowDialog(Me)
                            End Using
                            Me.ResumeLayout()

                            If _trigger_TransazioneCashKeeperAperta Then
                                Return
                            End If

                        End If
                    End If
                End If
            Catch ex As Exception
                GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                Return
            End Try

            Try
                ' Same modal pattern as the previous branch, with its own trigger field and device
                ' form.
                If _VG_CashGuard_Enable AndAlso Mid(codPagamento.Trim.ToUpper, 9) = _VG_SCONTRINO_codicePagamentoContanti Then
                    If docType <> _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso Then
                        If (TOTCONTO <> 0 And _matriceConti(_idCA).totaleBuoni = 0) _
                        Or (TOTCONTO > 0 And _matriceConti(_idCA).totaleBuoni <> 0) Then

                            Dim IntTot As Integer = CInt(TOTCONTO * 100)

                            _trigger_TransazioneCashGuardAperta = True

                            Me.SuspendLayout()
                            Using ACK As New B066_DispositivoCashGuard(Me, Nothing, 0, 0, 0, IntTot)
                                ACK.ShowDialog(Me)
                            End Using
                            Me.ResumeLayout()

                            If _trigger_TransazioneCashGuardAperta Then
                                Return
                            End If

                        End If
                    End If
                End If
            Catch ex As Exception
                GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                Return
            End Try

            Try
                ' Same modal pattern. This form is held in the shared field
                ' `_frmVNEAutomaticCash`, and it can also report undelivered change through
                ' `_trigger_RestoNonErogatoVNEAutomaticCash`.
                If _VG_VNEAutomaticCash_Enable AndAlso Mid(codPagamento.Trim.ToUpper, 9) = _VG_SCONTRINO_codicePagamentoContanti Then
                    If docType <> _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso Then
                        If (TOTCONTO <> 0 And _matriceConti(_idCA).totaleBuoni = 0) _
                        Or (TOTCONTO > 0 And _matriceConti(_idCA).totaleBuoni <> 0) Then

                            Dim IntTot As Integer = CInt(TOTCONTO * 100)

                            _trigger_TransazioneVNEAutomaticCashAperta = True
                            ' Reset before the dialog, so a non-zero value afterwards comes from
                            ' this transaction.
                            _trigger_RestoNonErogatoVNEAutomaticCash = 0

                            Me.SuspendLayout()
                            If IsNothing(_frmVNEAutomaticCash) Then
                                _frmVNEAutomaticCash = New B068_DispositivoVNEAutomaticCash(Me, Nothing, 0, 0, 0, IntTot)
                                ' A form that is already disposed right after construction gets no
                                ' dialog, but it is still disposed and released below.
                                If Not _frmVNEAutomaticCash.IsDisposed Then _frmVNEAutomaticCash.ShowDialog(Me)
                                _frmVNEAutomaticCash.Dispose()
                                _frmVNEAutomaticCash = Nothing
                            End If
                            Me.ResumeLayout()

                            If _trigger_TransazioneVNEAutomaticCashAperta Then
                                Return
                            End If

                            ' The numeric trigger is tested as a `Boolean`: any non-zero amount in
                            ' cents shows a message. For example, 150 shows 1.50 €.
                            If _trigger_RestoNonErogatoVNEAutomaticCash Then
                                Msg.Info("Resto non erogato per: " & stdFRM(_trigger_RestoNonErogatoVNEAutomaticCash / 100) & " €")
                            End If

                        End If
                    End If
                End If
            Catch ex As Exception
                GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                Return
            End Try


            Try
                ' This branch exchanges text files in `_VG_CASHMATIC_path`. Every file name is
                ' appended directly to that path, so the setting must end with a path separator.
                If _VG_CASHMATIC_state AndAlso Mid(codPagamento.Trim.ToUpper, 9) = _VG_SCONTRINO_codicePagamentoContanti Then
                    If docType <> _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso Then
                        If (TOTCONTO <> 0 And _matriceConti(_idCA).totaleBuoni = 0) _
                        Or (TOTCONTO > 0 And _matriceConti(_idCA).totaleBuoni <> 0) Then

                            If Not IO.Directory.Exists(_VG_CASHMATIC_path) Then IO.Directory.CreateDirectory(_VG_CASHMATIC_path)

                            ' Each failed round of deletions waits about two seconds and starts
                            ' over. After tentativiRimasti retries the exception is rethrown, and the outer
                            ' handler stops the closing. With tentativiRimasti = 3 there are up to four attempts.
                            Dim tentativiRimasti As Integer = _VG_CASHMATIC_delayBeforeRead

reread:
                            ' All result files are deleted before the new subtotal is written, so
                            ' none left from an earlier run is present when the form starts.
                            Try
                                If IO.File.Exists(_VG_CASHMATIC_path & "saldato.txt") Then IO.File.Delete(_VG_CASHMATIC_path & "saldato.txt")
                                If IO.File.Exists(_VG_CASHMATIC_path & "pagato.txt") Then IO.File.Delete(_VG_CASHMATIC_path & "pagato.txt")
                                If IO.File.Exists(_VG_CASHMATIC_path & "erogato.txt") Then IO.File.Delete(_VG_CASHMATIC_path & "erogato.txt")
                                If IO.File.Exists(_VG_CASHMATIC_path & "nonerogato.txt") Then IO.File.Delete(_VG_CASHMATIC_path & "nonerogato.txt")
                                If IO.File.Exists(_VG_CASHMATIC_path & "annulla.txt") Then IO.File.Delete(_VG_CASHMATIC_path & "annulla.txt")
                            Catch EEEE As Exception
                                If tentativiRimasti = 0 Then
                                    Throw EEEE
                                Else
                                    Dim Xnow As Date = Now
                                    ' Busy-waits on the UI thread until `DateDiff` reports two
                                    ' seconds, with no sleep inside the loop.
                                    Do While DateDiff(DateInterval.Second, Xnow, Now) < 2

                                    Loop
                                    tentativiRimasti -= 1
                                    GoTo reread
                                End If
                            End Try

                            ' Integer cents, negated in refund mode. In refund mode a total of
                            ' 12.00 becomes -1200.
                            Dim IntTot As Decimal = IIf(Not _nuovaGestioneResi, TOTCONTO * 100, (-TOTCONTO) * 100)
                            Dim qtyInt As Integer = CInt(IntTot)
                            Dim Sgn As String = ""

                            ' The sign is kept apart from the digits, so the padding below works
                            ' on the magnitude only.
                            If qtyInt < 0 Then
                                Sgn = "-"
                                qtyInt = -qtyInt
                            End If


                            Dim Totale_Da_Elaborare As String = qtyInt.ToString

                            ' Pads the magnitude to nine digits: 3740 becomes "000003740", and
                            ' with the sign, -1500 becomes "-000001500". Ten or more digits
                            ' (10,000,000.00 or more) skips this device.
                            Select Case Totale_Da_Elaborare.Length
                                Case Is < 1
                                    Msg.Info("Lunghezza totale non conforme.")
                                    ' Jumps past the end of this branch's `Try` to `stampacontes`.
                                    ' This device is skipped, and the closing continues with the
                                    ' next branch.
                                    GoTo stampacontes

                                Case Is > 9
                                    Msg.Info("Lunghezza totale non conforme.")
                                    GoTo stampacontes


                                Case 9

                                Case 1 To 8
                                    Totale_Da_Elaborare = New String("0"c, 9 - Totale_Da_Elaborare.Length) & Totale_Da_Elaborare

                            End Select
                            Totale_Da_Elaborare = Sgn & Totale_Da_Elaborare

                            ' When a file named "debug.txt" exists in the folder, the padded
                            ' amount is written as plain text; otherwise it goes through
                            ' `DISPOSITIVO_CASHMATIC.Encode` first.
                            If Not IO.File.Exists(_VG_CASHMATIC_path & "debug.txt") Then Totale_Da_Elaborare = DISPOSITIVO_CASHMATIC.Encode(Totale_Da_Elaborare)

                            ' Overwrites any previous subtotal file with this transaction's
                            ' amount.
                            IO.File.WriteAllText(_VG_CASHMATIC_path & "subtotale.txt", Totale_Da_Elaborare)

                            _trigger_TransazioneCASHMATICAperta = True

                            ' Compared directly with `TOTCONTO` below, so the form reports the
                            ' deposited cash in currency units, not cents.
                            _trigger_TransazioneCASHMATICContanteDepositato = 0

                            Me.SuspendLayout()
                            If IsNothing(_frmCASHMATIC) Then
                                ' The form receives `Sgn = ""` as a `Boolean`, `True` for a
                                ' non-negative amount, and the magnitude in cents as a string.
                                _frmCASHMATIC = New B051_DispositivoCashMatic(Me, Nothing, 0, 0, Sgn = "", qtyInt.ToString)
                                _frmCASHMATIC.ShowDialog(Me)
                                _frmCASHMATIC.Dispose()
                                _frmCASHMATIC = Nothing
                            End If
                            Me.ResumeLayout()

                            If _trigger_TransazioneCASHMATICAperta Then

                                Return

                            Else

                                ' The change is recorded only when more cash was deposited than a
                                ' positive total. For example, 50 deposited against 37.40 gives
                                ' `restoConto` 12.60. An exact amount leaves both fields as they
                                ' were.
                                If TOTCONTO > 0 AndAlso _trigger_TransazioneCASHMATICContanteDepositato > TOTCONTO Then

                                    _matriceConti(_idCA).restoConto = _trigger_TransazioneCASHMATICContanteDepositato - TOTCONTO
                                    _matriceConti(_idCA).contanteConto = _trigger_TransazioneCASHMATICContanteDepositato

                                End If


                            End If

                        End If
                    End If
                End If

            Catch ex As Exception
                GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                Return
            End Try
' Target of the length checks in the branch above, so that branch can be skipped without stopping
' the closing.
stampacontes:

            Try
                ' One-shot flag: when set, it is cleared here and the next device branch is
                ' skipped for this closing only.
                If _trigger_TransazioneMISTERUPSKIP Then
                    _trigger_TransazioneMISTERUPSKIP = False
                    GoTo gocontinue
                End If

                If _VG_MISTERUP_state AndAlso Mid(codPagamento.Trim.ToUpper, 9) = _VG_SCONTRINO_codicePagamentoContanti Then
                    If docType <> _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso Then
                        If (TOTCONTO <> 0 And _matriceConti(_idCA).totaleBuoni = 0) _
                            Or (TOTCONTO > 0 And _matriceConti(_idCA).totaleBuoni <> 0) Then

                            Dim IntTot As Integer = CInt(TOTCONTO * 100)

                            _trigger_TransazioneMISTERUPAperta = True

                            Me.SuspendLayout()
                            ' As with the other shared-field forms, a form that is already held
                            ' means no dialog is shown. The trigger then stays `True`, and the
                            ' closing stops.
                            If IsNothing(_frmMISTERUP) Then
                                _frmMISTERUP = New B057_DispositivoMisterUp(Me, Nothing, 0, 0, IntTot)
                                _frmMISTERUP.ShowDialog(Me)
                                _frmMISTERUP.Dispose()
                                _frmMISTERUP = Nothing
                            End If
                            Me.ResumeLayout()

                            If _trigger_TransazioneMISTERUPAperta Then
                                Return
                            End If

                        End If
                    End If
                End If

            Catch ex As Exception
                GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                Return
            End Try

' Reached either after the branch above or directly when the skip flag was set.
gocontinue:

            Try
                If _VG_CashDro_Enabled AndAlso Mid(codPagamento.Trim.ToUpper, 9) = _VG_SCONTRINO_codicePagamentoContanti Then
                    If docType <> _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso Then
                        If (TOTCONTO <> 0 And _matriceConti(_idCA).totaleBuoni = 0) _
                        Or (TOTCONTO > 0 And _matriceConti(_idCA).totaleBuoni <> 0) Then

                            Dim IntTot As Integer = CInt(TOTCONTO * 100)

                            ' All four shared fields are reset before the dialog, so the values
                            ' read afterwards belong to this transaction.
                            _trigger_TransazioneCashDroAperta = True
                            _trigger_lastOperationIDCashDro = ""
                            _trigger_RestoCashDro = 0
                            _trigger_RestoNonErogatoCashDro = 0

                            Me.SuspendLayout()
                            Using ACD As New B065_DispositivoCashDro(Me, Nothing, 0, 0, 0, IntTot)
                                ACD.ShowDialog(Me)
                            End Using
                            Me.ResumeLayout()

                            If _trigger_TransazioneCashDroAperta Then
                                Return
                            End If

                            ' Any non-zero amount in cents is shown as undelivered change. The
                            ' closing continues, and the receipt is still written.
                            If _trigger_RestoNonErogatoCashDro Then
                                Msg.Info("Resto non erogato per: " & stdFRM(_trigger_RestoNonErogatoCashDro / 100) & " €")
                            End If

                        End If
                    End If
                End If
            Catch ex As Exception
                GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                Return
            End Try

            Dim codiceNuovoScontrino As String = ""
            ' Declared outside the `Try` so the catch can roll back and close whatever was opened.
            Dim trans As SqlTransaction = Nothing
            Dim CNSS As SqlConnection = Nothing
            Dim CMNSS As SqlCommand = Nothing
            Dim QTAFIDELITY As Decimal = 0

            ' With a passed fidelity code and `_okCardForSell`, the payment code becomes the fixed
            ' fidelity code, and the amount to charge the card is taken from the bill. The same
            ' test after the commit posts that amount to the card.
            If Not (_codiceFidelityPassata = "") And _okCardForSell Then
                codPagamento = "1UTAUA0112"   ''FIDELITY 11
                QTAFIDELITY = _matriceConti(_idCA).TOTDaFidelity
            End If

            Try
                ' The wait cursor is restored at the end of the method only on success; an
                ' exception leaves this method before that line.
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                ' The new receipt code is obtained before the connection opens. It is used as a
                ' procedure parameter, for the partner links and the fidelity movement, and as the
                ' final value of `_codiceScontrino`.
                codiceNuovoScontrino = AUTOINCID_Scontrini()

                Dim clientePassato As String = ""
                Dim restoPassato As Decimal = 0

                clientePassato = _entClienteCorrente._codice

                ' Read before the bill is reset below, then passed to `NuovaInviaInfoSecondarie`
                ' after the commit.
                restoPassato = _matriceConti(_idCA).restoConto

                ' Runs before the insert, with the bill's variations on the total and on the
                ' client, the client-specific setting for exempt articles, and the refund flag.
                VentilazioneVariazioneSuTotale(_matriceConti(_idCA).VARSUTOTAssoluta, _matriceConti(_idCA).VARCLIAssoluta, Libreria_Impostazioni._VG_vendita_variazioneArticoliEsenti_DINAMICO(_matriceConti(_idCA).codiceCliente), _nuovaGestioneResi)

                If IsNothing(CNSS) Then CNSS = New SqlConnection

                CNSS.ConnectionString = GestioneDB.CNS
                CNSS.Open()
                ' When a connection has a pending local transaction, ADO.NET requires each command
                ' to be enlisted in it. That is why `CMNSS.Transaction` is set before execution.
                trans = CNSS.BeginTransaction(IsolationLevel.ReadCommitted)
                CMNSS = CNSS.CreateCommand()
                CMNSS.Transaction = trans

                With CMNSS
                    .CommandText = "SP_NEWCHIUSURASCONTRINO_INSERT_SCONTRINO_SECONDARIA"
                    .CommandType = CommandType.StoredProcedure

                End With

                OLD_FUNCTION.AddParameter(CMNSS, "@nuovoCodiceScontrino", ParameterDirection.Input, codiceNuovoScontrino, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(CMNSS, "@key", ParameterDirection.Input, AppParameters.Radice, SqlDbType.NChar, 3)
                OLD_FUNCTION.AddParameter(CMNSS, "@keyaz", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)

                OLD_FUNCTION.AddParameter(CMNSS, "@idConto", ParameterDirection.Input, _idCA, SqlDbType.BigInt)
                OLD_FUNCTION.AddParameter(CMNSS, "@codOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(CMNSS, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                OLD_FUNCTION.AddParameter(CMNSS, "@codTurno", ParameterDirection.Input, _codTurnoOpzionato, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(CMNSS, "@codDocumento", ParameterDirection.Input, codDocumento, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(CMNSS, "@codPagamento", ParameterDirection.Input, codPagamento, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(CMNSS, "@partitaIva", ParameterDirection.Input, _txtPiva.Text, SqlDbType.NChar, 11)
                OLD_FUNCTION.AddParameter(CMNSS, "@codiceFiscale", ParameterDirection.Input, _txtCodFisc.Text, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(CMNSS, "@codCliente", ParameterDirection.Input, clientePassato, SqlDbType.NChar, 16)
                ' The refund flag goes to the procedure as a bit, so the same procedure serves
                ' both sales and refunds.
                OLD_FUNCTION.AddParameter(CMNSS, "@isReso", ParameterDirection.Input, _nuovaGestioneResi, SqlDbType.Bit)

                Dim DECIMALI As Integer
                ' 4 decimals when the price-precision setting is on, otherwise 2.
                DECIMALI = IIf(_VG_PRECISIONEPREZZI_Attivo, 4, 2)

                OLD_FUNCTION.AddParameter(CMNSS, "@decimali", ParameterDirection.Input, DECIMALI, SqlDbType.TinyInt)

                Dim ISTAVOLAPERMANENTE As Boolean = _VG_MAPPA_TAVOLIPERMANENTI
                OLD_FUNCTION.AddParameter(CMNSS, "@tavoliPermanenti", ParameterDirection.Input, ISTAVOLAPERMANENTE, SqlDbType.Bit)

                OLD_FUNCTION.AddParameter(CMNSS, "@scartaConfezioneInChiusura", ParameterDirection.Input, _VG_SCONTRINO_SCARTACONFEZIONE_IN_CHIUSURA, SqlDbType.Bit)

                ' Output parameter written by the procedure; it is read after execution only when
                ' the discard-package setting is on.
                Dim retParam As SqlParameter = OLD_FUNCTION.AddParameter(CMNSS, "@scartoAvvenutoGenerico", ParameterDirection.Output, False, SqlDbType.Bit)

                OLD_FUNCTION.AddParameter(CMNSS, "@usaOperatoreIniziale", ParameterDirection.Input, _VG_SCONTRINO_UsaOperatoreIniziale, SqlDbType.Bit)
                OLD_FUNCTION.AddParameter(CMNSS, "@codOperatoreInizialeImposto", ParameterDirection.Input, CodOperatoreInizialeImposto, SqlDbType.NChar, 16)

                ''VERSIONE 9.0.0.4
                OLD_FUNCTION.AddParameter(CMNSS, "@codiceCassetto", ParameterDirection.Input, _VG_CASSETTO_OPERATORE._codCassetto_, SqlDbType.NChar, 16)
                ''VERSIONE 9.0.0.4

                _nomeOperatoreInizialeImposto = ""
                ' Both values are cleared before the procedure runs, so they are empty afterwards
                ' even when execution fails.
                CodOperatoreInizialeImposto = ""

                CMNSS.ExecuteNonQuery()

                ' When the procedure reports a discard, the code plays a sound file if it exists,
                ' records the time and enables `scartaConfezioni`. All of this happens before the
                ' commit.
                If _VG_SCONTRINO_SCARTACONFEZIONE_IN_CHIUSURA Then
                    If Not IsNothing(retParam.Value) Then
                        If CBool(retParam.Value) = True Then
                            If System.IO.File.Exists("C:\PROGETTI_RETAIL\MASTER\SUONI\scarta.wav") Then
                                Dim msp As New Media.SoundPlayer("C:\PROGETTI_RETAIL\MASTER\SUONI\scarta.wav")
                                msp.Play()
                            End If
                            _inizioVisLabelScartaConf = Now
                            scartaConfezioni.Enabled = True
                        End If
                    End If
                End If

                ' Only the procedure's write is inside the transaction. Everything below runs
                ' after the commit, but still inside this `Try`.
                trans.Commit()
                GestioneDB.KillConn(CNSS)

                ' The ranges are exclusive: ids 10001 to 14999 use the first link and 15001 to
                ' 19999 the second. Ids 15000 and 10000 use neither.
                If _idCA > 10000 And _idCA < 15000 Then
                    SELRILIA_LINK_SET_PAGATO(SELRILIA_IDIMPEGNO_Buffer, codiceNuovoScontrino)
                End If

                If _idCA > 15000 And _idCA < 20000 Then
                    EXCELSIOR_LINK_SET_PAGATO(EXCELSIOR_IDIMPEGNO_Buffer, codiceNuovoScontrino)
                End If

                ' Refunds skip writing the last sale, sending the secondary info and updating the
                ' display.
                If Not _nuovaGestioneResi Then
                    ScriviUltimaVendita(codiceNuovoScontrino)
                    If codiceNuovoScontrino <> "" Then
                        ' In `_triggerSpecialSodexoMode` only the drawer is opened; otherwise the
                        ' receipt data, change and tax codes are sent through
                        ' `NuovaInviaInfoSecondarie`.
                        If Not _triggerSpecialSodexoMode Then
                            NuovaInviaInfoSecondarie(_idCA, Operatore._codice, AppParameters.Postazione, False, 0, "", restoPassato, _txtPiva.Text, _txtCodFisc.Text, _nonFiscaleOnDemand, _duplicazioneScontrino)
                        Else
                            ApriCassetto()
                        End If

                        VisualizzaMessaggioDisplay(TOTCONTO, _matriceConti(_idCA).restoConto)
                    End If
                End If

                ' statoAttach is the state after the switch, and the two pictures show it.
                If DBG_COMMON.INFOSEC_GetAttachState(AppParameters.Postazione) Then
                    Dim statoAttach As Boolean = DBG_COMMON.INFOSEC_SwitchAttachDetach(AppParameters.Postazione)

                    _picCliente_OFF.Visible = Not statoAttach
                    _picCliente_ON.Visible = statoAttach
                End If

                If Not (_codiceFidelityPassata = "") And _okCardForSell Then

                    Dim rimoviFideli As Integer = movimentoFidelity(_codiceFidelityPassata, QTAFIDELITY, True, 3, codiceNuovoScontrino, False)

                    ' Results 0 and 5 from `movimentoFidelity` are accepted silently; any other
                    ' code is shown as an error, but the closing is not undone.
                    If rimoviFideli <> 0 And rimoviFideli <> 5 Then
                        Msg.Err(codificaErroreMovimentoFidelity(rimoviFideli), True)
                    End If

                    If _stampaFidelity Then
                        InviaStampaDatiFidelity(AppParameters.Postazione, _denominazioneClienteFidelity, _barcodeFidelity, _unitaFidelity, _tipologiaFidelity, _residuoFidelity, _
                                                _valoreCorrenteFidelity, _triggerSpecialSodexoMode)
                    End If

                    ' The numeric id is tested as a `Boolean`, so any non-zero id posts the
                    ' fidelity amount to that record.
                    If _IDimprontaAssociataFidelity Then

                        movimentoConImpronta(_IDimprontaAssociataFidelity, QTAFIDELITY)

                    End If

                End If

                ' Bills 5001 to 7000 are reset with `False` when permanent tables are on. Every
                ' other id is reset with `True`, and 4999 first closes and releases the
                ' internal-order buffer when its mode is on.
                Select Case _idCA
                    Case 5001 To 7000
                        ResetContoAttivo(Not (_VG_MAPPA_TAVOLIPERMANENTI))
                    Case 4996
                        ResetContoAttivo(True)
                    Case 4997
                        ResetContoAttivo(True)
                    Case 4998
                        ResetContoAttivo(True)
                    Case 4999
                        If _VG_ZALVONOR_MODE_Enable AndAlso Not IsNothing(_buffer_ZALVONOR_MODE_OrdineInterno) Then
                            _buffer_ZALVONOR_MODE_OrdineInterno._chiudiOrdine_ = True
                            _buffer_ZALVONOR_MODE_OrdineInterno.Dispose()
                            _buffer_ZALVONOR_MODE_OrdineInterno = Nothing
                        End If
                        ResetContoAttivo(True)
                    Case Else
                        ResetContoAttivo(True)
                End Select

                If Not _nuovaGestioneResi Then
                    ' Refunds leave the last-sale box unchanged, just as they skip writing the
                    ' last sale.
                    _txtArticoliNumber.Text = CaricaUltimaVendita()
                End If

                ' Set last, so a caller finds the receipt code only when every step above
                ' succeeded.
                _codiceScontrino = codiceNuovoScontrino

            Catch ex As Exception
                GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)

                ' `trans` is `Nothing` when the failure happened before `BeginTransaction`, for
                ' example while getting the code or opening the connection. In that case only the
                ' connection is closed.
                If Not trans Is Nothing Then trans.Rollback()
                GestioneDB.KillConn(CNSS)

                Throw ex

            End Try

            ' Reached only when the database step succeeds or the method returned nowhere earlier.
            System.Windows.Forms.Cursor.Current = Cursors.Default

        End Sub

    End Class
