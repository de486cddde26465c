' Handles Enter in the article-code box of the receipt control by classifying the typed or scanned
' text and running the first matching branch, each of which ends with Exit Sub. The branches are
' checked in this order: customer QR payloads in two encodings, operator barcodes, prepaid card
' codes, "TOT" commands, badge-to-fidelity conversion, "PAY" fidelity cards, and finally article
' lookup by product code or barcode. Several branches rewrite the box to a space plus an article
' code and call this handler again with a synthetic Enter. After that nested call returns, they
' adjust the row it just wrote. Many form-level flags (_triggerCodiceEsatto, _nextArticleFreeSell,
' link triggers) are one-shot: other code sets them and this handler consumes and clears them.
Imports System.IO

Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Besides real key presses, this runs with a constructed Enter event and sender Me or Nothing,
    ''' so the body must not rely on sender. Each nested call reads _txtCodArticolo.Text exactly as
    ''' the caller left it.
    ''' </summary>
    Private Sub _txtCodArticolo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtCodArticolo.KeyPress

        Try
            'Se non è ENTER ESCE
            If Not (e.KeyChar = Microsoft.VisualBasic.Chr(Keys.Enter)) = True Or _txtCodArticolo.Text = "" Then
                Exit Sub
            End If

            'ENTER bloccato
            e.Handled = True

            ' When this flag is set, an information message is shown before every code is
            ' processed, whatever its kind.
            If _HandycapProgramma Then
                Msg.Info(_DG("88880605") & vbCrLf & _DG("88880606"), True, 0)
            End If

            ' A customer QR payload is recognised only by being longer than 20 characters with
            ' fixed two-character markers at both ends. Shorter or differently framed text falls
            ' through to the other branches.
            If Len(_txtCodArticolo.Text) > 20 AndAlso (Mid(_txtCodArticolo.Text, 1, 2) = "é°" And Mid(_txtCodArticolo.Text, Len(_txtCodArticolo.Text) - 1, 2) = "**") Then
                '________________________QRCODE_CLIENTE_BLACKBOX______________________________________________________class______class_______QRCODICEFISCALE/PARTITAIVA_DENOMINAZIONE_PROVINCIA_CAP_COMUNE__INDIRIZZO___CODICEFATTURAPA
                Dim denom, nazione, comune, civico, via, provincia, cap, cf, piva As String
                ' Each field is found by adding the marker length plus one to its 0-based IndexOf,
                ' which gives the 1-based Mid start just after the marker. Example: with "°naz°ç°"
                ' (7 characters) at index 10, Mid starts at 18, the first character after it.
                nazione = Mid(_txtCodArticolo.Text, _txtCodArticolo.Text.IndexOf("°naz°ç°") + 8)
                ' IndexOf on the remainder counts the characters before the next "°", so Mid(x, 1,
                ' n) keeps exactly the field value. Example: "IT°cf..." gives n = 2 and the value
                ' "IT".
                nazione = Mid(nazione, 1, nazione.IndexOf("°"))
                cf = Mid(_txtCodArticolo.Text, _txtCodArticolo.Text.IndexOf("°cf°ç°") + 7)
                cf = Mid(cf, 1, cf.IndexOf("°"))
                piva = Mid(_txtCodArticolo.Text, _txtCodArticolo.Text.IndexOf("°piva°ç°") + 9)
                piva = Mid(piva, 1, piva.IndexOf("°"))
                denom = Mid(_txtCodArticolo.Text, _txtCodArticolo.Text.IndexOf("°denom°ç°") + 10)
                denom = Mid(denom, 1, denom.IndexOf("°"))
                provincia = Mid(_txtCodArticolo.Text, _txtCodArticolo.Text.IndexOf("°prov°ç°") + 9)
                provincia = Mid(provincia, 1, provincia.IndexOf("°"))
                cap = Mid(_txtCodArticolo.Text, _txtCodArticolo.Text.IndexOf("°cap°ç°") + 8)
                cap = Mid(cap, 1, cap.IndexOf("°"))
                comune = Mid(_txtCodArticolo.Text, _txtCodArticolo.Text.IndexOf("°com°ç°") + 8)
                comune = Mid(comune, 1, comune.IndexOf("°"))
                via = Mid(_txtCodArticolo.Text, _txtCodArticolo.Text.IndexOf("°ind°ç°") + 8)
                via = Mid(via, 1, via.IndexOf("°"))
                civico = Mid(_txtCodArticolo.Text, _txtCodArticolo.Text.IndexOf("°cod°ç°") + 8)
                civico = Mid(civico, 1, civico.IndexOf("°"))
                ' The fiscal-domicile block is cut out first so the next search finds the "naz"
                ' marker inside that block. This yields a second nation value, separate from the
                ' first match in the whole text.
                Dim domFisc As String = Mid(_txtCodArticolo.Text, _txtCodArticolo.Text.IndexOf("°domFisc°çé°") + 13)
                Dim nazione2 As String = Mid(domFisc, domFisc.IndexOf("°naz°ç°") + 8)
                nazione2 = Mid(nazione2, 1, nazione2.IndexOf("°"))

                Dim IDC As String = ""
                ' Matches an active client (ELIMINATO = 0) on either VAT number or fiscal code,
                ' with single quotes doubled for the SQL literal. TOP(1) means only one code comes
                ' back even when several clients match.
                Dim SQL As String = "SELECT TOP(1) ISNULL(ANACLIENTI.CODCLIENTE,'') FROM ANACLIENTI WHERE (ANACLIENTI.PIVA = '" & piva.Replace("'", "''") & "' OR ANACLIENTI.CODICEFISCALE = '" & cf.Replace("'", "''") & "') AND ANACLIENTI.ELIMINATO = 0;"
                'Verifica che il Client non sia già nel db
                Dim dt As Object = Nothing
                ' When the query returns no row, dt stays Nothing and IDC stays "". That empty
                ' value is what routes the flow into the new-client dialog.
                ExecCMDScalar_FAST(SQL, dt)
                If Not IsNothing(dt) Then
                    IDC = dt
                End If

                ' For a known client, the selection handler runs first and then the client is made
                ' current. The same pair of calls is used again after a new client is created.
                If IDC.Trim <> "" Then
                    'Cliente già presente in anagrafica: reload cliente
                    ClienteCambiatoDaFormSelezione(IDC.Trim)
                    SetClienteCorrente(IDC.Trim, True, False)
                Else
                    ' A client form is opened for an unknown client. Gender, birth date and
                    ' profession are disabled because the QR payload carries none of them.
                    Dim frm As New A041_Clienti(_chiamante, Nothing, 0, 0)

                    With frm
                        ._rb_M.Enabled = False
                        ._rb_F.Enabled = False
                        ._dtpDataDiNascita.Enabled = False
                        ._cmb_professione.Enabled = False
                    End With

                    ' The parsed fields pre-fill the form before it is shown modally. The form is
                    ' then disposed, so nothing can be read back from it after the dialog closes.
                    frm.ValorizzaDaQRCode(nazione, cf, piva, denom, provincia, cap, comune, via, civico, nazione2)
                    frm.ShowDialog(Me)
                    frm.Dispose()

                    ' The same query is run again to learn whether the dialog saved the client. If
                    ' it still finds nothing, for example because the user cancelled, no client is
                    ' set and the box is simply cleared.
                    dt = Nothing
                    ExecCMDScalar_FAST(SQL, dt)
                    If Not IsNothing(dt) Then
                        IDC = dt
                    End If

                    If IDC.Trim <> "" Then
                        ClienteCambiatoDaFormSelezione(IDC.Trim)
                        SetClienteCorrente(IDC.Trim, True, False)
                    End If
                End If

                ' The payload is cleared so that it is never treated as an article code.
                _txtCodArticolo.Text = ""

                Exit Sub
            End If

            ' This is the same client import for a JSON-like payload that starts with {" and ends
            ' with }}. Here fields are delimited by double quotes instead of the "°" separators.
            If Len(_txtCodArticolo.Text) > 20 AndAlso (Mid(_txtCodArticolo.Text, 1, 2) = "{""" And Mid(_txtCodArticolo.Text, Len(_txtCodArticolo.Text) - 1, 2) = "}}") Then
                '____________________________________________________class______class_______QRCODICEFISCALE/PARTITAIVA_DENOMINAZIONE_PROVINCIA_CAP_COMUNE__INDIRIZZO___CODICEFATTURAPA
                Dim denom, nazione, comune, civico, via, provincia, cap, cf, piva As String
                ' The marker "naz":" is 7 characters, so +8 again lands just after the opening
                ' quote of the value. The value ends at the next double quote.
                nazione = Mid(_txtCodArticolo.Text, _txtCodArticolo.Text.IndexOf("""naz"":""") + 8)
                nazione = Mid(nazione, 1, nazione.IndexOf(""""))
                cf = Mid(_txtCodArticolo.Text, _txtCodArticolo.Text.IndexOf("""cf"":""") + 7)
                cf = Mid(cf, 1, cf.IndexOf(""""))
                piva = Mid(_txtCodArticolo.Text, _txtCodArticolo.Text.IndexOf("""piva"":""") + 9)
                piva = Mid(piva, 1, piva.IndexOf(""""))
                denom = Mid(_txtCodArticolo.Text, _txtCodArticolo.Text.IndexOf("""denom"":""") + 10)
                denom = Mid(denom, 1, denom.IndexOf(""""))
                provincia = Mid(_txtCodArticolo.Text, _txtCodArticolo.Text.IndexOf("""prov"":""") + 9)
                provincia = Mid(provincia, 1, provincia.IndexOf(""""))
                cap = Mid(_txtCodArticolo.Text, _txtCodArticolo.Text.IndexOf("""cap"":""") + 8)
                cap = Mid(cap, 1, cap.IndexOf(""""))
                comune = Mid(_txtCodArticolo.Text, _txtCodArticolo.Text.IndexOf("""com"":""") + 8)
                comune = Mid(comune, 1, comune.IndexOf(""""))
                via = Mid(_txtCodArticolo.Text, _txtCodArticolo.Text.IndexOf("""ind"":""") + 8)
                via = Mid(via, 1, via.IndexOf(""""))
                civico = Mid(_txtCodArticolo.Text, _txtCodArticolo.Text.IndexOf("""cod"":""") + 8)
                civico = Mid(civico, 1, civico.IndexOf(""""))
                ' The marker "domFisc":{" is 12 characters, hence +13. The nested object's "naz"
                ' value is then read from the cut text, as in the other branch.
                Dim domFisc As String = Mid(_txtCodArticolo.Text, _txtCodArticolo.Text.IndexOf("""domFisc"":{""") + 13)
                Dim nazione2 As String = Mid(domFisc, domFisc.IndexOf("""naz"":""") + 8)
                nazione2 = Mid(nazione2, 1, nazione2.IndexOf(""""))

                Dim IDC As String = ""
                ' This query and the rest of the branch mirror the first QR branch, using the
                ' values parsed from the JSON-like form.
                Dim SQL As String = "SELECT TOP(1) ISNULL(ANACLIENTI.CODCLIENTE,'') FROM ANACLIENTI WHERE (ANACLIENTI.PIVA = '" & piva.Replace("'", "''") & "' OR ANACLIENTI.CODICEFISCALE = '" & cf.Replace("'", "''") & "') AND ANACLIENTI.ELIMINATO = 0;"
                'Verifica che il Client non sia già nel db
                Dim dt As Object = Nothing
                ExecCMDScalar_FAST(SQL, dt)
                If Not IsNothing(dt) Then
                    IDC = dt
                End If

                If IDC.Trim <> "" Then
                    'Cliente già presente in anagrafica: reload cliente
                    ClienteCambiatoDaFormSelezione(IDC.Trim)
                    SetClienteCorrente(IDC.Trim, True, False)
                Else
                    'Gestione Cliente non presente: popola e salva nel DB

                    Dim frm As New A041_Clienti(_chiamante, Nothing, 0, 0)

                    With frm
                        ._rb_M.Enabled = False
                        ._rb_F.Enabled = False
                        ._dtpDataDiNascita.Enabled = False
                        ._cmb_professione.Enabled = False
                    End With

                    frm.ValorizzaDaQRCode(nazione, cf, piva, denom, provincia, cap, comune, via, civico, nazione2)
                    frm.ShowDialog(Me)
                    frm.Dispose()

                    ' Re-query after the dialog to pick up a client it may have saved.
                    dt = Nothing
                    ExecCMDScalar_FAST(SQL, dt)
                    If Not IsNothing(dt) Then
                        IDC = dt
                    End If

                    If IDC.Trim <> "" Then
                        ClienteCambiatoDaFormSelezione(IDC.Trim)
                        SetClienteCorrente(IDC.Trim, True, False)
                    End If
                End If

                _txtCodArticolo.Text = ""

                Exit Sub
            End If

            ' #A14
            If _VG_SCONTRINO_AUTOGRILLmode Then
                ' se abilitato il Barcode Operatori controllo se devo chiudere il conto usando il codice operatore
                If VerificaBarcodeOperatorePresente(_txtCodArticolo.Text) Then
                    ' In this mode, an operator barcode closes the account on behalf of that
                    ' operator. The code is upper-cased and passed with False, while the "TOT"
                    ' branch passes True.
                    ProceduraChiusuraContoConUnAltroUtente(_txtCodArticolo.Text.ToUpper, False)
                    _txtCodArticolo.Text = ""
                    Exit Sub
                End If
            End If

            'GESTIONE CARTA CALLANIA
            If _VG_CALLANIA_State And Len(_txtCodArticolo.Text) = 9 And Mid(_txtCodArticolo.Text, 1, 5) = "PAYEN" Then
                ' Reached only for 9-character codes starting with "PAYEN" while the feature is
                ' on. The card data comes from the device held by the parent form, which must be
                ' an A010_Principale.
                With CType(Me.ParentForm, A010_Principale)._CALLANIA_Device

                    ' Only types 2 and 3 are handled here. Any other type falls through with the
                    ' text unchanged, and that 9-character "PAY" text then matches the
                    ' badge-client branch further down.
                    Select Case .CartaIdTipo

                        Case 2 'Ricarica

                            'Tastierino Numerico personalizzato
                            _bufferTastierino = 0
                            ' Keypad result buffers are reset so that a value left over from an
                            ' earlier keypad cannot be taken as this recharge amount.
                            _bufferAnnulloTastierino = False
                            ' The keypad prompt shows the current card balance and asks for the
                            ' recharge amount. The modal dialog writes its result into
                            ' _bufferTastierino and _bufferAnnulloTastierino.
                            _tastNum = New V006_CommonKeypad(ParentForm, "Saldo " & stdFRM(.CartaSaldoAttuale) & " € " & vbCrLf & _
                                                             "Inserire l'importo della ricarica...", 0, False, True, False, 2, True)
                            _tastNum.ShowDialog()
                            _tastNum = Nothing

                            ' The recharge proceeds only when the keypad was not cancelled and the
                            ' amount is positive. Zero or negative amounts just clear the box.
                            If Not (_bufferAnnulloTastierino = True OrElse (_bufferTastierino <= 0)) Then

                                'Inserisce articolo
                                _txtCodArticolo.Text = " " & _VG_CALLANIA_CodiceArticoloCarta
                                _triggerCodiceEsatto = True
                                ' The leading space routes the nested call to the product-code
                                ' lookup, and _triggerCodiceEsatto marks the code as exact. The
                                ' nested call writes the card article row.
                                _txtCodArticolo_KeyPress(Me, New KeyPressEventArgs(ChrW(Keys.Enter)))

                                ' This sets the price of the row just written by the nested call
                                ' to the recharge amount.
                                ImpostaPrezzoArticoloCorrente(_bufferTastierino)

                                ' The new balance is computed before the card write, only for the
                                ' message. Example: balance 10.00 plus recharge 15.00 shows 25.00.
                                Dim Risaldo As Decimal = .CartaSaldoAttuale + _bufferTastierino
                                .SCRIVICARTAFIDELITY(_bufferTastierino, .CartaBarcode)
                                Msg.Info("Nuovo saldo carta " & stdFRM(Risaldo), True, 0)
                            End If

                            _txtCodArticolo.Text = ""
                            Exit Sub

                        Case 3 'Prelievo

                            ' A withdrawal spends the whole current balance. A zero or negative
                            ' balance only shows a message and clears the box.
                            If .CartaSaldoAttuale > 0 Then
                                'Gestione Scarico Importo
                                If Msg.Question("Effettuare il pagamento di " & stdFRM(.CartaSaldoAttuale) & " € ?", True, 0) Then

                                    _txtCodArticolo.Text = " " & _VG_CALLANIA_CodiceArticoloCarta
                                    _triggerCodiceEsatto = True
                                    _txtCodArticolo_KeyPress(Me, New KeyPressEventArgs(ChrW(Keys.Enter)))

                                    ImpostaPrezzoArticoloCorrente(CDec(.CartaSaldoAttuale))
                                    ' The card article row is written and priced at the full
                                    ' balance before the card is charged. The remaining balance is
                                    ' then reported as zero.
                                    .PAGACARTA(_VG_CALLANIA_FidoMassimoCartaVip, 0)

                                    Msg.Info("Saldo carta azzerato.", True, 0)
                                    _txtCodArticolo.Text = ""
                                Else
                                    _txtCodArticolo.Text = ""
                                End If
                            Else
                                Msg.Info("Saldo a zero, niente da pagare.", True, 0)
                                _txtCodArticolo.Text = ""
                            End If
                            Exit Sub

                    End Select

                End With
            End If

            ' Any code starting with "TOT", in any case, is a closing command. "TOT" on its own
            ' closes the account the normal way.
            If Len(_txtCodArticolo.Text) > 2 AndAlso Mid(_txtCodArticolo.Text, 1, 3).ToUpper = "TOT" Then

                If Len(_txtCodArticolo.Text) = 3 Then
                    GestioneChiusuraDelConto()
                Else
                    ' se il sistema è disabilitato allora posso chiudere il conto inserendo il codice

                    If _VG_SafePay_state = False Then
                        ' "TOT" followed by a code closes the account with the user identified by
                        ' that code, upper-cased. This happens only when _VG_SafePay_state is off;
                        ' otherwise the text is just cleared.
                        ProceduraChiusuraContoConUnAltroUtente(Mid(_txtCodArticolo.Text, 4).ToUpper, True)
                    End If

                End If

                _txtCodArticolo.Text = ""
                Exit Sub
            End If

            ' #A06
            ' se è inserito un barcode fidelity indipendentemente dal contesto devo togliere la fidelity dal conto e continuare il processo
            ' senza passare da nessuna gestione degli sconti o applica fidelity
            rimuoviFidelity()
            'Gestione fidelity

            'Palestre #FIDELITY_BADGE
            If _VG_FIDELITY_PALESTRA_Attiva AndAlso
                        Len(_txtCodArticolo.Text) = 10 AndAlso
                        Mid(_txtCodArticolo.Text, 1, 1) = "%" AndAlso
                        Mid(_txtCodArticolo.Text, 10, 1) = "%" Then

                ' The "%" delimiters are stripped before the badge is looked up. Example:
                ' "%12345678%" is sent as "12345678", and the box then holds the returned fidelity
                ' barcode or "".
                _txtCodArticolo.Text = BarcodeFidelityByBadge(_txtCodArticolo.Text.ToUpper.Replace("%", ""))

                ' An empty result means no fidelity card is linked to the badge. Processing stops
                ' there; otherwise the converted code continues to the "PAY" check below.
                If _txtCodArticolo.Text = "" Then
                    Msg.Info("Nessuna Fidelity associata al codice", True, 0)
                    _txtCodArticolo.Text = ""
                    Exit Sub
                End If

            ElseIf _VG_CALDEVIA_FIDELITY_Attiva AndAlso
                        Len(_txtCodArticolo.Text) = 13 AndAlso
                        Mid(_txtCodArticolo.Text, 1, 8).ToUpper = "43000000" Then

                ' Within this ElseIf chain, only the first matching badge format is converted.
                _txtCodArticolo.Text = BarcodeFidelityByBadge(_txtCodArticolo.Text.ToUpper)

                If _txtCodArticolo.Text = "" Then
                    Msg.Info("Nessuna Fidelity associata al codice", True, 0)
                    _txtCodArticolo.Text = ""
                    Exit Sub
                End If

            ElseIf _VG_PREFX_0000000_FIDELITY_Attiva AndAlso
                        Len(_txtCodArticolo.Text) > 7 AndAlso
                        Mid(_txtCodArticolo.Text, 1, 2).ToUpper = "00" Then

                _txtCodArticolo.Text = BarcodeFidelityByBadge(_txtCodArticolo.Text.ToUpper)

                If _txtCodArticolo.Text = "" Then
                    Msg.Info("Nessuna Fidelity associata al codice", True, 0)
                    _txtCodArticolo.Text = ""
                    Exit Sub
                End If

            ElseIf _VG_VALLEMEX_FIDELITY_Attiva AndAlso
                        Len(_txtCodArticolo.Text) = 6 Then

                ' When this option is on, every 6-character code is treated as a badge. No
                ' 6-character article code can reach the article lookup while it is enabled.
                _txtCodArticolo.Text = BarcodeFidelityByBadge(_txtCodArticolo.Text.ToUpper)

                If _txtCodArticolo.Text = "" Then
                    Msg.Info("Nessuna Fidelity associata al codice", True, 0)
                    _txtCodArticolo.Text = ""
                    Exit Sub
                End If

            ElseIf Len(_txtCodArticolo.Text) = 19 AndAlso Mid(_txtCodArticolo.Text, 1, 3).ToUpper = "BAY" Then

                ' 19-character codes starting with "BAY" are converted even without a feature
                ' flag.
                _txtCodArticolo.Text = BarcodeFidelityByBadge(_txtCodArticolo.Text.ToUpper)

                If _txtCodArticolo.Text = "" Then
                    Msg.Info("Nessuna Fidelity associata al Badge", True, 0)
                    _txtCodArticolo.Text = ""
                    Exit Sub
                End If

            End If

            'Clienti con badge
            If Len(_txtCodArticolo.Text) = 9 AndAlso Mid(_txtCodArticolo.Text, 1, 3).ToUpper = "PAY" Then

                ' These locals are passed to datiFidelity and later read as the client id, the
                ' grade, and the amount compared with the account total.
                Dim IdCli As Integer = 0
                Dim GradoCli As Byte = 0
                Dim DataGradoCli As Decimal = 0
                ' Fidelity handling runs only when datiFidelity returns 1. Any other result shows
                ' a message and clears the box.
                If datiFidelity(_txtCodArticolo.Text.ToUpper, IdCli, GradoCli, DataGradoCli) = 1 Then

                    ' scarica i buoni pasto perchè è una fidelity quindi non ha senso emettere le fatture per queste percentuali
                    If _matriceConti(_idCA).totaleBuoni <> 0 Then
                        Msg.Info("I Buoni Pasto NON Verrano SCARICATI e CONTEGGIATI", True, 0)
                        ' Meal-voucher totals are zeroed, after a warning, so that they are not
                        ' counted together with a fidelity payment.
                        _matriceConti(_idCA).totaleBuoni = 0
                    End If

                    ' #SODEXO_CODCLIENTE_SODEXO
                    ' #SODEXO_CHIUDI_IMMEDIATO_IL_CONTO
                    ' forzo il flag a false quindi non chiuderò subito il conto
                    _triggerSpecialSodexoMode = False
                    ' The special flag is cleared first, so it becomes true only when the checks
                    ' below decide the account may be closed at once.
                    If _VG_SCONTRINO_SodexoMode Then

                        ' On an empty receipt, the configured immediate-sale article is added
                        ' through a nested call. The card code is saved and restored around that
                        ' call so the rest of this branch still sees it.
                        If _gridDataNEW.RowCount = 0 Then
                            ' inserisco il codice dell'articolo associato ai buoni pasto
                            If _VG_SCONTRINO_SodexoMode_VenditaImmediata.Trim <> "" Then
                                Dim bufferTXTArticoli As String = _txtCodArticolo.Text
                                _txtCodArticolo.Text = " " & _VG_SCONTRINO_SodexoMode_VenditaImmediata
                                _txtCodArticolo_KeyPress(Nothing, New KeyPressEventArgs(ChrW(Keys.Enter)))
                                _txtCodArticolo.Text = bufferTXTArticoli
                            End If
                        End If

                        If _gridDataNEW.RowCount > 0 Then
                            ' seleziona dentro lo scontrino solo le SODEXO
                            If SODEXOcountRepartoZero(_idCA) = _gridDataNEW.RowCount Then
                                ' If every row is counted by SODEXOcountRepartoZero, a single row
                                ' with quantity 1 enables the mode directly. Any other case asks
                                ' the operator first.
                                If _gridDataNEW.RowCount = 1 AndAlso _tbScontrino.Rows(0).Item("QUANTITA") = 1 Then
                                    _triggerSpecialSodexoMode = True
                                Else
                                    If Msg.Question("E' presente più di un prodotto convenzionato, procedere ugualmente?", True, 0) = True Then
                                        _triggerSpecialSodexoMode = True
                                    End If
                                End If
                            End If
                        End If

                    End If

                    'imposta listino da gestire in base al Badge Cliente
                    If _VG_FIDELITY_LISTINO_State Then
                        ' Only the values L1 to L5 switch the account's price list and refill it.
                        ' Any other configured value is ignored.
                        Select Case _VG_FIDELITY_LISTINO_Value
                            Case "L1", "L2", "L3", "L4", "L5"
                                CONTISCONTRINO_CambiaListino(_idCA, _VG_FIDELITY_LISTINO_Value)
                                FillConto(_idCA, False)
                        End Select
                    End If

                    'controlla le promozioni dello scontrino
                    If _VG_PROMOZIONI_State Then
                        Select Case _VG_PROMOZIONI_Mode

                            Case 0 'tutte le promo sono bloccante per l'uso delle Fidelity (escluso Special Sodexo Mode)

                                'Rimuove Promo
                                If IdCli = 1 And GradoCli = 1 Then
                                    ' For the client id 1 and grade 1 pair, promotions are removed
                                    ' and the account is refilled so that TOTCONTO reflects prices
                                    ' without promotions.
                                    PROMOZIONI_APPLICA_RIMUOVI(_idCA, False)
                                    FillConto(_idCA, False)

                                    'controlla valore fidelity
                                    If TOTCONTO > DataGradoCli Then
                                        ' If that total exceeds the card amount, promotions are
                                        ' restored and processing stops. Example: a total of 50.00
                                        ' against 40.00 restores promotions and aborts.
                                        PROMOZIONI_APPLICA_RIMUOVI(_idCA, True)
                                        FillConto(_idCA, False)
                                        Msg.Info("Valore Fidelity insufficiente ad applicare le promozioni.", True, 0)
                                        _txtCodArticolo.Text = ""
                                        Exit Sub
                                    End If
                                End If

                        End Select
                    End If

                    ' These two totals are filled by calcoloTotaleForFidelity. The second one is
                    ' passed to the payment form as a string formatted to three decimals.
                    Dim TOTDaArticoliEsentiVariazione As Decimal = 0
                    Dim TOTDaArticoliEsentiVariazione_FIDELITY As Decimal = 0
                    Dim erroreFidelity As Int16 = 0

                    ' Variations are spread over the rows before the fidelity totals are computed,
                    ' and only when the receipt has rows. A non-zero error code aborts the whole
                    ' branch.
                    If _tbScontrino.Rows.Count > 0 Then

                        ' #VARIAZIONE
                        VentilazioneVariazioneSuTotale(_matriceConti(_idCA).VARSUTOTAssoluta, _matriceConti(_idCA).VARCLIAssoluta, _VG_vendita_variazioneArticoliEsenti_DINAMICO(_matriceConti(_idCA).codiceCliente), False)

                        ' #SCONTO_DINAMICO
                        calcoloTotaleForFidelity(_txtCodArticolo.Text.ToUpper, TOTDaArticoliEsentiVariazione, TOTDaArticoliEsentiVariazione_FIDELITY, erroreFidelity)
                        If erroreFidelity <> 0 Then
                            _txtCodArticolo.Text = ""
                            Exit Sub
                        End If

                    End If

                    ' In transparent mode, the payment is applied without a dialog and the flag is
                    ' cleared, so it affects only this one card read.
                    If _triggerPassaggioFidelityTrasparente Then
                        'pagamento Fidelity

                        Dim opt As New B019_Fidelity(Me, Nothing, 0, 0, Format(TOTDaArticoliEsentiVariazione_FIDELITY, "0.000"), _txtCodArticolo.Text.ToUpper)
                        ' This applies the payment directly through the form's method without
                        ' showing it. The special mode below does the same.
                        opt.impostaPagamentoFidelityNelloScontrino(False, False)

                        opt.Dispose()
                        opt = Nothing

                        _triggerPassaggioFidelityTrasparente = False
                    ElseIf _triggerSpecialSodexoMode = True Then
                        'possibilità via via di bloccare il pagamento ridondante (frontiera)

                        Dim opt As New B019_Fidelity(Me, Nothing, 0, 0, Format(TOTDaArticoliEsentiVariazione_FIDELITY, "0.000"), _txtCodArticolo.Text.ToUpper)
                        opt.impostaPagamentoFidelityNelloScontrino(False, False)

                        opt.Dispose()
                        opt = Nothing

                        'USO DEI FRONTIERA MODE >> Se la chiusura è immediata riproducono un suono
                        If _VG_SCONTRINO_SodexoMode_VenditaImmediata <> "" Then
                            ' A sound plays only when an immediate-sale article is configured and
                            ' the sound file exists. A missing file silently skips it.
                            If File.Exists("C:\PROGETTI_RETAIL\MASTER\SUONI\fidelityFound.wav") Then
                                Dim player As New System.Media.SoundPlayer("C:\PROGETTI_RETAIL\MASTER\SUONI\fidelityFound.wav")
                                player.Play()
                            End If
                        End If


                    Else
                        'pagamento Fidelity normale
                        Dim opt As New B019_Fidelity(Me, Nothing, 0, 0, Format(TOTDaArticoliEsentiVariazione_FIDELITY, "0.000"), _txtCodArticolo.Text.ToUpper)

                        ' In the normal path the fidelity form is shown modally. The form may set
                        ' _codiceFidelityPassata, which the checks below read.
                        opt.ShowDialog(Me)

                        opt.Dispose()
                        opt = Nothing

                        'questo if presuppone che il codice fidelity non sia più inserito nel conto corrente e viene verificato TOT_SCONTO = 0 tramite query nella sub APPLICA_PROMOZIONI_SCONTRINO
                        If _codiceFidelityPassata = "" And _VG_PROMOZIONI_State And _VG_PROMOZIONI_Mode = 0 Then
                            ' If no fidelity code was applied and promotion mode 0 is active, the
                            ' promotions removed earlier are applied again.
                            PROMOZIONI_APPLICA_RIMUOVI(_idCA, True)
                            FillConto(_idCA, False)
                        End If

                    End If

                    ' When a fidelity code was applied, totals are recomputed and stored on the
                    ' account. The variation is stored negated, so an exempt variation of 3.00 is
                    ' saved as -3.00.
                    If _codiceFidelityPassata <> "" Then
                        ' #SCONTO_DINAMICO
                        calcoloTotaleForFidelity(_txtCodArticolo.Text.ToUpper, TOTDaArticoliEsentiVariazione, TOTDaArticoliEsentiVariazione_FIDELITY, erroreFidelity)
                        _matriceConti(_idCA).VARDaFidelity = -TOTDaArticoliEsentiVariazione
                        _matriceConti(_idCA).TOTDaFidelity = TOTDaArticoliEsentiVariazione_FIDELITY

                        FillConto(_idCA, False)

                        ' #CHIUSURE_IMMEDIATE o SPECIAL_SODEXO_MODE
                        If _CNRimmediato Or _triggerSpecialSodexoMode Then
                            'chiude conto subito dopo fidelity
                            GestioneChiusuraDelConto()
                        End If

                    End If

                    REFOCUS(Nothing, Nothing)

                Else
                    ' This message is shown when datiFidelity does not return 1.
                    Msg.Info(_DG("09050528"), True, 0)
                End If

                _txtCodArticolo.Text = ""
                Exit Sub

            End If

            ' This is the normal article path. It fills this object either from a lookup or from
            ' external data, then writes it as a receipt row.
            Dim articolo As New NUOVOProdottoScontrino

            ' A leading space marks a product code. Nested calls from the other branches always
            ' take this route, while scanned barcodes take the Else part.
            If _txtCodArticolo.Text.Substring(0, 1).Equals(" ") Then

                'Codice Specifico Scontrino

                If _VG_LYBRO_Attiva = True Then
                    ' The text after the leading space is compared with the configured per-VAT
                    ' article codes. A match uses data buffered earlier instead of a database
                    ' lookup.
                    Dim codiceDigitato As String = Mid(_txtCodArticolo.Text, 2)
                    Select Case codiceDigitato
                        Case _VG_LYBRO_CodiceArticoloIva00,
                             _VG_LYBRO_CodiceArticoloIva00Art74,
                             _VG_LYBRO_CodiceArticoloIva04,
                             _VG_LYBRO_CodiceArticoloIva10,
                             _VG_LYBRO_CodiceArticoloIva22

                            articolo.Codice = LybroCodiceTGSBUFFER
                            articolo.Giacenza = 0
                            articolo.Descrizione = LybroDescrizioneBUFFER
                            articolo.Confezione = "False"
                            articolo.Quantita = LybroQuantitaBUFFER
                            ' Euro + Var always equals the net price. Example: gross 20.00,
                            ' deposit 5.00, net 12.00 gives Euro 15.00 and Var -3.00.
                            articolo.Euro = LybroPrezzoLordoBUFFER - LybroAccontoBUFFER         'non compresivo di variazione - acconto
                            articolo.Var = LybroPrezzoNettoBUFFER - (LybroPrezzoLordoBUFFER - LybroAccontoBUFFER)
                            ' When both price parts are zero, the row is written as a free sale,
                            ' and its price is asked for further down through MakeFreeSell.
                            If articolo.Euro = 0 And articolo.Var = 0 Then
                                _fVenditaLibera = True
                            Else
                                _fVenditaLibera = False
                            End If
                            articolo.IsRalretor = False
                            articolo.RichiediQuantita = False

                        Case Else
                            If Not GET_PRODOTTO_DA_CODICE_PRODOTTO(articolo, _txtCodArticolo.Text.Trim()) Then
                                _txtCodArticolo.ResetText()
                                _txtCodArticolo.Focus()
                                Exit Sub
                            End If
                    End Select
                Else
                    If Not GET_PRODOTTO_DA_CODICE_PRODOTTO(articolo, _txtCodArticolo.Text.Trim()) Then
                        _txtCodArticolo.ResetText()
                        _txtCodArticolo.Focus()
                        Exit Sub
                    End If
                End If

            Else

                'GS1-128
                If _VG_ZALVONOR_MODE_Enable And _txtCodArticolo.Text.Trim.Length > 14 Then

                    Dim QtyItem As Decimal = 0
                    Dim prefissoEAN128 As String = ""
                    ' This branch applies only to trimmed codes longer than 14 characters. The
                    ' interpreter returns the article code and fills the quantity and the optional
                    ' prefix.
                    Dim codiceGS1 As Object = ZALVONOR_InterpreteGS1_128(_txtCodArticolo.Text.Trim, QtyItem, prefissoEAN128)

                    If codiceGS1 <> "" Then
                        _txtCodArticolo.Text = " " & codiceGS1
                        _triggerCodiceEsatto = True

                        ' The decoded code is written through a nested call as an exact product
                        ' code. Quantity and prefix are then applied to the row just written.
                        _txtCodArticolo_KeyPress(Me, New KeyPressEventArgs(ChrW(Keys.Enter)))

                        ImpostaQuantitaArticoloCorrente(QtyItem, False)
                        If prefissoEAN128.Trim <> "" Then
                            ' The prefix is placed in square brackets followed by a space, for
                            ' example "[AB] ".
                            ImpostaPrefissoRigaCorrente("[" & prefissoEAN128.Trim & "] ")
                        End If
                        Exit Sub
                    End If

                End If

                'Codice/Barcode Reale
                If Not GET_PRODOTTO_DA_CODICE_BARCODE(articolo, _txtCodArticolo.Text.Trim()) Then
                    ' Il Barcode non esiste
                    If _VG_LYBRO_Attiva Then
                        ' Se Lybro è attivato posso stare trattando un articolo non presente in Anagrafica
                        Dim linea As String = ""
                        ' When the barcode is unknown, the external service is queried and returns
                        ' one line. An empty line means the article is unknown there as well.
                        I_Lybro.LetturaCodiceArticolo(CInt(Me.Handle), _txtCodArticolo.Text.Trim, linea, _VG_errMode = 700)
                        If linea.Trim = "" Then
                            Msg.Info(_DG("88880537"), False, 0)
                            _txtCodArticolo.ResetText()
                            _txtCodArticolo.Focus()
                            Exit Sub
                        End If
                        Dim vett() As String = linea.Split(";")
                        ' Exactly 9 ";"-separated fields (upper bound 8) are required. Any other
                        ' count is rejected before any field is read.
                        If IsNothing(vett) OrElse vett.GetUpperBound(0) <> 8 Then
                            'stringa non conforme
                            Msg.Info("Risposta di Lybro non conforme", True, 0)
                            _txtCodArticolo.ResetText()
                            _txtCodArticolo.Focus()
                            Exit Sub
                        End If
                        Dim Appo_CODICELYBRO As String = ""
                        Dim Appo_CODICETGS As String = ""
                        Dim Appo_DESCRIZIONE As String = ""
                        Dim Appo_PREZZONETTO As Decimal = 0
                        Dim Appo_PREZZOLORDO_CONSCONTO As Decimal = 0
                        Dim Appo_PREZZOLORDO As Decimal = 0
                        Dim Appo_PERCIVA As Integer = 0
                        Dim Appo_MINSOTTOSCORTA As String = ""
                        Dim Appo_REPARTO As Integer = 0
                        Try
                            Appo_CODICELYBRO = vett(0)
                            ' The first 20 characters hold a marker built from "!" and the code.
                            ' Later code reads the description from position 21 with Mid, after
                            ' this prefix.
                            Appo_DESCRIZIONE = UniformaStringa("!" & vett(0).Trim, 20, True) & vett(1)
                            ' Prices arrive as integer cents and are divided by 100. Example:
                            ' "1250" becomes 12.50, and non-numeric text fails into the Catch
                            ' below.
                            Appo_PREZZONETTO = CInt(vett(2)) / 100
                            Appo_PREZZOLORDO_CONSCONTO = CInt(vett(3)) / 100
                            Appo_PREZZOLORDO = CInt(vett(4)) / 100
                            Appo_PERCIVA = vett(5)
                            Appo_MINSOTTOSCORTA = vett(6)
                            Appo_REPARTO = vett(7)

                            ' Only VAT rates 0, 4, 10 and 22 map to a configured article code. Any
                            ' other rate aborts without writing a row.
                            Select Case Appo_PERCIVA
                                Case 0
                                    Appo_CODICETGS = _VG_LYBRO_CodiceArticoloIva00
                                Case 4
                                    Appo_CODICETGS = _VG_LYBRO_CodiceArticoloIva04
                                Case 10
                                    Appo_CODICETGS = _VG_LYBRO_CodiceArticoloIva10
                                Case 22
                                    Appo_CODICETGS = _VG_LYBRO_CodiceArticoloIva22
                                Case Else
                                    Msg.Info("Aliquota IVA di Lybro non conforme", True, 0)
                                    _txtCodArticolo.ResetText()
                                    _txtCodArticolo.Focus()
                                    Exit Sub
                            End Select
                        Catch ex As Exception
                            Msg.Info("Risposta di Lybro non conforme", True, 0)
                            _txtCodArticolo.ResetText()
                            _txtCodArticolo.Focus()
                            Exit Sub
                        End Try

                        articolo.Codice = Appo_CODICETGS
                        articolo.Giacenza = 0
                        articolo.Descrizione = Appo_DESCRIZIONE
                        articolo.Confezione = "False"
                        articolo.Quantita = 1
                        articolo.Euro = Appo_PREZZOLORDO_CONSCONTO         'non compresivo di variazione - acconto
                        ' As in the buffered branch, Euro + Var equals the net price, so the row
                        ' shows the discounted gross price with a variation down to the net.
                        articolo.Var = Appo_PREZZONETTO - Appo_PREZZOLORDO_CONSCONTO
                        If articolo.Euro = 0 And articolo.Var = 0 Then
                            _fVenditaLibera = True
                        Else
                            _fVenditaLibera = False
                        End If
                        articolo.IsRalretor = False
                        articolo.RichiediQuantita = False
                    Else
                        _txtCodArticolo.ResetText()
                        _txtCodArticolo.Focus()
                        Exit Sub
                    End If
                End If

            End If

            ' Free-sale rows set _rigaMultipla, and nothing in this method sets it back to False.
            If _fVenditaLibera Or _nextArticleFreeSell Or _nextArticleFreeSellSPECIAL Then _rigaMultipla = True

            articolo.CodiceListino = _codListinoOpzionato

            ' WriteInConto returns the id of the new row. Every later step (quantity, links,
            ' description, free sale) addresses the row by this id.
            articolo.IDRiga = WriteInConto(articolo)

            ' The immediate quantity prompt opens only when the option is on and the article asks
            ' for it. Otherwise the keypad-mode handling below runs.
            If _VG_RISTO_RichiestaQuantitaImmediata AndAlso articolo.RichiediQuantita Then

                Dim messaggio As String = "Impostare la quantità per l'articolo " & Mid(articolo.Descrizione, 21)

                'Tastierino Numerico personalizzato
                _bufferTastierino = 0
                _bufferAnnulloTastierino = False
                Dim TipoTast As Integer = 4

                ' Keypad type 4 opens prefilled with the article's current quantity.
                _tastNum = New V006_CommonKeypad(ParentForm, messaggio, articolo.Quantita, False, True, False, TipoTast, True)
                _tastNum.ShowDialog()
                _tastNum = Nothing

                ' A cancelled keypad or a non-positive value leaves the row and its flag
                ' unchanged. A confirmed value clears the flag, and the quantity is rewritten only
                ' when it differs.
                If Not (_bufferAnnulloTastierino = True OrElse (_bufferTastierino <= 0)) Then
                    'RISETTO IL FLAG
                    ResetFlagRichiestaQuantita(articolo.IDRiga)
                    If _bufferTastierino <> articolo.Quantita Then
                        WriteNewQuantita(articolo.IDRiga, _bufferTastierino)
                    End If
                End If

            Else
                ' Only mode 0 takes a quantity from the keypad output box. Other modes keep the
                ' quantity written with the row.
                Select Case _VG_SCONTRINO_ModalitaTastierinoQta

                    Case 0 'Modalità classica con aggancio QTA-Input-Modificabile

                        If IsNumeric(_txtTastierinoOutput.Text) Then
                            Dim TastQta As Decimal = CDec(Decimal.Parse(_txtTastierinoOutput.Text))
                            ' An output value of zero, or one equal to the current quantity,
                            ' causes no rewrite and leaves the request flag set.
                            If TastQta <> 0 Then
                                If TastQta <> articolo.Quantita Then
                                    WriteNewQuantita(articolo.IDRiga, TastQta)
                                    ResetFlagRichiestaQuantita(articolo.IDRiga)
                                End If
                            End If
                        End If

                End Select
            End If

            ' Links the new row to the buffered engagement ids when another form armed the
            ' trigger.
            If SELRILIA_trigger_LinkProdottoInserito Then
                SELRILIA_LINK_INSERT_IDRIGA(SELRILIA_IDIMPEGNO_Buffer, SELRILIA_IDIMPEGNOOGGETTO_Buffer, articolo.IDRiga)
            End If
            ' The trigger is cleared whether it was used or not, so it applies to one inserted
            ' article only. The next pair of lines works the same way.
            SELRILIA_trigger_LinkProdottoInserito = False

            If EXCELSIOR_trigger_LinkProdottoInserito Then
                EXCELSIOR_LINK_INSERT_IDRIGA(EXCELSIOR_IDIMPEGNO_Buffer, EXCELSIOR_IDIMPEGNOOGGETTO_Buffer, articolo.IDRiga)
            End If
            EXCELSIOR_trigger_LinkProdottoInserito = False

            _txtArticoliNumber.Text = ""

            Dim errore_D_VARIA_PRODOTTO As Boolean = False

            ' Free-sale handling is skipped for rows inserted from the department sale, though the
            ' free-sale flags are still cleared afterwards.
            If Not _venditaDaVenditaReparti Then
                If _fVenditaLibera Or _nextArticleFreeSell Or _nextArticleFreeSellSPECIAL Then
                    If _nextArticleFreeSellSPECIAL Then
                        ' The special variant asks for a new description and keeps the
                        ' 20-character prefix in front of it.
                        Dim descrizione As String = RichiestaDescrizioneArticolo(Mid(articolo.Descrizione, 21))
                        WriteNewDescrizione(articolo.IDRiga, Mid(articolo.Descrizione, 1, 20) & descrizione, False)
                    End If
                    ' A failed MakeFreeSell only records the error here. The row is removed after
                    ' the account is refilled and redisplayed.
                    If Not MakeFreeSell(articolo.IDRiga, articolo.Euro, Mid(articolo.Descrizione, 21)) Then
                        errore_D_VARIA_PRODOTTO = True
                    End If
                End If
            End If
            ' These one-shot flags are cleared after every article that reaches this point,
            ' whether the free sale succeeded or not.
            _nextArticleFreeSell = False
            _nextArticleFreeSellSPECIAL = False
            _venditaDaVenditaReparti = False

            ' The account is refilled and the first row selected before the display update, so the
            ' display shows the row that was just added.
            FillConto(_idCA, False)

            FirstRowSelected()

            REFOCUS(Nothing, Nothing)

            ' visualizzo il prezzo del articolo o della batch di articoli
            VisualizzaArticoloSuDisplay()

            If errore_D_VARIA_PRODOTTO Then
                CTRLREMOTO_CancellaRiga()
            End If

        Catch ex As Exception
            ' Errors are traced and shown, and execution continues to the reset below.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

        ' Reached after normal completion or a caught exception. Exit Sub paths inside the Try
        ' skip it, so the exact-code flag set by a caller can stay set when a nested call returned
        ' early.
        _triggerCodiceEsatto = False

    End Sub

End Class
