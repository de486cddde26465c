' Drives the cash device screen from a form timer. Each tick copies device-reported fields into
' labels, reacts to cassette removal and error reports, and advances a numeric state machine held
' in statoController. Requests to the device services (status, event registration, inventory) are
' sent from the tick or from reply handlers. Their Completed handlers then set statoController to
' the next state, so many states are only waiting points until a reply arrives. On an idle device,
' startup runs 0 → 1 (status) → inventory → 9 → 10 (event registration) → 11, where the device is
' put into cash-in or other work. A static flag stops ticks from overlapping while a tick has a
' modal dialog open.
Imports System.IO
Imports System.Threading
Imports Retail.com.glory.fcc.service

Partial Public Class B060_DispositivoGloryCashEVO
    Inherits System.Windows.Forms.Form

    '###########################################################################
    ' GESTIONE CONTROLLER
    '###########################################################################

    Private Sub _tmrCONTROLLER_Tick(sender As Object, e As EventArgs) Handles _tmrCONTROLLER.Tick
        ' The Static flag keeps its value across ticks. While one tick is running, including while
        ' a modal dialog it opened is pumping messages and more ticks fire, later ticks return at
        ' once. The Finally block clears it, so neither an exception nor an Exit Sub leaves the
        ' timer locked.
        Static state As Boolean = False
        If state Then Exit Sub
        Try
            state = True

            ' Labels are refreshed from fields set elsewhere before any state logic runs. Later
            ' checks that read label text, such as the fast-mode test and case 1020, therefore see
            ' this tick's values.
            _lblHEARTBEAT.Text = _heartBeat
            _lblGUIDA.Text = _guidance
            _lblNOTE_STATE.Text = _statoDeviceNote
            _lblCOIN_STATE.Text = _statoDeviceCoin
            _lblDEPOSITO.Text = Format(_deposito, "#,##0.00")
            ' _importoPagamentoErogazione is in cents, so 1250 shows as 12.50. A negative amount,
            ' which case 11 treats as a dispense, shows as negative.
            _lblTOTALESCONTRINO.Text = Format(_importoPagamentoErogazione / 100, "#,##0.00")
            ' Change is the total minus the deposit. For example, a total of 12.50 with a deposit
            ' of 20.00 shows -7.50.
            _lblCAMBIO.Text = Format(CDec(_importoPagamentoErogazione / 100) - _deposito, "#,##0.00")
            ' The removal flags are one-shot: each is handled on one tick and then cleared. The
            ' cassette total label is read back as a decimal and stored ×100, so 350.00 becomes
            ' 35000.
            If _cassettoBanconoteRimosso = True Then
                _StampaCassettoTrigger = True
                _differenzialeCassetto = CDec(_lblTotCassetto.Text) * 100
                Msg.Info("Cassetto Banconote rimosso!", True, 0)
                _cassettoBanconoteRimosso = False
            End If
            If _cassettoMoneteRimosso = True Then
                _StampaCassettoTrigger = True
                _differenzialeCassetto = CDec(_lblTotCassetto.Text) * 100
                Msg.Info("Cassetto Monete rimosso!", True, 0)
                _cassettoMoneteRimosso = False
            End If

            ' The report is handled only when both the code and the URL are set. They are copied
            ' to locals and cleared before the modal recovery screen opens, so the same error is
            ' not printed again on the next tick.
            If _errCode <> "" And _errURL <> "" Then
                Dim testoErrore As String = ""
                testoErrore = testoErrore & "Deposito al momento dell'errore:§" & Format(_deposito, "#,##0.00") & " €§Codice errore:§" & _errCode
                STAMPA_MATRICE("ERRORE DISPOSITIVO Glory", 0, testoErrore)

                Dim codiceErrore = _errCode
                Dim urlErrore = _errURL
                _errCode = ""
                _errURL = ""
                _STATO_DI_ERRORE_GESTITO = True
                ShowRecoveryScreen(codiceErrore, urlErrore)
            End If

            Dim _IMPORTO As Decimal

            ' Fast closing fires at most once, because _CHIUSURA_FAST_APPLICATA is set first. It
            ' needs mode 0, a state below 95, a note state containing WaitForRemoving and the
            ' exact guidance text. The deposit label text is then converted back to Decimal with
            ' the current culture and passed to the calling receipt form, whose open-transaction
            ' flag is cleared.
            If _VG_GLORYCashEVO_FastMode And _CHIUSURA_FAST_APPLICATA = False Then
                If _modalita = 0 Then
                    If ((statoController < 95)) Then
                        If _lblNOTE_STATE.Text.Contains("WaitForRemoving") Then
                            If _lblGUIDA.Text = "WAIT REMOVING DISPENSE" Then
                                _CHIUSURA_FAST_APPLICATA = True
                                _IMPORTO = _lblDEPOSITO.Text
                                CType(_chiamante, A012_Scontrino).CTRLREMOTO_Resto_Direct(_IMPORTO)
                                CType(_chiamante, A012_Scontrino)._trigger_TransazioneGLORYCASHEVOAperta = False
                                Me.Visible = False
                            End If
                        End If
                    End If
                End If
            End If


            ' State 1000 turns the change button into a red CONFERMA button. Every other state
            ' restores the CAMBIO styling.
            If statoController = 1000 Then
                _btnCambio.Text = "CONFERMA"
                _btnCambio.ForeColor = Color.White
                _btnCambio.BackColor = Color.Red
            Else
                _btnCambio.Text = "CAMBIO"
                _btnCambio.ForeColor = Color.Blue
                _btnCambio.BackColor = Color.LightSteelBlue
            End If

            ' Cases with no body are waiting states. They are left only when a Completed handler
            ' or other code assigns statoController.
            Select Case statoController
                Case 0 '######################################
                    ' The state moves to 1 before the request is sent. GetStatusCompleted acts
                    ' only in state 1, so a reply arriving in any other state is ignored.
                    statoController += 1
                    FUNC_GetStatusAsync()
                Case 1
                Case 5
                    ' The state moves off 5 before the modal question opens. Choosing retry
                    ' restarts from 0 with a new status request; refusing goes to 95, which then
                    ' leads to 100.
                    statoController += 1
                    If (Msg.Question("Connessione al dispositivo non riuscita. Riprovare?", True, 0)) Then
                        statoController = 0
                    Else
                        statoController = 95
                    End If
                Case 6
                '######################################
                Case 9
                    ' State 10 waits for RegisterEventOperationCompleted, which sets 11 on success
                    ' or 5 on failure.
                    statoController += 1
                    '####### FUNC
                    FUNC_RegisterEvent()
                Case 10
                Case 11
                    ' State 11 does nothing until _guidance reads exactly IDLE. The status reply
                    ' sets that text, and other code may set it too.
                    If (_guidance = "IDLE") Then
                        _STATO_DI_ERRORE_GESTITO = False
                        'GET STAtuS () è in stato IDLE
                        Select Case _modalita
                            Case 0
                                _deposito = 0
                                ' Annulla is disabled in two cases: a dispense (negative amount)
                                ' with the on-dispense flag set, or whenever the always flag is
                                ' set. For example, -1250 with only the on-dispense flag set
                                ' disables it, and +1250 with neither flag set enables it.
                                If _VG_GLORYCashEVO_InibisciAnnullaSuErogazione = True And _importoPagamentoErogazione < 0 Then
                                    _btnAnnulla.Enabled = False
                                Else
                                    If _VG_GLORYCashEVO_InibisciAnnullaSempre = True Then
                                        _btnAnnulla.Enabled = False
                                    Else
                                        _btnAnnulla.Enabled = True
                                    End If
                                End If
                                ' The state is set to the waiting state 45 before cash-in starts,
                                ' so the next tick does not start it again.
                                statoController = 45
                                _destinazioneStartCashinOperationCompletedDIVERSA = False
                                FUNC_StartCashin()
                            Case Else
                                _deposito = 0
                                _btnAnnulla.Enabled = True

                                ' The flag is set when an inventory reply fails. Here it is
                                ' consumed once, and the 1-second Sleep blocks the form's thread
                                ' before the refresh runs through 200.
                                If _triggerRefreshInventarioONIDLE Then
                                    _triggerRefreshInventarioONIDLE = False
                                    System.Threading.Thread.Sleep(1000)
                                    statoController = 200
                                End If
                        End Select

                    End If

                Case 45

                Case 50
                    statoController = 51
                    FUNC_RefreshSalesTotal(_importoPagamentoErogazione)

                Case 51

                Case 55
                    statoController = 56
                    FUNC_StartChangeAsync(_importoPagamentoErogazione)

                Case 56

                Case 60

                Case 80
                    '##################
                Case 95 'TOUT SI E' BIEN PASSE ON EN TIRE LES CONSEQUENCES
                    ' From 95 the machine passes through 100, which switches to mode 1, returns to
                    ' 11 and hides the form.
                    statoController = 100
                Case 100
                    'CHANGE SERA EN MODE DE SORTIE AVEC CONFIRMATION
                    _modalita = 1
                    statoController = 11
                    '######################################
                    Me.Visible = False
                Case 200
                    'REFRESH INVENTARIO
                    statoController = 201
                    FUNC_UpdateInventory()

                Case 201

                Case 202
                    'STAMPA INVENTARIO ENDORSEMENT X2
                    If IsNothing(_BUFFER_LastInventary) = False Then
                        STAMPA_INVENTARIO(_BUFFER_LastInventary)
                    End If
                    statoController = 11
                Case 400

                Case 450
                    ' State 450 polls _guidance each tick and moves on only once it reads
                    ' UNLOCKING.
                    If (_guidance = "UNLOCKING") Then
                        statoController = 460
                    End If
                Case 460
                    statoController = 470
                    StartReplenishmentFromCassette()
                Case 470

                Case 600

                Case 650

                Case 1000
                Case 1010

                Case 1020
                    'Inserire l'importo da cambiare
                    statoController = 1030
                    ' The deposit label text is parsed back and stored in cents: 12.50 becomes
                    ' 1250. A zero deposit returns to 11 without opening the change dialog, and
                    ' Exit Sub still runs the Finally block.
                    importoDepositato = CDec(_lblDEPOSITO.Text) * 100
                    If importoDepositato = 0 Then
                        statoController = 11
                        Exit Sub
                    End If
                    ' The per-denomination change counters are zeroed before the dialog opens. The
                    ' dialog receives the deposit in cents and the current count labels as text.
                    _CAMBIO_Importo = importoDepositato
                    _CAMBIO_Confermato = False
                    _CAMBIO_00001 = 0
                    _CAMBIO_00002 = 0
                    _CAMBIO_00005 = 0
                    _CAMBIO_00010 = 0
                    _CAMBIO_00020 = 0
                    _CAMBIO_00050 = 0
                    _CAMBIO_00100 = 0
                    _CAMBIO_00200 = 0
                    _CAMBIO_00500 = 0
                    _CAMBIO_01000 = 0
                    _CAMBIO_02000 = 0
                    _CAMBIO_05000 = 0
                    _CAMBIO_10000 = 0
                    _CAMBIO_20000 = 0
                    _CAMBIO_50000 = 0
                    Dim frmCambio As New B061_DispositivoGloryCashEVO_Cambio(Me, Nothing, 0, 0, importoDepositato, _lblCount_00001.Text, _lblCount_00002.Text, _lblCount_00005.Text, _lblCount_00010.Text, _lblCount_00020.Text, _lblCount_00050.Text, _lblCount_00100.Text, _lblCount_00200.Text, _lblCount_00500.Text, _lblCount_01000.Text, _lblCount_02000.Text, _lblCount_05000.Text, _lblCount_10000.Text, _lblCount_20000.Text, _lblCount_50000.Text)
                    With frmCambio
                        .ShowDialog()
                    End With
                    ' On confirmation the cash-out is started and 1040 waits. Otherwise the amount
                    ' becomes the negated deposit (1250 becomes -1250), turning the screen into a
                    ' dispense of that deposit, and cash-in restarts. The state ends at 1040 once
                    ' StartCashin returns.
                    If _CAMBIO_Confermato = True Then
                        '### Effettua l'operazione di erogazione dopo la conferma
                        FUNC_CashOut()
                        statoController = 1040
                    Else
                        _importoPagamentoErogazione = -importoDepositato
                        Me.Refresh()
                        statoController = 45
                        _destinazioneStartCashinOperationCompletedDIVERSA = False
                        FUNC_StartCashin()
                        statoController = 1040
                    End If

                Case 1025
                    'Effettua lavverifica dell'importo giacente in macchina
                    statoController = 1030
                    ' State 1025 opens the same dialog with a zero amount. A cancel here returns
                    ' to 11 without restarting cash-in.
                    importoDepositato = 0 '##########################################################################################
                    _CAMBIO_Importo = importoDepositato
                    _CAMBIO_Confermato = False
                    _CAMBIO_00001 = 0
                    _CAMBIO_00002 = 0
                    _CAMBIO_00005 = 0
                    _CAMBIO_00010 = 0
                    _CAMBIO_00020 = 0
                    _CAMBIO_00050 = 0
                    _CAMBIO_00100 = 0
                    _CAMBIO_00200 = 0
                    _CAMBIO_00500 = 0
                    _CAMBIO_01000 = 0
                    _CAMBIO_02000 = 0
                    _CAMBIO_05000 = 0
                    _CAMBIO_10000 = 0
                    _CAMBIO_20000 = 0
                    _CAMBIO_50000 = 0
                    Dim frmCambio As New B061_DispositivoGloryCashEVO_Cambio(Me, Nothing, 0, 0, importoDepositato, _lblCount_00001.Text, _lblCount_00002.Text, _lblCount_00005.Text, _lblCount_00010.Text, _lblCount_00020.Text, _lblCount_00050.Text, _lblCount_00100.Text, _lblCount_00200.Text, _lblCount_00500.Text, _lblCount_01000.Text, _lblCount_02000.Text, _lblCount_05000.Text, _lblCount_10000.Text, _lblCount_20000.Text, _lblCount_50000.Text)
                    With frmCambio
                        .ShowDialog()
                    End With
                    If _CAMBIO_Confermato = True Then
                        '### Effettua lerogazione dopo la conferma
                        FUNC_CashOut()
                        statoController = 1040
                    Else
                        '### Torna in modalita cashin
                        statoController = 11
                    End If

                Case 1030

                Case 1040

                Case 1050
                    ' This repeats the cancelled branch of 1020. importoDepositato is not declared
                    ' in this method, so it holds the value stored by the last 1020 or 1025 run.
                    _importoPagamentoErogazione = -importoDepositato
                    Me.Refresh()
                    statoController = 45
                    _destinazioneStartCashinOperationCompletedDIVERSA = False
                    FUNC_StartCashin()
                    statoController = 1040
            End Select
        Catch ex As Exception
            ' Any exception from a state step is shown to the user. statoController keeps whatever
            ' value was set before the failure, so a state that already advanced is not run again.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            state = False
        End Try
    End Sub

    ''' <summary>
    ''' Logs the error code, then opens the recovery dialog modally with the code and a browser
    ''' pointed at the given address. It returns only when the dialog closes. Any failure, such as
    ''' text2 not being a valid absolute Uri, is logged and swallowed.
    ''' </summary>
    Public Sub ShowRecoveryScreen(ByVal text As String, ByVal text2 As String)
        Try
            TraceApp(SourceLevels.Information, 1, "Error Code: " & text)

            ' In mode 1 the error is also logged as an aborted transaction, with the current time.
            If _modalita = 1 Then
                TraceApp(SourceLevels.Information, 1, "Abort Transaction: " & Now.ToString)
            End If

            Me.frmRipristino = New B062_DispositivoGloryCashEVO_Ripristino(Me, Nothing, 0, 0)
            With Me.frmRipristino
                ._lblErrorCode.Text = text
                ._wbrVisualizzaInfo.Navigate(New Uri(text2))
                .ShowDialog()
            End With

        Catch ex As Exception
            TraceApp(SourceLevels.Information, 1, "ShowRecoveryScreen - General Error " + ex.Message.ToString + " Inner Exception: " + If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ""))
        End Try
    End Sub

    '###########################################################################
    ' COMANDO - GET STATUS
    '###########################################################################
    Private Function FUNC_GetStatus() As Boolean
        ' Always returns False without contacting the device. Status is requested through
        ' FUNC_GetStatusAsync.
        Return False
    End Function

    ''' <summary>
    ''' Builds a status request without cash details and with verification on, then sends it
    ''' asynchronously. The reply arrives in clsBrueBoxService_GetStatusCompleted.
    ''' </summary>
    Private Sub FUNC_GetStatusAsync()
        Try
            Dim Req = New StatusRequestType()
            With Req
                .Id = Now
                .SeqNo = GetSequenceNumber()
                .Option = New StatusOptionType()
                .Option.type = FCC_REQ_GETST_WITHOUT_CASH
                .RequireVerification = New RequireVerificationType()
                .RequireVerification.type = FCC_REQ_GETST_VERIFY_ON
            End With

            TraceApp(SourceLevels.Information, 1, "GetStatusAsync - Start")
            clsBrueBoxService.GetStatusAsync(Req)


        Catch ex As Exception
            ' Exceptions go up to the caller; when called from the tick they reach its Msg.Err
            ' handler.
            Throw ex
        End Try
    End Sub

    Private Sub clsBrueBoxService_GetStatusCompleted(ByVal sender As Object, ByVal e As GetStatusCompletedEventArgs) Handles clsBrueBoxService.GetStatusCompleted

        ' Only state 1, set by case 0 just before the request, accepts a reply. Every re-request
        ' below leaves the state at 1, so its reply is accepted too.
        If statoController <> 1 Then
            TraceApp(SourceLevels.Information, 1, "Out of contest GetStatusCompleted:" & CStr(statoController))
            Exit Sub
        End If

        TraceApp(SourceLevels.Information, 1, "GetStatusAsync - End")

        ' On a transport error the message goes into _guidance, so the next tick shows it, and
        ' state 5 asks whether to retry.
        If IsNothing(e.Error) = False Then
            _guidance = "Il dispositivo di controllo non può essere raggiunto: " & e.Error.Message
            statoController = 5 '##########################################################################################
        ElseIf e.Result.result = FCC_SUCCESS Then
            _guidance = "Connesso"
            ' On an idle device the verify infos are kept in gobjVerify for the inventory handler
            ' to apply. That handler sees state 1, not 201, and moves on to 9 for event
            ' registration.
            If (e.Result.Status.Code = STATUS_CODE_IDLE) Then
                _guidance = "IDLE"
                gobjVerify = e.Result.RequireVerifyInfos
                FUNC_UpdateInventory()
            ElseIf (e.Result.Status.Code = STATUS_CODE_DISPENSEREMOVWAIT) Then
                Msg.Info("Rimuovere le banconote dal dispositivo, quindi confermare...", True, 0)
                Threading.Thread.Sleep(1000)
                FUNC_GetStatusAsync()
            ElseIf (e.Result.Status.Code > STATUS_CODE_IDLE And e.Result.Status.Code <> STATUS_CODE_RESET) Then
                '88 CONTEMPLA I CODICI MAGGIORI DI IDLE (BUSY) (INOLTRE ESCLUDE LO STATO < 28    STATUS_CODE_RESET) CHE VIENE GESTITO PIU AVANTI... COME UN CASO ANOMALO
                'CON PRESUMIBILE NECESSITA DI RIAVVIO...
                Try
                    Dim objRequest = New ResetRequestType()
                    With objRequest
                        .Id = "Initial Reset"
                        .SeqNo = GetSequenceNumber()
                    End With

                    '#######################
                    Threading.Thread.Sleep(1000)
                    '###########
                    TraceApp(SourceLevels.Information, 1, "Reset AUX - Start")
                    clsBrueBoxServiceAUX.ResetOperationAsync(objRequest)
                    '################
                    TraceApp(SourceLevels.Information, 1, "Reset and Reconnect after busy error...")
                    Msg.Info("Reset dispositivo, confermare quando il dispositivo è pronto...", True, 0)
                    Threading.Thread.Sleep(1000)
                    FUNC_GetStatusAsync()
                    '###########################################################################################################
                Catch ex As Exception
                    TraceApp(SourceLevels.Information, 1, "GetStatusAsync - Exception: " + ex.ToString())
                End Try

            ElseIf (e.Result.Status.Code <> STATUS_CODE_IDLE) Then
                '29 111

                TraceApp(SourceLevels.Information, 1, "Reconnect after busy error...")
                ' The remaining non-idle codes ask the user: retry re-queries status, and refusal
                ' goes to 95.
                If (Msg.Question("Dispositivo occupato, riprovare?", True, 0)) Then
                    Threading.Thread.Sleep(1000)
                    FUNC_GetStatusAsync()
                Else
                    statoController = 95
                End If
            End If
        Else
            ' A reply that is not FCC_SUCCESS is retried after one second, with no limit, while
            ' the state stays at 1.
            TraceApp(SourceLevels.Information, 1, "Reconnect after unexpeted result...")

            Threading.Thread.Sleep(1000)
            FUNC_GetStatusAsync()

        End If
    End Sub

    '###########################################################################
    ' COMANDO - REGISTER EVENT
    '###########################################################################
    Private Sub FUNC_RegisterEvent()
        ' Registers this program as the event receiver on fixed port 55561. When the
        ' application-mode setting is "1" and the host has addresses, the host's first resolved
        ' address is sent. Otherwise the setting's own text is sent as the address. The reply
        ' arrives in clsBrueBoxService_RegisterEventOperationCompleted.
        Try
            Dim objRequest As RegisterEventRequestType = New RegisterEventRequestType()
            Dim IPAddress As String = "192.168.0.1"
            Dim DStrHost4IP As String = System.Net.Dns.GetHostName()
            Dim DStrIP4IP As System.Net.IPAddress() = System.Net.Dns.GetHostAddresses(DStrHost4IP)

            Dim PATH As String = Directory.GetCurrentDirectory
            Dim _IP_SETTING As String = _VG_GLORYCashEVO_ApplicationMode

            If DStrIP4IP.Length > 0 And _IP_SETTING = "1" Then
                IPAddress = DStrIP4IP(0).ToString
            Else
                IPAddress = _IP_SETTING
            End If

            With objRequest
                .Id = Now
                .SeqNo = GetSequenceNumber()
                .Url = IPAddress
                .Port = 55561
            End With

            TraceApp(SourceLevels.Information, 1, "RegisterEvent - Start")
            clsBrueBoxService.RegisterEventOperationAsync(objRequest)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub clsBrueBoxService_RegisterEventOperationCompleted(ByVal sender As Object, ByVal e As RegisterEventOperationCompletedEventArgs) Handles clsBrueBoxService.RegisterEventOperationCompleted
        Try
            ' On a failed reply the state moves to 5, where the user chooses between retrying and
            ' giving up.
            If IsNothing(e.Error) = False OrElse IsNothing(e.Result.result) Then
                TraceApp(SourceLevels.Information, 1, "RegisterEvent - Communication Error " & If(e.Error IsNot Nothing, e.Error.ToString(), ""))
                statoController = 5
                Exit Sub
            End If

            ' On success the machine goes to 11. The listener thread is started only when none
            ' exists yet, so repeated registrations reuse it.
            If e.Result.result = FCC_SUCCESS Then
                TraceApp(SourceLevels.Information, 1, "RegisterEvent - End")
                statoController = 11

                '###########################################################################################################
                '################ CODICE DI AVVIO DELL'EVENT HANDLER LANCIATO IN BACKGROUND WORKER SU FINE REGISTER ########
                '###########################################################################################################
                If IsNothing(_threadASCOLTO) Then
                    threadASCOLTO_AVVIA()
                End If
            Else
                TraceApp(SourceLevels.Information, 1, "RegisterEvent - Register Event failed " & e.Result.result)
                statoController = 5
            End If
        Catch ex As Exception
            ' An unexpected exception is only logged, and statoController keeps its previous
            ' value.
            TraceApp(SourceLevels.Information, 1, "RegisterEvent - General Error " + ex.Message.ToString + " Inner Exception: " + If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ""))
        End Try
    End Sub

    '###########################################################################
    ' COMANDO - GET INVENTORY
    '###########################################################################
    Private Sub FUNC_UpdateInventory()
        ' Requests the full inventory through the AUX client. The reply arrives in
        ' clsBrueBoxServiceAUX_InventoryOperationCompleted, whose next state depends on whether
        ' the request came from startup (state 1) or from a refresh (state 201).
        Try
            Dim objRequest = New InventoryRequestType()
            With objRequest
                .Id = Now
                .SeqNo = GetSequenceNumber()
                .Option = New InventoryOptionType
                .Option.type = FCC_REQ_All_INV
            End With

            TraceApp(SourceLevels.Information, 1, "GetInventory - Start")
            clsBrueBoxServiceAUX.InventoryOperationAsync(objRequest)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub clsBrueBoxServiceAUX_InventoryOperationCompleted(sender As Object, e As InventoryOperationCompletedEventArgs) Handles clsBrueBoxServiceAUX.InventoryOperationCompleted
        Try
            ' A transport error returns to idle handling, or goes on to event registration after the
            ' status check, without setting the refresh flag, so no retry is scheduled.
            If IsNothing(e.Error) = False Then
                TraceApp(SourceLevels.Information, 1, "GetInventory - Communication Error " + e.Error.ToString())
                statoController = If(statoController = 201, 11, 9)
                Exit Sub
            End If

            ' A failed result sets the refresh flag, so idle handling outside mode 0 retries
            ' through 200. It returns to 11 on both the startup and refresh paths. gobjVerify
            ' stays set until a later successful reply.
            If (e.Result.result <> FCC_SUCCESS) Then
                TraceApp(SourceLevels.Information, 1, "GetInventory - Get Inventory failed " & e.Result.result)
                _triggerRefreshInventarioONIDLE = True
                statoController = 11
                Exit Sub
            End If
            TraceApp(SourceLevels.Information, 1, "GetInventory - InventoryOperationCompleted")

            ' After SetInventory, a refresh (201) goes to 202 when a print was requested, clearing
            ' that request, and otherwise to 11. Any other state, such as startup state 1,
            ' continues to 9.
            SetInventory(e.Result)
            If statoController = 201 Then
                If _triggerRichiestaStampaInventario Then
                    statoController = 202
                    _triggerRichiestaStampaInventario = False
                Else
                    statoController = 11
                End If
            Else
                statoController = 9
            End If

            ' Verify infos stored by the idle status reply are applied once, after the inventory
            ' has been set, and then cleared.
            If IsNothing(gobjVerify) = False Then
                SetVerifyInfo(gobjVerify)
                gobjVerify = Nothing
            End If

        Catch ex As Exception
            TraceApp(SourceLevels.Information, 1, "GetInventory - General Error " + ex.Message.ToString + " Inner Exception: " + If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ""))
        End Try
    End Sub

End Class
