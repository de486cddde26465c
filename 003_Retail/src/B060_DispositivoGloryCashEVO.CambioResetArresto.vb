' Finishes a change operation on the cash device and handles the operator buttons that cancel,
' reset, power-control, lock and unlock it. clsBrueBoxService_ChangeOperationCompleted reads the
' result code and prints or shows what was inserted and what was paid out. In sale mode (_modalita
' 0) it moves statoController to 95; otherwise it raises _triggerRefreshInventarioONIDLE and sets
' 11. Each device request gets Id 1 (the reset uses Now) and a fresh GetSequenceNumber value, and
' its result is compared with FCC_SUCCESS. The receipt form _chiamante, cast to A012_Scontrino,
' receives the change amount and its transaction triggers. The flags _cambioAnnullato and
' _CHIUSURA_FAST_APPLICATA steer the completion handler and are cleared when it finishes.
Imports Retail.com.glory.fcc
Imports Retail.com.glory.fcc.service
Imports System.IO.Ports
Partial Public Class B060_DispositivoGloryCashEVO
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when the asynchronous change request completes. The result code selects one of five
    ''' branches: success; cancel; shortage-cancel; shortage, inventory or machine error; and
    ''' anything else. Apart from the early exit at state 11, every branch ends with the same state
    ''' move. Sale mode raises statoController to 95 unless it is already 95 or higher. Visual mode
    ''' raises the inventory refresh flag and sets 11.
    ''' </summary>
    Private Sub clsBrueBoxService_ChangeOperationCompleted(sender As Object, e As Retail.com.glory.fcc.service.ChangeOperationCompletedEventArgs) Handles clsBrueBoxService.ChangeOperationCompleted
        Dim amount As Decimal
        Dim rcvCHANGEinfo As String
        Dim somma_amount_v5() As Integer
        Dim cv5_ As Integer
        Dim cv10_ As Integer
        Dim detailNomi As CashType
        Dim ValueDnm As Object
        Dim ValueAm As String
        Try
            TraceApp(SourceLevels.Information, 1, "Change - End")
            ' A transport error leaves statoController and the receipt form untouched; only the
            ' two flags at the end are cleared.
            If Not IsNothing(e.Error) Then
                TraceApp(SourceLevels.Information, 1, "Change - Communication Error: " & e.Error.ToString)
            Else

                If e.Result.result = FCC_SUCCESS Then
                    Select Case _modalita
                        Case 0  'Modalita VENDITA
                            ' The < 95 guard keeps a state already at or past 95 from being
                            ' changed, so a repeated completion does not hand the amount to the
                            ' receipt form a second time.
                            If statoController < 95 Then
                                If _CHIUSURA_FAST_APPLICATA = False Then
                                    ' The deposit label text is parsed with CDec and passed to
                                    ' CTRLREMOTO_Resto_Direct as the amount for the receipt's
                                    ' change; with a fast close applied, the receipt form is not
                                    ' called at all.
                                    amount = CDec(_lblDEPOSITO.Text)
                                    'Eseguo Privatamente perchè sono nel Thread del Controller
                                    CType(_chiamante, A012_Scontrino).CTRLREMOTO_Resto_Direct(amount)
                                    ' The shortage and failure branches clear this same trigger,
                                    ' under the same fast-close condition.
                                    CType(_chiamante, A012_Scontrino)._trigger_TransazioneGLORYCASHEVOAperta = False
                                End If
                                statoController = 95
                            End If

                        Case Else   'Modalita visual
                            rcvCHANGEinfo = ""
                            ' Visual mode prints a single amount line formatted by stdFRM. A
                            ' negative total selects the PRELIEVO heading and a zero or positive
                            ' one the DEPOSITO heading, so -20 prints under the withdrawal
                            ' heading.
                            rcvCHANGEinfo = rcvCHANGEinfo & "   " & GestioneMatematica.stdFRM(CDec(_lblTOTALESCONTRINO.Text)) & " €"
                            If CDec(_lblTOTALESCONTRINO.Text) < 0 Then
                                STAMPA_MATRICE("PRELIEVO EFFETTUATO IL:", , rcvCHANGEinfo)
                            Else
                                STAMPA_MATRICE("DEPOSITO EFFETTUATO IL:", , rcvCHANGEinfo)
                            End If

                            '----------> FINE CAMBIO

                            _triggerRefreshInventarioONIDLE = True
                            statoController = 11

                    End Select

                ElseIf e.Result.result = FCC_CANCEL Or _cambioAnnullato = True Then
                    rcvCHANGEinfo = ""

                    ' Holds one total per entry of e.Result.Cash, by position; only entries 0 and
                    ' 1 are compared below. Totals are in raw fv units (fv times pieces), while
                    ' the printed strings divide by 100.
                    somma_amount_v5 = New Integer(2) {}

                    For cv10_ = 0 To e.Result.Cash.Length - 1
                        somma_amount_v5(cv10_) = 0

                        detailNomi = e.Result.Cash(cv10_)
                        If Not IsNothing(detailNomi.Denomination) Then

                            For cv5_ = 0 To detailNomi.Denomination.Length - 1
                                ' Each denomination becomes a row: face value padded to 15
                                ' characters, piece count right-aligned in 8, line amount
                                ' right-aligned in 12, ending with §. Example: fv 500 and Piece
                                ' "3" give ValueDnm 5.00 and ValueAm 15.00, and add 1500 to the
                                ' entry total; separators follow the current culture.
                                ValueAm = Format(CInt(detailNomi.Denomination(cv5_).Piece) * (CDbl(detailNomi.Denomination(cv5_).fv) / 100), "#,##0.#0")
                                ValueDnm = Format((CDbl(detailNomi.Denomination(cv5_).fv) / 100), "#,##0.#0")
                                somma_amount_v5(cv10_) += CInt(detailNomi.Denomination(cv5_).Piece) * CInt(detailNomi.Denomination(cv5_).fv)
                                rcvCHANGEinfo = rcvCHANGEinfo & ValueDnm & Space(15 - ValueDnm.Length) & Space(8 - detailNomi.Denomination(cv5_).Piece.Length) & detailNomi.Denomination(cv5_).Piece & Space(12 - ValueAm.Length) & ValueAm & "§"
                            Next
                        End If
                        detailNomi = Nothing
                    Next

                    'Compiliazione deposito verso prelievo
                    If (somma_amount_v5(0) <> somma_amount_v5(1)) Then
                        rcvCHANGEinfo += "§"
                        rcvCHANGEinfo += "Ritirare il contante al banco clienti.§"
                        rcvCHANGEinfo += Format((somma_amount_v5(0) - somma_amount_v5(1)) / 100, "#,##0.#0") & " €§"
                        rcvCHANGEinfo += "§"
                        STAMPA_MATRICE("CAMBIO ANNULLATO", , rcvCHANGEinfo)
                    End If

                    Select Case _modalita
                        Case 0  'Modalita VENDITA
                            If statoController < 95 Then
                                statoController = 95
                            End If
                        Case Else   'Modalita visual
                            _triggerRefreshInventarioONIDLE = True
                            statoController = 11
                    End Select

                ElseIf e.Result.result = FCC_SHORTAGE_CANCEL Then

                    'E' RIMASTO QUALCOSA SULLA BOCCA
                    'E' PRESENTE UN COMUNICATO PER QUESTA EVENIENZA
                    Dim rcvCASH As String = ""
                    Dim toChange As Integer = 0         'equivale alla sua variabile amount
                    Dim rcvCHANGE As String = ""
                    Dim amountChange As Integer = 0

                    ' Both entries are summed by getDenominazioneDettagliata into toChange and
                    ' amountChange through ByRef; only the inserted side adds ManualDeposit.
                    rcvCASH = getDenominazioneDettagliata(e.Result.Cash(0).Denomination, toChange, e.Result.ManualDeposit)
                    rcvCHANGE = getDenominazioneDettagliata(e.Result.Cash(1).Denomination, amountChange, 0)

                    ' Unlike the error branch below, e.Result.Amount is not subtracted, so the
                    ' whole inserted sum is set against what came out. Example: 5000 inserted and
                    ' 3000 returned give 2000, shown as 20.00 €.
                    Dim difference As Integer = toChange - amountChange

                    If difference > 0 Then          '(se c'è un importo mancate renderlo.....)
                        Dim label As String =
                            "Cambio incompleto causa " & vbCrLf &
                            "annullamento operazione." & vbCrLf & vbCrLf &
                            "Importo inserito: " & rcvCASH & vbCrLf & vbCrLf &
                            "Prelevare la differenza di " & Format((difference / 100), "##0.#0 €") & vbCrLf &
                            "alla cassa."

                        ' The message box is shown first and the same text is then printed. If the
                        ' device returned at least what was inserted, nothing is shown or printed.
                        Call Msg.Info(label, True, 0)
                        STAMPA_MATRICE("CAMBIO ANNULLATO", , label)
                    End If

                    ' Without a fast close, the receipt form's trigger is cleared here even though
                    ' no amount went through CTRLREMOTO_Resto_Direct.
                    If Not _CHIUSURA_FAST_APPLICATA Then
                        CType(_chiamante, A012_Scontrino)._trigger_TransazioneGLORYCASHEVOAperta = False
                    End If

                    Select Case _modalita
                        Case 0                                          'Modalita VENDITA
                            If statoController < 95 Then
                                statoController = 95
                            End If
                        Case Else                                       'Modalita visual
                            _triggerRefreshInventarioONIDLE = True
                            statoController = 11
                    End Select

                ElseIf e.Result.result = FCC_SHORTAGE _
                    Or e.Result.result = FCC_INVENTORY_ERROR _
                    Or e.Result.result = FCC_MACHINE_ERROR Then
                    'E' RIMASTO QUALCOSA SULLA BOCCA
                    Dim rcvCASH As String = ""
                    Dim toChange As Integer = 0                                   'equivale all'importo
                    Dim rcvCHANGE As String = ""
                    Dim amountChange As Integer = 0

                    rcvCASH = getDenominazioneDettagliata(e.Result.Cash(0).Denomination, toChange, e.Result.ManualDeposit)
                    rcvCHANGE = getDenominazioneDettagliata(e.Result.Cash(1).Denomination, amountChange, 0)

                    ' Here the requested Amount is part of the balance: inserted minus requested
                    ' minus paid out. Example: 5000 inserted, Amount 2000 and 2500 paid out give
                    ' 500, shown as 5.00 €. If everything owed was paid out, the result is 0 and
                    ' no message appears.
                    Dim difference As Integer = CInt(toChange - e.Result.Amount - amountChange)

                    If difference > 0 Then          '(se c'è un importo mancante renderlo.....)

                        Dim label As String =
                            "Cambio incompleto causa " & vbCrLf &
                            "inventario insufficiente." & vbCrLf & vbCrLf &
                            "Importo inserito: " & rcvCASH & vbCrLf & vbCrLf &
                            "Prelevare la differenza di " & Format((difference / 100), "##0.#0 €") & vbCrLf &
                            "alla cassa."

                        Call Msg.Info(label, True, 0)
                        ' The CAMBIO INCOMPLETO heading tells this slip apart from the cancel
                        ' branches' CAMBIO ANNULLATO.
                        STAMPA_MATRICE("CAMBIO INCOMPLETO", , label)
                    End If

                    If Not _CHIUSURA_FAST_APPLICATA Then
                        CType(_chiamante, A012_Scontrino)._trigger_TransazioneGLORYCASHEVOAperta = False
                    End If

                    Select Case _modalita
                        Case 0                                          'Modalita VENDITA
                            If statoController < 95 Then
                                statoController = 95
                            End If

                        Case Else                                       'Modalita visual
                            _triggerRefreshInventarioONIDLE = True
                            statoController = 11

                    End Select
                Else
                    ' Any other result code lands here. It is traced and, unless the state is
                    ' already 11, follows the same exit as the shortage branches.
                    TraceApp(SourceLevels.Information, 1, "OPERAZIONE DI CAMBIO FALLITA")
                    If statoController = 11 Then
                        ' Leaving here skips the end of the handler, so _cambioAnnullato and
                        ' _CHIUSURA_FAST_APPLICATA are cleared before the next change.
                        _cambioAnnullato = False
                        _CHIUSURA_FAST_APPLICATA = False
                        Exit Sub
                    End If

                    If Not _CHIUSURA_FAST_APPLICATA Then
                        CType(_chiamante, A012_Scontrino)._trigger_TransazioneGLORYCASHEVOAperta = False
                    End If

                    Select Case _modalita
                        Case 0  'Modalita VENDITA
                            If statoController < 95 Then
                                statoController = 95
                            End If
                        Case Else   'Modalita visual
                            _triggerRefreshInventarioONIDLE = True
                            statoController = 11
                    End Select
                End If
            End If
            ' These flags only affect the completion that follows their setting. They are cleared
            ' on every normal exit, including the transport-error path.
            _cambioAnnullato = False
            _CHIUSURA_FAST_APPLICATA = False
        Catch ex As Exception
            ' A CDec failure on the label texts or a missing Cash entry ends here. Only a trace is
            ' written: statoController keeps its value and the two flags are not cleared.
            TraceApp(SourceLevels.Information, 1, "ChangeOperationCompleted - General Error " & ex.Message.ToString & " Inner Exception: " & If(ex.InnerException Is Nothing, "", ex.InnerException.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Sums a denomination list into amount and returns a printable breakdown that starts with a
    ''' dashed line. amount is ByRef and added to, never reset, so callers pass 0. manual is parsed
    ''' as an integer and added on top. Example: fv 1000 with Piece 2 plus manual "500" adds 2500.
    ''' The result is the dashes, a "10.00 Euro 2 Pezzi" row and an "Inserito manualmente 5.00 Euro"
    ''' row.
    ''' </summary>
    Private Function getDenominazioneDettagliata(ByRef dnm() As DenominationType, ByRef amount As Integer, ByVal manual As String) As String
        Dim retVal As String = "--------"
        Dim i As Integer

        Try

            ' Or evaluates both sides, so manual is parsed even when dnm is present. A non-integer
            ' manual throws before anything is added, and the Catch returns only the dashes. A
            ' failure inside the loop leaves amount holding the rows already summed.
            If Not IsNothing(dnm) Or Integer.Parse(manual) > 0 Then
                If Not IsNothing(dnm) Then
                    For i = 0 To dnm.Length - 1
                        amount = amount + (CDbl(dnm(i).fv) * CDbl(dnm(i).Piece))
                        retVal = retVal & vbCrLf & "  " & Format(CDbl(dnm(i).fv) / 100, "##0.#0") & " Euro " & dnm(i).Piece & " Pezzi "
                    Next
                End If

                If Integer.Parse(manual) > 0 Then
                    amount = amount + Integer.Parse(manual)
                    retVal = retVal & vbCrLf & "  Inserito manualmente " & Format(CDbl(manual) / 100, "##0.#0") & " Euro "
                End If
            End If
        Catch ex As Exception
            retVal = "--------"
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Picks the cancel action from _statoCONTROLLER first and falls back to statoController only
    ''' outside those states. In states 1010 and 1020 it just refreshes and returns to 11. Elsewhere
    ''' a running change (statoController 60) is cancelled on the device, and a state of 11 or below
    ''' jumps to 95.
    ''' </summary>
    Private Sub _btnCancelChangeOperation_Click(sender As System.Object, e As System.EventArgs) Handles _btnAnnulla.Click
        Try
            If _statoCONTROLLER = 400 Then
                Dim request As New ReplenishmentFromEntranceCancelRequestType
                Dim response As New ReplenishmentFromEntranceCancelResponseType

                request.Id = 1
                request.SeqNo = GetSequenceNumber()
                TraceApp(SourceLevels.Information, 1, "CancelReplenishmentFromEntrance - Start")
                ' This call is synchronous, so the handler waits for the reply. FCC_SHORTAGE is
                ' printed by STAMPA_CancelCashIN just like success. Any other code is only traced,
                ' yet the state still moves to 11.
                response = Me.clsBrueBoxService.ReplenishmentFromEntranceCancelOperation(request)
                TraceApp(SourceLevels.Information, 1, "CancelReplenishmentFromEntrance - End")
                If response.result = FCC_SUCCESS Or response.result = FCC_SHORTAGE Then
                    STAMPA_CancelCashIN(response.Cash)
                Else
                    TraceApp(SourceLevels.Information, 1, "Cancel Replenishment From Entrance failed. " & response.result)
                End If
                _triggerRefreshInventarioONIDLE = True
                statoController = 11
            ElseIf _statoCONTROLLER = 450 Or _statoCONTROLLER = 460 Or _statoCONTROLLER = 470 Then
                Dim requestLock As New LockUnitRequestType
                Dim responseLock As New LockUnitResponseType
                requestLock.Id = 1
                requestLock.SeqNo = GetSequenceNumber()
                requestLock.Option = New LockUnitOptionType()
                requestLock.Option.type = DEVID_RBW100
                ' Only the send sits inside this inner Try, so a failure to send is traced and the
                ' state still returns to 11.
                Try
                    TraceApp(SourceLevels.Information, 1, "LockUnit - Start")
                    'Lancio la lock ma non attendo l'esito
                    Me.clsBrueBoxService.LockUnitOperationAsync(requestLock)

                Catch exL As Exception
                    TraceApp(SourceLevels.Information, 1, exL.Message)
                End Try
                _triggerRefreshInventarioONIDLE = True
                statoController = 11
            ElseIf _statoCONTROLLER = 1000 Then
                Dim requestCING As New CashinCancelRequestType
                With requestCING
                    .Id = 1
                    .SeqNo = GetSequenceNumber()
                End With
                TraceApp(SourceLevels.Information, 1, "CancelCashIn - Start")
                ' The cash-in cancel is sent asynchronously too, and the state moves to 11 at once
                ' whatever the outcome.
                Me.clsBrueBoxService.CashinCancelOperationAsync(requestCING)
                _triggerRefreshInventarioONIDLE = True
                statoController = 11
            ElseIf _statoCONTROLLER = 1010 Then
                _triggerRefreshInventarioONIDLE = True
                statoController = 11

            ElseIf _statoCONTROLLER = 1020 Then
                _triggerRefreshInventarioONIDLE = True
                statoController = 11
            ElseIf _modalita = 0 Then        'Modalita VENDITA
                If statoController = 60 Then
                    ' The button is disabled before the pause because Application.DoEvents keeps
                    ' processing clicks, and a second press could re-enter this handler.
                    ' FUNC_CancelChangeOperation re-enables it only when the device refuses the
                    ' cancel.
                    _btnAnnulla.Enabled = False

                    Dim t As Date = Now
                    ' Delays the cancel request until DateDiff reports more than one whole second
                    ' since t, pumping messages so the form stays responsive.
                    Do While DateDiff(DateInterval.Second, t, Now) <= 1
                        Application.DoEvents()
                    Loop

                    FUNC_CancelChangeOperation()
                ElseIf statoController <= 11 Then       'Reset
                    ' In sale mode an idle cancel also raises the receipt form's cancelled trigger
                    ' before moving to 95; the visual-mode branch below only sets the state.
                    CType(_chiamante, A012_Scontrino)._trigger_TransazioneGLORYCASHEVOAnnullata = True
                    statoController = 95
                End If
            ElseIf statoController = 60 Then
                ' Visual mode repeats the same disable, pause and cancel sequence as sale mode.
                _btnAnnulla.Enabled = False

                Dim t As Date = Now
                Do While DateDiff(DateInterval.Second, t, Now) <= 1

                    Application.DoEvents()
                Loop

                FUNC_CancelChangeOperation()
            ElseIf statoController <= 11 Then
                statoController = 95
            End If

        Catch ex As Exception
            TraceApp(SourceLevels.Information, 1, "_btnCancelChangeOperation - General Error " & ex.Message.ToString & " Inner Exception: " & If(ex.InnerException Is Nothing, "", ex.InnerException.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Sends a synchronous ChangeCancel request. Only FCC_SUCCESS raises the receipt form's
    ''' cancelled trigger. Any other code is shown to the operator and re-enables _btnAnnulla so the
    ''' cancel can be retried. An exception is rethrown to the click handler, which logs it, and the
    ''' button then stays disabled.
    ''' </summary>
    Private Sub FUNC_CancelChangeOperation()
        Try
            Dim request As New ChangeCancelRequestType
            Dim response As New ChangeCancelResponseType
            request.Id = 1
            request.SeqNo = GetSequenceNumber()
            TraceApp(SourceLevels.Information, 1, "CancelChange - Start")
            response = Me.clsBrueBoxService.ChangeCancelOperation(request)
            TraceApp(SourceLevels.Information, 1, "CancelChange - End")
            If response.result = FCC_SUCCESS Then
                CType(_chiamante, A012_Scontrino)._trigger_TransazioneGLORYCASHEVOAnnullata = True
            Else
                Msg.Info("Cancellazione cambio non riuscita: " & response.result, True, 0)
                _btnAnnulla.Enabled = True
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub _btnReset_Click(sender As System.Object, e As System.EventArgs) Handles _btnReset.Click
        Try
            ' A negative answer returns without contacting the device; errors rethrown by
            ' FUNC_ResetOperation are logged by the Catch below.
            Dim sema As Boolean = Msg.Question("Procedere con il RESET del dispositivo?", True, 0)
            If sema = False Then
                Exit Sub
            End If
            FUNC_ResetOperation()
        Catch ex As Exception
            TraceApp(SourceLevels.Information, 1, "_btnResetOperation_Click - General Error " & ex.Message.ToString & " Inner Exception: " & If(ex.InnerException Is Nothing, "", ex.InnerException.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Public synchronous reset; unlike the other requests, Id is assigned Now instead of 1.
    ''' Success traces "Reset - End" and returns early, any other code is traced, and exceptions
    ''' propagate to the caller.
    ''' </summary>
    Public Sub FUNC_ResetOperation()
        Dim request As New ResetRequestType
        Dim response As New ResetResponseType
        With request
            .Id = Now
            .SeqNo = GetSequenceNumber()
        End With
        Try
            TraceApp(SourceLevels.Information, 1, "Reset - Start")
            response = Me.clsBrueBoxService.ResetOperation(request)

            If response.result = FCC_SUCCESS Then
                TraceApp(SourceLevels.Information, 1, "Reset - End")
                Exit Sub
            End If
            TraceApp(SourceLevels.Information, 1, "Reset complete with errors: " & response.result)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Completion of asynchronous resets on clsBrueBoxService. It traces the end, a transport error
    ''' or a non-success code, and changes no state.
    ''' </summary>
    Private Sub clsBrueBoxService_ResetOperationCompleted(sender As Object, e As Retail.com.glory.fcc.service.ResetOperationCompletedEventArgs) Handles clsBrueBoxService.ResetOperationCompleted
        Try
            TraceApp(SourceLevels.Information, 1, "Reset - End")
            If Not IsNothing(e.Error) Then
                TraceApp(SourceLevels.Information, 1, "Reset - Communication Error: " & e.Error.ToString)
            Else
                If e.Result.result <> FCC_SUCCESS Then
                    TraceApp(SourceLevels.Information, 1, "Reset complete with errors: " & e.Result.result)
                End If
            End If
        Catch ex As Exception
            TraceApp(SourceLevels.Information, 1, "ResetOperationCompleted - General Error " & ex.Message.ToString & " Inner Exception: " & If(ex.InnerException Is Nothing, "", ex.InnerException.Message))
        End Try
    End Sub

    ''' <summary>
    ''' The auxiliary service's reset completion is only traced; neither e.Error nor the result is
    ''' examined.
    ''' </summary>
    Private Sub clsBrueBoxServiceAUX_ResetOperationCompleted(sender As Object, e As Retail.com.glory.fcc.service.ResetOperationCompletedEventArgs) Handles clsBrueBoxServiceAUX.ResetOperationCompleted
        Try
            TraceApp(SourceLevels.Information, 1, "Reset AUX - End")
        Catch ex As Exception
            TraceApp(SourceLevels.Information, 1, "ResetOperationCompleted AUX - General Error " & ex.Message.ToString & " Inner Exception: " & If(ex.InnerException Is Nothing, "", ex.InnerException.Message))
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, sends power option type 0 and moves to state 95. A KO result is only
    ''' traced and still leads to 95; an exception skips the state change and is logged.
    ''' </summary>
    Private Sub _btnArresta_Click(sender As System.Object, e As System.EventArgs) Handles _btnArresta.Click
        Dim message As String = "Arresto"
        Dim confermato As Boolean

        Try
            confermato = Msg.Question("Procedere con l'arresto del sistema?", True, 0)
            If confermato Then
                PowerControlOperation(0, message)
                statoController = 95
            End If

        Catch ex As Exception
            TraceApp(SourceLevels.Information, 1, "_btnArresta_Click - General Error " & ex.Message.ToString & " Inner Exception: " & If(ex.InnerException Is Nothing, "", ex.InnerException.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Same flow with option type 1, but statoController is left as it is.
    ''' </summary>
    Private Sub _btnRiavvia_Click(sender As System.Object, e As System.EventArgs) Handles _btnRiavvia.Click
        Dim message As String = "Riavvio"
        Dim confermato As Boolean

        Try
            confermato = Msg.Question("Procedere con il riavvio del sistema?", True, 0)
            If confermato Then
                PowerControlOperation(1, message)
            End If

        Catch ex As Exception
            TraceApp(SourceLevels.Information, 1, "_btnRiavvia_Click - General Error " & ex.Message.ToString & " Inner Exception: " & If(ex.InnerException Is Nothing, "", ex.InnerException.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Sends a synchronous PowerControl request with the given option type; message only labels the
    ''' trace lines. The result is traced as OK or KO and not returned, so callers see no difference
    ''' between the two. Exceptions go back to the click handler.
    ''' </summary>
    Private Sub PowerControlOperation(ByVal type As Integer, message As String)
        Dim request As New PowerControlRequestType
        Dim response As New PowerControlResponseType
        request.Id = 1
        request.SeqNo = GetSequenceNumber()
        request.Option = New PowerControlOptionType()
        request.Option.type = type
        TraceApp(SourceLevels.Information, 1, message & " - Start")
        Try
            response = Me.clsBrueBoxService.PowerControlOperation(request)
            TraceApp(SourceLevels.Information, 1, message & " - End")
            If response.result = FCC_SUCCESS Then
                TraceApp(SourceLevels.Information, 1, message & " OK")
            Else
                TraceApp(SourceLevels.Information, 1, message & " KO")
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Locks DEVID_RBW100 through LockUnit and raises the inventory refresh flag, which the unlock
    ''' handlers do not raise.
    ''' </summary>
    Private Sub _btnRBWBlocca_Click(sender As System.Object, e As System.EventArgs) Handles _btnRBWBlocca.Click
        Try
            LockUnit(DEVID_RBW100)
            _triggerRefreshInventarioONIDLE = True
        Catch ex As Exception
            TraceApp(SourceLevels.Information, 1, "_btnRBWBlocca_Click - General Error " & ex.Message.ToString & " Inner Exception: " & If(ex.InnerException Is Nothing, "", ex.InnerException.Message))
        End Try
    End Sub

    Private Sub _btnRBWSblocca_Click(sender As System.Object, e As System.EventArgs) Handles _btnRBWSblocca.Click
        Try
            UnlockUnit(DEVID_RBW100)
        Catch ex As Exception
            TraceApp(SourceLevels.Information, 1, "_btnRBWSblocca_Click - General Error " & ex.Message.ToString & " Inner Exception: " & If(ex.InnerException Is Nothing, "", ex.InnerException.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Same as the RBW lock handler, for DEVID_RCW100.
    ''' </summary>
    Private Sub _btnRCWBlocca_Click(sender As System.Object, e As System.EventArgs) Handles _btnRCWBlocca.Click
        Try
            LockUnit(DEVID_RCW100)
            _triggerRefreshInventarioONIDLE = True
        Catch ex As Exception
            TraceApp(SourceLevels.Information, 1, "_btnRCWBlocca_Click - General Error " & ex.Message.ToString & " Inner Exception: " & If(ex.InnerException Is Nothing, "", ex.InnerException.Message))
        End Try
    End Sub

    Private Sub _btnRCWSblocca_Click(sender As System.Object, e As System.EventArgs) Handles _btnRCWSblocca.Click
        Try
            UnlockUnit(DEVID_RCW100)
        Catch ex As Exception
            TraceApp(SourceLevels.Information, 1, "_btnRCWSblocca_Click - General Error " & ex.Message.ToString & " Inner Exception: " & If(ex.InnerException Is Nothing, "", ex.InnerException.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Synchronous unlock of the given device id. A non-success result is traced with its code, and
    ''' exceptions are rethrown so the click handler logs them.
    ''' </summary>
    Private Sub UnlockUnit(ByVal device As Integer)
        Dim request As New UnLockUnitRequestType
        Dim response As New UnLockUnitResponseType


        request.Id = 1
        request.SeqNo = GetSequenceNumber()
        request.Option = New UnLockUnitOptionType()
        request.Option.type = device
        TraceApp(SourceLevels.Information, 1, "Sblocco unità - Start")
        Try
            response = Me.clsBrueBoxService.UnLockUnitOperation(request)
            TraceApp(SourceLevels.Information, 1, "Sblocco unità - End")
            If response.result <> FCC_SUCCESS Then
                TraceApp(SourceLevels.Information, 1, "Sblocco unità fallito: " & response.result)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
End Class
