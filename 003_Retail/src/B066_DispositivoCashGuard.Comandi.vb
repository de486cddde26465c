Partial Public Class B066_DispositivoCashGuard
    Inherits System.Windows.Forms.Form

#Region " METODI LIBRERIA ESTERNA "

    ''' <summary>
    ''' Returns True only when this call opened the connection. If the connection was already open
    ''' it returns False, so callers cannot use the result to ask whether the device is connected.
    ''' </summary>
    Public Shared Function STARTUP_DEVICE() As Boolean
        Dim RITORNO As Boolean = False
        Try
            'INIZIALIZZO LA DLL XAPI
            If _ClassCashGuard_Instanziato = False Then
                _ClassCashGuard = New cgactivexapi.clsCashGuardClass
                _ClassCashGuard_Instanziato = True
            End If
            'APRO LA CONNESSIONE
            If _ClassCashGuard_Connesso = False Then
                ' Each new connection restarts the event id from 0.
                _ClassCashGuard_IDEvento = 0
                Dim CONNECTION_STRING As String = ""
                Dim PASSWORD As String = ""
                ' A COM port, when set, takes precedence; the IP address and port are used only
                ' when the COM port is empty.
                If _VG_CashGuard_ComPort <> "" Then
                    CONNECTION_STRING = "Type:RS232;Name:" & _VG_CashGuard_ComPort & ";"
                Else
                    CONNECTION_STRING = "Type:RS232;Name:" & _VG_CashGuard_IpAddress & ":" & _VG_CashGuard_IpPort & ";"
                End If
                ' The starting 99 and its message stand only if initCG throws, in which case the
                ' catch returns False anyway.
                Dim CODICE_ERRORE As Int16 = 99
                Dim MESSAGGIO_ERRORE As String = "Non effettuato..."
                ' Only code 0 marks the device as connected. Any other code leaves
                ' _ClassCashGuard_Connesso False, so the next call tries initCG again on the same
                ' instantiated object.
                CODICE_ERRORE = DirectCast(_ClassCashGuard, cgactivexapi._clsCashGuard).initCG(CONNECTION_STRING, PASSWORD, MESSAGGIO_ERRORE)
                If CODICE_ERRORE = 0 Then
                    'SE TUTTO OK SET VARIABILI
                    _ClassCashGuard_Connesso = True
                    MESSAGGIO_ERRORE = "CONNESSIONE APERTA"
                    RITORNO = True
                End If
            End If
        Catch ex As Exception
            Call GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            RITORNO = False
        End Try
        Return RITORNO
    End Function


    ''' <summary>
    ''' Order matters: logout first, then exitCG, then the object is released, because both calls
    ''' need the live object.
    ''' </summary>
    Public Shared Function TERMINATE_DEVICE() As Boolean
        Dim RITORNO As Boolean = False
        Try
            Dim CODICE_ERRORE As Int16 = 99
            Dim MESSAGGIO_ERRORE As String = "Non effettuato..."
            'SE IL RISCHIO BANCARIO E' APERTO FACCIO UN LOGOUT FORZATO
            If _ClassCashGuard_Loggato = True Then
                CODICE_ERRORE = DirectCast(_ClassCashGuard, cgactivexapi._clsCashGuard).logoutCG(MESSAGGIO_ERRORE)
                ' Logout state is cleared whatever code logoutCG returns.
                _ClassCashGuard_Loggato = False
                _ClassCashGuard_LoggatoCodice = ""
                MESSAGGIO_ERRORE = "LOGOUT ESEGUITO"
            End If
            'SE LA CONNESSIONE E' APERTA FACCIO UNA DISCONNESSIONE FORZATA
            If _ClassCashGuard_Connesso = True Then
                CODICE_ERRORE = 99
                MESSAGGIO_ERRORE = "Non effettuato..."
                CODICE_ERRORE = DirectCast(_ClassCashGuard, cgactivexapi._clsCashGuard).exitCG(MESSAGGIO_ERRORE)
                ' The connection flag is cleared here when exitCG returns 0, and in any case when
                ' the object is released below. The method still returns True whenever nothing throws.
                If CODICE_ERRORE = 0 Then
                    _ClassCashGuard_Connesso = False
                    MESSAGGIO_ERRORE = "CONNESSIONE CHIUSA"
                End If
            End If
            'ALLA FINE SE L'OGGETTO E'CREATO LO DISTRUGGO E RITORNO TRUE
            If _ClassCashGuard_Instanziato = True Then
                ' After this, STARTUP_DEVICE creates a fresh object before connecting.
                _ClassCashGuard = Nothing
                _ClassCashGuard_Instanziato = False
                _ClassCashGuard_Connesso = False
            End If
            RITORNO = True
        Catch ex As Exception
            Call GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            RITORNO = False
        End Try
        Return RITORNO
    End Function

