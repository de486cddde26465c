' Manages the fidelity cards shown on the customer form. The cards are held in the in-memory array
' _matriceZFidelity and listed in _lstFidelity; _indexElementOnUpdate tracks the selected card and
' is -1 when no card is selected. Selecting a row loads that card into the edit fields and locks
' the key fields; clearing the selection fills defaults and switches back to insert mode. Insert
' and update both run controlloIntegritaDatiFidelity first, which checks barcode uniqueness
' against the database and against the array. A scanned PAY barcode can also trigger writing a
' physical CALLANIA card and then adding the matching record through inserimentoFidelity.
Imports System.Data.SqlClient

Partial Public Class A041_Clienti
    Inherits System.Windows.Forms.Form

#Region "CALLANIA Controll"
    ''' <summary>
    ''' Acts only on a 9-character barcode that starts with "PAY" and has 6 numeric characters in
    ''' positions 4–9. For example, "PAY123456" gives "PAYEN" plus Mid(…,6,4) = "3456", so the card
    ''' barcode is "PAYEN3456". That is 5+4 = 9 characters, which passes the length check in
    ''' controlloIntegritaDatiFidelity. cartaVip chooses between a VIP card (fido from
    ''' _VG_CALLANIA_FidoMassimoCartaVip, type "ROSSO") and a plain fidelity card (fido 0, type
    ''' "SCALARE"). Any other barcode returns without doing anything.
    ''' </summary>
    Private Sub AggiuntaAutomaticaCALLANIACard(ByVal barcodeAppenaInserito As String, ByVal cartaVip As Boolean)
        Try
            If barcodeAppenaInserito.Length = 9 Then
                If Mid(barcodeAppenaInserito, 1, 3) = "PAY" Then
                    If IsNumeric(Mid(barcodeAppenaInserito, 4, 6)) Then
                        ' Takes only the last four digits, so two PAY barcodes that share
                        ' positions 6–9 produce the same card barcode. The later uniqueness check
                        ' in inserimentoFidelity then rejects the second one.
                        Dim barcodeCardPayenCoerente As String = "PAYEN" & Mid(barcodeAppenaInserito, 6, 4)
                        If cartaVip Then
                            If Msg.Question("Creare una carta Vip CALLANIA associata?", True, 0) Then
CHIEDIVIP:
                                ' Not binds tighter than And, so this means "not blank AND type id
                                ' 0". The code treats that combination as no card in the reader.
                                ' The user can retry, which jumps back to CHIEDIVIP, or cancel the
                                ' whole operation.
                                If Not CType(_contenitoreMDI, A010_Principale)._CALLANIA_Device.CartaVergine And _
                                    CType(_contenitoreMDI, A010_Principale)._CALLANIA_Device.CartaIdTipo = 0 Then
                                    If Msg.Question("Nessuna carta nel lettore, riprovare?", True, 0) Then
                                        GoTo CHIEDIVIP
                                    Else
                                        Exit Sub
                                    End If
                                End If
                                'Semaforo verde
ControlloVergineVip:
                                ' A card that is not blank must be formatted before it can be
                                ' written. If the user declines formatting, nothing is written and
                                ' no record is added.
                                If Not CType(_contenitoreMDI, A010_Principale)._CALLANIA_Device.CartaVergine Then
                                    If Msg.Question("La carta non è vergine, formattarla?", True, 0) Then
                                        CType(_contenitoreMDI, A010_Principale)._CALLANIA_Device.FORMATTA()
ControlloFormattazioneVip:
                                        ' Polls the device property with no delay or timeout. The
                                        ' UI thread stays here until CartaVergine changes, and
                                        ' then control goes back to the blank check.
                                        If CType(_contenitoreMDI, A010_Principale)._CALLANIA_Device.CartaVergine Then
                                            GoTo ControlloFormattazioneVip
                                        Else
                                            Msg.Info("Formattazione completata.", True, 0)
                                            GoTo ControlloVergineVip
                                        End If
                                    Else
                                        Exit Sub
                                    End If
                                End If

                                ' The VIP card is written with _VG_CALLANIA_FidoMassimoCartaVip as
                                ' its limit.
                                CType(_contenitoreMDI, A010_Principale)._CALLANIA_Device.SCRIVICARTAVIP(_VG_CALLANIA_FidoMassimoCartaVip, barcodeCardPayenCoerente)

                                'Nel caso di scrittura ancora in corso, richiama il controllo fino al suo completamento
ControlloScritturaCartaVip:
                                ' A CartaIdTipo of 2 is polled in a tight loop until it changes.
                                ' Only then are the success message shown and the form fields
                                ' filled.
                                If CType(_contenitoreMDI, A010_Principale)._CALLANIA_Device.CartaIdTipo = 2 Then
                                    GoTo ControlloScritturaCartaVip
                                Else
                                    Msg.Info("Creazione carta Vip " & barcodeCardPayenCoerente & " riuscita.", True, 0)
                                    ' The combo values are set by display text, so these exact
                                    ' strings must exist in the combo items. inserimentoFidelity
                                    ' reads them through SelectedIndex, and if they are missing
                                    ' its validation fails on the empty text.
                                    _cmbTipologiaFidelity.SelectedItem = "ROSSO"
                                    _cmbUnitaMisuraFidelity.SelectedItem = "EURO"
                                    _txtBarcodeFidelity.Text = barcodeCardPayenCoerente
                                    ' The database record is only staged in the array here. If
                                    ' validation fails, the physical card has already been written
                                    ' but no record is added.
                                    inserimentoFidelity()
                                End If
                            End If
                        Else
                            If Msg.Question("Creare una carta Fidelity CALLANIA associata?", True, 0) Then
CHIEDI:
                                If Not CType(_contenitoreMDI, A010_Principale)._CALLANIA_Device.CartaVergine And _
                                    CType(_contenitoreMDI, A010_Principale)._CALLANIA_Device.CartaIdTipo = 0 Then
                                    If Msg.Question("Nessuna carta nel lettore, riprovare?", True, 0) Then
                                        GoTo CHIEDI
                                    Else
                                        Exit Sub
                                    End If
                                End If
                                'Semaforo verde
ControlloVergine:
                                If Not CType(_contenitoreMDI, A010_Principale)._CALLANIA_Device.CartaVergine Then
                                    If Msg.Question("La carta non è vergine, formattarla?", True, 0) Then
                                        CType(_contenitoreMDI, A010_Principale)._CALLANIA_Device.FORMATTA()
ControlloFormattazione:
                                        If CType(_contenitoreMDI, A010_Principale)._CALLANIA_Device.CartaVergine Then
                                            GoTo ControlloFormattazione
                                        Else
                                            Msg.Info("Formattazione completata.", True, 0)
                                            GoTo ControlloVergine
                                        End If
                                    Else
                                        Exit Sub
                                    End If
                                End If

                                ' A plain fidelity card is written with a fido of 0, unlike the
                                ' VIP branch above.
                                CType(_contenitoreMDI, A010_Principale)._CALLANIA_Device.SCRIVICARTAFIDELITY(0, barcodeCardPayenCoerente)

                                'Nel caso di scrittura ancora in corso, richiama il controllo fino al suo completamento
ControlloScritturaCarta:
                                If CType(_contenitoreMDI, A010_Principale)._CALLANIA_Device.CartaIdTipo = 2 Then
                                    GoTo ControlloScritturaCarta
                                Else
                                    Msg.Info("Creazione carta Fidelity " & barcodeCardPayenCoerente & " riuscita.", True, 0)
                                    ' Fills the same fields as the VIP branch, but with the
                                    ' "SCALARE" type, before calling the shared insert routine.
                                    _cmbTipologiaFidelity.SelectedItem = "SCALARE"
                                    _cmbUnitaMisuraFidelity.SelectedItem = "EURO"
                                    _txtBarcodeFidelity.Text = barcodeCardPayenCoerente
                                    inserimentoFidelity()
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Catch er As Exception
            ' Every exception raised in the device handshake or in the insert is reported here,
            ' and the method then simply ends.
            Msg.Err(GestioneErrori.TraceErr(er, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region "Gestione Fedeltà ON SCREEN"
    ''' <summary>
    ''' Returns True only when validation passes and the new card has been appended to
    ''' _matriceZFidelity and shown in the list. It returns False on a failed validation or on an
    ''' exception. The caller gets no detail, because the messages have already been shown to the
    ''' user.
    ''' </summary>
    Private Function inserimentoFidelity() As Boolean
        Dim status_operation As Boolean = False
        Try
            ' All numeric text fields were already checked with IsNumeric here, so the
            ' Decimal.Parse calls below should not fail on non-numeric input. They parse using the
            ' current culture.
            If controlloIntegritaDatiFidelity() Then
                Dim cardFid As _Strutture.Fidelity
                ' An empty codice marks a card that has not yet been stored in the database.
                ' _lstFidelity_DoubleClick relies on this to decide whether a removal must be
                ' queued in _matriceFidelityToRemove.
                cardFid.codice = ""
                cardFid.euro = Decimal.Parse(_txtEuroFidelity.Text)
                cardFid.punti = Decimal.Parse(_txtPuntiFidelity.Text)
                ' _codiciTipologieFidelity maps the combo position to a type id. For id 6 the
                ' starting value comes from _VG_SCALAREPLUSTESORETTO, and the current-amount text
                ' box is ignored.
                If _codiciTipologieFidelity(_cmbTipologiaFidelity.SelectedIndex) = 6 Then
                    'Siamo nella tipologia SCALARE PLUS
                    cardFid.valoreCorrente = _VG_SCALAREPLUSTESORETTO
                Else
                    cardFid.valoreCorrente = Decimal.Parse(_txtImportoCorrenteFidelity.Text)
                End If
                cardFid.fidoMassimo = Decimal.Parse(_txtFidoFidelity.Text)
                cardFid.validitaPeriodica = _chkValiditaPeriodicaFidelity.Checked
                cardFid.inizioValidita = _dtpDataInizioValiditaFidelity.Value
                cardFid.fineValidita = _dtpDataScadenzaFidelity.Value
                cardFid.idTipologia = _codiciTipologieFidelity(_cmbTipologiaFidelity.SelectedIndex)
                cardFid.idUnita = _codiciUnitaFidelity(_cmbUnitaMisuraFidelity.SelectedIndex)
                cardFid.immagine = _txtImmagineFidelity.Text
                cardFid.bonus = Decimal.Parse(_txtBonusApplicatoFidelity.Text)
                cardFid.sogliaBonus = Decimal.Parse(_txtSogliaBonusFidelity.Text)
                cardFid.ripetitivo = _chkBonusRipetitivoFidelity.Checked
                cardFid.stampaTagliando = _chkStampaTagliandoFidelity.Checked
                ' Barcodes are stored in upper case, so the list row and later lookups by barcode
                ' use the upper-case form.
                cardFid.barcode = _txtBarcodeFidelity.Text.ToUpper
                cardFid.barcode2D = _txtBarcode2DFidelity.Text
                ' Every '%' is removed from the fingerprint text before it is stored.
                ' aggiornamentoFidelity applies the same rule.
                cardFid.improntaBiometrica = _txtImprontaBiometricaFidelity.Text.Replace("%", "")
                cardFid.ShopRelaxPassword = _txtPassword.Text

                ' The array is first grown by one empty slot and then the new card is written into
                ' that last slot. The two steps must stay in this order.
                aggiungiElementoMatriceFidelity(_matriceZFidelity)
                _matriceZFidelity(UBound(_matriceZFidelity)) = cardFid
                ' Rebuilding the list also resets _indexElementOnUpdate to -1. Any later
                ' uniqueness check therefore runs in insert mode.
                aggiornaVisualizzazioneListaCards()
                clearFidelityField()

                status_operation = True
            End If
        Catch er As Exception
            status_operation = False
            Msg.Err(GestioneErrori.TraceErr(er, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
        Return status_operation
    End Function

    ''' <summary>
    ''' Overwrites the fields of the card at _indexElementOnUpdate in place; array elements of a
    ''' structure type can be assigned field by field. The codice field is left untouched, so a card
    ''' loaded from the database keeps its key. The type, unit, euro, points and barcode fields are
    ''' read-only in update mode, so they normally come back unchanged.
    ''' </summary>
    Private Sub aggiornamentoFidelity()
        If controlloIntegritaDatiFidelity() Then
            'Agiornamento elemento
            Dim index As Integer = _indexElementOnUpdate
            _matriceZFidelity(index).euro = Decimal.Parse(_txtEuroFidelity.Text)
            _matriceZFidelity(index).punti = Decimal.Parse(_txtPuntiFidelity.Text)
            _matriceZFidelity(index).valoreCorrente = Decimal.Parse(_txtImportoCorrenteFidelity.Text)
            _matriceZFidelity(index).fidoMassimo = Decimal.Parse(_txtFidoFidelity.Text)
            _matriceZFidelity(index).validitaPeriodica = _chkValiditaPeriodicaFidelity.Checked
            _matriceZFidelity(index).inizioValidita = _dtpDataInizioValiditaFidelity.Value
            _matriceZFidelity(index).fineValidita = _dtpDataScadenzaFidelity.Value
            _matriceZFidelity(index).idTipologia = _codiciTipologieFidelity(_cmbTipologiaFidelity.SelectedIndex)
            _matriceZFidelity(index).idUnita = _codiciUnitaFidelity(_cmbUnitaMisuraFidelity.SelectedIndex)
            _matriceZFidelity(index).immagine = _txtImmagineFidelity.Text
            _matriceZFidelity(index).bonus = Decimal.Parse(_txtBonusApplicatoFidelity.Text)
            _matriceZFidelity(index).sogliaBonus = Decimal.Parse(_txtSogliaBonusFidelity.Text)
            _matriceZFidelity(index).ripetitivo = _chkBonusRipetitivoFidelity.Checked
            _matriceZFidelity(index).stampaTagliando = _chkStampaTagliandoFidelity.Checked
            _matriceZFidelity(index).barcode = _txtBarcodeFidelity.Text
            _matriceZFidelity(index).barcode2D = _txtBarcode2DFidelity.Text
            _matriceZFidelity(index).improntaBiometrica = _txtImprontaBiometricaFidelity.Text.Replace("%", "")
            _matriceZFidelity(index).ShopRelaxPassword = _txtPassword.Text

            ' The list rebuild sets _indexElementOnUpdate back to -1. The card must therefore be
            ' selected again before any further update.
            aggiornaVisualizzazioneListaCards()
            clearFidelityField()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the list from scratch with one row per array element, in array order. Each row
    ''' shows three columns: barcode, type description and current value. A null array leaves the
    ''' list empty.
    ''' </summary>
    Private Sub aggiornaVisualizzazioneListaCards()
        _lstFidelity.Items.Clear()
        ' Clearing the index here keeps the index from pointing at a row that no longer exists
        ' after a removal or an insert.
        _indexElementOnUpdate = -1
        If Not IsNothing(_matriceZFidelity) Then
            Dim li As ListViewItem
            For i As Integer = 0 To UBound(_matriceZFidelity)
                li = New ListViewItem()
                li.SubItems(0).Text = _matriceZFidelity(i).barcode.ToString
                li.SubItems.Add(getDescrizioneTipologiaById(_matriceZFidelity(i).idTipologia))
                ' Type ids 4 and 5 always show "0" as their value, whatever valoreCorrente holds.
                ' _lstFidelity_SelectedIndexChanged follows the same rule.
                If _matriceZFidelity(i).idTipologia = 4 Or _matriceZFidelity(i).idTipologia = 5 Then
                    li.SubItems.Add("0")
                Else
                    li.SubItems.Add(_matriceZFidelity(i).valoreCorrente.ToString)
                End If
                _lstFidelity.Items.Add(li)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns the localized description for a type id, or an empty string for any id outside 1–6.
    ''' </summary>
    Private Function getDescrizioneTipologiaById(ByVal id As Integer) As String
        Dim descrizione As String = ""
        Select Case id
            Case 1
                'a valore
                descrizione = Localizzazione._DG("00150567")
            Case 2
                'a punti
                descrizione = Localizzazione._DG("00150568")
            Case 3
                'combinata
                descrizione = Localizzazione._DG("00150569")
            Case 4
                'Omaggio
                descrizione = Localizzazione._DG("00150570")
            Case 5
                'Ricaricabile
                descrizione = Localizzazione._DG("00150571")
            Case 6
                ' Type 6 has no text of its own: it reuses the description of type 1 with " PLUS"
                ' appended.
                descrizione = Localizzazione._DG("00150567") & " PLUS"
        End Select
        Return descrizione
    End Function

    Private Sub _bnAnnullaFidelity_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles _bnAnnullaFidelity.Click
        clearFidelityField()
    End Sub

    Private Sub _lstFidelity_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles _lstFidelity.DoubleClick
        ' Removal happens only in update mode, because only then does _indexElementOnUpdate point
        ' at the card that was selected by the earlier SelectedIndexChanged event.
        If Msg.Question(Localizzazione._DG("88880544"), True, 0) = True Then 'Rimuovere la card dalla lista?
            If Not _modalitaInserimentoCard Then
                ' A non-empty codice means the card came from the database, so its code is queued
                ' for deletion. Cards added in this session only leave the array.
                If _matriceZFidelity(_indexElementOnUpdate).codice <> "" Then
                    aggiungiElementoMatriceStringhe(_matriceFidelityToRemove)
                    _matriceFidelityToRemove(UBound(_matriceFidelityToRemove)) = _matriceZFidelity(_indexElementOnUpdate).codice 'Se la card è stata preleva dal DB allora la segno per la rimozione
                End If
                rimuoviElementoMatriceFidelity(_matriceZFidelity, _indexElementOnUpdate)
                aggiornaVisualizzazioneListaCards()
                clearFidelityField()

                'Cancello eventuali categorie escluse
                If _lstFidelity.Items.Count = 0 Then
                    _dgv_categorieEscluse.DataSource = Nothing
                    _cmb_categorie.Text = ""
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the checks in a fixed order and stops at the first failure, showing exactly one
    ''' message. The order is: type, unit, the six numeric fields, barcode uniqueness, barcode
    ''' length 9, barcode prefix, 2D barcode uniqueness, fingerprint uniqueness. On an exception the
    ''' function returns False, because a Boolean result defaults to False when nothing is assigned.
    ''' </summary>
    Private Function controlloIntegritaDatiFidelity() As Boolean
        Try
            If _cmbTipologiaFidelity.Text = "" Then
                Msg.Info(Localizzazione._DG("00150572"), True, 0) '"Scegliere una tipologia!"
                controlloIntegritaDatiFidelity = False
                Exit Function
            End If

            If _cmbUnitaMisuraFidelity.Text = "" Then
                Msg.Info(Localizzazione._DG("00150574"), True, 0) '"Scegliere una unità di misura!"
                controlloIntegritaDatiFidelity = False
                Exit Function
            End If

            If Not IsNumeric(_txtEuroFidelity.Text) Then
                Msg.Info(Localizzazione._DG("00150576"), True, 0) '"Il parametro euro non assume un valore numerico!"
                controlloIntegritaDatiFidelity = False
                Exit Function
            End If
            If Not IsNumeric(_txtPuntiFidelity.Text) Then
                Msg.Info(Localizzazione._DG("00150578"), True, 0) '"Il parametro punti non assume un valore numerico!"
                controlloIntegritaDatiFidelity = False
                Exit Function
            End If
            If Not IsNumeric(_txtImportoCorrenteFidelity.Text) Then
                Msg.Info(Localizzazione._DG("00150580"), True, 0) '"Il parametro valoreCorrente non assume un valore numerico!"
                controlloIntegritaDatiFidelity = False
                Exit Function
            End If
            If Not IsNumeric(_txtFidoFidelity.Text) Then
                Msg.Info(Localizzazione._DG("00150582"), True, 0) '"Il parametro fidoMassimo non assume un valore numerico!"
                controlloIntegritaDatiFidelity = False
                Exit Function
            End If
            If Not IsNumeric(_txtBonusApplicatoFidelity.Text) Then
                Msg.Info(Localizzazione._DG("00150584"), True, 0) '"Il parametro bonus non assume un valore numerico!"
                controlloIntegritaDatiFidelity = False
                Exit Function
            End If
            If Not IsNumeric(_txtSogliaBonusFidelity.Text) Then
                Msg.Info(Localizzazione._DG("00150586"), True, 0) '"Il parametro sogliaBonus non assume un valore numerico!"
                controlloIntegritaDatiFidelity = False
                Exit Function
            End If
            ' The uniqueness check runs before the length check. An empty barcode is therefore
            ' reported as not unique rather than as having the wrong length.
            If Not controlloUnivocitaBarcode(_txtBarcodeFidelity.Text) Then
                Msg.Info(Localizzazione._DG("00150588"), True, 0) '"Il barcode della card non è univoco! Modificare di conseguenza!"
                controlloIntegritaDatiFidelity = False
                Exit Function
            End If
            If Len(_txtBarcodeFidelity.Text) <> 9 Then
                Msg.Info(Localizzazione._DG("00150590"), True, 0) '"Il barcode della card deve essere lungo 9 caratteri!"
                controlloIntegritaDatiFidelity = False
                Exit Function
            End If
            ' The first three characters must equal the prefix for the chosen card type. For
            ' example, a "PAYEN3456" barcode must match the prefix "PAY".
            If Mid(_txtBarcodeFidelity.Text, 1, 3) <> getPrefxByTipoFidelity() Then
                Msg.Info(Localizzazione._DG("00150592"), True, 0) '"Il barcode della card deve essere coerente con la specifica cardtype!"
                controlloIntegritaDatiFidelity = False
                Exit Function
            End If
            If Not controlloUnivocitaBarcode2D(_txtBarcode2DFidelity.Text) Then
                Msg.Info(Localizzazione._DG("00150594"), True, 0) '"Il barcode 2D della card non è univoco! Modificare di conseguenza!"
                controlloIntegritaDatiFidelity = False
                Exit Function
            End If
            If Not controlloUnivocitaImpronteBiometriche(_txtImprontaBiometricaFidelity.Text) Then
                Msg.Info(Localizzazione._DG("00150596"), True, 0) '"L'impronta biometrica della card non è univoca! Modificare di conseguenza!"
                controlloIntegritaDatiFidelity = False
                Exit Function
            End If
            controlloIntegritaDatiFidelity = True
        Catch er As Exception
            Msg.Err(GestioneErrori.TraceErr(er, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the barcode is free. An empty barcode is always rejected. In update mode
    ''' the selected card keeps its own barcode without a lookup. A changed value must be absent
    ''' both from the database and from the in-memory array.
    ''' </summary>
    Private Function controlloUnivocitaBarcode(ByVal codiceToCheck As String) As Boolean
        'Se sono in modo inserimento allora devo prima controllare sul DB e poi nella matrice
        If _indexElementOnUpdate = -1 Then
            ' VB's Or does not short-circuit, so the database query and the array search both run
            ' even when the code is empty.
            If Not controllaUnivocitaBarcodeInDB(codiceToCheck, 1) Or ricercaElementoMatriceFidelityByBarcode(_matriceZFidelity, codiceToCheck) <> -1 Or codiceToCheck = "" Then
                Return False
            Else
                Return True
            End If
        Else
            If _matriceZFidelity(_indexElementOnUpdate).barcode = codiceToCheck Then
                Return True
            Else
                'Controllo il codice da verificare in DB e nella matrice
                If Not controllaUnivocitaBarcodeInDB(codiceToCheck, 1) Or ricercaElementoMatriceFidelityByBarcode(_matriceZFidelity, codiceToCheck) <> -1 Or codiceToCheck = "" Then
                    Return False
                Else
                    Return True
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Works like controlloUnivocitaBarcode, with one difference: an empty 2D barcode is always
    ''' accepted, because the final And codiceToCheck &lt;&gt; "" turns any duplicate result into
    ''' True.
    ''' </summary>
    Private Function controlloUnivocitaBarcode2D(ByVal codiceToCheck As String) As Boolean
        'Se sono in modo inserimento allora devo prima controllare sul DB e poi nella matrice
        If _indexElementOnUpdate = -1 Then
            If (Not controllaUnivocitaBarcodeInDB(codiceToCheck, 2) Or ricercaElementoMatriceFidelityByBarcode2D(_matriceZFidelity, codiceToCheck) <> -1) And codiceToCheck <> "" Then
                Return False
            Else
                Return True
            End If
        Else
            If _matriceZFidelity(_indexElementOnUpdate).barcode2D = codiceToCheck Then
                Return True
            Else
                'Controllo il codice da verificare in DB e nella matrice
                If (Not controllaUnivocitaBarcodeInDB(codiceToCheck, 2) Or ricercaElementoMatriceFidelityByBarcode2D(_matriceZFidelity, codiceToCheck) <> -1) And codiceToCheck <> "" Then
                    Return False
                Else
                    Return True
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Uses the same rules as the 2D barcode check, applied to fingerprints. Empty is allowed, and
    ''' any non-empty value must not appear in the database (type 3 query) or in the array.
    ''' </summary>
    Private Function controlloUnivocitaImpronteBiometriche(ByVal codiceToCheck As String) As Boolean
        'Se sono in modo inserimento allora devo prima controllare sul DB e poi nella matrice
        If _indexElementOnUpdate = -1 Then
            If (Not controllaUnivocitaBarcodeInDB(codiceToCheck, 3) Or ricercaElementoMatriceFidelityByImprontaBiometrica(_matriceZFidelity, codiceToCheck) <> -1) And codiceToCheck <> "" Then
                Return False
            Else
                Return True
            End If
        Else
            ' The comparison uses the raw text box value. The array stores fingerprints with '%'
            ' removed, so a value containing '%' is never equal here and goes on to the full
            ' lookup.
            If _matriceZFidelity(_indexElementOnUpdate).improntaBiometrica = codiceToCheck Then
                Return True
            Else
                'Controllo il codice da verificare in DB e nella matrice
                If (Not controllaUnivocitaBarcodeInDB(codiceToCheck, 3) Or ricercaElementoMatriceFidelityByImprontaBiometrica(_matriceZFidelity, codiceToCheck) <> -1) And codiceToCheck <> "" Then
                    Return False
                Else
                    Return True
                End If
            End If
        End If
    End Function

    Private Function controllaUnivocitaBarcodeInDB(ByVal codeToFind As String, ByVal barcodeType As Integer) As Boolean
        Dim isPresent As Boolean = False
        Dim cmd As SqlCommand = Nothing
        Dim resultPar As New SqlParameter
        Try
            ' The shared connection object is reused and given a fresh connection string on every
            ' call. KillConn in Finally closes it on both the success path and the error path.
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()

            cmd = _conn.CreateCommand
            With cmd
                Select Case barcodeType
                    Case 2
                        .CommandText = "SP_GET_IF_BARCODE2D_CARD_IS_PRESENT"
                    Case 3
                        .CommandText = "SP_GET_IF_IMPRONTABIOMETRICA_CARD_IS_PRESENT"
                    Case Else
                        .CommandText = "SP_GET_IF_BARCODE_CARD_IS_PRESENT"
                End Select
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@codeToFind", ParameterDirection.Input, codeToFind, SqlDbType.NVarChar, 50)
                ' The output parameter is a bit that the stored procedure sets to report whether
                ' the code exists.
                resultPar = AddParameter(cmd, "@result", ParameterDirection.Output, False, SqlDbType.Bit, 0)
                .ExecuteNonQuery()
                If Not IsDBNull(resultPar.Value) Then
                    isPresent = Boolean.Parse(resultPar.Value)
                End If
            End With
        Catch er As Exception
            Msg.Err(GestioneErrori.TraceErr(er, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(_conn)
        End Try
        Return Not isPresent
    End Function

    ''' <summary>
    ''' A selected row switches the form to update mode and loads the card found by the row's
    ''' barcode text. This lookup depends on barcodes being unique within the array. With no
    ''' selection, the form returns to insert mode with default values, a first free barcode and a
    ''' random password.
    ''' </summary>
    Private Sub _lstFidelity_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstFidelity.SelectedIndexChanged
        Try
            If _lstFidelity.SelectedIndices.Count > 0 Then
                'Passaggio in modalità aggiornamento card
                aggiornaModalitaInserimento(False)
                ' The list shows the barcode in upper case, so the array lookup must use that same
                ' text.
                _indexElementOnUpdate = ricercaElementoMatriceFidelityByBarcode(_matriceZFidelity, _lstFidelity.SelectedItems(0).Text) 'Aggiornamento indice elemento in matrice
                Dim itemIndex As Integer = _indexElementOnUpdate

                _dgv_categorieEscluse.Enabled = True
                _cmb_categorie.Enabled = True

                'Caricamento valori della card selezionata su maschera fidelity
                _cmbTipologiaFidelity.SelectedIndex = _matriceZFidelity(itemIndex).idTipologia
                _txtEuroFidelity.Text = _matriceZFidelity(itemIndex).euro.ToString
                _txtPuntiFidelity.Text = _matriceZFidelity(itemIndex).punti.ToString
                ' Types 4 and 5 show a current value of 0, matching the list display in
                ' aggiornaVisualizzazioneListaCards.
                If _matriceZFidelity(itemIndex).idTipologia = 4 Or _matriceZFidelity(itemIndex).idTipologia = 5 Then
                    _txtImportoCorrenteFidelity.Text = "0"
                Else
                    _txtImportoCorrenteFidelity.Text = _matriceZFidelity(itemIndex).valoreCorrente.ToString
                End If
                _txtFidoFidelity.Text = _matriceZFidelity(itemIndex).fidoMassimo
                _chkValiditaPeriodicaFidelity.Checked = _matriceZFidelity(itemIndex).validitaPeriodica
                _dtpDataInizioValiditaFidelity.Value = _matriceZFidelity(itemIndex).inizioValidita
                _dtpDataScadenzaFidelity.Value = _matriceZFidelity(itemIndex).fineValidita
                _cmbUnitaMisuraFidelity.SelectedIndex = _matriceZFidelity(itemIndex).idUnita
                _txtImmagineFidelity.Text = _matriceZFidelity(itemIndex).immagine.ToString
                _txtBonusApplicatoFidelity.Text = _matriceZFidelity(itemIndex).bonus.ToString
                _txtSogliaBonusFidelity.Text = _matriceZFidelity(itemIndex).sogliaBonus.ToString
                _chkBonusRipetitivoFidelity.Checked = _matriceZFidelity(itemIndex).ripetitivo
                _chkStampaTagliandoFidelity.Checked = _matriceZFidelity(itemIndex).stampaTagliando
                _txtBarcodeFidelity.Text = _matriceZFidelity(itemIndex).barcode.ToString
                _txtBarcode2DFidelity.Text = _matriceZFidelity(itemIndex).barcode2D.ToString
                _txtImprontaBiometricaFidelity.Text = _matriceZFidelity(itemIndex).improntaBiometrica.ToString
                ' The remaining credit is fido minus current value. For example, a fido of 100 and
                ' a current value of 30 shows 70.
                _txtResiduoRossaFidelity.Text = (_matriceZFidelity(itemIndex).fidoMassimo - _matriceZFidelity(itemIndex).valoreCorrente).ToString
                _txtPassword.Text = _matriceZFidelity(itemIndex).ShopRelaxPassword
            Else
                ' Resetting the index here makes the next validation run the uniqueness checks in
                ' insert mode.
                _indexElementOnUpdate = -1
                _cmbTipologiaFidelity.SelectedIndex = 0
                _txtEuroFidelity.Text = 1
                _txtPuntiFidelity.Text = 1
                _txtImportoCorrenteFidelity.Text = "0"
                _txtFidoFidelity.Text = 0
                _chkValiditaPeriodicaFidelity.Checked = False
                _dtpDataInizioValiditaFidelity.Value = Now.Date
                _dtpDataScadenzaFidelity.Value = Now.Date
                _cmbUnitaMisuraFidelity.SelectedIndex = 0
                _txtImmagineFidelity.Text = ""
                _txtBonusApplicatoFidelity.Text = 0
                _txtSogliaBonusFidelity.Text = 0
                _chkBonusRipetitivoFidelity.Checked = False
                _chkStampaTagliandoFidelity.Checked = True
                _txtBarcodeFidelity.Text = getFirstFreeBarcodeFidelity()
                _txtBarcode2DFidelity.Text = ""
                _txtImprontaBiometricaFidelity.Text = ""
                _txtResiduoRossaFidelity.Text = 0
                _txtPassword.Text = getRandomPassword()
                ' Switching to insert mode last re-enables the fields that update mode had locked.
                aggiornaModalitaInserimento(True)
            End If
        Catch er As Exception
            Msg.Err(GestioneErrori.TraceErr(er, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles between insert and update mode. It sets _modalitaInserimentoCard, which
    ''' _lstFidelity_DoubleClick reads, changes the button caption and locks or unlocks the key
    ''' fields. The fingerprint field stays editable in both modes.
    ''' </summary>
    Private Sub aggiornaModalitaInserimento(ByVal modalitaInserimento As Boolean)
        'Passaggio in modalità aggiornamento card
        If modalitaInserimento Then
            _modalitaInserimentoCard = True
            _bnInserisciFidelity.Text = Localizzazione._DG("00150598")
            _cmbTipologiaFidelity.Enabled = True
            _cmbUnitaMisuraFidelity.Enabled = True
            _txtEuroFidelity.ReadOnly = False
            _txtPuntiFidelity.ReadOnly = False
            _txtBarcodeFidelity.ReadOnly = False
            _txtBarcode2DFidelity.ReadOnly = False
            _txtImprontaBiometricaFidelity.ReadOnly = False
        Else
            _modalitaInserimentoCard = False
            _bnInserisciFidelity.Text = Localizzazione._DG("00150599")
            _cmbTipologiaFidelity.Enabled = False
            _cmbUnitaMisuraFidelity.Enabled = False
            _txtEuroFidelity.ReadOnly = True
            _txtPuntiFidelity.ReadOnly = True
            _txtBarcodeFidelity.ReadOnly = True
            _txtBarcode2DFidelity.ReadOnly = True
            _txtImprontaBiometricaFidelity.ReadOnly = False
        End If
    End Sub

    ''' <summary>
    ''' Returns the characters before the first space. "ABC DEF" gives "ABC", a string without
    ''' spaces is returned whole, and an empty or leading-space string gives "".
    ''' </summary>
    Private Function getStringaFinoASpazio(ByVal stringa As String) As String
        Dim risultato As String = ""
        For i As Integer = 1 To Len(stringa)
            If Mid(stringa, i, 1) = " " Then
                Exit For
            Else
                risultato &= Mid(stringa, i, 1)
            End If
        Next
        Return risultato
    End Function

    ''' <summary>
    ''' Lets the user pick a .bmp or .jpg image and stores its full path. The field is cleared
    ''' first, so cancelling the dialog leaves it empty rather than keeping the old path.
    ''' </summary>
    Private Sub _bnImmagineFidelity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnImmagineFidelity.Click
        Try
            _txtImmagineFidelity.Text = ""
            With _OpenFile
                Dim docfiles As String = System.IO.Directory.GetCurrentDirectory
                .Filter = "File bitmap (.bmp)|*.bmp|JPEG(*.jpg)|*.jpg"
                .InitialDirectory = AppParameters.Path & "\IMMAGINI\ArticoliTouch"
                .Multiselect = False
                .Title = Localizzazione._DG("00150600") ' "Seleziona Immagini che vuoi inserire..."
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    _txtImmagineFidelity.Text = _OpenFile.FileName
                End If
                ' The file dialog can change the process working directory, so the directory saved
                ' before opening it is restored afterwards.
                System.IO.Directory.SetCurrentDirectory(docfiles)
            End With
        Catch er As Exception
            Msg.Err(GestioneErrori.TraceErr(er, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    ''' <summary>
    ''' Grows the array by one slot while keeping the existing elements. A null array becomes a
    ''' one-element array. The caller must fill the new last slot.
    ''' </summary>
    Private Sub aggiungiElementoMatriceFidelity(ByRef matriceOggetti() As _Strutture.Fidelity)
        Dim indiceDaInserire As Integer = 0
        If Not IsNothing(matriceOggetti) Then indiceDaInserire = UBound(matriceOggetti) + 1
        ReDim Preserve matriceOggetti(indiceDaInserire)
    End Sub

    ''' <summary>
    ''' Removes one element by shifting the following elements down one place and shrinking the
    ''' array. For example, removing index 0 from three cards copies 1→0 and 2→1, then resizes the
    ''' array to upper bound 1. Removing the only element sets the array to Nothing. A null array or
    ''' an out-of-range index, including -1, leaves the array unchanged.
    ''' </summary>
    Private Sub rimuoviElementoMatriceFidelity(ByRef matriceOggetti() As _Strutture.Fidelity, ByVal indiceElemento As Integer)
        If IsNothing(matriceOggetti) Then Exit Sub
        If indiceElemento > -1 And indiceElemento <= UBound(matriceOggetti) Then
            If UBound(matriceOggetti) > 0 Then
                For i As Integer = indiceElemento To UBound(matriceOggetti) - 1
                    matriceOggetti(i) = matriceOggetti(i + 1)
                Next
                ReDim Preserve matriceOggetti(UBound(matriceOggetti) - 1)
            Else
                matriceOggetti = Nothing
            End If
        End If
    End Sub
#End Region

End Class
