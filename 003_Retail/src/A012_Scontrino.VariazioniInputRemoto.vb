' Adds partial members to the A012_Scontrino user control that change the bill from outside the
' normal keyboard flow. They apply price variations to one row or to the whole bill, and add
' articles by code, by barcode, from scale barcodes, or from an order read through I_Lybro. Most
' input paths write a code into _txtCodArticolo and raise its KeyPress handler with a simulated
' Enter, so the standard article-entry logic does the work. Variations are validated first, then
' stored in the database or in _matriceConti(_idCA), and FillConto redraws the current bill. The
' private database helpers log and rethrow, while the public entry points catch errors and show
' them.
Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

#Region "VariazioneRemoto"

    ''' <summary>
    ''' Modifica Sconto in percentuale con controllo sui TOTALI PARZIALI
    ''' </summary>
    ''' <history>
    ''' 03/01/2019
    ''' Evitato il controllo, nel caso si tratti di prezzo libero
    ''' </history>
    Private Sub VARIAZIONIProceduraCalcoloControlloInserimento(ByVal sconto As Boolean)
        Try
            ' 0 Controllo preliminare se l'operatore è abilitato allo sconto.
            If Not _permessi.VENDITA_SCONTO Then Exit Sub
            ' A current grid row is needed, because the code below reads _tbScontrino at the
            ' grid's CurrentRow index, which relies on grid rows and table rows being in the same
            ' order.
            If _gridDataNEW.Rows.Count = 0 Then Exit Sub

            ' Se c'è un buono fidelity è meglio toglierlo perchè diventa difficile capire su cosa viene effettuato lo sconto
            ' e comunque è sempre possibile riapplicare questo buono
            rimuoviFidelity()


            Dim _tbScontrinoROWS As DataRowCollection = _tbScontrino.Rows
            Dim _index As Integer = _gridDataNEW.CurrentRow.Index
            ' IDRIGA identifies the database row that VARIAZIONIInserisciSuSingolo updates, and
            ' CODARTICOLO feeds the VAT-exempt check.
            Dim _IDRiga As Long = CType(_tbScontrinoROWS(_index)("IDRIGA"), Long)
            Dim _codiceArticoloSplittato As String = CType(_tbScontrinoROWS(_index)("CODARTICOLO"), String)

            Dim _vecchiaVariazione As Decimal = CType(_tbScontrinoROWS(_index)("VAR"), Decimal)
            ' This is the current row total including any earlier variation. For example, EURO 10,
            ' QUANTITA 2 and VAR -1 give 19, which is both the base for a percentage and the
            ' amount the new variation must not push below zero.
            Dim _totaleComplessivoRigaScontato As Decimal = Decimal.Parse(_tbScontrinoROWS(_index)("EURO")) * Decimal.Parse(_tbScontrinoROWS(_index)("QUANTITA")) +
                                                            Decimal.Parse(_tbScontrinoROWS(_index)("VAR"))

            ' A negative unit price marks a row on which a single-row variation is refused below.
            Dim _isToChangePrezzoLibero As Boolean = Decimal.Parse(_tbScontrinoROWS(_index)("EURO")) < 0

            ' The keypad returns its result through these fields, so they are reset before it
            ' opens to keep values from an earlier call out of this one.
            _bufferTastierino = 0
            _bufferInPercentualeTastierino = False
            _bufferSuSingoloTastierino = False
            _bufferAnnulloTastierino = False
            ' Keypad entry uses 4 decimal places when price precision is on, otherwise 2.
            Dim _precis As Integer = IIf(_VG_PRECISIONEPREZZI_Attivo, 4, 2)
            ' Both keypads are built with the same arguments except for the title text and the
            ' eighth argument, which follows sconto.
            If sconto Then
                _tastNum = New V006_CommonKeypad(Me.ParentForm, _DG("09050520"), 0, False, True, True, _precis,
                                        True, _VG_SCONTRINO_VariazioneDefaultPercentuale, 1, False, True, False)
            Else
                _tastNum = New V006_CommonKeypad(Me.ParentForm, _DG("09050521"), 0, False, True, True, _precis,
                                        False, _VG_SCONTRINO_VariazioneDefaultPercentuale, 1, False, True, False)
            End If

            _tastNum.ShowDialog()
            _tastNum = Nothing

            ' 0.a - Slot tastiera remota
            If _bufferAnnulloTastierino OrElse _bufferTastierino = 0 Then Exit Sub

            ' In single-row mode the variation applies to the current row only and is written
            ' straight to the database.
            If _bufferSuSingoloTastierino Then
                If _isToChangePrezzoLibero Then
                    Msg.Info("Impossibile applicare la variazione su articoli aventi prezzo negativo.", True)
                    Exit Sub
                Else
                    ' Sconto In Percentuale attivo AND Variazione in PERCENTUALE - No controllo su sconti successivi
                    If _bufferInPercentualeTastierino Then
                        If _VG_PRECISIONEPREZZI_Attivo Then
                            ' The percentage becomes an amount on the row total: 10 on a total of
                            ' 19 gives 1.9, passed through stdRND4 or stdRND depending on price
                            ' precision.
                            _bufferTastierino = stdRND4((_totaleComplessivoRigaScontato * _bufferTastierino) / 100)
                        Else
                            _bufferTastierino = stdRND((_totaleComplessivoRigaScontato * _bufferTastierino) / 100)
                        End If
                    End If

                    ' The check uses the new amount alone, before the old variation is added. It
                    ' rejects a result below zero and a variation on an exempt article the
                    ' customer may not vary.
                    If Not VARIAZIONIControlloSuSingolo(_totaleComplessivoRigaScontato, _bufferTastierino, _codiceArticoloSplittato, _matriceConti(_idCA).codiceCliente) Then Exit Sub
                    'Su singolo remoto
                    _bufferTastierino += _vecchiaVariazione
                    ' The amount sent is the new variation plus the one already on the row, so 1.9
                    ' on a row holding -1 sends 0.9.
                    VARIAZIONIInserisciSuSingolo(_IDRiga, _bufferTastierino) ' Update diretta su IDRiga
                    'Dopo aver modificato i buffer facciamo ripartire la procedura normale standard perfettamente testata.

                    FillConto(_idCA, False)
                    Exit Sub
                End If
            End If

            ' variazione su netto
            Dim _totaleSuCuiApplicareLoScontoEffettivo As Decimal = TOTCONTO
            ' In whole-bill mode an absolute amount is checked against TOTCONTO. A percentage is
            ' instead computed on the discountable total, so 5 on 80 gives 4.
            If _bufferInPercentualeTastierino = True Then
                _totaleSuCuiApplicareLoScontoEffettivo = PG_SP_GET_TOTALE_SCONTABILE(_idCA)

                If _VG_PRECISIONEPREZZI_Attivo Then
                    _bufferTastierino = stdRND4((_totaleSuCuiApplicareLoScontoEffettivo * _bufferTastierino) / 100)
                Else
                    _bufferTastierino = stdRND((_totaleSuCuiApplicareLoScontoEffettivo * _bufferTastierino) / 100)
                End If
            End If


            ' Each accepted whole-bill variation is added to VARSUTOTAssoluta.
            ' CTRLREMOTO_VariazioneSuTotale replaces that value instead.
            If ControlloVariazioneSuTotaleConto(_totaleSuCuiApplicareLoScontoEffettivo, _idCA, _bufferTastierino, False, True, _matriceConti(_idCA).codiceCliente) Then
                _matriceConti(_idCA).VARSUTOTAssoluta += _bufferTastierino
                FillConto(_idCA, False)
            End If
        Catch ex As Exception
            ' Errors end up here, including those rethrown by the private helpers. They are shown
            ' to the operator and the bill refresh is skipped.
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Applica una variazione totale dall'esterno in modalità REMOTA
    ''' </summary>
    Public Sub CTRLREMOTO_VariazioneSuTotale(ByVal sconto As Decimal)
        Try
            ' There is nothing to vary on an empty grid.
            If _gridDataNEW.Rows.Count = 0 Then Exit Sub


            ' Se c'è un buono fidelity è meglio toglierlo perchè diventa difficile capire su cosa viene effettuato lo sconto
            ' e comunque è sempre possibile riapplicare questo buono
            rimuoviFidelity()
            ' The amount is validated against the bill total before discounts. It then replaces
            ' any earlier whole-bill variation rather than adding to it.
            If Not ControlloVariazioneSuTotaleConto(_matriceConti(_idCA).TOTALENonScontato, _idCA, sconto, False, True, _matriceConti(_idCA).codiceCliente) Then Exit Sub 'Controllo Variazione su Totale Conto
            _matriceConti(_idCA).VARSUTOTAssoluta = sconto

            FillConto(_idCA, False)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <history>
    ''' 23/11/2018
    ''' Controllo su variazione singolo
    ''' </history>
    Private Function VARIAZIONIControlloSuSingolo(ByVal totaleRiga As Decimal, ByVal variazione As Decimal,
                                                  ByVal codiceProdotto As String, ByVal codCliente As String) As Boolean
        Dim res = False
        Try

            ' A variation may bring the row total down to zero but not below, so a total of 19
            ' accepts -19 and rejects -19.01.
            If totaleRiga + variazione < 0 Then
                Msg.Info(_DG("09050522"), True)
                Exit Try
            End If
            ' Exempt articles may be varied only when the customer-dependent setting allows it.
            ' VARIAZIONIProdottoEsente queries the database on every call.
            If VARIAZIONIProdottoEsente(codiceProdotto) AndAlso Not _VG_vendita_variazioneArticoliEsenti_DINAMICO(codCliente) Then
                Msg.Info(_DG("09050523"), True)
                Exit Try
            End If

            'SP_SELECT_IS_IVAESENTE_BY_CODARTICOLO
            res = True
        Catch ex As Exception

            ' The error is logged and rethrown, so the caller's handler decides how to report the
            ' failure.
            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Throw ex
        End Try
        Return res
    End Function

    ''' <history>
    ''' 23/11/2018
    ''' Lettura dell'informazione dal database
    ''' </history>
    Private Function VARIAZIONIProdottoEsente(ByVal codiceProdotto As String) As Boolean
        Dim res = False ' Will contains the result of op
        Dim _connConto As New SqlClient.SqlConnection

        Try
            ' A dedicated connection is opened for one stored-procedure call, and the Finally
            ' block releases it through KillConn on every path.
            _connConto.ConnectionString = CNS() ' _cns (Normale)
            _connConto.Open()

            Dim params() As SqlClient.SqlParameter
            ' ReDim with upper bound 1 gives two slots: the input article code and the output
            ' flag.
            ReDim params(1)

            params(0) = GetPar__IN("@codiceArticolo", codiceProdotto, SqlDbType.NChar, 16)
            params(1) = GetPar_OUT("@isEsente", 0, SqlDbType.Bit, 0)

            EseguiSPInTransazione(_connConto, Nothing, "SP_SELECT_IS_IVAESENTE_BY_CODARTICOLO", params)
            ' The bit output is the procedure's verdict, and CBool turns it into the function's
            ' result.
            res = CBool(params(1).Value)

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Throw ex
        Finally
            KillConn(_connConto)
        End Try
        Return res
    End Function


    ''' <summary>
    ''' Applicazione della variazione su singolo articolo
    ''' </summary>
    ''' <param name="IDRiga">Corrisposnde all'idriga di TBCONTO</param>
    ''' <history>
    ''' 15/01/2019
    ''' Invece che passare la Variazione in Tabella direttamente
    ''' si richiama una SP per migliore gestione delle variazione sommandoci la variazione già eventualmente presente
    ''' in tabella.
    ''' </history>
    Private Sub VARIAZIONIInserisciSuSingolo(ByVal IDRiga As Long, ByVal variazione As Decimal)
        Dim _connConto As New SqlClient.SqlConnection

        Try
            ' A dedicated connection is opened for this update, and KillConn releases it in
            ' Finally whether the call succeeds or throws.
            _connConto.ConnectionString = CNS() ' _cns (Normale)
            _connConto.Open()

            Dim params() As SqlClient.SqlParameter
            ReDim params(1)
            params(0) = GetPar__IN("@IDRiga", IDRiga, SqlDbType.BigInt)
            params(1) = GetParDecimal__IN("@variazione", variazione)

            ' No outer transaction is passed. A failure is logged and rethrown, so the caller's
            ' Catch runs and FillConto is skipped.
            EseguiSPInTransazione(_connConto, Nothing, "SP_UPDATE_VARIAZIONE_RIGA", params)
            Exit Sub

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Throw ex
        Finally
            KillConn(_connConto)
        End Try
    End Sub

#End Region



#Region "InputRemoto"


    ''' <summary>
    ''' Holds the article code that CallTxtCodArticoloKeyPress types into the entry box. The
    ''' scale-barcode routines set it just before calling that method.
    ''' </summary>
    Property CodiceArticolo() As String 'Gestione da Remoto 
        Get
            Return _codeItemSelected
        End Get
        Set(ByVal value As String)
            _codeItemSelected = value
        End Set
    End Property

    ''' <summary>
    ''' Exposes the entry text box, and every remote input method below writes into whichever box
    ''' this holds.
    ''' </summary>
    Public Property TxtCodArticolo() As System.Windows.Forms.TextBox 'Gestione da Remoto
        Get
            Return _txtCodArticolo
        End Get
        Set(ByVal value As System.Windows.Forms.TextBox)
            _txtCodArticolo = value
        End Set
    End Property

    Public Sub CallTxtCodArticoloKeyPressForBarcode()
        Try
            ' The simulated Enter is sent only when the box holds non-blank text, so an empty scan
            ' does nothing.
            If Not _txtCodArticolo.Text.Trim.Equals("") Then
                Me._txtCodArticolo_KeyPress(Me, New KeyPressEventArgs(ChrW(Keys.Enter)))
            End If
            Exit Sub
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Public Sub CallTxtCodArticoloKeyPress()
        Try

            'Solo da remoto.
            _txtCodArticolo.Text = " " & _codeItemSelected
            ' The code is written with a leading space before Enter is simulated, in the same form
            ' used by AggiuntaArticoloRemotaByCodiceArticolo and the order loader.
            Me._txtCodArticolo_KeyPress(Me, New KeyPressEventArgs(ChrW(Keys.Enter)))
            Exit Sub
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    Public Sub AggiuntaArticoloRemotaByCodiceArticolo(ByVal codiceArticolo As String, ByVal quantitaArticolo As Decimal, Optional ByVal impostaPrezzoArticolo As Boolean = False, Optional ByVal prezzoArticolo As Decimal = 0)
        Try


            'Solo da remoto.
            _txtCodArticolo.Text = " " & codiceArticolo
            ' _triggerCodiceEsatto is raised only for the duration of the simulated Enter and
            ' lowered right after.
            _triggerCodiceEsatto = True
            Me._txtCodArticolo_KeyPress(Me, New KeyPressEventArgs(ChrW(Keys.Enter)))
            _triggerCodiceEsatto = False
            ' Quantity and price are adjusted on the current row after the key handler has added
            ' the article. A quantity of 1 needs no change, and the price is set only when
            ' requested.
            If quantitaArticolo <> 1 Then ImpostaQuantitaArticoloCorrente(quantitaArticolo, False)
            If impostaPrezzoArticolo Then Me.ImpostaPrezzoArticoloCorrente(prezzoArticolo)
            Exit Sub
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Public Sub AggiuntaArticoloRemotaByCodiceBarcode(ByVal codiceBarcode As String)
        Try   'Solo da remoto.
            ' Barcodes are written as given, without the leading space used for article codes.
            _txtCodArticolo.Text = codiceBarcode
            _triggerCodiceEsatto = True
            Me._txtCodArticolo_KeyPress(Me, New KeyPressEventArgs(ChrW(Keys.Enter)))
            _triggerCodiceEsatto = False 'Cnf.2.0.3
            Exit Sub
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' ATTENZIONE!!!!! Cnf.8.0 Vendita snella libro al posto corretto: Timbretto lancia una richiesta di acquisto con un article id libro.
    ''' se il programma sta lavorando correttamente l acquisto va fatto, magari senza stampare il rag.fisc.
    ''' procedere con acquisti minimali e metterlo in una transazione SQL... per preservare le condizioni iniziali.
    ''' </summary>
    Public Function AggiuntaArticoloRemotaByCodiceArticoloDIRECT(ByVal codiceArticolo As String, ByVal quantitaArticolo As Decimal, ByVal prezzoArticolo As Decimal) As Long
        ' Returns -1 when the article code is not found or any step fails, otherwise the IDRiga
        ' assigned by WriteInConto.
        Dim resultId As Long = -1
        Try
            Dim prodotto As New NUOVOProdottoScontrino
            ' The article is read into a new product object and written to the bill directly,
            ' bypassing the text box and key handler.
            Dim rilevatoQuery As Boolean = GET_PRODOTTO_DA_CODICE_PRODOTTO(prodotto, codiceArticolo)
            If Not rilevatoQuery Then Exit Try

            prodotto.Quantita = quantitaArticolo
            prodotto.Euro = prezzoArticolo   'NON È NECESSARIO CONTROLLARE IL PREZZO PERCHE ESSA PUÒ E DEVE ESSERE ANCHE NEGATIVO E DIVERSO DA ZERO
            _rigaMultipla = True
            prodotto.CodiceListino = _codListinoOpzionato

            ' The article-count box and the free-sale and department flags are cleared before
            ' writing, so state left by an earlier entry does not carry into this row.
            _txtArticoliNumber.Text = ""
            _nextArticleFreeSell = False
            _nextArticleFreeSellSPECIAL = False
            _venditaDaVenditaReparti = False
            prodotto.IDRiga = WriteInConto(prodotto)
            resultId = prodotto.IDRiga
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
        Return resultId

    End Function

    Private Sub gestioneVenditaConPrezzoInBarcode(ByVal barcodePassato As String, ByVal codiceArticoloLetto As String, ByVal pesoArticolo As Decimal)

        Try

            ' Cnf.8.2.4 Rimozione materiale in comazione con alien reader e il triggering voluto.
            Dim startPeso As String = Mid(barcodePassato, 8, 5)
            Dim valoreInPeso As Decimal = 0
            ' Characters 8 to 12 of the barcode must be numeric. They are read as hundredths, so
            ' 01250 gives 12.50.
            If Not IsNumeric(startPeso) Then
                Msg.Info(_DG("09050526"), True)
                _txtCodArticolo.ResetText()
                _txtCodArticolo.Focus()
                Exit Try
            Else
                valoreInPeso = Decimal.Parse(startPeso) / 100
            End If

            ' The entry box and the free-sale and department flags are cleared before the article
            ' is added.
            _txtCodArticolo.ResetText()
            nextArticleFreeSell = False
            venditaDaVenditaReparti = False
            _rigaMultipla = True
            'End Cnf.8.2.4 Rimozione materiale in comazione con alien reader e il triggering voluto. 


            'Apri Conto
            CodiceArticolo = codiceArticoloLetto
            ' Adds the article by its code through the normal key handler, and the steps below act
            ' on the row that is current afterwards.
            CallTxtCodArticoloKeyPress()


            Dim quantitaDiArticoli As Decimal
            ' In price mode the barcode value becomes the row's price. Otherwise it is an amount
            ' divided by the unit price to get a quantity.
            If _VG_Leggi_BC_Bilance_ModePRZ_QTA1 Then

                ImpostaPrezzoArticoloCorrente(valoreInPeso)

            Else
                Dim prezzoProdotto As Decimal

                Dim _index As Integer = _gridDataNEW.CurrentRow.Index
                Dim _tbScontrinoROWS As DataRowCollection = _tbScontrino.Rows

                prezzoProdotto = Decimal.Parse(_tbScontrinoROWS(_index)("EURO").ToString)

                ' A zero unit price would leave the division undefined, so the sale stops here.
                If prezzoProdotto = 0 Then
                    Msg.Info(_DG("09050527"), True)
                    _txtCodArticolo.ResetText()
                    _txtCodArticolo.Focus()
                    Exit Try
                End If

                ' For example, 12.50 at a unit price of 25.00 gives 0.5. With rounding on, the
                ' quotient is rounded to 5 decimals with halves away from zero.
                quantitaDiArticoli = valoreInPeso / prezzoProdotto
                If _VG_leggi_bilance_arrotonda Then quantitaDiArticoli = Math.Round(quantitaDiArticoli, 5, MidpointRounding.AwayFromZero)

                If quantitaDiArticoli <> 1 Then ImpostaQuantitaArticoloCorrente(quantitaDiArticoli, False)
            End If


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    Private Sub gestioneVenditaConQtaInBarcode(ByVal barcodePassato As String, ByVal codiceArticoloLetto As String)
        Try
            Dim startPeso As String = Mid(barcodePassato, 8, 5)
            Dim valoreInPeso As Decimal = 0
            If Not IsNumeric(startPeso) Then
                Msg.Info(_DG("09050526"), True)
                _txtCodArticolo.ResetText()
                _txtCodArticolo.Focus()
                Exit Try
            Else
                ' The number of decimals in the five barcode digits is configurable. With 3, the
                ' digits 01250 give 1.25, and any setting outside 0 to 4 is treated as 2.
                Select Case _VG_Leggi_BC_Bilance_ModeQTA_Decimali
                    Case 0
                        valoreInPeso = Decimal.Parse(startPeso)
                    Case 1
                        valoreInPeso = Decimal.Parse(startPeso) / 10
                    Case 2
                        valoreInPeso = Decimal.Parse(startPeso) / 100
                    Case 3
                        valoreInPeso = Decimal.Parse(startPeso) / 1000
                    Case 4
                        valoreInPeso = Decimal.Parse(startPeso) / 10000
                    Case Else
                        valoreInPeso = Decimal.Parse(startPeso) / 100
                End Select
            End If

            _txtCodArticolo.ResetText()
            nextArticleFreeSell = False
            venditaDaVenditaReparti = False
            _rigaMultipla = True

            CodiceArticolo = codiceArticoloLetto
            CallTxtCodArticoloKeyPress()

            'il codice è giusto ... si deve tenere 
            Dim quantitaDiArticoli As Decimal = valoreInPeso
            ' The barcode value becomes the quantity directly, and 1 needs no change.
            If quantitaDiArticoli <> 1 Then ImpostaQuantitaArticoloCorrente(quantitaDiArticoli, False)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub


