' Drives the cash-device form: operator buttons start full or per-denomination transfers, cash-box
' zeroing, resets and firmware queries on _ClassCashKeeper, and log each result through
' AgglsbEventi. Device callbacks record the new state in STATODISPOSITIVO, switch _tmrCONTROLLER
' on or off, and show or hide the note-removal prompt. The timer polls the device state and copies
' the target and deposited amounts into the receipt labels. It can also close the form and clear
' the caller's open-transaction flag. Per-denomination operations go through a shared
' _operazioneInCorso code: a button sets it, keypad-edited quantity labels collect the counts, and
' _btnConferma sends them to the device and resets the code to 0.
Partial Public Class B064_DispositivoCustomCashKeeper
    Inherits Form

#Region " Main Routine - KeyPad Routine - Timers - EventiClass "

    Private Sub _btnSvuotamentoCompleto_Click(sender As Object, e As EventArgs)
        Try
            ' The permission check runs before the device state is read, so a user without
            ' transfer rights gets a message even when the device is busy.
            If Not _permessi.CASHKEEPER_TRASFERIMENTO Then
                Msg.Info("Permessi CashKeeper insufficenti.", True, 0)
                Exit Sub
            End If
            ' Transfers only start while State is 1; in any other state the click does nothing and
            ' shows no message.
            If _ClassCashKeeper.State = 1 Then
                ' The radio buttons pick the scope: coins, notes or both. Answering no to the
                ' confirmation leaves the device untouched and skips logging and the level
                ' refresh.
                If _rdbMONETE.Checked Then
                    If Not Msg.Question("Avviare il trasferimento di tutte le monete?", True, 0) Then
                        Exit Sub
                    End If
                    RES = _ClassCashKeeper.EmptyDevice(CKeeperLibV2.LC_CashBox.Coins)
                ElseIf _rdbBANCONOTE.Checked Then
                    If Not Msg.Question("Avviare il trasferimento di tutte le banconote?", True, 0) Then
                        Exit Sub
                    End If
                    RES = _ClassCashKeeper.EmptyDevice(CKeeperLibV2.LC_CashBox.Notes)
                ElseIf _rdbTUTTO.Checked Then
                    If Not Msg.Question("Avviare il trasferimento completo?", True, 0) Then
                        Exit Sub
                    End If
                    RES = _ClassCashKeeper.EmptyDevice(CKeeperLibV2.LC_CashBox.Both)
                End If
                ' Each started attempt is logged with its Boolean outcome, whether it succeeded or
                ' not. The levels are then re-read so the inventory labels show the device's new
                ' contents.
                AgglsbEventi("ESITO TRASFERIMENTO: " & RES.ToString)
                If Not RES Then
                    Msg.Info("Trasferimento non riuscito.", True, 0)
                End If
                ControlloAggiornamentoLivelli()
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a controlled emptying but sends no device command. It only sets operation code 20 and
    ''' refreshes the layout; the quantities are chosen on the keypad labels and applied in
    ''' _btnConferma_Click.
    ''' </summary>
    Private Sub _btnSvuotamentoControllato_Click(sender As Object, e As EventArgs)
        Try
            If Not _permessi.CASHKEEPER_TRASFERIMENTO Then
                Msg.Info("Permessi CashKeeper insufficenti.", True, 0)
                Exit Sub
            End If
            If _ClassCashKeeper.State = 1 Then
                _operazioneInCorso = 20
                REFRESH_MODALITA_OPERATIVA_DINAMICA()
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Works like the full transfer but calls EmptyCashBox, and is gated by the separate
    ''' CASHKEEPER_CASSETTO permission instead of the transfer one.
    ''' </summary>
    Private Sub _btnSvuotamentoCashBox_Click(sender As Object, e As EventArgs)
        Try
            If Not _permessi.CASHKEEPER_CASSETTO Then
                Msg.Info("Permessi CashKeeper insufficenti.", True, 0)
                Exit Sub
            End If
            If _ClassCashKeeper.State = 1 Then
                If _rdbMONETE.Checked Then
                    If Not Msg.Question("Azzerare tutte le monete del cassetto?", True, 0) Then
                        Exit Sub
                    End If
                    RES = _ClassCashKeeper.EmptyCashBox(CKeeperLibV2.LC_CashBox.Coins)
                ElseIf _rdbBANCONOTE.Checked Then
                    If Not Msg.Question("Azzerare tutte le banconote del cassetto?", True, 0) Then
                        Exit Sub
                    End If
                    RES = _ClassCashKeeper.EmptyCashBox(CKeeperLibV2.LC_CashBox.Notes)
                ElseIf _rdbTUTTO.Checked Then
                    If Not Msg.Question("Azzerare completamente il cassetto?", True, 0) Then
                        Exit Sub
                    End If
                    RES = _ClassCashKeeper.EmptyCashBox(CKeeperLibV2.LC_CashBox.Both)
                End If
                AgglsbEventi("ESITO AZZERAMENTO CASSETTO: " & RES.ToString)
                If Not RES Then
                    Msg.Info("Azzeramento cassetto non riuscito.", True, 0)
                End If
                ControlloAggiornamentoLivelli()
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the status label is the reset trigger. It needs the CASHKEEPER_RESET permission and
    ''' a confirmation, and unlike the transfer buttons it does not check the device state first.
    ''' </summary>
    Private Sub _lblSTATO_Click(sender As Object, e As EventArgs) Handles _lblSTATO.Click
        Try
            If Not _permessi.CASHKEEPER_RESET Then
                Msg.Info("Permessi CashKeeper insufficenti.", True, 0)
                Exit Sub
            End If
            If Msg.Question("Resettare il dispositivo CashKeeper?", True, 0) Then
                RES = _ClassCashKeeper.Reset
                AgglsbEventi("ESITO RESET DEVICE: " & RES.ToString)
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Builds one message with a line for each of three logical devices, in the form "label name
    ''' version", and shows it as an information box.
    ''' </summary>
    Private Sub _pcbLogo_Click(sender As Object, e As EventArgs) Handles _pcbLogo.Click
        Try
            Dim f_Local As String = ""
            Dim ver_Local As String = ""
            Dim versioniFirmware As String = ""

            _ClassCashKeeper.GetFirmWareVersion(CKeeperLibV2.LC_Logical_Devices.Coin_Validator, f_Local, ver_Local)
            versioniFirmware = versioniFirmware & "Coins Validator: " & f_Local & " " & ver_Local & vbNewLine

            ' The two output strings are set back to empty between queries, so each line of the
            ' message is built from fresh text.
            f_Local = ""
            ver_Local = ""
            _ClassCashKeeper.GetFirmWareVersion(CKeeperLibV2.LC_Logical_Devices.Coin_Refounder, f_Local, ver_Local)
            versioniFirmware = versioniFirmware & "Coins Recycler: " & f_Local & " " & ver_Local & vbNewLine

            f_Local = ""
            ver_Local = ""
            _ClassCashKeeper.GetFirmWareVersion(CKeeperLibV2.LC_Logical_Devices.Bill_Refounder, f_Local, ver_Local)
            versioniFirmware = versioniFirmware & "Bank Notes Recycler: " & f_Local & " " & ver_Local & vbNewLine

            f_Local = ""
            ver_Local = ""

            Msg.Info(versioniFirmware, True, 0)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#Region " DISPITIVO CK - Event Threads - DELEGATI "

    ''' <summary>
    ''' Device callback for state changes. It logs the old and new state, stores the new state for
    ''' _btnAnnulla_Click and the timer's log lines, and decides whether polling runs.
    ''' </summary>
    Private Sub CK_STATE_CHANGE(CurrentState As Byte, OldState As Byte)
        '----------------------------------------------------------------------------------------------------------
        Try
            AgglsbEventi("CAMBIO STATO: " & OldState & " -> " & CurrentState)
            '----------------------------------------------------------------------------------------------------------
            STATODISPOSITIVO = CInt(CurrentState)
            '----------------------------------------------------------------------------------------------------------
            Select Case CurrentState
                ' In states 0 and 6 the timer is stopped. Every other state restarts it and
                ' refreshes the levels; cases 1 and 2 behave the same as Case Else.
                Case 0
                    _tmrCONTROLLER.Enabled = False
                Case 6
                    _tmrCONTROLLER.Enabled = False
                Case 1
                    _tmrCONTROLLER.Enabled = True
                    ControlloAggiornamentoLivelli()
                Case 2
                    _tmrCONTROLLER.Enabled = True
                    ControlloAggiornamentoLivelli()
                Case Else
                    _tmrCONTROLLER.Enabled = True
                    ControlloAggiornamentoLivelli()
            End Select
            '----------------------------------------------------------------------------------------------------------
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Device callback that shows the note-removal label exactly while the device reports a note
    ''' present, and hides it when it reports none.
    ''' </summary>
    Private Sub CK_REMOVE_NOTE(NotePresent As Boolean)
        '----------------------------------------------------------------------------------------------------------
        Try
            _lblRemoveNote.Visible = NotePresent
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Shows or hides the whole quantity-entry block together: two description labels, the fourteen
    ''' per-denomination quantity labels, the running total and the confirm button.
    ''' </summary>
    Private Sub SET_STATO_INPUT_LABELS(state As Boolean)
        Try
            _lblDESC_05.Visible = state
            _lblDESC_10.Visible = state
            _lbl_50000_INPUT.Visible = state
            _lbl_20000_INPUT.Visible = state
            _lbl_10000_INPUT.Visible = state
            _lbl_05000_INPUT.Visible = state
            _lbl_02000_INPUT.Visible = state
            _lbl_01000_INPUT.Visible = state
            _lbl_00500_INPUT.Visible = state
            _lbl_00200_INPUT.Visible = state
            _lbl_00100_INPUT.Visible = state
            _lbl_00050_INPUT.Visible = state
            _lbl_00020_INPUT.Visible = state
            _lbl_00010_INPUT.Visible = state
            _lbl_00005_INPUT.Visible = state
            _lbl_00002_INPUT.Visible = state
            _lblTOTALEtrasf.Visible = state
            _btnConferma.Visible = state
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Sets every quantity label to "0" and then recomputes the total, so the total label agrees
    ''' with the cleared inputs.
    ''' </summary>
    Private Sub RESET_VALORE_INPUT_LABELS()
        Try
            _lbl_50000_INPUT.Text = "0"
            _lbl_20000_INPUT.Text = "0"
            _lbl_10000_INPUT.Text = "0"
            _lbl_05000_INPUT.Text = "0"
            _lbl_02000_INPUT.Text = "0"
            _lbl_01000_INPUT.Text = "0"
            _lbl_00500_INPUT.Text = "0"
            _lbl_00200_INPUT.Text = "0"
            _lbl_00100_INPUT.Text = "0"
            _lbl_00050_INPUT.Text = "0"
            _lbl_00020_INPUT.Text = "0"
            _lbl_00010_INPUT.Text = "0"
            _lbl_00005_INPUT.Text = "0"
            _lbl_00002_INPUT.Text = "0"
            REFRESH_TOTALE_INPUT_LABELS()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Shared click handler for all fourteen quantity labels. The denomination in cents is taken
    ''' from the label name, and the control named with VALORE in place of INPUT in _panINVENTARIO
    ''' sets the upper limit.
    ''' </summary>
    Private Sub SET_VALORE_INPUT_LABELS(sender As Object, e As EventArgs) Handles _lbl_50000_INPUT.Click, _lbl_00005_INPUT.Click, _lbl_00010_INPUT.Click, _lbl_00020_INPUT.Click, _lbl_00002_INPUT.Click, _lbl_00050_INPUT.Click, _lbl_00100_INPUT.Click, _lbl_00200_INPUT.Click, _lbl_01000_INPUT.Click, _lbl_02000_INPUT.Click, _lbl_05000_INPUT.Click, _lbl_00500_INPUT.Click, _lbl_10000_INPUT.Click, _lbl_20000_INPUT.Click
        Try
            Dim nomeLabel As String = CType(sender, Control).Name
            ' Mid from character 6 for 5 characters returns the padded cents, for example
            ' "_lbl_50000_INPUT" gives "50000", which becomes 50000. A new label must keep the
            ' same five-digit layout or CInt fails and the error box appears.
            Dim taglio As Integer = CInt(Mid(nomeLabel, 6, 5))
            ' If _panINVENTARIO has no control with the derived VALORE name, reading its Text
            ' throws, the catch block reports the error and the keypad never opens.
            Dim massimo As Integer = CInt(_panINVENTARIO.Controls(Replace(nomeLabel, "INPUT", "VALORE")).Text)
            ' The shared keypad buffers are cleared before the dialog opens, so a value or cancel
            ' flag left from an earlier keypad use is not taken as this entry.
            _bufferTastierino = 0
            _bufferAnnulloTastierino = False
            ' The keypad starts from the label's current quantity, and this code reads the buffers
            ' only after ShowDialog returns.
            _tastNum = New V006_CommonKeypad(Me.ParentForm, "Inserire la quantità da trasferire...", CInt(_panINVENTARIO.Controls(nomeLabel).Text), False, False, False, 0, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing
            If Not _bufferAnnulloTastierino Then
                Dim quantita As Integer = Convert.ToInt32(_bufferTastierino)
                ' Clamps the entered amount to 0 through massimo: with 8 in stock, 12 becomes 8
                ' and -3 becomes 0. A cancelled keypad leaves the label unchanged.
                If quantita < 0 Then
                    quantita = 0
                End If
                If quantita > massimo Then
                    quantita = massimo
                End If
                CType(sender, Label).Text = CStr(quantita)
                REFRESH_TOTALE_INPUT_LABELS()
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Sums the quantity labels in cents, weighting each by its denomination. For example, 3 at
    ''' 50000 and 2 at 200 give 150400, and stdFRM receives 1504. A label whose text is not numeric
    ''' makes CInt throw, and the catch block reports it.
    ''' </summary>
    Private Sub REFRESH_TOTALE_INPUT_LABELS()
        Try
            Dim totale As Integer = 0
            totale = totale + CInt(_lbl_00002_INPUT.Text) * 2
            totale = totale + CInt(_lbl_00005_INPUT.Text) * 5
            totale = totale + CInt(_lbl_00010_INPUT.Text) * 10
            totale = totale + CInt(_lbl_00020_INPUT.Text) * 20
            totale = totale + CInt(_lbl_00050_INPUT.Text) * 50
            totale = totale + CInt(_lbl_00100_INPUT.Text) * 100
            totale = totale + CInt(_lbl_00200_INPUT.Text) * 200
            totale = totale + CInt(_lbl_00500_INPUT.Text) * 500
            totale = totale + CInt(_lbl_01000_INPUT.Text) * 1000
            totale = totale + CInt(_lbl_02000_INPUT.Text) * 2000
            totale = totale + CInt(_lbl_05000_INPUT.Text) * 5000
            totale = totale + CInt(_lbl_10000_INPUT.Text) * 10000
            totale = totale + CInt(_lbl_20000_INPUT.Text) * 20000
            totale = totale + CInt(_lbl_50000_INPUT.Text) * 50000
            ' Dividing by 100 in VB gives a Double, so the cents become a currency amount with
            ' decimals before formatting.
            _lblTOTALEtrasf.Text = stdFRM(totale / 100)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Polls the device on each tick. The Static flag drops ticks that arrive while an earlier tick
    ''' is still running, and the Finally block clears the flag on every Exit Sub path as well as
    ''' after errors.
    ''' </summary>
    Private Sub _tmrCONTROLLER_Tick(sender As Object, e As EventArgs) Handles _tmrCONTROLLER.Tick
        Static inElaborazione As Boolean = False
        If inElaborazione Then
            Exit Sub
        End If
        Try
            inElaborazione = True
            Select Case _ClassCashKeeper.State
                Case 0
                    Exit Sub
                ' In state 1 the amounts shown are reset to zero. With auto-close enabled, the
                ' caller's open-transaction flag is cleared and the form closes.
                Case 1
                    _lblTOTALESCONTRINO.Text = stdFRM(0)
                    _lblDEPOSITO.Text = stdFRM(0)
                    _lblCAMBIO.Text = stdFRM(0)
                    If _AUTOCLOSE_ON_SUCCESS Then
                        CType(_chiamante, A012_Scontrino)._trigger_TransazioneCashKeeperAperta = False
                        Close()
                        Exit Sub
                    End If
                ' States 2 and 7 read both the target and the deposited value. And does not
                ' short-circuit, so both reads always run, and the labels are updated only if both
                ' succeed.
                Case 2, 7
                    Dim totale As Integer = 0
                    Dim esitoTotale As Boolean = _ClassCashKeeper.TargetValue(totale, 255)
                    Dim deposito As Integer = 0
                    Dim esitoDeposito As Boolean = _ClassCashKeeper.ValueIN(deposito, 255)
                    If Not (esitoTotale And esitoDeposito) Then
                        Exit Sub
                    End If
                    _lblTOTALESCONTRINO.Text = stdFRM(totale / 100)
                    _lblDEPOSITO.Text = stdFRM(deposito / 100)
                    ' The third label shows target minus deposit: a target of 2000 cents with 500
                    ' deposited shows 15, the amount still to pay.
                    _lblCAMBIO.Text = stdFRM((totale - deposito) / 100)
                    AgglsbEventi(STATODISPOSITIVO.ToString & " | TOT " & totale & " DEP " & deposito & " | " & Now)
                    Exit Sub
                ' State 3 reads only the target. The deposit is shown as zero and the third label
                ' repeats the whole target.
                Case 3
                    Dim totale As Integer = 0
                    Dim esitoTotale As Boolean = _ClassCashKeeper.TargetValue(totale, 255)
                    If Not esitoTotale Then
                        Exit Sub
                    End If
                    _lblTOTALESCONTRINO.Text = stdFRM(totale / 100)
                    _lblDEPOSITO.Text = stdFRM(0)
                    _lblCAMBIO.Text = stdFRM(totale / 100)
                    AgglsbEventi(STATODISPOSITIVO.ToString & " | TOT " & totale & " | " & Now)
                    Exit Sub
                Case 4, 5, 6
                    Exit Sub
            End Select
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            inElaborazione = False
        End Try
    End Sub

    ''' <summary>
    ''' Applies the pending per-denomination operation chosen by _operazioneInCorso. Any other code
    ''' does nothing.
    ''' </summary>
    Private Sub _btnConferma_Click(sender As Object, e As EventArgs)
        Try
            Select Case _operazioneInCorso
                ' Operation 10 pays out exactly the entered quantities. The comma list must follow
                ' the same 2-to-50000 order as the denomination string passed with it, or counts
                ' would reach the wrong denominations.
                Case 10
                    Dim quantita As String = ""
                    quantita = quantita & _lbl_00002_INPUT.Text.Trim & ","
                    quantita = quantita & _lbl_00005_INPUT.Text.Trim & ","
                    quantita = quantita & _lbl_00010_INPUT.Text.Trim & ","
                    quantita = quantita & _lbl_00020_INPUT.Text.Trim & ","
                    quantita = quantita & _lbl_00050_INPUT.Text.Trim & ","
                    quantita = quantita & _lbl_00100_INPUT.Text.Trim & ","
                    quantita = quantita & _lbl_00200_INPUT.Text.Trim & ","
                    quantita = quantita & _lbl_00500_INPUT.Text.Trim & ","
                    quantita = quantita & _lbl_01000_INPUT.Text.Trim & ","
                    quantita = quantita & _lbl_02000_INPUT.Text.Trim & ","
                    quantita = quantita & _lbl_05000_INPUT.Text.Trim & ","
                    quantita = quantita & _lbl_10000_INPUT.Text.Trim & ","
                    quantita = quantita & _lbl_20000_INPUT.Text.Trim & ","
                    quantita = quantita & _lbl_50000_INPUT.Text.Trim
                    RES = _ClassCashKeeper.PaySpecific("2,5,10,20,50,100,200,500,1000,2000,5000,10000,20000,50000", quantita, False)
                    AgglsbEventi("ESITO EMISSIONE DETTAGLIATA " & quantita.ToString & ": " & RES.ToString)
                    If Not RES Then
                        Msg.Info("Emissione dettagliata non riuscita.", True, 0)
                    End If
                    ' After the attempt, whatever its outcome, the operation code returns to 0,
                    ' the layout is refreshed and the levels are re-read.
                    _operazioneInCorso = 0
                    REFRESH_MODALITA_OPERATIVA_DINAMICA()
                    ControlloAggiornamentoLivelli()
                ' Operation 20 treats the entered quantities as what should stay in the device.
                ' The value sent is stock minus entry per denomination: 40 in stock with 15
                ' entered sends 25 for that denomination.
                Case 20
                    Dim residui As String = ""
                    residui = residui & (CInt(_lbl_00002_VALORE.Text.Trim) - CInt(_lbl_00002_INPUT.Text.Trim)).ToString.Trim & ","
                    residui = residui & (CInt(_lbl_00005_VALORE.Text.Trim) - CInt(_lbl_00005_INPUT.Text.Trim)).ToString.Trim & ","
                    residui = residui & (CInt(_lbl_00010_VALORE.Text.Trim) - CInt(_lbl_00010_INPUT.Text.Trim)).ToString.Trim & ","
                    residui = residui & (CInt(_lbl_00020_VALORE.Text.Trim) - CInt(_lbl_00020_INPUT.Text.Trim)).ToString.Trim & ","
                    residui = residui & (CInt(_lbl_00050_VALORE.Text.Trim) - CInt(_lbl_00050_INPUT.Text.Trim)).ToString.Trim & ","
                    residui = residui & (CInt(_lbl_00100_VALORE.Text.Trim) - CInt(_lbl_00100_INPUT.Text.Trim)).ToString.Trim & ","
                    residui = residui & (CInt(_lbl_00200_VALORE.Text.Trim) - CInt(_lbl_00200_INPUT.Text.Trim)).ToString.Trim & ","
                    residui = residui & (CInt(_lbl_00500_VALORE.Text.Trim) - CInt(_lbl_00500_INPUT.Text.Trim)).ToString.Trim & ","
                    residui = residui & (CInt(_lbl_01000_VALORE.Text.Trim) - CInt(_lbl_01000_INPUT.Text.Trim)).ToString.Trim & ","
                    residui = residui & (CInt(_lbl_02000_VALORE.Text.Trim) - CInt(_lbl_02000_INPUT.Text.Trim)).ToString.Trim & ","
                    residui = residui & (CInt(_lbl_05000_VALORE.Text.Trim) - CInt(_lbl_05000_INPUT.Text.Trim)).ToString.Trim & ","
                    residui = residui & (CInt(_lbl_10000_VALORE.Text.Trim) - CInt(_lbl_10000_INPUT.Text.Trim)).ToString.Trim & ","
                    residui = residui & (CInt(_lbl_20000_VALORE.Text.Trim) - CInt(_lbl_20000_INPUT.Text.Trim)).ToString.Trim & ","
                    ' The last element has no trailing comma, so the list has fourteen entries,
                    ' one for each denomination in the matching string.
                    residui = residui & (CInt(_lbl_50000_VALORE.Text.Trim) - CInt(_lbl_50000_INPUT.Text.Trim))
                    RES = _ClassCashKeeper.EmptyDeviceSpecific("2,5,10,20,50,100,200,500,1000,2000,5000,10000,20000,50000", residui)
                    AgglsbEventi("ESITO SVUOTAMENTO DETTAGLIATO " & residui.ToString & ": " & RES.ToString)
                    If Not RES Then
                        Msg.Info("Svuotamento dettagliato non riuscito.", True, 0)
                    End If
                    _operazioneInCorso = 0
                    REFRESH_MODALITA_OPERATIVA_DINAMICA()
                    ControlloAggiornamentoLivelli()
            End Select
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' In _modalita 1, a pending operation is cancelled first, without closing the form or checking
    ''' the device state; a second press then follows the state rules below.
    ''' </summary>
    Private Sub _btnAnnulla_Click(sender As Object, e As EventArgs) Handles _btnAnnulla.Click
        Try
            If _modalita = 1 Then
                If _operazioneInCorso <> 0 Then
                    _operazioneInCorso = 0
                    REFRESH_MODALITA_OPERATIVA_DINAMICA()
                    Exit Sub
                End If
            End If
            ' The form closes directly in the error, off and waiting states. During transfers,
            ' cash-box emptying and payment, the button does nothing.
            Select Case STATODISPOSITIVO
                Case STATIDISPOSITIVO.ERRORE
                    Close()
                Case STATIDISPOSITIVO.SPENTO
                    Close()
                Case STATIDISPOSITIVO.IN_ATTESA
                    Close()
                Case STATIDISPOSITIVO.TRASFERIMENTO_AL_CASSETTO, STATIDISPOSITIVO.SVUOTAMENTO_DEL_CASSETTO
                ' While cash is being received or validated, auto-close is turned off before
                ' disabling the device, so the timer's state-1 branch cannot clear the caller's
                ' flag. In _modalita 0 the flag is instead set to True before closing.
                Case STATIDISPOSITIVO.RICEZIONE_CONTANTI, STATIDISPOSITIVO.CONVALIDA_IN_CORSO
                    _AUTOCLOSE_ON_SUCCESS = False
                    RES = _ClassCashKeeper.Disable(True)
                    AgglsbEventi("ESITO DISABLE REFOUND: " & RES.ToString)
                    Msg.Info("Transazione annullata.", True, 0)
                    If _modalita = 0 Then
                        CType(_chiamante, A012_Scontrino)._trigger_TransazioneCashKeeperAperta = True
                    End If
                    Close()
                Case STATIDISPOSITIVO.PAGAMENTO_IN_CORSO
            End Select
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

End Class
