' Handles the event rows queued for this workstation and runs each one against the till: it
' refreshes or closes accounts, prints orders and pre-bills, answers ShopRelax and IPC requests,
' and cancels the cash-device dialogs. Events are read in one batch and handled in row order by
' their type code in column 2. Many handlers temporarily make another account active with
' CaricaDatiContoAttivo, act on it, and then reload the account that was active before, so the
' operator's view is restored. Smaller helpers build account labels from numeric ID ranges, write
' the ShopRelax response tables, look up operator names through a stored procedure and record that
' a pre-bill was printed.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports Retail.Libreria_Impostazioni
Imports Retail.Z008_VisualizzaStampanteCassa

Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Reads all pending events for AppParameters.Postazione and dispatches each row by its type
    ''' code. Columns are reused differently per type: column 3 usually holds an account ID, columns
    ''' 4 and 5 hold texts, column 6 holds a flag, quantity or request ID, and column 7 holds an
    ''' operator code. One outer Try covers the whole batch, so an exception in any row skips every
    ''' later row of that batch and also skips the ShopRelax success messages collected at the end.
    ''' </summary>
    Private Sub VerificaEventiSQL()
        Try
            ' A Nothing table skips the loop entirely. The ShopRelax summary check after the loop
            ' still runs, but finds nothing to show.
            Dim dt As DataTable = Get_DT_Eventi(AppParameters.Postazione)

            ' Collects station names from type 18 events, each followed by the separator "§", so
            ' they can be shown together once every row has been handled.
            Dim SHOPRELAX_SUCCESSFULL_IDs As String = ""

            If Not IsNothing(dt) Then
                For Each vRow As DataRow In dt.Rows

                    ' The row's event ID is stored before the event is handled. If a handler
                    ' throws, the outer catch ends the pass with this field already holding the
                    ' failing row's ID.
                    _ultimoIDEVENTO = Long.Parse(CStr(vRow.Item(0)))
                    Dim vTipo As Integer = Integer.Parse(CStr(vRow.Item(2)))

                    '#################################################################################
                    If vTipo = -5000 Then

                        ' Shows the text from column 4 through the parent form. Column 3 is parsed
                        ' as Long and narrowed with CInt for the second argument, so a value
                        ' outside the Integer range throws and ends the batch.
                        CType(Me.ParentForm, A010_Principale).visualizzaMessaggioTemporaneo(vRow.Item(4).ToString.Trim, CInt(Long.Parse(CStr(vRow.Item(3)))))
                        '#################################################################################
                    ElseIf vTipo = -10 Then
                        '#################################################################################

                        If Long.Parse(CStr(vRow.Item(3))) = _idCA Then

                            ' Only reached when the closed account is the one shown here. Its
                            ' label is built before account 1 is loaded, because loading changes
                            ' _idCA and the label must name the closed account.
                            Dim descrizioneConto As String = REG_getDescrizioneConto(_idCA, False, False)
                            Dim postTimbrante As String = CStr(vRow.Item(8))

                            ' Switches the display to account 1, because the previously active
                            ' account no longer exists.
                            CaricaDatiContoAttivo(1)

                            ' Column 8 holds the code of the station that closed the account. It
                            ' is resolved to its full name for the notice shown in the
                            ' article-count box.
                            _txtArticoliNumber.Text = "Il conto " & descrizioneConto & " è stato chiuso dalla postazione " & Z010_RicercaGeneralizzata.GetFullPostazioneByCode(postTimbrante).denominazione
                        End If


                        '#################################################################################
                    ElseIf vTipo = -1 Then
                        '#################################################################################
                        Dim formPrincipale As A010_Principale = CType(Me.ParentForm, A010_Principale)
                        ' Asks the main form to refresh its selection view. No column of the row
                        ' is used.
                        formPrincipale.SELRILIA_REFRESH()
                        '#################################################################################
                    ElseIf vTipo = 0 Then
                        '#################################################################################
                        Dim formPrincipale As A010_Principale = CType(Me.ParentForm, A010_Principale)
                        ' Only the value 1 in column 3 passes True. Any other number, including 0,
                        ' passes False.
                        Select Case Long.Parse(vRow.Item(3).ToString)
                            Case 1
                                formPrincipale.SELRILIA_HIDE_HAND(True)
                            Case Else
                                formPrincipale.SELRILIA_HIDE_HAND(False)
                        End Select
                        '#################################################################################
                    ElseIf vTipo = 1 Then

                        ' The active account is reloaded only when this control is visible and the
                        ' event targets the account currently shown. Events for other accounts, or
                        ' arriving while hidden, have no effect here.
                        If Me.Visible Then

                            If Long.Parse(CStr(vRow.Item(3))) = _idCA Then

                                AGGIORNA()

                            End If

                        End If

                        '#################################################################################
                    ElseIf vTipo = 2 Then
                        '#################################################################################
                        Dim idConto As Long = Long.Parse(CStr(vRow.Item(3)))

                        ' Sends the order tickets for the account in column 3, labelled with the
                        ' operator name resolved from column 7. This is the same call as type 6,
                        ' but with a fixed 0 in the flag position.
                        InviaStampaComande(idConto, _
                                               GetDescriptionOperatore(vRow.Item(7).ToString), _
                                               0, _
                                               -1, _
                                               0, _
                                               AppParameters.Postazione)

                        ' The screen is refreshed only when the printed account is the one being
                        ' shown.
                        If _idCA = idConto Then
                            AGGIORNA()
                        End If

                        '#################################################################################
                    ElseIf vTipo = 3 Then
                        '#################################################################################
                        Dim qta As Decimal
                        Dim desArt As String
                        Dim idRiga As Long
                        Dim GestPrecedente As String

                        qta = 0
                        GestPrecedente = ""
                        desArt = ""
                        idRiga = -1

                        ' Reads the order line identified by column 3. The third slot is named as
                        ' the previous destination here, while type 4 reads the same slot as the
                        ' article code.
                        GetQuantitaComanda_byRiga(Long.Parse(CStr(vRow.Item(3))), qta, GestPrecedente, desArt, idRiga)

                        ' A message is printed only when the quantity read back is above zero. It
                        ' carries the first character of the old value (column 4) and of the new
                        ' value (column 5).
                        If qta > 0 Then
                            STAMPA_MSG_USCITA_CAMBIATA(GetDescrizioneVisualizzata(desArt, False), _
                                                       GestPrecedente, qta, idRiga, _
                                                       Mid(vRow.Item(4).ToString, 1, 1), _
                                                       Mid(vRow.Item(5).ToString, 1, 1), _
                                                       GetDescriptionOperatore(vRow.Item(7).ToString))
                        End If

                        '#################################################################################

                    ElseIf vTipo = 4 Then
                        '#################################################################################
                        Dim qta As Decimal
                        Dim codArt As String
                        Dim desArt As String
                        Dim idRiga As Long

                        qta = 0

                        codArt = ""
                        desArt = ""
                        idRiga = -1

                        ' Same lookup as type 3. Here the display names come from the row's
                        ' columns 4 and 5 rather than from the lookup result.
                        GetQuantitaComanda_byRiga(Long.Parse(CStr(vRow.Item(3))), qta, codArt, desArt, idRiga)

                        If qta > 0 Then
                            ' Prints the old and new descriptions in their display form, together
                            ' with the article code, quantity, line ID and operator.
                            STAMPA_MSG_DESCRIZIONE_CAMBIATA(GetDescrizioneVisualizzata(vRow.Item(4).ToString, False), _
                                                            GetDescrizioneVisualizzata(vRow.Item(5).ToString, False), _
                                                            codArt, qta, idRiga, _
                                                            GetDescriptionOperatore(vRow.Item(7).ToString))
                        End If

                        '#################################################################################

                    ElseIf vTipo = 5 Then
                        '#################################################################################
                        STAMPA_MSG_PRODOTTO_ELIMINATO(GetDescrizioneVisualizzata(vRow.Item(4).ToString, False), _
                                                      vRow.Item(5).ToString, _
                                                      Decimal.Parse(CStr(vRow.Item(6))), _
                                                      Long.Parse(CStr(vRow.Item(3))), _
                                                      GetDescriptionOperatore(vRow.Item(7).ToString))

                        '#################################################################################
                    ElseIf vTipo = 6 Then
                        '#################################################################################
                        If CByte(vRow.Item(6)) = 0 Then 'VALORE FLAG

                            ' A flag of 0 resets the account's order-print state before sending,
                            ' so the tickets go out as a fresh print. A non-zero flag sends
                            ' without resetting.
                            RESET_STAMPA_COMANDE(Long.Parse(CStr(vRow.Item(3))), AppParameters.Postazione)

                        End If

                        ' The same flag byte is forwarded as the fifth argument, unlike type 2,
                        ' which always passes 0 there.
                        InviaStampaComande(Long.Parse(CStr(vRow.Item(3))), _
                                           GetDescriptionOperatore(vRow.Item(7).ToString), _
                                           0, _
                                           -1, _
                                           CByte(vRow.Item(6)), _
                                           AppParameters.Postazione)

                        If _idCA = Long.Parse(CStr(vRow.Item(3))) Then
                            AGGIORNA()
                        End If

                        '#################################################################################
                    ElseIf vTipo = 7 Then
                        '#################################################################################                  
                        Dim idContoPrecedente As Long = _idCA '14/03/2012
                        ' Makes the target account active so the handheld-style closure acts on
                        ' it. The previous account is reloaded afterwards.
                        CaricaDatiContoAttivo(CInt(Long.Parse(CStr(vRow.Item(3)))))
                        '14/03/2012
                        Dim userDeleghe As String = vRow.Item(5).ToString()


                        ' A blank delegated user closes the account directly. Otherwise the
                        ' closure runs on behalf of the user named in column 5. Type 14 follows
                        ' the same steps but passes True where this branch passes False.
                        If userDeleghe.Trim = "" Then
                            GestioneChiusuraDelContoPALMARE(False, "")
                        Else
                            ProceduraChiusuraContoConUnAltroUtentePALMARE(userDeleghe, True, False)
                        End If

                        ' Restores the account that was on screen before this event.
                        CaricaDatiContoAttivo(CInt(idContoPrecedente))
                        '#################################################################################
                    ElseIf vTipo = 8 Then
                        '#################################################################################

                        InviaStampaProspetto(Long.Parse(CStr(vRow.Item(3))), GetDescriptionOperatore(vRow.Item(7).ToString))

                        ' After printing the pre-bill for the account in column 3, records it in
                        ' PRECONTIEMESSI_CONTI so the print is marked as done.
                        MemorizzaStampaPrecontoAvvenuta(Long.Parse(CStr(vRow.Item(3))))

                        '#################################################################################
                    ElseIf vTipo = 9 Then
                        '#################################################################################
                        Concludi_Prenotazione(AppParameters.Radice, AppParameters.Azienda, Long.Parse(CStr(vRow.Item(3))))

                        '#################################################################################

                    ElseIf vTipo = 10 Then
                        '#################################################################################
                        Dim idContoPrecedente As Long = _idCA
                        ' Both accounts come from the row (columns 3 and 4). The active account is
                        ' saved beforehand because the merge may change which account is loaded.
                        UnisciTavolo_REMOTA(Long.Parse(CStr(vRow.Item(3))), Long.Parse(CStr(vRow.Item(4))))
                        CaricaDatiContoAttivo(CInt(idContoPrecedente))
                        '#################################################################################

                    ElseIf vTipo = 11 Then
                        '#################################################################################
                        Dim idContoPrecedente As Long = _idCA
                        ' Same save-and-restore pattern as type 10, but for moving a table from
                        ' the account in column 3 to the one in column 4.
                        SpostaTavolo_REMOTA(Long.Parse(CStr(vRow.Item(3))), Long.Parse(CStr(vRow.Item(4))))
                        CaricaDatiContoAttivo(CInt(idContoPrecedente))
                        '#################################################################################
                    ElseIf vTipo = 12 Then
                        '#################################################################################
                        Dim idContoPrecedente As Long = _idCA
                        ' The fixed menu named in column 4 is applied while the target account is
                        ' active, so it lands on that account and not on the one on screen.
                        CaricaDatiContoAttivo(CInt(Long.Parse(CStr(vRow.Item(3)))))
                        CTRLREMOTO_ApplicaMenuFISSO(CStr(vRow.Item(4)))
                        CaricaDatiContoAttivo(CInt(idContoPrecedente))
                        '#################################################################################
                    ElseIf vTipo = 13 Then
                        '################################################################################# 
                        Dim listinoDestinazione As String = CStr(vRow.Item(4))
                        Dim descrizione As String = CStr(vRow.Item(5))
                        ' Column 7 is read into codiceFamiglia, but the price update below does
                        ' not receive it.
                        Dim prezzo As Decimal = CDec(vRow.Item(6))
                        Dim codiceFamiglia As String = CStr(vRow.Item(7))
                        Dim idlistinoDest As Integer = 0

                        ' Chooses the target list by the first two characters of column 4. For
                        ' example, "1A-BAR" gives 4, while "2B" or an empty string gives 5.
                        If Mid(listinoDestinazione, 1, 2) = "1A" Then
                            idlistinoDest = 4
                        Else
                            idlistinoDest = 5
                        End If

                        ' The list code from column 4 is passed in both the source and the
                        ' destination positions, together with the description and price from
                        ' columns 5 and 6.
                        ModificaPrezziListino(idlistinoDest, False, "", "", "", listinoDestinazione, listinoDestinazione, descrizione, 0, prezzo, 0)

                        '#################################################################################

                    ElseIf vTipo = 14 Then
                        '#################################################################################
                        Dim idContoPrecedente As Long = _idCA '14/03/2012
                        ' Same flow as type 7, but with the closure flags set to True.
                        CaricaDatiContoAttivo(CInt(Long.Parse(CStr(vRow.Item(3)))))

                        Dim userDeleghe As String = vRow.Item(5).ToString()

                        If userDeleghe.Trim = "" Then
                            GestioneChiusuraDelContoPALMARE(True, "")
                        Else
                            ProceduraChiusuraContoConUnAltroUtentePALMARE(userDeleghe, True, True)
                        End If

                        CaricaDatiContoAttivo(CInt(idContoPrecedente))
                        '#################################################################################

                    ElseIf vTipo = 15 Then
                        '######################################################################################################
                        Dim idContoPrecedente As Long = _idCA
                        ' Closes the account in column 3 with the first flag True, passing the
                        ' originating user from column 4 instead of a delegated user.
                        CaricaDatiContoAttivo(CInt(Long.Parse(CStr(vRow.Item(3)))))

                        Dim userProven As String = vRow.Item(4).ToString()

                        GestioneChiusuraDelContoPALMARE(True, userProven)

                        CaricaDatiContoAttivo(CInt(idContoPrecedente))
                        '################################################################################
                    ElseIf vTipo = 16 Then
                        '################################################################################
                        Dim idContoPrecedente As Long = _idCA
                        CaricaDatiContoAttivo(CInt(Long.Parse(CStr(vRow.Item(3)))))

                        Dim userProven As String = vRow.Item(4).ToString()

                        ' Identical to type 15 except for this flag, which is set before the
                        ' closure. It is not reset here, so it stays True after the event.
                        _nuovaGestioneResi = True

                        GestioneChiusuraDelContoPALMARE(True, userProven)

                        CaricaDatiContoAttivo(CInt(idContoPrecedente))
                        '################################################################################

                    ElseIf vTipo = 17 Then
                        '################################################################################
                        Dim idContoPrecedente As Long = _idCA
                        CaricaDatiContoAttivo(CInt(Long.Parse(CStr(vRow.Item(3)))))

                        ' Set before the card code is typed in programmatically, so that the
                        ' simulated entry below runs with the flag already on.
                        _triggerPassaggioFidelityTrasparente = True
                        Dim cardCode As String = vRow.Item(4).ToString.Trim


                        Me._txtCodArticolo.Text = cardCode
                        ' Simulates pressing Enter (Chr(13)) in the article-code box, so the card
                        ' code goes through the same handler as a manual entry before the account
                        ' is closed.
                        Me._txtCodArticolo_KeyPress(Nothing, New System.Windows.Forms.KeyPressEventArgs(Chr(13)))

                        GestioneChiusuraDelContoPALMARE(True, "")

                        CaricaDatiContoAttivo(CInt(idContoPrecedente))
                        '################################################################################
                    ElseIf vTipo = 18 Then
                        '################################################################################
                        Dim nomePostazione As String = vRow.Item(4).ToString.Trim

                        ' Example: events for stations "A" and then "B" build "A§B§". The final
                        ' message loop splits on "§" and skips the trailing empty piece.
                        SHOPRELAX_SUCCESSFULL_IDs = SHOPRELAX_SUCCESSFULL_IDs & nomePostazione & "§"

                        '################################################################################
                    ElseIf vTipo = 19 Or vTipo = 20 Then
                        '################################################################################
                        If Libreria_Impostazioni._VG_SelfPay_Enable = True Then

                            Dim FORM_PRINC As A010_Principale = CType(Me.ParentForm, A010_Principale)
                            FORM_PRINC._pbp_MinimizeForm_Click(Nothing, Nothing)

                        End If

                        Dim idContoPrecedente As Long = _idCA
                        CaricaDatiContoAttivo(CInt(Long.Parse(CStr(vRow.Item(3)))))

                        Dim prodotto As String = vRow.Item(4).ToString.Trim
                        Dim comando As String = vRow.Item(5).ToString.Trim

                        ' The command in column 5 picks the payment code. A "CASH" prefix leaves
                        ' CodicePagamento unchanged. The "POS" branch applies the VeriFone code
                        ' only when VeriFone is active and its code is not blank. Any other
                        ' command applies the SatisPay code when that code is non-empty.
                        If Mid(comando, 1, 4) = "CASH" Then

                        ElseIf Mid(comando, 1, 4) = "POS" Then
                            If _VG_VeriFone_State = True Then
                                If _VG_VeriFone_CodPagamento.Trim <> "" Then
                                    Me.CodicePagamento = _VG_VeriFone_CodPagamento

                                End If

                            End If

                        Else
                            If _VG_SatisPay_CodPagamento <> "" Then
                                Me.CodicePagamento = _VG_SatisPay_CodPagamento

                            End If

                        End If

                        ' Column 6 is used both as the receipt-enable argument for the print call
                        ' and as the request ID when the ShopRelax request row is updated further
                        ' down.
                        Dim codAbilitaScontrinoFiscale As Integer = CInt(vRow.Item(6).ToString())

                        ' For any product other than "SELFPAY", the operator label passed to the
                        ' print call is the raw command text from column 5. The SELFPAY branch
                        ' passes the literal "SELFPAY" instead.
                        If prodotto <> "SELFPAY" Then


                            InviaStampaComande(Long.Parse(CStr(vRow.Item(3))), _
                                               vRow.Item(5).ToString, _
                                               0, _
                                               codAbilitaScontrinoFiscale, _
                                               0, _
                                               AppParameters.Postazione)

                            ' Stored here so that REG_getDescrizioneConto returns it as the full
                            ' label for accounts 8501 to 9499.
                            _descrizione_servizioSmartRemoto = "ShopRelax"

                            ' Only the combined "SHOPRELAX|SATISPAY" product skips the simulated
                            ' code entry. Any other product string is typed into the article box
                            ' and confirmed with Enter, just like a card code.
                            If prodotto <> "SHOPRELAX|SATISPAY" Then
                                _triggerPassaggioFidelityTrasparente = True
                                Me._txtCodArticolo.Text = prodotto
                                Me._txtCodArticolo_KeyPress(Nothing, New System.Windows.Forms.KeyPressEventArgs(Chr(13)))
                            End If

                        Else
                            InviaStampaComande(Long.Parse(CStr(vRow.Item(3))), _
                                             "SELFPAY", _
                                             0, _
                                             codAbilitaScontrinoFiscale, _
                                             0, _
                                             AppParameters.Postazione)

                            _descrizione_servizioSmartRemoto = "SelfPay"
                        End If


                        ' Starts at 1 so that, when column 7 is "SELFPAY" and nothing is
                        ' dispensed, the account is still closed.
                        Dim ret As Integer = 1

                        If vRow.Item(7).ToString.Trim.ToUpper <> "SELFPAY" Then
                            Dim matricola As String = vRow.Item(7).ToString()
                            ' Column 7 holds the device serial that is passed to the dispensing
                            ' procedure.
                            ret = PROCEDURA_EROGAZIONE_VENDITA_PRODOTTO(matricola, 1)
                            ' The dispensing gives 0 on success and a negative code on failure; 1 marks success here.
                            If ret = 0 Then ret = 1
                            ' Writes the final code to SHOPRELAX_REQUESTS. A successful dispense
                            ' is stored as 1, and a failure keeps its negative code.
                            ShopRelax_UpdateResponse(codAbilitaScontrinoFiscale, ret)
                        End If

                        ' A failed dispense leaves the account open and only restores the previous
                        ' one.
                        If ret = 1 Then

                            ' Column 2 is parsed again rather than reusing vTipo. The flag is True
                            ' only for type 19 with _VG_ShopRelax_Mode equal to 0, so type 20
                            ' always closes with False.
                            Dim itsRes As Boolean = (_VG_ShopRelax_Mode = 0 And Integer.Parse(CStr(vRow.Item(2))) = 19)

                            GestioneChiusuraDelContoPALMARE(itsRes, "")

                        End If

                        CaricaDatiContoAttivo(CInt(idContoPrecedente))
                        '################################################################################ 

                    ElseIf vTipo = 50 Then
                        '################################################################################ 
                        Dim idRich As Long

                        ' The request ID from column 3 is what gets written to
                        ' SHOPRELAX_CLIENT_RESPONSE.
                        idRich = Long.Parse(CStr(vRow.Item(3)))

                        If Guardian._Mod_CloudServices = True And Guardian._HandycapProgramma = False Then
                            ' With cloud services on and _HandycapProgramma off, the written value
                            ' is shifted by 10. For example, a request ID of 3 is written as 13.
                            idRich += 10
                        End If

                        ShopRelax_WriteResponse(idRich)

                        '################################################################################        
                    ElseIf vTipo = 95 Then
                        '################################################################################
                        If Not IsNothing(_frmCASHMATIC) Then
                            Try
                                _frmCASHMATIC._btnAnnulla_Click(Nothing, Nothing)
                            Catch ex As Exception
                            End Try
                        End If

                        ' ANNULLO VNE
                        If Not IsNothing(_frmVNEAutomaticCash) Then
                            Try
                                _frmVNEAutomaticCash._btnAnnulla_Click(Nothing, Nothing)
                            Catch ex As Exception
                            End Try
                        End If

                        'ANNULLO MISTER UP
                        If Not IsNothing(_frmMISTERUP) Then
                            Try
                                _frmMISTERUP._btnAnnulla_Click(Nothing, Nothing)
                            Catch ex As Exception
                            End Try
                        End If

                    ElseIf vTipo = 401 Then

                        Dim IPCserial As String
                        Dim stringaJson As String
                        Dim IDevento As Long

                        ' Sized to the installed printer count. With no printers the array is
                        ' empty, the loop does nothing and the JSON becomes {"STAMPANTI":[]}.
                        Dim stampanti() As String = New String(PrinterSettings.InstalledPrinters.Count - 1) {}
                        CType(PrinterSettings.InstalledPrinters, ICollection).CopyTo(stampanti, 0)

                        ' Column 3 carries the ID of the BELNEZA_ORDER_IPC request that this
                        ' answer updates.
                        IDevento = Long.Parse(CStr(vRow.Item(3))) 'id della richiesta (procediura su belneza_order_ipc)

                        '####################################################################################################################################
                        '## CREAZIONE DATASTRUTTURA
                        stringaJson = "{""STAMPANTI"":["

                        If Not IsNothing(stampanti) Then
                            For i As Integer = 0 To stampanti.GetUpperBound(0)

                                ' Backslashes are escaped before quotes, so the backslash added in
                                ' front of a quote is not doubled again. For example, the name P"1
                                ' becomes P\"1 inside the JSON string.
                                Dim nomeStampante As String = stampanti(i).ToString.Replace("\", "\\").Replace("""", "\""")

                                ' The first entry has no leading comma and every later entry gets
                                ' one, which keeps the array valid JSON.
                                Select Case i

                                    Case 0
                                        stringaJson = stringaJson & "{""NOME"":""" & nomeStampante & """}"

                                    Case Is > 0
                                        stringaJson = stringaJson & ",{""NOME"":""" & nomeStampante & """}"

                                End Select

                            Next
                        End If

                        stringaJson = stringaJson & "]}"

                        ' Single quotes are doubled because the JSON is embedded in a SQL string
                        ' literal. Status 2 marks the request in BELNEZA_ORDER_IPC as answered.
                        IPCserial = "UPDATE" & vbTab & "BELNEZA_ORDER_IPC SET [status] = 2, dataTo = '" & stringaJson.Replace("'", "''") & "', updatedAt = GETDATE() WHERE id = " & IDevento & ";"
                        Dim res As Object = Nothing
                        ' The request ID is a Long, so concatenating it into the WHERE clause
                        ' cannot add quotes or other SQL text.
                        GestioneDB.ExecCMD_FAST(IPCserial, 0)

                        '###########################################################################
                        '####################################################################################################################################
                    ElseIf vTipo = 402 Then

                        Dim percorsoImmagine() As String = Nothing

                        ' The helper is called on a Nothing array. The next line then writes the
                        ' image path from column 5 into its last slot.
                        Retail.GestioneMatrici.aggiungiElementoMatriceStringhe(percorsoImmagine)
                        percorsoImmagine(UBound(percorsoImmagine)) = vRow.Item(5).ToString.Trim

                        ' Prints on the printer named in column 4 with the configured font and the
                        ' single image path. Using disposes the printer object once Stampa
                        ' returns, even if printing throws.
                        Using stampante As StampanteSistema = _
                                    New StampanteSistema(vRow.Item(4).ToString.Trim(), _
                                            _VG_GLORYCashEVO_PrinterFontName, _
                                            _VG_GLORYCashEVO_PrinterFontSize, _
                                            FontStyle.Regular, _
                                            percorsoImmagine)

                            stampante.Stampa()
                        End Using
                        '####################################################################################################################################

                    End If

                    '#################################################################################

                Next

            End If

            ' Reached only when the loop finished without an exception. Each collected station
            ' name is shown as its own info message.
            If SHOPRELAX_SUCCESSFULL_IDs <> "" Then

                Dim valori() As String = SHOPRELAX_SUCCESSFULL_IDs.Split("§"c)

                If Not IsNothing(valori) Then
                    ' Stops one short of the upper bound because the string always ends with "§".
                    ' For example, "A§B§" splits into A, B and an empty piece, and only A and B
                    ' are shown.
                    For i As Integer = 0 To UBound(valori) - 1
                        Msg.Info(valori(i), True, 0)
                    Next
                End If

            End If

        Catch ex As Exception
            ' Reports the first failure of the batch. The rows after the failing one stay
            ' unhandled in this pass.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    ''' <summary>
    ''' Builds a readable label for an account ID from the range it falls in. toReg selects the
    ''' longer wording and prenAsporto selects the takeaway-booking format. IDs that match no case
    ''' (for example 0, 9500 to 10000, 8500 excepted, or above 20000) return "---", as does any
    ''' exception.
    ''' </summary>
    Public Function REG_getDescrizioneConto(ByVal IDconto As Long, _
                                  Optional ByVal toReg As Boolean = False, _
                                  Optional ByVal prenAsporto As Boolean = False) As String

        Dim result As String = "---"
        '********************************************************************************************
        Try
            Select Case IDconto
                Case 1
                    If toReg = True Then
                        result = "Conto 1"
                    Else
                        result = "Cn. 1"
                    End If

                Case 2
                    If toReg = True Then
                        result = "Conto 2"
                    Else
                        result = "Cn. 2"
                    End If
                ' Table numbers are offset by 2 because IDs 1 and 2 are the two plain accounts.
                ' For example, ID 7 gives "Tav. 5", or "Tavolo 5" when toReg is True.
                Case 3 To 4995
                    If toReg = True Then
                        result = "Tavolo " & (IDconto - 2)
                    Else
                        result = "Tav. " & (IDconto - 2)
                    End If
                Case 4996
                    result = "DOC. REM."
                Case 4997
                    result = "ORD. INT."
                Case 4998
                    ' Uses the shared customer-name buffer rather than looking anything up, so the
                    ' label shows whichever customer name is currently held there.
                    result = "Acc. " & SELRILIA_DENOMINAZIONE_CLIENTE_Buffer
                Case 4999
                    result = "ORD. INT."
                Case 5000
                    result = "SPLIT"


                ' Select Case tests the cases in order, but 8500 lies between the 7001 to 8499 and
                ' 8501 to 9499 ranges, so this case is the only one that matches it.
                Case 8500
                    result = "SPLIT COMM"

                Case 5001 To 6000
                    If toReg = True Then
                        ' Table names for this range are read from storage by account ID and not
                        ' computed. toReg only adds the "Tavolo: " prefix.
                        result = "Tavolo: " & Get_NumeroNomeTavoloByConto(AppParameters.Radice, AppParameters.Azienda, IDconto)
                    Else
                        result = Get_NumeroNomeTavoloByConto(AppParameters.Radice, AppParameters.Azienda, IDconto)
                    End If
                Case 6001 To 7000
                    Dim importo As Decimal = 0
                    Dim prenot As String = ""
                    ' Fills the amount and booking name for the web account. Only the booking text
                    ' is used, after the ID: for example "6005 " followed by the name.
                    Get_NominativoContoWebByConto(IDconto, AppParameters.Postazione, importo, prenot)
                    result = IDconto & " " & prenot
                Case 7001 To 8499
                    If prenAsporto = False Then
                        ' Takeaway numbers are the ID minus 7000. For example, 7012 gives "ASP:
                        ' 12".
                        result = "ASP: " & (IDconto - 7000)
                    Else
                        Dim cliente As String = ""
                        Dim dataSveglia As Date = Now
                        Get_NominativoDataAsportoByConto(AppParameters.Radice, AppParameters.Azienda, IDconto, cliente, dataSveglia)
                        ' Puts the pickup time (24-hour clock, no leading zero on the hour) in
                        ' front of the upper-case name, then fits the result to 30 columns before
                        ' the second line "PREN. ASPORTO n".
                        cliente = Format(dataSveglia, "H:mm") & " " & cliente.ToUpper
                        cliente = GestioneStringhe.IncolonnaStringa(cliente, 30)

                        result = cliente & vbNewLine & "PREN. ASPORTO " & (IDconto - 7000).ToString
                    End If

                Case 8501 To 9499

                    If toReg = True Then
                        ' Returns whatever service name the event handler last stored, "ShopRelax"
                        ' or "SelfPay". For example, 8503 gives "ShR: 3" in short form.
                        result = _descrizione_servizioSmartRemoto
                    Else
                        result = "ShR: " & (IDconto - 8500)
                    End If

                Case 10001 To 15000
                    If toReg = True Then
                        result = "Conto spiaggia di " & SELRILIA_DENOMINAZIONE_CLIENTE_Buffer
                    Else
                        ' Beach accounts use the ID minus 10000. For example, 10025 gives "Sp.
                        ' 25", and the long form uses the customer buffer instead.
                        result = "Sp. " & (IDconto - 10000)
                    End If

                Case 15001 To 20000
                    If toReg = True Then
                        result = "Hotel " & (IDconto - 15000)
                    Else
                        ' Hotel accounts use the ID minus 15000. For example, 15007 gives "Ht. 7"
                        ' or "Hotel 7".
                        result = "Ht. " & (IDconto - 15000)
                    End If

            End Select
        Catch ex As Exception
            result = "---"
        End Try
        '********************************************************************************************
        Return result
    End Function

    ''' <summary>
    ''' Opens its own connection on connection string 0, inserts the response code with the current
    ''' server time, and returns the scalar result as trimmed text, or an empty string when nothing
    ''' comes back. KillConn runs in Finally, so the connection is released whether or not the
    ''' insert succeeds.
    ''' </summary>
    Private Function ShopRelax_WriteResponse(ByVal codResponse As Long) As String
        ShopRelax_WriteResponse = ""
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            '############################################################################################
            Dim cmd As String = "INSERT INTO SHOPRELAX_CLIENT_RESPONSE VALUES (" & codResponse.ToString & ",GETDATE());"
            Dim res As Object = Nothing
            GestioneDB.ExecCMDScalar(cn, Nothing, cmd, res)

            If Not IsNothing(res) Then ShopRelax_WriteResponse = res.ToString.Trim
            '############################################################################################

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            ShopRelax_WriteResponse = False
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Function

    ''' <summary>
    ''' Marks the ShopRelax request with the given ID as executed and stores the result code. It
    ''' returns that code, or 0 when the update throws. The dispatch loop does not read the return
    ''' value.
    ''' </summary>
    Private Function ShopRelax_UpdateResponse(ByVal REQUEST_IDtoUpdate As Long, _
                                              ByVal result As Integer)

        '#########################################################################################################
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            '############################################################################################
            Dim cmd As String = "UPDATE" & vbTab & "SHOPRELAX_REQUESTS SET EXECUTED = 1,RESPONSE = " & _
                                result.ToString & " WHERE" & vbTab & "REQUEST_ID = " & REQUEST_IDtoUpdate.ToString & ";"

            GestioneDB.ExecCMD(cn, Nothing, cmd, 0)

            '############################################################################################

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            result = 0
        Finally
            GestioneDB.KillConn(cn)
        End Try

        '#########################################################################################################

        Return result

    End Function

    ''' <summary>
    ''' Resolves an operator code to its description through SP_DESCRIZIONEOPERATORE_FROM_CODE. The
    ''' code is sent as a 16-character NChar input, and the name comes back in a 100-character
    ''' output parameter.
    ''' </summary>
    Private Function GetDescriptionOperatore(ByVal codOperatore As String) As String

        Dim cmd As SqlCommand
        Dim cn As New SqlConnection
        cmd = Nothing

        Dim descr As SqlParameter = Nothing

        Try
            If IsNothing(cn) Then cn = New SqlConnection
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            cmd = cn.CreateCommand

            With cmd

                .CommandText = "SP_DESCRIZIONEOPERATORE_FROM_CODE"
                .CommandType = CommandType.StoredProcedure
            End With


            ' The parameter helper returns the output parameter, which is kept so its value can be
            ' read once the procedure has run.
            OLD_FUNCTION.AddParameter(cmd, "@code", ParameterDirection.Input, codOperatore, SqlDbType.NChar, 16)
            descr = OLD_FUNCTION.AddParameter(cmd, "@descrizione", ParameterDirection.Output, "", SqlDbType.VarChar, 100)

            cmd.ExecuteNonQuery()

            ' A database NULL gives an empty string. The Return inside Try still runs the Finally
            ' block, so the connection is released.
            If Not (descr.Value.GetType.ToString.Equals("System.DBNull")) Then
                Return descr.Value
            Else
                Return ""
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try

        ' Reached only after an exception. If the failure happened before the output parameter was
        ' created, descr is Nothing and an empty string is returned.
        If IsNothing(descr) Then Return ""
        Return descr.Value
    End Function

    ''' <summary>
    ''' Records that a pre-bill was issued for the account, using a station code built from the
    ''' account ID. For example, ID 42 gives "COMM000042", while IDs longer than six digits are
    ''' written in full.
    ''' </summary>
    Private Sub MemorizzaStampaPrecontoAvvenuta(ByVal ID As Long)

        Dim cmd As SqlCommand
        Dim cn As New SqlConnection
        cmd = Nothing


        Try
            If IsNothing(cn) Then cn = New SqlConnection
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            cmd = cn.CreateCommand


            Dim CODICEPOSTAZIONE As String = "COMM" & Format(ID, "000000")


            With cmd


                ' Deletes any existing row for this ID and code before inserting, both in the same
                ' command text, so repeated prints leave a single row for the pair.
                .CommandText = "DELETE PRECONTIEMESSI_CONTI WHERE ID = " & ID.ToString & " AND CODPOSTAZIONE = '" & CODICEPOSTAZIONE & "';"
                .CommandText = .CommandText & "INSERT INTO PRECONTIEMESSI_CONTI VALUES(" & ID.ToString & ",'" & CODICEPOSTAZIONE & "',1);"

                .CommandType = CommandType.Text
            End With

            ' Any failure is reported through Msg.Err. It is not passed back to the dispatch loop,
            ' which carries on with the next event.
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

End Class