#End Region

#Region " METODI GRAFICA "

    ' Mostra l'importo dello scontrino (centesimi) e azzera il pagato: il timer confronta le due label
    ' e, in modalita 0, passa l'incasso appena il versato copre il totale.
    Private Sub INIZIALIZZA()
        Try
            _lblTOTALESCONTRINO.Text = GestioneMatematica.stdFRM(_importoPagamentoErogazione / 100)
            AmmontarePagato = 0
            _txtTransactId.Text = _ClassCashGuard_IDtransazione

            ' the device's events reach this screen while it is open (removed in Me_FormClosed)
            AddHandler _ClassCashGuard.CGStatusEvent, AddressOf oCashGuard_CGStatusEvent
            AddHandler _ClassCashGuard.CGErrorEvent, AddressOf oCashGuard_CGErrorEvent
            AddHandler _ClassCashGuard.CGCashLevelEvent, AddressOf oCashGuard_CGCashLevelEvent
            AddHandler _ClassCashGuard.CGLevelWarningEvent, AddressOf oCashGuard_CGLevelWarningEvent
            AddHandler _ClassCashGuard.CGCashSessionEvent, AddressOf oCashGuard_CGCashSessionEvent

            REFRESH_MODALITA_OPERATIVA_DINAMICA()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub REFRESH_MODALITA_OPERATIVA_DINAMICA()
        Try
            If _modalita = 0 Then
                'DI DEFAULT SONO INVISIBILI
                _panImpostazioni.Visible = False
                _panComandi.Visible = False
            Else
                'IL MANTENTIVIENTO PUO' ESSERE DIVERSO CHIAMATO DB OPERAZIONE E NON INCASSO DA SCONTRINO
                _panImpostazioni.Visible = True
                _panComandi.Visible = True
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


#End Region