#End Region

#Region "InputRemotoLybro"

    Public Sub CTRLREMOTO_Lybro_CaricaOrdine()
        Try
            'Cnf.9.0
            Dim _retBuffer As String = ""
            ' Reads the pending order, with the last argument True only when _VG_errMode is 700.
            ' Results from 1 to 999999 mean success, and the other values pick the messages below.
            Dim risultatoLettura As Integer = I_Lybro.LetturaVenditaClienteAlunno(Me.Handle, _retBuffer, _VG_errMode = 700)
            Select Case risultatoLettura
                Case 1 To 999999
                    'Aggiungere al conto gli articoli.
                    Dim _clienteRecuperato As String = ""

                    ' The reply is split on carriage returns, and the loop stops before the last
                    ' two pieces. With three article lines and five pieces, the loop covers 0 to 2
                    ' and piece 3 gives the customer from its second field.
                    Dim rispostaDaSplittare() As String = _retBuffer.Split(ChrW(13))
                    If Not IsNothing(rispostaDaSplittare) Then
                        For i As Integer = 0 To rispostaDaSplittare.GetUpperBound(0) - 2
                            'Aggiungere l'articolo al conto.
                            Dim rispostaPerDettagliRiga As String() = rispostaDaSplittare(i).Split(";")
                            ' A valid article line splits on ';' into exactly 12 fields (upper
                            ' bound 11), and anything else aborts the load.
                            If Not IsNothing(rispostaPerDettagliRiga) AndAlso rispostaPerDettagliRiga.GetUpperBound(0) = 11 Then
                                '<lybroCode><TAB>;<descrizione><TAB>;<prezzoNettoInCentesimi><TAB>;<prezzoLordoInCentesimi><TAB>;<percentualeSconto><TAB>;<aliquotaIVA4-10-22><TAB>;<reparto=0><TAB>;<NumeroClienteLybro><TAB>;<cauzione in centesimi><TAB>;<tipofiguraretorno><TAB>;<tipofigura><TAB>;
                                Try
                                    LybroCodiceBUFFER = rispostaPerDettagliRiga(0)
                                    ' The description is the trimmed code passed through
                                    ' UniformaStringa with 20, followed by the description field.
                                    LybroDescrizioneBUFFER = UniformaStringa(rispostaPerDettagliRiga(0).Trim, 20, True) & rispostaPerDettagliRiga(1)
                                    'Perde il TAB finale NON BUTTA VIA....()

                                    LybroPrezzoNettoBUFFER = CInt(rispostaPerDettagliRiga(2)) / 100
                                    ' Money fields arrive in cents, so 1250 becomes 12.5. The
                                    ' quantity in field 10 is also divided by 100, so 100 means
                                    ' one piece.
                                    LybroPrezzoLordoBUFFER = CInt(rispostaPerDettagliRiga(3)) / 100
                                    LybroScontoPercentualeBUFFER = CInt(rispostaPerDettagliRiga(4)) / 100
                                    LybroAliquotaIVABUFFER = CInt(rispostaPerDettagliRiga(5))
                                    LybroRepartoBUFFER = rispostaPerDettagliRiga(6)
                                    'Perde il TAB finale NON BUTTA VIA....()
                                    Try
                                        ' A non-integer customer number raises an exception, which
                                        ' the enclosing Catch replaces with the generic
                                        ' nonconforming-reply message.
                                        LybroCodiceClienteBUFFER = CInt(rispostaPerDettagliRiga(7))
                                    Catch ex As Exception
                                        Throw New Exception("Valore Iva Lybro non conforme.")
                                    End Try

                                    LybroAccontoBUFFER = CInt(rispostaPerDettagliRiga(8)) / 100
                                    'Aggiungo la quantità
                                    LybroQuantitaBUFFER = CInt(rispostaPerDettagliRiga(10)) / 100
                                    'Aliquota IVA non doveva essere in conto perchè è implicita nella gestione reparti?
                                    Select Case LybroAliquotaIVABUFFER
                                        ' The VAT rate selects which configured article code is
                                        ' entered for this line, and only 0, 4, 10 and 22 are
                                        ' accepted.
                                        Case 0
                                            LybroCodiceTGSBUFFER = _VG_LYBRO_CodiceArticoloIva00
                                        Case 4
                                            LybroCodiceTGSBUFFER = _VG_LYBRO_CodiceArticoloIva04
                                        Case 10
                                            LybroCodiceTGSBUFFER = _VG_LYBRO_CodiceArticoloIva10
                                        Case 22
                                            LybroCodiceTGSBUFFER = _VG_LYBRO_CodiceArticoloIva22
                                        Case Else
                                            Msg.Info("Aliquota IVA di Lybro non conforme", True)
                                            ' Leaving here ends the whole load, and articles
                                            ' entered for earlier lines stay on the bill.
                                            Exit Sub
                                    End Select
                                Catch ex As Exception
                                    Msg.Info("Risposta di Lybro non conforme", True)
                                    Exit Sub
                                End Try
                            Else
                                Msg.Info("Risposta di Lybro non conforme", True)
                                Exit Sub
                            End If
                            ' Each accepted line enters its mapped article through the key
                            ' handler, and at that moment the BUFFER fields hold this line's
                            ' values.
                            _txtCodArticolo.Text = " " & LybroCodiceTGSBUFFER
                            Me._txtCodArticolo_KeyPress(Nothing, New KeyPressEventArgs(ChrW(Keys.Enter)))
                        Next

                        _clienteRecuperato = rispostaDaSplittare(rispostaDaSplittare.GetUpperBound(0) - 1).Split(";")(1)
                    Else
                        Msg.Info("Risposta di Lybro non conforme", True)
                        Exit Sub
                    End If
                    'Procedere con il Chiudi Conto.
                    If Msg.Question("Procedere con la chiusura del conto per il cliente " & _clienteRecuperato & "?", True) Then
                        ' Confirming closes the bill through the close button's click handler.
                        _btnChiudiConto_Click(Nothing, Nothing)
                        'Cnf.8.1
                        ' Lybro perde la vendita con il chiudi conto.
                    Else
                        '-La perde Annullando la vendita
                        Dim risultatoAnnullo As Integer = I_Lybro.AnnullaVenditaClienteAlunno(Me.Handle, LybroCodiceClienteBUFFER, _VG_errMode = 700)

                        ' On refusal the external sale is cancelled using the customer number from
                        ' the last article line read, and then the bill is cleared.
                        CTRLREMOTO_CancellaConto(False)
                        Exit Sub

                    End If
                    'Cnf.9.0 End

                Case -1
                    ' -1 reports that the external program is not reachable, while -2 and -3 exit
                    ' without a message.
                    Msg.Info("Verificare che il programma Lybro sia aperto", True)
                    Exit Sub
                Case -2
                    Exit Sub
                Case -3
                    Exit Sub
                Case -4
                    Msg.Info("Nessun libro in ordine per il cliente corrente in Lybro", True)
                    Exit Sub
                Case Else
                    'Errore non convenzionale.
                    Msg.Info("Errore non convenzionale", True)
                    Exit Sub
            End Select

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#End Region


    Private Function ZALVONOR_InterpreteGS1_128(ByVal barcodeGS1 As String, ByRef peso As Decimal, ByRef lotto As String) As String

        Dim _CodiceArticoloRichiesto As String = ""
        Dim _codicePlaceHolder As Integer = 0

        Dim _conn As New SqlClient.SqlConnection
        Try
            _conn.ConnectionString = CNS() ' _cns (Normale)
            _conn.Open()

            Dim params2() As SqlClient.SqlParameter ' parametri x Testata
            ReDim params2(4)

            ' The input is the raw barcode. The procedure fills four outputs: an external code, a
            ' weight, a lot and an article code.
            params2(0) = GetPar__IN("@BARCODE_GS1", barcodeGS1, SqlDbType.VarChar, 50)
            params2(1) = GetPar_OUT("@CODICEEXT", "", SqlDbType.VarChar, 50)
            params2(2) = GetParDecimal_OUT("@PESO", 0)
            params2(3) = GetPar_OUT("@LOTTO", "", SqlDbType.VarChar, 50)
            params2(4) = GetPar_OUT("@CODARTICOLO", "", SqlDbType.NVarChar, 16)

            EseguiSPInTransazione(_conn, Nothing, "ZALVONOR_SP_INTERPRETE_GS1_128", params2)

            ' The outputs are used only when all four are non-null. Otherwise peso and lotto are
            ' reset and an empty code is returned.
            If Not (IsDBNull(params2(1).Value)) AndAlso Not (IsDBNull(params2(2).Value)) AndAlso Not (IsDBNull(params2(3).Value)) AndAlso Not (IsDBNull(params2(4).Value)) Then
                ' Tutti gli output non sono a Null

                _codicePlaceHolder = params2(1).Value
                peso = params2(2).Value
                lotto = params2(3).Value.ToString
                ' The article code is trimmed before it is returned.
                _CodiceArticoloRichiesto = params2(4).Value.ToString.Trim
            Else
                _codicePlaceHolder = 0
                peso = 0
                lotto = ""
            End If

        Catch ex As Exception
            ' The error is logged but not rethrown. The caller gets an empty code, and peso and
            ' lotto keep whatever they held when the failure occurred.
            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            _CodiceArticoloRichiesto = ""
        Finally
            KillConn(_conn)
        End Try
        Return _CodiceArticoloRichiesto

    End Function
End Class
