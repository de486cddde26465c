' Reads and writes receipt data through stored procedures for the sales screen: it applies or
' removes promotions on the active account, reads a count and a fidelity-discounted total, asks
' the operator for an article description, and turns a typed product code or a scanned barcode
' into a NUOVOProdottoScontrino. Each database method opens its own SqlConnection from
' GestioneDB.CNS, fills an array of parameters, runs the procedure through
' GestioneDB.EseguiSPInTransazione with Nothing as the second argument, reads output values by
' array index, and always hands the connection to GestioneDB.KillConn in Finally. The product
' lookups first call checkIsEdicola or checkIsEdicolaBarcodeTrovati to choose a branch, then call
' GetArticoloForGrid or GetArticoloEdicolaForGrid. They share the active account index _idCA, the
' account array _matriceConti, the _VG_ settings, Operatore and AppParameters. Error handling
' differs: some methods show the error and carry on, while others rethrow it to the caller.
Imports System.IO

Partial Public Class A012_Scontrino
    Inherits UserControl

    '****************************************************************************************
    '*** PROMOZIONI PER CATEGORIA SOGLIA
    '****************************************************************************************
    Private Sub PROMOZIONI_APPLICA_RIMUOVI(ByVal contoAttivo As Long, Optional ByVal RIMUOVI As Boolean = False)

        ' Applies or, with RIMUOVI True, removes the promotions of the account contoAttivo through
        ' one procedure. The connection is created outside Try so that Finally can pass it to
        ' KillConn even when Open fails.
        Dim mySQLConn As New SqlClient.SqlConnection

        ' Any exception is traced and shown through Msg.Err and then swallowed, so the caller gets
        ' no signal of whether the promotions changed.
        Try
            ' --------------------------------------------------------------------
            'Apertura connessione
            mySQLConn.ConnectionString = GestioneDB.CNS
            mySQLConn.Open()

            ' PREPARAZIONE DEL COMANDO
            Dim ParsSP(3) As SqlClient.SqlParameter

            ParsSP(0) = GestioneDB.GetPar__IN("@contoAttivo", contoAttivo)
            ' Operator code and station go as fixed-length NChar of 16 and 10, so the database
            ' receives them padded with spaces.
            ParsSP(1) = GestioneDB.GetPar__IN("@codOperatore", Operatore._codice, SqlDbType.NChar, 16)
            ParsSP(2) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            ' RIMUOVI defaults to False, so a call with only the account applies promotions; it is
            ' sent as a Bit.
            ParsSP(3) = GestioneDB.GetPar__IN("@RIMUOVI", RIMUOVI, SqlDbType.Bit)

            ' INSERT OR UPDATE
            GestioneDB.EseguiSPInTransazione(mySQLConn, Nothing, "PROMOZIONI_APPLICA_RIMUOVI", ParsSP)

        Catch ex As Exception
            Dim errMSG As String = GestioneErrori.TraceErr(ex, _VG_errRoot)
            Msg.Err(errMSG, True)
        Finally

            ' --------------------------------------------------------------------
            'Chiusura connessione
            GestioneDB.KillConn(mySQLConn)

        End Try
    End Sub

    ''' <summary>
    ''' Same flow as PROMOZIONI_APPLICA_RIMUOVI, plus the customer code as a fourth parameter for
    ''' the reserved-promotions procedure; the array therefore holds five parameters, indices 0 to
    ''' 4, with RIMUOVI moved to the last slot.
    ''' </summary>
    Private Sub PROMOZIONI_RISERVATE_APPLICA_RIMUOVI(ByVal contoAttivo As Long, ByVal codiceCliente As String, Optional ByVal RIMUOVI As Boolean = False)

        Dim mySQLConn As New SqlClient.SqlConnection

        Try
            ' --------------------------------------------------------------------
            'Apertura connessione
            mySQLConn.ConnectionString = GestioneDB.CNS
            mySQLConn.Open()

            ' PREPARAZIONE DEL COMANDO
            Dim ParsSP(4) As SqlClient.SqlParameter

            ParsSP(0) = GestioneDB.GetPar__IN("@contoAttivo", contoAttivo)
            ParsSP(1) = GestioneDB.GetPar__IN("@codOperatore", Operatore._codice, SqlDbType.NChar, 16)
            ParsSP(2) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            ' The customer code is sent as NChar(16), the same width used for the operator code.
            ParsSP(3) = GestioneDB.GetPar__IN("@codCliente", codiceCliente, SqlDbType.NChar, 16)
            ParsSP(4) = GestioneDB.GetPar__IN("@RIMUOVI", RIMUOVI, SqlDbType.Bit)

            ' INSERT OR UPDATE
            GestioneDB.EseguiSPInTransazione(mySQLConn, Nothing, "PROMOZIONI_RISERVATE_APPLICA_RIMUOVI", ParsSP)

        Catch ex As Exception
            Dim errMSG As String = GestioneErrori.TraceErr(ex, _VG_errRoot)
            Msg.Err(errMSG, True)
        Finally
            ' --------------------------------------------------------------------
            'Chiusura connessione
            GestioneDB.KillConn(mySQLConn)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the count that SP_SODEXO_COUNT_REPARTO_ZERO writes to its output for the given
    ''' account and station. On any exception the error is shown and the starting value 0 is
    ''' returned, so 0 can mean either nothing counted or a failure.
    ''' </summary>
    Private Function SODEXOcountRepartoZero(ByVal idConto As Long) As Integer

        Dim countRepartoZero As Integer = 0

        Dim mySQLConn As New SqlClient.SqlConnection

        Try
            ' --------------------------------------------------------------------
            'Apertura connessione
            mySQLConn.ConnectionString = GestioneDB.CNS
            mySQLConn.Open()

            ' PREPARAZIONE DEL COMANDO
            Dim ParsSP(2) As SqlClient.SqlParameter

            ParsSP(0) = GestioneDB.GetPar__IN("@idConto", idConto)
            ParsSP(1) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            ' Output parameter at index 2; its Value is copied into countRepartoZero once the
            ' procedure has run, and a failed conversion lands in the Catch with the result still
            ' 0.
            ParsSP(2) = GestioneDB.GetPar_OUT("@countRepartoZero", Nothing, SqlDbType.Int)

            ' LETTURA DALL'SP
            GestioneDB.EseguiSPInTransazione(mySQLConn, Nothing, "SP_SODEXO_COUNT_REPARTO_ZERO", ParsSP)

            ' PARSING DEI RISULTATI
            countRepartoZero = ParsSP(2).Value

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
        Finally
            GestioneDB.KillConn(mySQLConn)
        End Try

        Return countRepartoZero

    End Function

    ''' <summary>
    ''' Shows the on-screen keyboard V014_CommonKeyboard until the operator enters non-blank text,
    ''' and returns that text trimmed. On an exception it shows the error and returns the empty
    ''' string set at the start.
    ''' </summary>
    Private Function RichiestaDescrizioneArticolo(ByVal descrizioneProposta As String) As String

        RichiestaDescrizioneArticolo = ""

        Try

            Dim vError As Boolean

            ' The TextBox is never placed on a form; it is passed to the keyboard's constructor
            ' and its Text is read after the dialog closes, so it carries the typed value.
            Dim txtD As New TextBox
            txtD.Text = descrizioneProposta
            vError = False
            Do
                vError = False
                ' A new keyboard is built on each pass and disposed as soon as ShowDialog returns.
                Dim tastiera As New V014_CommonKeyboard(_chiamante, Nothing, 0, 0, descrizioneProposta, "", txtD, 0)
                With tastiera
                    .specialModePIVANumericControl = False
                    .ShowDialog()
                    .Dispose()
                End With
                tastiera = Nothing

                '------------
                '-<<->->->->->-
                If txtD.Text.Trim.Length = 0 Then
                    ' Blank input is refused: the text is reset to the proposed description and
                    ' the loop shows the keyboard again. For example "   " trims to length 0 and
                    ' triggers another round; if descrizioneProposta is itself blank, the operator
                    ' must type something to leave.
                    Msg.Info("Descrizione vuota non consentita.", True, 0)
                    txtD.Text = descrizioneProposta
                    vError = True
                End If
                '-<<->->->->->-
                '------------
            Loop While (vError)

            ' Leading and trailing spaces are dropped, so " Pane " comes back as "Pane".
            RichiestaDescrizioneArticolo = txtD.Text.Trim

        Catch ex As Exception
            'TRACEA QUI IL MESSAGGIO
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Function

    ''' <summary>
    ''' Asks SP_SELECT_TOTALESCONTATO_BY_FIDELITY_BY_BARCODE for the total of the active account
    ''' _idCA after the fidelity card's discount, and returns the discount, the new total and an
    ''' outcome code through the ByRef arguments.
    ''' </summary>
    Private Sub calcoloTotaleForFidelity(ByVal barcodeFidelity As String,
                                         ByRef scontoMaggiorazione As Decimal, ByRef totContoWithfidelity As Decimal,
                                         ByRef err As Short)

        ' err starts at 1, so if an exception stops the method before the outcome is read, the
        ' caller sees 1, the same code used for a non-unique barcode.
        err = 1
        Dim mySQLConn As New SqlClient.SqlConnection
        Dim myCommandSql As SqlClient.SqlCommand = Nothing
        Dim outP As New SqlClient.SqlParameter
        Dim appTypeP As New SqlClient.SqlParameter

        Try
            ' --------------------------------------------------------------------
            'Apertura connessione
            mySQLConn.ConnectionString = GestioneDB.CNS
            mySQLConn.Open()

            ' PREPARAZIONE DEL COMANDO
            Dim ParsSP(7) As SqlClient.SqlParameter

            ParsSP(0) = GestioneDB.GetPar__IN("@idConto", _idCA)
            ParsSP(1) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            ' The exempt-mode flag is derived from the active account's customer code through
            ' _VG_vendita_variazioneArticoliEsenti_DINAMICO.
            ParsSP(2) = GestioneDB.GetPar__IN("@modalityEsente", _VG_vendita_variazioneArticoliEsenti_DINAMICO(_matriceConti(_idCA).codiceCliente), SqlDbType.Bit)
            ' Decimals sent to the procedure: 4 when _VG_PRECISIONEPREZZI_Attivo is True,
            ' otherwise 2, passed as a TinyInt.
            Dim num_dec_attivi As Integer = IIf(_VG_PRECISIONEPREZZI_Attivo = True, 4, 2)
            ParsSP(3) = GestioneDB.GetPar__IN("@decimali", num_dec_attivi, SqlDbType.TinyInt)
            ParsSP(4) = GestioneDB.GetPar__IN("@barcode", barcodeFidelity, SqlDbType.NVarChar, 50)
            ' Indices 5 to 7 are outputs: outcome, discounted total and discount, read back in
            ' that order right after the call.
            ParsSP(5) = GestioneDB.GetPar_OUT("@esito", Nothing, SqlDbType.TinyInt)
            ParsSP(6) = GestioneDB.GetParDecimal_OUT("@totaleContoScontato", Nothing)
            ParsSP(7) = GestioneDB.GetParDecimal_OUT("@scontoMaggiorazione", Nothing)


            GestioneDB.EseguiSPInTransazione(mySQLConn, Nothing, "SP_SELECT_TOTALESCONTATO_BY_FIDELITY_BY_BARCODE", ParsSP)

            ' The totals are copied to the ByRef arguments whatever the outcome, so a caller must
            ' test err before using them.
            err = ParsSP(5).Value
            totContoWithfidelity = ParsSP(6).Value
            scontoMaggiorazione = ParsSP(7).Value

            ' Outcome 1 means the barcode is not unique and 2 means the discount would make the
            ' total negative, so the card is not charged; any other value shows no message.
            If err = 1 Then
                Msg.Info("IL BARCODE PASSATO NON E' UNIVOCO", True)
            ElseIf err = 2 Then
                Msg.Info("LO SCONTO FIDELITY porta il totale in negativo, pertanto la CARD non verrà scaricata!", True)
            End If

        Catch ex As Exception
            'TRACEA QUI IL MESSAGGIO
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
        Finally
            GestioneDB.KillConn(mySQLConn)
        End Try
    End Sub

    ''' <summary>
    ''' Resolves a typed product code into PRD_RESULT and returns True only when the result has both
    ''' Descrizione and Codice. Edicola articles are looked up with GetArticoloEdicolaForGrid and
    ''' are refused whenever the account's totaleBuoni is nonzero; other articles use
    ''' GetArticoloForGrid and are refused only when they are exempt and totaleBuoni is nonzero.
    ''' </summary>
    Private Function GET_PRODOTTO_DA_CODICE_PRODOTTO(ByRef PRD_RESULT As NUOVOProdottoScontrino, ByVal codiceProdotto As String) As Boolean

        GET_PRODOTTO_DA_CODICE_PRODOTTO = False
        Dim player As Media.SoundPlayer
        Try
            ' GESTIONE EDICOLA
            If checkIsEdicola(codiceProdotto.Trim) = True Then
                ' An edicola article cannot be added while the active account has vouchers
                ' (totaleBuoni not zero); the function exits with False and PRD_RESULT unchanged.
                If _matriceConti(_idCA).totaleBuoni <> 0 Then
                    Msg.Info(_DG("88880583") & vbNewLine & _DG("88880584"), True, 0)
                    Exit Function
                Else
                    PRD_RESULT = GetArticoloEdicolaForGrid(codiceProdotto.Trim, False, _triggerCodiceEsatto)

                    ' Or means a result missing either the description or the code counts as not
                    ' found.
                    If PRD_RESULT.Descrizione = Nothing Or PRD_RESULT.Codice = Nothing Then
                        Msg.Info(_DG("09050530"), True, 0)
                        Exit Function
                    Else
                        GET_PRODOTTO_DA_CODICE_PRODOTTO = True
                    End If
                End If
            Else
                ' GESTIONE ARTICOLO ESENTE \ LIMITAZIONE LETTURA
                If checkIsArticoloEsente(codiceProdotto.Trim, False) = True And _matriceConti(_idCA).totaleBuoni <> 0 Then
                    Msg.Info(_DG("88880583") & vbNewLine & _DG("88880584"), True, 0)
                    Exit Function
                End If

                PRD_RESULT = GetArticoloForGrid(codiceProdotto.Trim, False)

                If PRD_RESULT.Descrizione = Nothing Or PRD_RESULT.Codice = Nothing Then
                    ' The not-found sound plays only if the file exists; SoundPlayer.Play plays
                    ' asynchronously, so the message below appears while it sounds.
                    If File.Exists("C:\PROGETTI_RETAIL\MASTER\SUONI\notArticleFound.wav") Then
                        player = New Media.SoundPlayer("C:\PROGETTI_RETAIL\MASTER\SUONI\notArticleFound.wav")
                        player.Play()
                    End If
                    ' When tracing of missing articles is on, a log entry records the time, the
                    ' operator's name and the untrimmed code, ending with "#".
                    If _VG_vendita_traceArticoliNonPresenti Then
                        Dim strMsg As String = _DG("09050531") & vbNewLine & _DG("09050532") & Now & vbNewLine & _DG("09050533") & Operatore._nome &
                                    vbNewLine & _DG("09050534") & codiceProdotto & "#"
                        GestioneErrori.TraceMsg(_VG_errRoot, strMsg, "", False)

                    End If
                    Msg.Info(_DG("88880537"), False, 0)
                    Exit Function
                Else
                    GET_PRODOTTO_DA_CODICE_PRODOTTO = True
                End If
            End If
            ' Every Exit Function path returns the False set at the start; only the two found
            ' branches set True.
            Return GET_PRODOTTO_DA_CODICE_PRODOTTO

        Catch ex As Exception
            'TRACEA QUI IL MESSAGGIO
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Function

    ''' <summary>
    ''' Resolves a scanned barcode. One call to checkIsEdicolaBarcodeTrovati returns how many
    ''' barcodes match plus the edicola and weight-sale flags. Exactly one match leads to an
    ''' edicola, weight-sale or ordinary lookup; any other count shows a message and returns False.
    ''' </summary>
    Private Function GET_PRODOTTO_DA_CODICE_BARCODE(ByRef PRD_RESULT As NUOVOProdottoScontrino, ByVal barcodeProdotto As String) As Boolean

        GET_PRODOTTO_DA_CODICE_BARCODE = False
        Dim player As Media.SoundPlayer

        Try

            Dim numeroBarcode As Integer = 0
            Dim isEdicola As Boolean = False
            Dim isVenditaAPeso As Boolean = False
            Dim pesoArticoloVenditaAPeso As Decimal = Nothing
            Dim codArticoloVenditaAPeso As String = String.Empty

            ' All five results come back through ByRef arguments; the local defaults above are
            ' sent as the starting values of the output parameters.
            checkIsEdicolaBarcodeTrovati(barcodeProdotto.Trim, numeroBarcode, isEdicola, isVenditaAPeso, pesoArticoloVenditaAPeso, codArticoloVenditaAPeso)

            If numeroBarcode = 1 Then
                ' TROVATO UN SOLO BARCODE
                ' RISOLVILO NORMALMENTE
                ' **********************************************************************************************************************************************
                If isEdicola = True Then
                    ' GESTIONE EDICOLA
                    If _matriceConti(_idCA).totaleBuoni <> 0 Then
                        Msg.Info(_DG("88880583") & vbNewLine & _DG("88880584"), True, 0)

                        Exit Function
                    Else
                        ' Edicola lookup by barcode; when both description and code come back
                        ' empty, GetArticoloByList is tried as a fallback.
                        PRD_RESULT = GetArticoloEdicolaForGrid(barcodeProdotto.Trim, True, False)

                        If PRD_RESULT.Descrizione = Nothing And PRD_RESULT.Codice = Nothing Then
                            PRD_RESULT = GetArticoloByList()
                        End If

                        ' After the fallback, a result still missing either field is refused.
                        If PRD_RESULT.Descrizione = Nothing Or PRD_RESULT.Codice = Nothing Then
                            Msg.Info(_DG("09050535"), True, 0)
                            Exit Function
                        Else
                            GET_PRODOTTO_DA_CODICE_BARCODE = True
                        End If
                    End If
                ElseIf isVenditaAPeso = True Then
                    ' vendita a peso
                    If _VG_Leggi_BC_Bilance_ModeQTA = False Then
                        ' Weight-sale barcodes: _VG_Leggi_BC_Bilance_ModeQTA chooses between the
                        ' price-in-barcode routine, which also gets the weight from the lookup,
                        ' and the quantity-in-barcode routine. This path leaves PRD_RESULT
                        ' unassigned and the function returns False.
                        gestioneVenditaConPrezzoInBarcode(barcodeProdotto.Trim, codArticoloVenditaAPeso, pesoArticoloVenditaAPeso)
                    Else
                        gestioneVenditaConQtaInBarcode(barcodeProdotto.Trim, codArticoloVenditaAPeso)
                    End If
                Else
                    ' GESTIONE ARTICOLO ESENTE \ LIMITAZIONE LETTURA
                    If checkIsArticoloEsente(barcodeProdotto.Trim, True) = True And _matriceConti(_idCA).totaleBuoni <> 0 Then
                        Msg.Info(_DG("88880583") & vbNewLine & _DG("88880584"), True, 0)

                        Exit Function
                    End If

                    PRD_RESULT = GetArticoloForGrid(barcodeProdotto.Trim, True)

                    If PRD_RESULT.Descrizione = Nothing Or PRD_RESULT.Codice = Nothing Then

                        ' ARTICOLO NON TROVATO
                        If _VG_vendita_traceArticoliNonPresenti Then
                            Dim strMsg As String = _DG("09050536") & vbNewLine & _DG("09050537") & Now & vbNewLine & _DG("09050538") & Operatore._nome &
                                        vbNewLine & _DG("09050539") & barcodeProdotto & "#"
                            GestioneErrori.TraceMsg(_VG_errRoot, strMsg, "", False)

                        End If

                        ' With _VG_LYBRO_Attiva on, a missing article gives no sound and no
                        ' message; only the trace entry, when enabled, records it.
                        If _VG_LYBRO_Attiva = False Then
                            If File.Exists("C:\PROGETTI_RETAIL\MASTER\SUONI\notArticleFound.wav") Then
                                player = New Media.SoundPlayer("C:\PROGETTI_RETAIL\MASTER\SUONI\notArticleFound.wav")
                                player.Play()
                            End If
                            Msg.Info(_DG("88880537"), False, 0)
                        End If
                        Exit Function
                    Else
                        GET_PRODOTTO_DA_CODICE_BARCODE = True
                    End If

                End If
            Else

                Select Case numeroBarcode
                    Case 0
                        ' NON TROVATO NESSUN BARCODE
                        ' ALLORA VALUTA GESTIONE ARTICOLI NON CATALOGATI
                        ' **********************************************************************************************************************************************
                        Dim barcodeOpzionei As String = String.Empty

                        If barcodeOpzionei <> String.Empty Then

                            PRD_RESULT = GetArticoloForGrid(barcodeOpzionei.Trim, False)

                            If PRD_RESULT.Descrizione = Nothing Or PRD_RESULT.Codice = Nothing Then

                                ' ARTICOLO NON TROVATO
                                If _VG_vendita_traceArticoliNonPresenti Then
                                    Dim strMsg As String = _DG("09050536") & vbNewLine & _DG("09050537") & Now & vbNewLine & _DG("09050538") & Operatore._nome &
                                                vbNewLine & _DG("09050539") & barcodeProdotto & "#"
                                    GestioneErrori.TraceMsg(_VG_errRoot, strMsg, "", False)

                                End If

                                If _VG_LYBRO_Attiva = False Then
                                    If File.Exists("C:\PROGETTI_RETAIL\MASTER\SUONI\notArticleFound.wav") Then
                                        player = New Media.SoundPlayer("C:\PROGETTI_RETAIL\MASTER\SUONI\notArticleFound.wav")
                                        player.Play()
                                    End If
                                    Msg.Info(_DG("88880537"), False, 0)
                                End If

                                Exit Function
                            Else
                                GET_PRODOTTO_DA_CODICE_BARCODE = True
                            End If

                            ' INSERIMENTO BARC NON CATALOGATO
                        Else

                            ' No barcode matched: the miss is logged, when tracing is on, with its
                            ' own set of message texts, then the same sound and message rule gated
                            ' by _VG_LYBRO_Attiva applies.
                            If _VG_vendita_traceArticoliNonPresenti Then
                                Dim strMsg As String = _DG("09050540") & vbNewLine & _DG("09050541") & vbNewLine & _DG("09050542") & Now & vbNewLine & _DG("09050543") & Operatore._nome &
                                            vbNewLine & _DG("09050544") & barcodeProdotto & "#"
                                GestioneErrori.TraceMsg(_VG_errRoot, strMsg, "", False)
                            End If

                            If _VG_LYBRO_Attiva = False Then
                                If File.Exists("C:\PROGETTI_RETAIL\MASTER\SUONI\notArticleFound.wav") Then
                                    player = New Media.SoundPlayer("C:\PROGETTI_RETAIL\MASTER\SUONI\notArticleFound.wav")
                                    player.Play()
                                End If
                                Msg.Info(_DG("88880537"), False, 0)
                            End If
                            Exit Function
                        End If

                    Case 1

                    ' Two matches mean the same barcode points to different articles; the operator
                    ' is told and the function returns False.
                    Case 2
                        ' TROVATI PIU BARCODE UGUALI CON ARTICOLI DIVERSI
                        Msg.Info(_DG("09050646") & vbNewLine & _DG("09050545"), True, 0)


                    ' Any other count, including a negative one, shows a generic error message and
                    ' returns False.
                    Case Else
                        ' ERRORE GENERICO
                        Msg.Info(_DG("09050546") & vbNewLine & _DG("09050547"), True, 0)
                End Select
            End If

        Catch ex As Exception
            'TRACEA QUI IL MESSAGGIO
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

        ' Single exit point: the result stays False unless a found branch set True or an exception
        ' left it False.
        Return GET_PRODOTTO_DA_CODICE_BARCODE
    End Function

    ''' <summary>
    ''' Creates or updates a product for a barcode through SP_MONDADORI_GESTIONE_PRODOTTO, using the
    ''' configured supplier and brand, the company and the user, and returns the product code in
    ''' code. Every failure is passed to the caller.
    ''' </summary>
    Private Sub inserisciProdottoMondadori(ByVal bc As String, ByRef code As String)

        Dim mySQLConn As New SqlClient.SqlConnection

        Try
            ' --------------------------------------------------------------------
            'Apertura connessione
            mySQLConn.ConnectionString = GestioneDB.CNS
            mySQLConn.Open()

            ' PREPARAZIONE DEL COMANDO
            Dim ParsSP(6) As SqlClient.SqlParameter

            ParsSP(0) = GestioneDB.GetPar__IN("@codFornitore", _VG_MONDADORI_FORNITORE, SqlDbType.NChar, 16)
            ParsSP(1) = GestioneDB.GetPar__IN("@CodMarca", _VG_MONDADORI_MARCA, SqlDbType.NChar, 16)
            ParsSP(2) = GestioneDB.GetPar__IN("@barcode", bc, SqlDbType.NChar, 13)
            ParsSP(3) = GestioneDB.GetPar__IN("@codazienda", AppParameters.Azienda, SqlDbType.NChar, 3)
            ParsSP(4) = GestioneDB.GetPar_OUT("@msg", String.Empty, SqlDbType.VarChar, 200)
            ParsSP(5) = GestioneDB.GetPar__IN("@utente", AppParameters.Utente, SqlDbType.NChar, 10)
            ParsSP(6) = GestioneDB.GetPar_OUT("@code", String.Empty, SqlDbType.NChar, 16)

            ' INSERT OR UPDATE
            GestioneDB.EseguiSPInTransazione(mySQLConn, Nothing, "SP_MONDADORI_GESTIONE_PRODOTTO", ParsSP)

            ' VERIFICA PARAMETRI DI USCITA
            If ParsSP(4).Value <> String.Empty Then
                ' A non-empty @msg output is treated as a failure: its text becomes the exception
                ' message, which the Catch below rethrows.
                Throw New Exception(ParsSP(4).Value)
            End If

            ' The code output is NChar(16), which pads with spaces, so it is trimmed: "ABC" comes
            ' back padded to 16 characters and is returned as "ABC".
            code = ParsSP(6).Value.ToString.Trim

        Catch ex As Exception
            Throw ex
        Finally
            ' --------------------------------------------------------------------
            'Chiusura connessione
            GestioneDB.KillConn(mySQLConn)
        End Try

    End Sub

    ''' <remarks>DATA CREAZIONE 10/01/2017</remarks>
    Private Function checkIsEdicola(ByVal codiceArticolo As String) As Boolean

        ' Returns True when the article code belongs to the edicola; errors are traced and
        ' rethrown rather than shown.
        checkIsEdicola = False

        Dim mySQLConn As New SqlClient.SqlConnection

        Try
            ' --------------------------------------------------------------------
            'Apertura connessione
            mySQLConn.ConnectionString = GestioneDB.CNS
            mySQLConn.Open()

            ' PREPARAZIONE DEL COMANDO
            Dim ParsSP(1) As SqlClient.SqlParameter

            ParsSP(0) = GestioneDB.GetPar__IN("@codarticolo", codiceArticolo, SqlDbType.NChar, 16)
            ParsSP(1) = GestioneDB.GetPar_OUT("@isNotEdicola", Nothing, SqlDbType.Bit)

            ' LETTURA DALL'SP
            GestioneDB.EseguiSPInTransazione(mySQLConn, Nothing, "SP_CHECK_CODARTICOLO_EDICOLA", ParsSP)

            ' The procedure reports the opposite flag, @isNotEdicola, so it is negated here to
            ' mean "is edicola".
            checkIsEdicola = Not ParsSP(1).Value

        Catch ex As Exception
            'TRACEA QUI IL MESSAGGIO
            GestioneErrori.TraceErr(ex, _VG_errRoot)
            ' Rethrowing lets callers such as GET_PRODOTTO_DA_CODICE_PRODOTTO handle the failure
            ' in their own Catch.
            Throw ex
        Finally
            GestioneDB.KillConn(mySQLConn)
        End Try


    End Function

    ''' <remarks>
    ''' data di creazione 18/02/2017 
    ''' </remarks>
    Private Sub checkIsEdicolaBarcodeTrovati(ByVal barcode As String, ByRef numeroBarcode As Integer, ByRef isEdicola As Boolean, ByRef isVenditaAPeso As Boolean, ByRef pesoArticoloVenditaAPeso As Decimal, ByRef codArticoloVenditaAPeso As String)

        ' Fills the five ByRef results from SP_CHECK_BARCODE_EDICOLA in one round trip; their
        ' current values are sent as the starting values of the output parameters, and
        ' _VG_leggi_bilance tells the procedure whether weight sales are enabled.
        Dim mySQLConn As New SqlClient.SqlConnection

        Try
            ' --------------------------------------------------------------------
            'Apertura connessione
            mySQLConn.ConnectionString = GestioneDB.CNS
            mySQLConn.Open()

            ' PREPARAZIONE DEL COMANDO
            Dim ParsSP(6) As SqlClient.SqlParameter
            ParsSP(0) = GestioneDB.GetPar__IN("@codebarcode", barcode, SqlDbType.NChar, 20)
            ParsSP(1) = GestioneDB.GetPar_OUT("@rows", numeroBarcode, SqlDbType.Int)
            ParsSP(2) = GestioneDB.GetPar_OUT("@isEdicola", isEdicola, SqlDbType.Bit)
            ParsSP(3) = GestioneDB.GetPar_OUT("@isVenditaAPeso", isVenditaAPeso, SqlDbType.Bit)
            ' The weight comes back as a SQL Float and is copied into a Decimal argument.
            ParsSP(4) = GestioneDB.GetPar_OUT("@pesoArticoloVenditaAPeso", pesoArticoloVenditaAPeso, SqlDbType.Float)
            ParsSP(5) = GestioneDB.GetPar_OUT("@codArticoloVenditaAPeso", codArticoloVenditaAPeso, SqlDbType.NChar, 16)
            ParsSP(6) = GestioneDB.GetPar__IN("@VENDITA_A_PESO_ON", _VG_leggi_bilance, SqlDbType.Bit)

            ' LETTURA DALL'SP
            GestioneDB.EseguiSPInTransazione(mySQLConn, Nothing, "SP_CHECK_BARCODE_EDICOLA", ParsSP)

            ' PARSING DEI RISULTATI
            numeroBarcode = ParsSP(1).Value
            isEdicola = ParsSP(2).Value
            isVenditaAPeso = ParsSP(3).Value
            pesoArticoloVenditaAPeso = ParsSP(4).Value
            codArticoloVenditaAPeso = ParsSP(5).Value

        Catch ex As SqlClient.SqlException
            'TRACEA QUI IL MESSAGGIO
            GestioneErrori.TraceErr(ex, _VG_errRoot)
            ' Only SqlException is traced here and rethrown; any other exception, such as a failed
            ' conversion of an output value, passes up untraced, and Finally still closes the
            ' connection.
            Throw ex
        Finally
            GestioneDB.KillConn(mySQLConn)
        End Try

    End Sub

End Class