#Region " *** COMANDI *** "

    Private Sub _btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnReset.Click
        Try
            ' Reset needs CASHKEEPER_RESET; deposit, dispense, amount due and payout need
            ' CASHKEEPER_EMISSIONE. Payin, ask payout, change, regret and info have no permission
            ' check here.
            If Operatore._permessi.CASHKEEPER_RESET = False Then
                Msg.Info("Permessi CashGuard insufficenti.", True, 0)
                Exit Sub
            End If

            'PULISCO I CAMPI DI RISPOSTA ULTIMO CMD
            Call _btnCancellaRispostaCMD_Click(Nothing, Nothing)

            'ESEGUO IL COMANDO
            Dim CODICE_ERRORE As Int16 = 99
            Dim MESSAGGIO_ERRORE As String = "Non effettuato..."
            CODICE_ERRORE = DirectCast(_ClassCashGuard, cgactivexapi._clsCashGuard).resetCG(MESSAGGIO_ERRORE)
            ' The Int16 code is shown as its decimal text.
            Me._lblRispostaCodiceCMD.Text = CODICE_ERRORE
            Me._lblRispostaTestoCMD.Text = MESSAGGIO_ERRORE
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnEnablePayin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnEnablePayin.Click
        Try

            'PULISCO I CAMPI DI RISPOSTA ULTIMO CMD
            Call _btnCancellaRispostaCMD_Click(Nothing, Nothing)

            'ESEGUO IL COMANDO
            Dim CODICE_ERRORE As Int16 = 99
            Dim MESSAGGIO_ERRORE As String = "Non effettuato..."
            CODICE_ERRORE = DirectCast(_ClassCashGuard, cgactivexapi._clsCashGuard).enablePayinCG(MESSAGGIO_ERRORE)
            Me._lblRispostaCodiceCMD.Text = CODICE_ERRORE
            Me._lblRispostaTestoCMD.Text = MESSAGGIO_ERRORE
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnDisablePayin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnDisablePayin.Click
        Try
            'PULISCO I CAMPI DI RISPOSTA ULTIMO CMD
            Call _btnCancellaRispostaCMD_Click(Nothing, Nothing)

            'ESEGUO IL COMANDO
            Dim CODICE_ERRORE As Int16 = 99
            Dim MESSAGGIO_ERRORE As String = "Non effettuato..."
            CODICE_ERRORE = DirectCast(_ClassCashGuard, cgactivexapi._clsCashGuard).disablePayinCG(MESSAGGIO_ERRORE)
            Me._lblRispostaCodiceCMD.Text = CODICE_ERRORE
            Me._lblRispostaTestoCMD.Text = MESSAGGIO_ERRORE
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnDeposita_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnDeposita.Click
        Try

            If Operatore._permessi.CASHKEEPER_EMISSIONE = False Then
                Msg.Info("Permessi CashGuard insufficenti.", True, 0)
                Exit Sub
            End If

            'PULISCO I CAMPI DI RISPOSTA ULTIMO CMD
            Call _btnCancellaRispostaCMD_Click(Nothing, Nothing)

            'ESEGUO IL COMANDO
            Dim CODICE_ERRORE As Int16 = 99
            Dim MESSAGGIO_ERRORE As String = "Non effettuato..."
            Dim TRANSACT_ID As String = _ClassCashGuard_IDtransazione
            CODICE_ERRORE = DirectCast(_ClassCashGuard, cgactivexapi._clsCashGuard).depositCG(TRANSACT_ID, MESSAGGIO_ERRORE)
            ' The counter advances after every completed call, whatever the result code. If
            ' depositCG throws, the increment is skipped and the same id is reused next time. The
            ' box shows the next id to be used.
            _ClassCashGuard_IDtransazione = _ClassCashGuard_IDtransazione + 1
            _txtTransactId.Text = _ClassCashGuard_IDtransazione
            Me._lblRispostaCodiceCMD.Text = CODICE_ERRORE
            Me._lblRispostaTestoCMD.Text = MESSAGGIO_ERRORE
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnDispensa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnDispensa.Click
        Try

            If Operatore._permessi.CASHKEEPER_EMISSIONE = False Then
                Msg.Info("Permessi CashGuard insufficenti.", True, 0)
                Exit Sub
            End If

            'PULISCO I CAMPI DI RISPOSTA ULTIMO CMD
            Call _btnCancellaRispostaCMD_Click(Nothing, Nothing)

            'ESEGUO IL COMANDO
            Dim CODICE_ERRORE As Int16 = 99
            Dim MESSAGGIO_ERRORE As String = "Non effettuato..."
            ' Text is converted to Integer with rounding to even, so "12.5" becomes 12 and "13.5"
            ' becomes 14. Empty or non-numeric text throws before the command is sent.
            Dim AMOUNT As Integer = _txtDispensa.Text
            Dim REST_AMOUNT As Integer = 0
            Dim TRANSACT_ID As String = _ClassCashGuard_IDtransazione
            CODICE_ERRORE = DirectCast(_ClassCashGuard, cgactivexapi._clsCashGuard).dispenseCG(AMOUNT, TRANSACT_ID, REST_AMOUNT, MESSAGGIO_ERRORE)
            _ClassCashGuard_IDtransazione = _ClassCashGuard_IDtransazione + 1
            _txtTransactId.Text = _ClassCashGuard_IDtransazione
            ' REST_AMOUNT starts at 0, so the box shows 0 unless the call writes a value back into
            ' it.
            _txtRestAmount.Text = REST_AMOUNT
            Me._lblRispostaCodiceCMD.Text = CODICE_ERRORE
            Me._lblRispostaTestoCMD.Text = MESSAGGIO_ERRORE
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnAskPayout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAskPayout.Click
        Try
            'PULISCO I CAMPI DI RISPOSTA ULTIMO CMD
            Call _btnCancellaRispostaCMD_Click(Nothing, Nothing)

            'ESEGUO IL COMANDO
            Dim CODICE_ERRORE As Int16 = 99
            Dim MESSAGGIO_ERRORE As String = "Non effettuato..."
            Dim AMOUNT As Integer = _txtDispensaVerifica.Text
            Dim REST_AMOUNT As Integer = 0
            ' Uses no transaction id and does not advance the counter, unlike the dispensing and
            ' deposit commands.
            CODICE_ERRORE = DirectCast(_ClassCashGuard, cgactivexapi._clsCashGuard).askPayout2CG(AMOUNT, REST_AMOUNT, MESSAGGIO_ERRORE)
            _txtRestAmount.Text = REST_AMOUNT
            Me._lblRispostaCodiceCMD.Text = CODICE_ERRORE
            Me._lblRispostaTestoCMD.Text = MESSAGGIO_ERRORE
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnAmountDue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAmountDue.Click
        Try

            If Operatore._permessi.CASHKEEPER_EMISSIONE = False Then
                Msg.Info("Permessi CashGuard insufficenti.", True, 0)
                Exit Sub
            End If

            'PULISCO I CAMPI DI RISPOSTA ULTIMO CMD
            Call _btnCancellaRispostaCMD_Click(Nothing, Nothing)

            'ESEGUO IL COMANDO
            Dim CODICE_ERRORE As Int16 = 99
            Dim MESSAGGIO_ERRORE As String = "Non effettuato..."
            Dim AMOUNT As Integer = _txtAmountDue.Text
            Dim REST_AMOUNT As Integer = 0
            Dim TRANSACT_ID As String = _ClassCashGuard_IDtransazione
            CODICE_ERRORE = DirectCast(_ClassCashGuard, cgactivexapi._clsCashGuard).amountDueCG(AMOUNT, TRANSACT_ID, REST_AMOUNT, MESSAGGIO_ERRORE)
            _ClassCashGuard_IDtransazione = _ClassCashGuard_IDtransazione + 1
            _txtTransactId.Text = _ClassCashGuard_IDtransazione
            _txtRestAmount.Text = REST_AMOUNT
            Me._lblRispostaCodiceCMD.Text = CODICE_ERRORE
            Me._lblRispostaTestoCMD.Text = MESSAGGIO_ERRORE

            'pulisco la coda eventi, per le ultime 10 righe
            Call _btnCancellaListaEventi_Click(Nothing, Nothing)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnPayout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnPayout.Click
        Try

            If Operatore._permessi.CASHKEEPER_EMISSIONE = False Then
                Msg.Info("Permessi CashGuard insufficenti.", True, 0)
                Exit Sub
            End If

            'PULISCO I CAMPI DI RISPOSTA ULTIMO CMD
            Call _btnCancellaRispostaCMD_Click(Nothing, Nothing)

            'ESEGUO IL COMANDO
            Dim CODICE_ERRORE As Int16 = 99
            Dim MESSAGGIO_ERRORE As String = "Non effettuato..."
            ' Both boxes must hold numbers. A failure converting the second one still stops the
            ' command before anything is sent.
            Dim AMOUNT_DISPENSE As Integer = _txtPayoutAmountDispense.Text
            Dim AMOUNT_DEPOSIT As Integer = _txtPayoutAmountDeposit.Text
            Dim REST_AMOUNT As Integer = 0
            Dim TRANSACT_ID As String = _ClassCashGuard_IDtransazione
            CODICE_ERRORE = DirectCast(_ClassCashGuard, cgactivexapi._clsCashGuard).payout2CG(AMOUNT_DISPENSE, AMOUNT_DEPOSIT, TRANSACT_ID, REST_AMOUNT, MESSAGGIO_ERRORE)
            _ClassCashGuard_IDtransazione = _ClassCashGuard_IDtransazione + 1
            _txtTransactId.Text = _ClassCashGuard_IDtransazione
            _txtRestAmount.Text = REST_AMOUNT
            Me._lblRispostaCodiceCMD.Text = CODICE_ERRORE
            Me._lblRispostaTestoCMD.Text = MESSAGGIO_ERRORE

            'pulisco la coda eventi, per le ultime 10 righe
            Call _btnCancellaListaEventi_Click(Nothing, Nothing)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnChange.Click
        Try
            'PULISCO I CAMPI DI RISPOSTA ULTIMO CMD
            Call _btnCancellaRispostaCMD_Click(Nothing, Nothing)

            'ESEGUO IL COMANDO
            Dim CODICE_ERRORE As Int16 = 99
            Dim MESSAGGIO_ERRORE As String = "Non effettuato..."
            CODICE_ERRORE = DirectCast(_ClassCashGuard, cgactivexapi._clsCashGuard).changeCG(MESSAGGIO_ERRORE)
            Me._lblRispostaCodiceCMD.Text = CODICE_ERRORE
            Me._lblRispostaTestoCMD.Text = MESSAGGIO_ERRORE
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnRegretNote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnRegretNote.Click
        Try
            'PULISCO I CAMPI DI RISPOSTA ULTIMO CMD
            Call _btnCancellaRispostaCMD_Click(Nothing, Nothing)

            'ESEGUO IL COMANDO
            Dim CODICE_ERRORE As Int16 = 99
            Dim MESSAGGIO_ERRORE As String = "Non effettuato..."
            ' Same command as _btnRegretAll_Click except for the argument, which is 0 here and 1
            ' there.
            CODICE_ERRORE = DirectCast(_ClassCashGuard, cgactivexapi._clsCashGuard).regretCG(0, MESSAGGIO_ERRORE)
            Me._lblRispostaCodiceCMD.Text = CODICE_ERRORE
            Me._lblRispostaTestoCMD.Text = MESSAGGIO_ERRORE
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnRegretAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnRegretAll.Click
        Try
            'PULISCO I CAMPI DI RISPOSTA ULTIMO CMD
            Call _btnCancellaRispostaCMD_Click(Nothing, Nothing)

            'ESEGUO IL COMANDO
            Dim CODICE_ERRORE As Int16 = 99
            Dim MESSAGGIO_ERRORE As String = "Non effettuato..."
            CODICE_ERRORE = DirectCast(_ClassCashGuard, cgactivexapi._clsCashGuard).regretCG(1, MESSAGGIO_ERRORE)
            Me._lblRispostaCodiceCMD.Text = CODICE_ERRORE
            Me._lblRispostaTestoCMD.Text = MESSAGGIO_ERRORE
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _pcbLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pcbLogo.Click

        Try
            'ESEGUO IL COMANDO
            Dim CODICE_ERRORE As Int16 = 99
            Dim MESSAGGIO_ERRORE As String = "Non effettuato..."
            ' The output fields start as "-" so any field the call does not fill still shows a
            ' placeholder in the message.
            Dim Level As Integer = 0
            Dim Commands As String = "-"
            Dim Master As String = "-"
            Dim Info As String = "-"
            CODICE_ERRORE = DirectCast(_ClassCashGuard, cgactivexapi._clsCashGuard).infoCG(Level, Commands, Master, Info, MESSAGGIO_ERRORE)
            Dim MESS_RETURN As String = "Level : " & Level.ToString & _
                                        " | Commands : " & Commands & _
                                        " |  Master : " & Master & _
                                        " | Info : " & Info
            Me._lblRispostaCodiceCMD.Text = CODICE_ERRORE
            Me._lblRispostaTestoCMD.Text = MESSAGGIO_ERRORE
            Msg.Info(MESS_RETURN, True, 0)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub _tmrCONTROLLER_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tmrCONTROLLER.Tick

        Dim TOTALE_SCONTRINO As Decimal
        Dim TOTALE_INSERITO_IN_CASSA As Decimal

        Try

            'LEGGO IL VALORE ATTUALE SUL DRAWING PANEL E COMPARO
            TOTALE_SCONTRINO = Me._lblTOTALESCONTRINO.Text
            TOTALE_INSERITO_IN_CASSA = Me._lblDEPOSITO.Text
            ' A negative result means more cash is in than the receipt needs. For example, receipt
            ' 12.50 and inserted 20.00 give -7.50.
            Dim TOTALE_DA_RESTITUIRE As Decimal = TOTALE_SCONTRINO - TOTALE_INSERITO_IN_CASSA
            Me._lblCAMBIO.Text = GestioneMatematica.stdFRM(TOTALE_DA_RESTITUIRE)

            ' Repaints now so the new difference is on screen before amountDueCG below runs inside
            ' this same tick.
            Me.Refresh()

            'SE CHIAMATO DA DB NON FACCIO NULLA
            If _modalita = 0 Then
                'LE CASISTICHE POSSONO PIUTTOSTO ESSERE 2:
                'CASO 1: INCASSO RIUSCITO (CIOE E'ACCADUTO CHE AD UN CERTO PUNTO DELLA TRANSAZIONE IL RISCHIO NON E' PIU OCCUPATO, E QUINDI CHIUDO)
                If _AUTOCLOSE_ON_SUCCESS = True Then
                    'SE GIA HO FATTO TUTT I RESO PARTO SUBITO
                    If _importoPagamentoErogazione < 0 Then

                        ' In mode 0 _chiamante must be an A012_Scontrino, or this cast throws on
                        ' every tick. The flag is cleared before Close so the receipt sees the
                        ' transaction as ended.
                        CType(_chiamante, A012_Scontrino)._trigger_TransazioneCashGuardAperta = False
                        Me.Close()

                    End If
                Else
                    'SE IL CASH E' GIA A 0 DA TEMPO, PASSA IL COMANDO INCASSO DIRETTAMENTE
                    If TOTALE_SCONTRINO >= 0 And TOTALE_DA_RESTITUIRE <= 0 Then

                        'FACCIO L'INCASSO

                        'PULISCO I CAMPI DI RISPOSTA ULTIMO CMD
                        Call _btnCancellaRispostaCMD_Click(Nothing, Nothing)

                        'ESEGUO IL COMANDO
                        Dim CODICE_ERRORE As Int16 = 99
                        ' Reached only in mode 0 without autoclose, when the receipt total is at
                        ' least 0 and the inserted cash covers it. For example, total 10.00 and
                        ' inserted 10.00 give a difference of 0, and the command is sent.
                        Dim MESSAGGIO_ERRORE As String = "Non effettuato..."
                        ' The amount comes from _importoPagamentoErogazione, not from the label
                        ' totals shown above.
                        Dim AMOUNT As Integer = _importoPagamentoErogazione
                        Dim REST_AMOUNT As Integer = 0
                        Dim TRANSACT_ID As String = _ClassCashGuard_IDtransazione
                        CODICE_ERRORE = DirectCast(_ClassCashGuard, cgactivexapi._clsCashGuard).amountDueCG(AMOUNT, TRANSACT_ID, REST_AMOUNT, MESSAGGIO_ERRORE)
                        _ClassCashGuard_IDtransazione = _ClassCashGuard_IDtransazione + 1
                        _txtTransactId.Text = _ClassCashGuard_IDtransazione
                        _txtRestAmount.Text = REST_AMOUNT

                        If CODICE_ERRORE = 0 Then
                            'SE TUTTO OK SET VARIABILI
                            MESSAGGIO_ERRORE = "INCASSO AVVENUTO"

                            CType(_chiamante, A012_Scontrino)._trigger_TransazioneCashGuardAperta = False
                            Me.Close()
                        Else
                            ' On failure the receipt flag is left as it was, but the form still
                            ' closes.
                            Msg.Info("Incasso CashGuard non riuscito.", True, 0)
                            Me.Close()
                            Exit Sub
                        End If

                        ' Runs only on the success path, after Close has already been called.
                        Me._lblRispostaCodiceCMD.Text = CODICE_ERRORE
                        Me._lblRispostaTestoCMD.Text = MESSAGGIO_ERRORE

                    End If
                End If

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub _btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAnnulla.Click
        Try
            If _modalita = 0 Then
                'LE CASISTICHE POSSONO PIUTTOSTO ESSERE:
                '1: NORMALE - PUO CHIUDERE IN QUALSIASI MOMENTO SENZA CHE UNA EROGAZIONE/INCASSO SIA IN CORSO O PIU FACILMENTE READY A PASSARE AL COMANDO SUCCESSIVO
                '2: ANOMALA/SPECIALE - IN EROGAZIONE: SE STO EROGANDO POSSO CERCARE DI RIPORTARE TUTTO INDIETRO... (COMUNQUE CASO IMPROBABILE)
                '3: ANOMALA/SPECIALE - IN INCASSO: COME SOPRA... (COMUNQUE CASO IMPROBABILE)

                If _importoPagamentoErogazione < 0 Then
                    ' Exact, case-sensitive match. With any other status text the form closes;
                    ' with "OCCUPATO" the click does nothing.
                    If Me._lblSTATO.Text <> "OCCUPATO" Then
                        'SE NON SONO OCCUPATO MI CHIUDO
                        Me.Close()
                        Exit Sub
                    End If
                Else
                    'SE STO INCASSANDO, POSSO SEMPRE FAR SAPERE AL CASSIERE DI FARE RESET PER PROSEGUIRE, OPPURE LO CHIUDE LUI A MANO
                    'PULISCO I CAMPI DI RISPOSTA ULTIMO CMD
                    Call _btnCancellaRispostaCMD_Click(Nothing, Nothing)

                    'ESEGUO IL COMANDO
                    Dim CODICE_ERRORE As Int16 = 99
                    Dim MESSAGGIO_ERRORE As String = "Non effettuato..."
                    ' Same command as _btnRegretAll. The form closes whatever code it returns.
                    CODICE_ERRORE = DirectCast(_ClassCashGuard, cgactivexapi._clsCashGuard).regretCG(1, MESSAGGIO_ERRORE)
                    Me._lblRispostaCodiceCMD.Text = CODICE_ERRORE
                    Me._lblRispostaTestoCMD.Text = MESSAGGIO_ERRORE

                    Me.Close()
                End If
            Else
                'LE INIZIALIZZAZIONI NON POSSONO MANDARLI IN ERRORE PERCHE ALTRIMENTI PASSA SOPRA E IMPOSTA SEMPRE OPERATIVO
                Me.Close()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region " TASTIERINO "

    ''' <summary>
    ''' Keeps only the value and the percent flag; suSingolo is not stored.
    ''' </summary>
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try
            'IL VALORE RITORNATO E'DECIMAL INDIPENDENTEMENTE DAL TIPO                       -> SE TENDANZA O NSP SARA ESPRESSO CON PUNTO
            'IL VALORE E' RITORNATO CON IL SINGOLO
            Me._bufferTastierino = valore
            Me._bufferInPercentuale = inPercentuale
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            ' Only raises the flag; the value buffered earlier is left as it was.
            Me._bufferAnnulloTastierino = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

End Class
