' Closes the active bill of a receipt control. Before closing it asks for quantities on rows
' flagged for one, then checks change, cash, zero total, fidelity card and amount limits, emits a
' fiscal or non-fiscal document, clears the per-sale flags and loads the next active account.
' GestioneChiusuraDelConto is the interactive path, called directly or through CTRLREMOTO_Acconto.
' GestioneChiusuraDelContoPALMARE runs a closing with no prompts, maps each stop to a numeric
' outcome and logs it through DB_EVENTI_SQL_INSERT. Both work on class fields such as
' _tbScontrino, _matriceConti indexed by _idCA, and the flags reset at the end.
Imports MODELLO.Modello
Imports System.IO
Imports System.Media

Partial Public Class A012_Scontrino
    Inherits UserControl


    ''' <summary>
    ''' Returns True only when at least one quantity was changed and the bill reloaded; the caller
    ''' then stops closing so the operator sees the new totals. Each row with RICHIEDIQUANTITA set
    ''' gets a keypad preset to its current quantity, and its flag is cleared through
    ''' ResetFlagRichiestaQuantita whether or not the value changed. A changed quantity is written,
    ''' the For Each is left, FillConto rebuilds the bill and the scan restarts from the first row.
    ''' Errors are shown and the result reached so far is returned.
    ''' </summary>
    Private Function ControlloPresenzaArticoliConRichiestaQuantita() As Boolean

        Dim result As Boolean = False

        Try
            Dim trigger_ok As Boolean = False

            Do

                trigger_ok = False

                ' With no grid rows trigger_ok stays False, so the Do loop ends after a single
                ' pass and the result is False.
                If _gridDataNEW.Rows.Count > 0 Then

                    'Controgllo Articoli con richiesta quantità

                    For Each row As DataRow In _tbScontrino.Rows

                        If CBool(row("RICHIEDIQUANTITA")) Then

                            Dim IDRiga As Long = CLng(row("IDRIGA"))

                            Dim descrart As String = GetDescrizioneVisualizzata(CStr(row("DESCRIZIONE")), True)

                            Dim quantita As Decimal = CDec(row("QUANTITA"))

                            Dim bufferQta As Decimal = quantita

                            Dim msgQta As String = "Impostare la quantità per l'articolo " & descrart
                            ' The keypad answers through the shared fields _bufferTastierino and
                            ' _bufferAnnulloTastierino, so both are cleared before each dialog; a
                            ' value left from an earlier row would otherwise be taken as this
                            ' row's entry.
                            _bufferTastierino = 0
                            _bufferAnnulloTastierino = False
                            _tastNum = New V006_CommonKeypad(Me.ParentForm, msgQta, quantita, False, True, False, 4, True)
                            _tastNum.ShowDialog()
                            _tastNum = Nothing
                            ' A cancelled keypad, or an entry of zero or less, keeps the old
                            ' quantity: with quantity 1 and entry 0, bufferQta stays 1 and nothing
                            ' is written.
                            If _bufferAnnulloTastierino = False AndAlso _bufferTastierino > 0 Then
                                bufferQta = _bufferTastierino
                            End If

                            Call ResetFlagRichiestaQuantita(IDRiga)

                            ' Example: quantity 1 and entry 2.5 give bufferQta 2.5, so the new
                            ' quantity is written and the pass restarts; entering 1 again leaves
                            ' the row as it was and the scan goes on to the next row.
                            If bufferQta <> quantita Then

                                Call WriteNewQuantita(IDRiga, bufferQta)

                                ' <- a generare un trigger ad uscire dai riferimenti e quindi a rielaborare tutto...
                                trigger_ok = True
                                Exit For

                            End If

                        End If

                    Next

                End If

                If trigger_ok Then
                    ' The bill is reloaded after each change so the next pass reads updated rows;
                    ' result stays True even if a later pass changes nothing.
                    Call FillConto(_idCA, False)
                    result = True
                End If

            Loop While trigger_ok = True

        Catch ex As Exception

            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

        Return result

    End Function

    ''' <summary>
    ''' Only stores the impegno id for a later closing; the bill is not closed here.
    ''' </summary>
    Public Sub CTRLREMOTO_Saldo(ByVal IDImpegno As String)
        Try
            _triggerACCONTOIDImpegno = IDImpegno
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' When _VG_SELRILIA_ACCONTO_SALDO_SU_FATTURA is off, the bill goes through the normal closing
    ''' and True is returned whatever happens there. Otherwise the id is stored and
    ''' _triggerACCONTODocumentoCreato cleared before closing, so the returned value is whatever the
    ''' closing path set in that flag.
    ''' </summary>
    Public Function CTRLREMOTO_Acconto(ByVal IDImpegno As String, ByVal modeScontrino As Boolean) As Boolean
        Try
            If _VG_SELRILIA_ACCONTO_SALDO_SU_FATTURA = False Then
                Call GestioneChiusuraDelConto()
                Return True
            End If

            _triggerACCONTOIDImpegno = IDImpegno
            _triggerACCONTODocumentoCreato = False
            Call GestioneChiusuraDelConto()
            Return _triggerACCONTODocumentoCreato
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Interactive closing of the account _idCA. The checks run in a fixed order and each failing
    ''' one returns before any document is made: pending quantities, mandatory change, insufficient
    ''' cash, zero total, then payment type and fidelity prompts. A bill with rows goes either to
    ''' GENERA_DOCUMENTO or to the receipt closing with its amount limits; an empty bill can only
    ''' open the drawer. Per-sale flags are then cleared and the next account loaded by the range of
    ''' _idCA. Exceptions are shown, not rethrown.
    ''' </summary>
    Public Sub GestioneChiusuraDelConto()

        Try

            ' A changed quantity means the bill was reloaded with new totals, so closing stops and
            ' must be requested again.
            If ControlloPresenzaArticoliConRichiestaQuantita() Then
                Exit Sub
            End If

            ' With mandatory change on and no cash entered on a positive total, the change entry
            ' opens instead of closing: total 12.50 with contanteConto 0 goes to CTRLREMOTO_Resto,
            ' while a total of 0 passes on.
            If _VG_SCONTRINO_ImpostaRestoObbligatorio AndAlso
                (_matriceConti(_idCA).contanteConto = 0 And
                TOTCONTO > 0) Then

                CTRLREMOTO_Resto()
                Exit Sub
            End If

            '10/05/2011 test contante insufficiente
            If _matriceConti(_idCA).restoConto < 0 Then
                ' A negative restoConto, for example -2.50, keeps the bill open with this message.
                Msg.Info("Contante insufficiente a chiudere il conto.", True, 0)
                Exit Sub
            End If


            ' The zero-total block applies only when this setting is on; otherwise a zero bill
            ' goes on to close.
            If Libreria_Impostazioni._VG_SCONTRINO_MsgSuTotaleZero AndAlso TOTCONTO = 0 Then
                Msg.Info("Impossibile chiudere il conto con totale a zero.", True, 0)
                Exit Sub
            End If


            _viewUscite = False


            ' The payment selection is asked at most once per sale: the trigger is cleared before
            ' the dialog and set True again only at the end of a completed closing.
            If _VG_SCONTRINO_TipologiaPagamentoObbligatoria And trigger_RICHIEDIIMPOSTAZIONEPAGAMENTO Then
                _trigger_RICHIEDIIMPOSTAZIONEPAGAMENTO = False
                Dim richSel As New B016_SelezionePagamenti(Me, Nothing, 0, 0, _matriceConti(_idCA).codicePagamento)
                richSel.ShowDialog(Me)
            End If

            ' The subtotal display timer is stopped here; the display timer is restarted at the
            ' end only when displayReset is set.
            _timerSubtotaleDisplay.Enabled = False

            ' The sound is skipped only when the special mode is on and its immediate-sale setting
            ' is not empty; a missing wav file is skipped without a message, and SoundPlayer.Play
            ' does not wait for the sound to end.
            If _triggerSpecialSodexoMode = False Or _VG_SCONTRINO_SodexoMode_VenditaImmediata = "" Then
                If File.Exists("C:\PROGETTI_RETAIL\MASTER\SUONI\closeBill.wav") Then
                    Dim playSound As New SoundPlayer("C:\PROGETTI_RETAIL\MASTER\SUONI\closeBill.wav")
                    playSound.Play()
                End If
            End If

            Dim mess As String

            ' With the new returns handling the fidelity code is emptied, so no card checks run
            ' and the document branch below sees a sale with no card.
            If _nuovaGestioneResi Then
                _codiceFidelityPassata = ""
            Else
                If _triggerSpecialSodexoMode Then
                    ' In special mode a card already used today needs confirmation; declining also
                    ' turns the mode off before leaving.
                    If SODEXOcheckIsUsedToday(_codiceFidelityPassata) Then
                        If Not Msg.Question("Il cliente ha già acquistato dei prodotti convenzionati in questo giorno. Procedere ugualmente?", True, 0) Then
                            _triggerSpecialSodexoMode = False
                            Exit Sub
                        End If
                    End If
                End If

                ' An expired card asks whether to continue and, if accepted, marks the card as not
                ' usable for this sale. A card not usable for selling asks with a message chosen
                ' by card type. A usable points card only gets an information message.
                If _codiceFidelityPassata <> "" Then

                    If CheckIfFidelityIsOutOfTime(_barcodeFidelity) Then

                        If Not Msg.Question(Localizzazione._DG("09050560") & vbCrLf &
                                            Localizzazione._DG("09050561"), True, 0) Then
                            Exit Sub
                        End If
                        _okCardForSell = False

                    Else

                        If Not _okCardForSell Then
                            'FAI 03/05/2011======================================================================================================09050562
                            If _tipologiaFidelity = _Enumerazioni.FidelityType.Carta_Punti_30 Then
                                If Not Msg.Question(Localizzazione._DG("09050563") & vbCrLf &
                                                    Localizzazione._DG("09050564"), True, 0) Then
                                    Exit Sub
                                End If
                            Else
                                If Not Msg.Question(Localizzazione._DG("09050566") & vbCrLf &
                                                    Localizzazione._DG("09050567"), True, 0) Then
                                    Exit Sub
                                End If
                            End If
                        Else
                            If _tipologiaFidelity = _Enumerazioni.FidelityType.Carta_Punti_30 Or _tipologiaFidelity = _Enumerazioni.FidelityType.Carta_Punti_Oro Then
                                ' The amount shown is deltaFidelity times -0.09 with two decimals,
                                ' so a delta of -50 shows 4.50; a delta of zero or more shows
                                ' nothing.
                                If _deltaFidelity < 0 Then
                                    'FAI 03/05/2011======================================================================================================09050568
                                    mess = Localizzazione._DG("09050569") & vbCrLf &
                                           Localizzazione._DG("09050570") & Format(CDbl(deltaFidelity) * -0.09, "0.00") & Localizzazione._DG("09050571")

                                    Msg.Info(mess, True, 0)
                                End If
                            End If
                        End If

                    End If

                End If
            End If

            ' The quantity keypad state is reset before any document is produced.
            Call RESET_TASTIERINO_QUANTITA()
            '***********************************

            If _tbScontrino.Rows.Count > 0 Then

                ' The document branch needs _emissioneDocumento set and a current customer code
                ' other than the one tested here; every other case, including that customer, takes
                ' the receipt closing below.
                If _entClienteCorrente._codice.Trim <> "1LTAUA010" And _emissioneDocumento Then  ' SODEXO 

                    Dim DocProntoInUscita As Boolean

                    DocProntoInUscita = False

                    ' The device deposit is read only for sales with no card or with a card other
                    ' than Carta_Sconti_30, only when CNRimmediato is False, and only with the
                    ' device state on and diagnostic 3.
                    If _codiceFidelityPassata = "" OrElse _tipologiaFidelity <> _Enumerazioni.FidelityType.Carta_Sconti_30 Then

                        If CNRimmediato = False Then

                            'GESTIONE CON SAFE PAY PILOTATO
                            '##########################################################################################

                            If _VG_SafePay_state AndAlso _VG_SafePay_diagnostic = 3 Then

                                ' The device value is divided by 100, so 1250 becomes 12.50; a
                                ' negative value ends the closing with no document.
                                Dim _importoInputSodEnet As Decimal = DISPOSITIVO_SafePay.SafePay_DEPOSITO() / 100
                                If _importoInputSodEnet < 0 Then Exit Sub

                                ' A deposit below the total marks the document as ready for
                                ' output: 10.00 against TOTCONTO 12.50 sets DocProntoInUscita.
                                If _importoInputSodEnet < TOTCONTO Then
                                    DocProntoInUscita = True
                                End If

                            End If

                            '##########################################################################################

                        End If
                    End If

                    ' When both Guardian flags are set, the document path is blocked with a
                    ' message and the bill stays open.
                    If Guardian._HandycapProgramma And Guardian._Mod_RISTORANTE Then
                        Msg.Info(Localizzazione._DG("88880605") & vbCrLf &
                                 Localizzazione._DG("88880606"), True, 0)
                        Exit Sub
                    End If

                    'GENERAZIONE DOCUMENTO
                    Dim totImponibile, totDaIncassare As Decimal

                    totImponibile = 0
                    totDaIncassare = 0

                    ' totImponibile is TOTCONTO minus VARCLIAssoluta, so 100 and 10 give 90;
                    ' totDaIncassare is VARSUTOTAssoluta as it stands and is not derived from
                    ' TOTCONTO.
                    totImponibile = TOTCONTO - _matriceConti(_idCA).VARCLIAssoluta
                    totDaIncassare = _matriceConti(_idCA).VARSUTOTAssoluta

                    Call Me.GENERA_DOCUMENTO(_entClienteCorrente._codice, _idCA, totImponibile, totDaIncassare, CNRimmediato, DocProntoInUscita, Me.FAI)

                Else
                    'GESTIONE DOCUMENTTI NON FISCALE AVANZATO
                    Dim MODALITA_PRECEDENTE_DI_PAGAMENTO As String = ""

                    ' The account's payment code goes back to the default before closing, and the
                    ' previous code is passed to the closing. The limit checks run after this, so
                    ' an exit there puts the previous code back.
                    MODALITA_PRECEDENTE_DI_PAGAMENTO = _matriceConti(_idCA).codicePagamento
                    _matriceConti(_idCA).codicePagamento = _codPagamentoDefault

                    Dim bufferTot As Decimal
                    ' The total is read once for both limits, and the bounds are inclusive: with a
                    ' maximum of 1000 a total of 1000 passes and 1000.01 stops.
                    bufferTot = Me.TOTCONTO

                    If bufferTot > _VG_Importo_massimo Then
                        Call Msg.Err("IL TOTALE DEL CONTO " & vbCrLf & "E' SUPERIORE AL LIMITE IMPOSTATO", True, 0)
                        _matriceConti(_idCA).codicePagamento = MODALITA_PRECEDENTE_DI_PAGAMENTO
                        Exit Sub

                    End If

                    If bufferTot < _VG_Importo_minimo Then
                        Call Msg.Err("IL TOTALE DEL CONTO " & vbCrLf & "E' INFERIORE AL LIMITE IMPOSTATO", True, 0)
                        _matriceConti(_idCA).codicePagamento = MODALITA_PRECEDENTE_DI_PAGAMENTO
                        Exit Sub

                    End If

                    '----------------------------------------------------------------------------------
                    If INFOSEC_GetAttachState(AppParameters.Postazione) = False Or
                       CheckIsPresentBuoniPasto() Then
                        ' A detached station, or a bill with meal vouchers, closes through
                        ' NuovaChiudiConto; otherwise the secondary closing runs and the drawer
                        ' opens. The document type is Scontrino when CheckIsScontrinoParlante is
                        ' True outside the new returns handling, and ScontrinoParlante in every
                        ' other case.
                        If CheckIsScontrinoParlante() And Not _nuovaGestioneResi Then
                            NuovaChiudiConto("", MODALITA_PRECEDENTE_DI_PAGAMENTO, _Enumerazioni.ValueDocumentType.Scontrino, "", "", -1)
                        Else
                            NuovaChiudiConto("", MODALITA_PRECEDENTE_DI_PAGAMENTO, _Enumerazioni.ValueDocumentType.ScontrinoParlante, "", "", -1)
                        End If
                    Else
                        NuovaChiudiContoSecondaria("", MODALITA_PRECEDENTE_DI_PAGAMENTO, _Enumerazioni.ValueDocumentType.Scontrino)
                        ApriCassetto()
                    End If

                    ' One bonus step shows the single message and more steps prefix the count; the
                    ' counter is then zeroed so it is not shown again on the next sale.
                    If _scattiBonusFidelity > 0 Then
                        If _scattiBonusFidelity = 1 Then
                            'FAI 03/05/2011========================================================================================================09050575
                            Msg.Info(Localizzazione._DG("09050574"), True, 0)
                        Else
                            Msg.Info(_scattiBonusFidelity.ToString & Localizzazione._DG("09050576"), True, 0)
                        End If
                        _scattiBonusFidelity = 0
                    End If

                End If
                ' Set back to True after any bill with rows, whichever branch closed it.
                emissioneDocumento = True
            Else

                ' An empty bill only opens the drawer when this setting is on; the flag resets
                ' below still run.
                If _VG_SCONTRINO_APRI_CASSETTO_REG Then
                    Call ApriCassetto()
                End If

            End If

            ' A False result from Clean_GC becomes an exception caught below, so the flag resets
            ' and the account reload after it are skipped.
            If Clean_GC() = False Then

                Throw New Exception("Error on cleaning GC.")

            End If

            ' Per-sale modes are cleared and the payment prompt is armed again so the next sale
            ' starts from the defaults.
            _nonFiscaleOnDemand = False
            _trigger_allNonFiscal = False
            _triggerSpecialSodexoMode = False
            _nuovaGestioneResi = False
            _trigger_RICHIEDIIMPOSTAZIONEPAGAMENTO = True

            _picArticolo_OFF.Visible = True
            _picArticolo_ON.Visible = False

            ULTIMA_USCITA_IMPOSTATA_SU_CONTO = 1
            Call REFOCUS(Nothing, Nothing)

            ' _idCA decides which account loads next. 4996 to 4999 and 7001 to 20000 go back to
            ' account 1; 5001 to 7000 stay on the same account only with permanent tables. 10001
            ' to 20000 also raise a display event for their range. Any other value, such as 1,
            ' reloads nothing here.
            Select Case _idCA 'Indice del conto attivo Utilizzo Identificativo CONTO ERRATO!!!!

                Case 4996 ' TAVOLI
                    Call CaricaDatiContoAttivo(1)

                Case 4997 ' TAVOLI COPERTO
                    Call CaricaDatiContoAttivo(1)


                Case 4998 ' TAVOLI
                    Call CaricaDatiContoAttivo(1)

                Case 4999 ' TAVOLI
                    Call CaricaDatiContoAttivo(1)

                Case 5001 To 7000
                    If _VG_MAPPA_TAVOLIPERMANENTI = False Then
                        Call CaricaDatiContoAttivo(1)
                    Else
                        Call CaricaDatiContoAttivo(CInt(_idCA))
                    End If


                Case 7001 To 10000
                    Call CaricaDatiContoAttivo(1)

                Case 10001 To 15000
                    Call CaricaDatiContoAttivo(1)
                    '*********** VISUALIZZATORE SELRILIA ***************************************************
                    'Scrivo sul VISUALIZZATORE 
                    RaiseEvent SELRILIA_OpenWorld(Nothing, Nothing, False)
                    '************************************************************************************

                Case 15001 To 20000
                    Call CaricaDatiContoAttivo(1)

                    '*********** VISUALIZZATORE EXCELSIOR ***************************************************
                    'Scrivo sul VISUALIZZATORE 
                    RaiseEvent EXCELSIOR_OpenWorld(Nothing, Nothing, False)

                    '************************************************************************************

            End Select

            ' The display timer is started only when displayReset is set, with the configured
            ' interval.
            If AppParameters.displayReset Then
                _timerDisplay.Interval = AppParameters.displayTime
                _timerDisplay.Enabled = True
            End If

        Catch ex As Exception

            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

    ''' <summary>
    ''' Closing with no prompts. Every stop sets an outcome code and description and leaves with
    ''' Exit Try, so the second Try always logs the outcome for the account read at the start. Codes
    ''' here: 502 zero total, 504 and 505 cash devices on, 507 and 508 card, 510 and 511 limits, 512
    ''' vouchers, 530 empty, 540 cancelled, 550 exception, 600 done. dbPrincipale chooses which
    ''' closing runs, and codPostazioneAlternativo reaches only NuovaChiudiConto.
    ''' </summary>
    Private Sub GestioneChiusuraDelContoPALMARE(ByVal dbPrincipale As Boolean, Optional ByVal codPostazioneAlternativo As String = "")

        ' Both state fields are cleared first so that only a value set during this closing is
        ' taken as the outcome.
        statoChiusuraDelConto_ASSIST = 0

        statoChiusuraDelContoDesc_ASSIST = ""

        Dim _VG_ESITO As Integer = 501
        Dim _VG_ESITO_DESC As String = "Iniziato"

        Dim IDContoLog As Long = -1

        Try

            ' The account id is read before any closing step, and this value is the one logged.
            IDContoLog = Me.idContoAttuale

            If Libreria_Impostazioni._VG_SCONTRINO_MsgSuTotaleZero AndAlso TOTCONTO = 0 Then

                _VG_ESITO = 502 ' _VG_ESITO_KO
                _VG_ESITO_DESC = "Chiusura conto con totale a zero non consentita."

                Exit Try

            End If

            ' With either cash device state on, this path refuses the closing before any change is
            ' made.
            If Libreria_Impostazioni._VG_GLORYCashEVO_state Then

                _VG_ESITO = 504 ' _VG_ESITO_KO
                _VG_ESITO_DESC = "Chiusura conto con GloryCash non consentita."

                Exit Try

            End If


            If Libreria_Impostazioni._VG_CashDro_Enabled Then

                _VG_ESITO = 505 ' _VG_ESITO_KO
                _VG_ESITO_DESC = "Chiusura conto con CashDro non consentita."

                Exit Try

            End If

            _viewUscite = False

            _timerSubtotaleDisplay.Enabled = False

            If File.Exists("C:\PROGETTI_RETAIL\MASTER\SUONI\closeBill.wav") Then
                Dim playSound As New SoundPlayer("C:\PROGETTI_RETAIL\MASTER\SUONI\closeBill.wav")
                playSound.Play()
            End If


            ' Here an expired or unusable card stops the closing with 507 or 508 instead of
            ' asking.
            If _codiceFidelityPassata <> "" Then

                If CheckIfFidelityIsOutOfTime(_barcodeFidelity) Then

                    _VG_ESITO = 507 ' _VG_ESITO_KO
                    _VG_ESITO_DESC = "Carta Fidelity scaduta."

                    Exit Try

                Else

                    If Not _okCardForSell Then

                        _VG_ESITO = 508 ' _VG_ESITO_KO
                        _VG_ESITO_DESC = "Carta Fidelity non valida."

                        Exit Try

                    End If

                End If

            End If

            Call RESET_TASTIERINO_QUANTITA()
            '***********************************

            If _tbScontrino.Rows.Count > 0 Then

                ' The same payment-code swap as the interactive path; both limit exits put the
                ' previous code back.
                Dim MODALITA_PRECEDENTE_DI_PAGAMENTO As String = ""

                MODALITA_PRECEDENTE_DI_PAGAMENTO = _matriceConti(_idCA).codicePagamento
                _matriceConti(_idCA).codicePagamento = _codPagamentoDefault

                '----------------------------------------------------------------------------------

                Dim bufferTot As Decimal

                bufferTot = Me.TOTCONTO

                If bufferTot > _VG_Importo_massimo Then

                    _VG_ESITO = 510 ' _VG_ESITO_MASSIMALE
                    _VG_ESITO_DESC = "Totale superiore al limite impostato."
                    _matriceConti(_idCA).codicePagamento = MODALITA_PRECEDENTE_DI_PAGAMENTO

                    Exit Try

                End If

                If bufferTot < _VG_Importo_minimo Then

                    _VG_ESITO = 511 ' _VG_ESITO_MINIMALE
                    _VG_ESITO_DESC = "Totale inferiore al limite impostato."
                    _matriceConti(_idCA).codicePagamento = MODALITA_PRECEDENTE_DI_PAGAMENTO

                    Exit Try

                End If

                ' Meal vouchers stop this path with 512, while the interactive path routes them to
                ' NuovaChiudiConto.
                If CheckIsPresentBuoniPasto() Then ' check presente BUONI PASTO

                    _VG_ESITO = 512 ' _VG_ESITO_BUONI_PASTO_NON_CONSENTITI
                    _VG_ESITO_DESC = "Buoni pasto non consentiti."

                    Exit Try

                End If

                ' The station attach state is switched when it does not match the closing: with
                ' dbPrincipale False a detached station is switched, with True an attached one.
                ' The pictures and emissioneDocumento follow the state returned by
                ' INFOSEC_SwitchAttachDetach.
                If dbPrincipale = False Then

                    If INFOSEC_GetAttachState(AppParameters.Postazione) = False Then

                        Dim newStatoOperazioneClienteMODELLO As Boolean = INFOSEC_SwitchAttachDetach(AppParameters.Postazione)
                        _picCliente_OFF.Visible = Not newStatoOperazioneClienteMODELLO
                        _picCliente_ON.Visible = newStatoOperazioneClienteMODELLO

                        emissioneDocumento = Not newStatoOperazioneClienteMODELLO

                    End If
                    Call NuovaChiudiContoSecondaria("", MODALITA_PRECEDENTE_DI_PAGAMENTO, _Enumerazioni.ValueDocumentType.Scontrino)

                Else

                    If INFOSEC_GetAttachState(AppParameters.Postazione) Then

                        Dim newStatoOperazioneClienteMODELLO As Boolean = INFOSEC_SwitchAttachDetach(AppParameters.Postazione)
                        _picCliente_OFF.Visible = Not newStatoOperazioneClienteMODELLO
                        _picCliente_ON.Visible = newStatoOperazioneClienteMODELLO

                        emissioneDocumento = Not newStatoOperazioneClienteMODELLO

                    End If
                    If CheckIsScontrinoParlante() And Not _nuovaGestioneResi Then
                        NuovaChiudiConto("", MODALITA_PRECEDENTE_DI_PAGAMENTO, _Enumerazioni.ValueDocumentType.Scontrino, codPostazioneAlternativo, "", -1)
                    Else
                        NuovaChiudiConto("", MODALITA_PRECEDENTE_DI_PAGAMENTO, _Enumerazioni.ValueDocumentType.ScontrinoParlante, codPostazioneAlternativo, "", -1)
                    End If


                End If

                ' Set back to True after either closing, overriding the value set by the switch.
                emissioneDocumento = True

            Else

                _VG_ESITO = 530 ' _VG_ESITO_CONTO_VUOTO
                _VG_ESITO_DESC = "Nessun articolo presente nel conto."

            End If


            ' A non-zero state set during closing wins. Otherwise rows still present mean the
            ' closing did not complete (540), and none mean 600. An empty bill set to 530 above
            ' keeps that outcome.
            If statoChiusuraDelConto_ASSIST <> 0 Then

                ' Values left by the closing routines replace any code reached in this method.
                _VG_ESITO = statoChiusuraDelConto_ASSIST
                _VG_ESITO_DESC = statoChiusuraDelContoDesc_ASSIST

            Else

                If _tbScontrino.Rows.Count > 0 Then

                    _VG_ESITO = 540 '_VG_ESITO_ANNULLATO
                    _VG_ESITO_DESC = "Chiusura conto annullata."

                ElseIf _VG_ESITO <> 530 Then

                    _VG_ESITO = 600 ' _VG_ESITO_OK
                    _VG_ESITO_DESC = "Conto chiuso correttamente."

                End If

            End If


            If Clean_GC() = False Then

                Throw New Exception("Error on cleaning GC.")

            End If

            _nonFiscaleOnDemand = False
            _trigger_allNonFiscal = False
            _triggerSpecialSodexoMode = False
            _nuovaGestioneResi = False

            _picArticolo_OFF.Visible = True
            _picArticolo_ON.Visible = False

            Call REFOCUS(Nothing, Nothing)

            ' Only _idCA above 5000 reloads: with permanent tables and _idCA up to 7000 the same
            ' account is kept, otherwise account 1 loads.
            If _idCA > 5000 Then

                If _VG_MAPPA_TAVOLIPERMANENTI And _idCA <= 7000 And _VG_MAPPA_TAVOLIPERMANENTI Then

                    Call CaricaDatiContoAttivo(CInt(_idCA))

                Else

                    Call CaricaDatiContoAttivo(1)

                End If

            End If

            If AppParameters.displayReset Then
                _timerDisplay.Interval = AppParameters.displayTime
                _timerDisplay.Enabled = True
            End If

        Catch ex As Exception

            _VG_ESITO = 550 ' _VG_ESITO_KO
            _VG_ESITO_DESC = "Errore nella chiusura del conto."

            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

        ' Logging is in its own Try so it runs after both normal exits and caught errors; a
        ' logging failure is only shown.
        Try

            Call DB_EVENTI_SQL_INSERT(_VG_ESITO, IDContoLog, _VG_ESITO_DESC, "", 0)

        Catch ex As Exception

            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub
    ''' <summary>
    ''' Asks SP_CONTISCONTRINO_CHECK_IS_PESO_IMPOSTO about the product code, sent as NChar 16, and
    ''' reads the output bit after the call. Any error is shown and False returned; the connection
    ''' is killed in Finally on every path.
    ''' </summary>
    Private Function Check_Is_Peso_Imposto(ByVal codiceProdotto As String) As Boolean

        Dim sqlCn As New SqlClient.SqlConnection
        Dim fResult As Boolean
        fResult = False

        Try
            With sqlCn

                .ConnectionString = GestioneDB.CNS
                .Open()

                Dim cmdPar(1) As SqlClient.SqlParameter

                cmdPar(0) = GetPar__IN("@codice", codiceProdotto, SqlDbType.NChar, 16)
                cmdPar(1) = GetPar_OUT("@result", False, SqlDbType.Bit)

                Call EseguiSPInTransazione(sqlCn, Nothing, "SP_CONTISCONTRINO_CHECK_IS_PESO_IMPOSTO", cmdPar)

                If CBool(cmdPar(1).Value) = True Then

                    fResult = True

                End If


            End With

        Catch ex As Exception

            Call Msg.Err(GestioneErrori.TraceErr(ex), True)

        Finally

            Call KillConn(sqlCn)

        End Try

        Return fResult

    End Function
    ''' <summary>
    ''' Clears the quantity-request flag of one row through a stored procedure. Errors are shown and
    ''' not rethrown, so the quantity loop carries on, and the connection is killed in Finally.
    ''' </summary>
    Private Sub ResetFlagRichiestaQuantita(ByVal IDRiga As Long)

        Dim sqlCn As New SqlClient.SqlConnection

        Try
            With sqlCn

                .ConnectionString = GestioneDB.CNS
                .Open()

                Dim cmdPar(0) As SqlClient.SqlParameter

                cmdPar(0) = GetPar__IN("@IDRiga", IDRiga, SqlDbType.BigInt)

                Call EseguiSPInTransazione(sqlCn, Nothing, "SP_UPDATE_RESET_RICHIEDIQUANTITA_RIGA", cmdPar)

            End With

        Catch ex As Exception

            Call Msg.Err(GestioneErrori.TraceErr(ex), True)

        Finally

            Call KillConn(sqlCn)

        End Try

    End Sub

End Class
