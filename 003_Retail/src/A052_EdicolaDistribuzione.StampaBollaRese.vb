' Prints newsstand delivery and return notes, records copies returned by a client, rings
' unreturned copies onto the till, and finds the distribution where a product is still out.
' Pressing the return button calls InserisciResa, which gets a return number, prints the return
' note and writes every flagged row in one transaction. Only when that succeeds does
' EffettuaVenditeDeiNonResi sell the remaining copies on the main form's receipt. These routines
' share _matriceProdottiDistribuzioneCorrente, _codiceEvasioneCorrente and _clienteSelezionato.
' The array helpers grow and shrink the client and product arrays one slot at a time.
Imports System.Data.SqlClient
Imports System.Drawing.Printing


Partial Public Class A052_EdicolaDistribuzione
    Inherits System.Windows.Forms.Form


#Region " VARIABILI GLOBALI "

#End Region



#Region " METODI PRIVATI "


#Region " GENERAZIONE CODICE "

    Private Function AUTOINCID_Distribuzioni_Satelliti() As String
        Dim MySQLConnection As New SqlConnection()
        Dim MySQLCommand As SqlCommand = Nothing
        Dim parAutoINC As New SqlParameter
        Dim NuovoCodice As String = ""
        Try
            'Apro la connessione con il database 
            If IsNothing(MySQLConnection) Then MySQLConnection = New SqlConnection()
            MySQLConnection.ConnectionString = GestioneDB.CNS
            MySQLConnection.Open()

            MySQLCommand = MySQLConnection.CreateCommand

            'Creo lista parametri
            With MySQLCommand
                .CommandText = "SP_RALRETOR_AUTOINCID_DISTRIBUZIONI_SATELLITI"
                .CommandType = Data.CommandType.StoredProcedure
            End With
            AddParameter(MySQLCommand, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, System.Data.SqlDbType.NChar, 3)
            AddParameter(MySQLCommand, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, System.Data.SqlDbType.NChar, 3)
            ' The output is declared NChar 16, so the code comes back fixed-width and may carry
            ' trailing spaces. The initial value 0 only gives the parameter a value before the
            ' call.
            parAutoINC = AddParameter(MySQLCommand, "@code", System.Data.ParameterDirection.Output, 0, System.Data.SqlDbType.NChar, 16)
            'Apro la connessione al DB in sessione ed eseguo la SP
            Call MySQLCommand.ExecuteNonQuery()
            'Valorizzo il nuovo codice ricevuto dallo step di autoincremento
            If Not IsNothing(parAutoINC) Then
                NuovoCodice = parAutoINC.Value
            End If

        Catch Err As Exception
            Msg.Err(GestioneErrori.TraceErr(Err, _VG_errRoot), True)

        End Try

        Return NuovoCodice

    End Function

#End Region

#Region " STAMPA BOLLA "

    ''' <summary>
    ''' Builds the report data for the current distribution and opens it in the report viewer. A
    ''' tipobolla of 1 selects the outgoing-note template and a "BE-" file in BOLLE_EVASE. Any other
    ''' value selects the return-note template and a "BR-" file in BOLLE_RESE. Errors are shown, not
    ''' thrown.
    ''' </summary>
    Private Sub _Stampa_bolla(ByVal tipobolla As Integer, ByVal codevasione As String)
        Try
            ' In VB the bound is the last index, so this declares four report parameters, 0 to 3.
            Dim parameters(3) As _Strutture.ParametroReport

            Dim Data_Ora_Evasione As DateTime
            Data_Ora_Evasione = Now


            parameters(0).NomeCampo = "dataEvasione"
            parameters(0).Valore = Data_Ora_Evasione
            parameters(1).NomeCampo = "codEvasione"
            parameters(1).Valore = codevasione
            parameters(2).NomeCampo = "cliente"
            parameters(2).Valore = _clienteSelezionato.Denominazione
            parameters(3).NomeCampo = "codiceAssociato"
            ' The value passed as "codiceAssociato" is the client's annotations text that
            ' RecuperaCodiceAssociato reads over its own connection.
            parameters(3).Valore = Me.RecuperaCodiceAssociato(_clienteSelezionato.Codice)


            Dim Dati_Stampa_bolla As New DataSet("SETDATI")

            ' The table and dataset names are what the report template is given. The columns are
            ' added in this order because Rows.Add below fills them by position.
            Dim DT_BOLLA As New DataTable("RPT_DISTRIBUZIONE")
            Dim myDataColumn2 As DataColumn = New DataColumn("titolo", GetType(String))
            DT_BOLLA.Columns.Add(myDataColumn2)

            Dim myDataColumn9 As DataColumn = New DataColumn("sottotitolo", GetType(String))
            DT_BOLLA.Columns.Add(myDataColumn9)

            Dim myDataColumn3 As DataColumn = New DataColumn("Barcode", GetType(String))
            DT_BOLLA.Columns.Add(myDataColumn3)

            Dim myDataColumn10 As DataColumn = New DataColumn("BarcodeUscita", GetType(String))
            DT_BOLLA.Columns.Add(myDataColumn10)

            Dim myDataColumn7 As DataColumn = New DataColumn("PrezzoAcquisto", GetType(Decimal))
            DT_BOLLA.Columns.Add(myDataColumn7)

            Dim myDataColumn8 As DataColumn = New DataColumn("PrezzoVendita", GetType(Decimal))
            DT_BOLLA.Columns.Add(myDataColumn8)

            Dim myDataColumn4 As DataColumn = New DataColumn("QtaEvasa", GetType(Decimal))
            DT_BOLLA.Columns.Add(myDataColumn4)

            Dim myDataColumn5 As DataColumn = New DataColumn("QtaResa", GetType(Decimal))
            DT_BOLLA.Columns.Add(myDataColumn5)

            Dim myRow As DataRow
            myRow = DT_BOLLA.NewRow()

            ' Every product in the array goes onto the note, whether or not it is flagged for
            ' return. If the array is Nothing, UBound throws and the Catch shows the error, so no
            ' report opens.
            For ind As Integer = 0 To UBound(_matriceProdottiDistribuzioneCorrente)
                ' Values map to columns by position: titolo, sottotitolo, Barcode, BarcodeUscita,
                ' PrezzoAcquisto, PrezzoVendita, QtaEvasa, QtaResa. Reordering either list shifts
                ' data into the wrong columns.
                DT_BOLLA.Rows.Add(_matriceProdottiDistribuzioneCorrente(ind).Titolo, _matriceProdottiDistribuzioneCorrente(ind).Sottotitolo, _matriceProdottiDistribuzioneCorrente(ind).Barcode, _matriceProdottiDistribuzioneCorrente(ind).BarcodeUscita, _matriceProdottiDistribuzioneCorrente(ind).PrezzoAcquisto, _matriceProdottiDistribuzioneCorrente(ind).PrezzoVendita, _matriceProdottiDistribuzioneCorrente(ind).QtaEvasa, _matriceProdottiDistribuzioneCorrente(ind).QtaResa)
            Next

            Dati_Stampa_bolla.Tables.Add(DT_BOLLA)

            Dim visualizzatore As New NuovaReportViewer
            Dim PathRPT As String = ""
            Dim PathPDFFileDaSalvare As String = ""

            If tipobolla = 1 Then
                PathRPT = AppParameters.Path & "\Reports\Templates\EDICOLAtemplates\Bolla_in_uscita.rpt"
                ' File name is prefix, trimmed code and the date as year, month and day. For
                ' example, code "E01  " in month 3 gives "BE-E01-" followed by the four-digit
                ' year, "03" and the two-digit day. Two notes for the same code on the same day
                ' share a name.
                PathPDFFileDaSalvare = "C:\PROGETTI_RETAIL\MASTER\Reports\Effettivi\EDICOLA\BOLLE_EVASE\BE-" & Trim(codevasione) & "-" & Format(Data_Ora_Evasione.Year, "00") & Format(Data_Ora_Evasione.Month, "00") & Format(Data_Ora_Evasione.Day, "00") & ".pdf"
            Else
                PathRPT = AppParameters.Path & "\Reports\Templates\EDICOLAtemplates\Bolla_di_resa.rpt"
                PathPDFFileDaSalvare = "C:\PROGETTI_RETAIL\MASTER\Reports\Effettivi\EDICOLA\BOLLE_RESE\BR-" & Trim(codevasione) & "-" & Format(Data_Ora_Evasione.Year, "00") & Format(Data_Ora_Evasione.Month, "00") & Format(Data_Ora_Evasione.Day, "00") & ".pdf"
            End If

            visualizzatore.VisualizzaReport(PathRPT, parameters, Dati_Stampa_bolla, PathPDFFileDaSalvare)
            ' ShowDialog is modal, so the caller waits here until the viewer is closed. In
            ' InserisciResa this means nothing is written to the database until then.
            visualizzatore.ShowDialog(Me)

        Catch Err As Exception
            Msg.Err(GestioneErrori.TraceErr(Err, _VG_errRoot), True)
        End Try
    End Sub

    Private Function RecuperaCodiceAssociato(ByVal codiceCliente As String) As String
        Dim MyConn As New SqlClient.SqlConnection()
        Dim _AnnotazioniCliente As String = ""

        Try
            MyConn.ConnectionString = GestioneDB.CNS
            MyConn.Open()
            'INTRODUCO I PARAMETRI DI INPUT ED OUTPUT DELLA STORED
            Dim Parameters(1) As SqlClient.SqlParameter
            'INPUT
            Parameters(0) = GetPar__IN("@CODCLIENTE", codiceCliente, Data.SqlDbType.NChar, 16)
            Parameters(1) = GetPar_OUT("@ANNOTAZIONI", "", Data.SqlDbType.NVarChar, 4000)


            'EFFETTUO LA STORED E GESTISCO GLI ERRORI
            Call GestioneDB.EseguiSPInTransazione(MyConn, Nothing, "SP_SELECT_ANNOTAZIONI_CLIENTE_FROM_CODICE", Parameters, 0)


            If Not IsNothing(Parameters(1).Value) Then
                _AnnotazioniCliente = Parameters(1).Value
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)

        Finally
            'Chiudo la connessione
            GestioneDB.KillConn(MyConn)
        End Try

        Return _AnnotazioniCliente
    End Function

#End Region

#Region " EFFETTUA RESE "

    ''' <summary>
    ''' Handles the return button. Exceptions from either step are shown here.
    ''' </summary>
    Private Sub _btnEffettuaResa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnEffettuaResa.Click
        Try

            ' Returns are written to the database first, then the unreturned copies are rung up on
            ' the till, only when the return was saved (InserisciResa gives -1 when it was not).
            If InserisciResa() <> -1 Then Call EffettuaVenditeDeiNonResi()
            ' Assigning the property to itself makes its setter run again for the same client,
            ' after the returns and sales above.
            Me.clienteSelezionato = Me.clienteSelezionato

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)

        End Try
    End Sub

    ''' <summary>
    ''' Returns the new return number, or -1 when the save fails or throws. If the product array is
    ''' Nothing, it returns ESITO_OK at once without printing or writing. Each flagged row is
    ''' updated through AggiornaRecordDistribuzione on one connection and transaction, so either all
    ''' flagged rows are saved or none are.
    ''' </summary>
    Private Function InserisciResa() As Integer
        Dim esito As Integer = ESITO_OK
        Dim newNumeroResa As Integer = -1
        Dim MySQLCnn As SqlConnection
        Dim MySQLTrn As SqlTransaction = Nothing
        Dim MySQLcmd As SqlCommand = Nothing

        'APRO la Connessione
        MySQLCnn = New SqlConnection()

        Try

            'controllo ci siano dati
            If IsNothing(_matriceProdottiDistribuzioneCorrente) Then Return esito


            ' assegno numero resa
            newNumeroResa = RecuperaProssimoNumeroResa(_codiceEvasioneCorrente)
            ' The number comes from a separate connection before the transaction opens, so a later
            ' rollback does not undo it. One timestamp is shared by every row written in this
            ' return.
            Dim dataResa = DateTime.Now

            'test
            _lblTEST.Text = newNumeroResa.ToString + " - " + dataResa.ToString


            'stampo resa
            If _chkRicercaNelleEvasioni.Checked = False Then
                ' The note is printed only when searching in distributions is off, and before
                ' anything is saved. A note can therefore be printed for a return that is later
                ' rolled back.
                Cursor.Current = Cursors.WaitCursor
                Call _Stampa_bolla(2, _codiceEvasioneCorrente)
                Cursor.Current = Cursors.Default
            End If

            'apro transazione
            MySQLCnn.ConnectionString = GestioneDB.CNS()
            MySQLCnn.Open()
            ' ReadUncommitted lets this transaction read rows other sessions have not yet
            ' committed.
            MySQLTrn = MySQLCnn.BeginTransaction(IsolationLevel.ReadUncommitted)

            esito = ESITO_OK

            'ciclo ed aggiorno
            For indice = 0 To UBound(_matriceProdottiDistribuzioneCorrente)

                With _matriceProdottiDistribuzioneCorrente(indice)

                    ' Only rows flagged as being returned are written. The others keep their
                    ' stored values.
                    If .resoInCorso = True Then

                        'aggiorno il singolo record
                        esito = AggiornaRecordDistribuzione(MySQLCnn, MySQLTrn, _codiceEvasioneCorrente, .CodiceArticolo, newNumeroResa, dataResa, .QtaResa, .QtaVenduta)

                        ' The first failing row stops the loop. The Rollback below then undoes the
                        ' rows already written in this transaction.
                        If esito <> ESITO_OK Then Exit For

                    End If

                End With

            Next

            ' Chiudo tutto
            If esito = ESITO_OK Then
                MySQLTrn.Commit()
            Else
                MySQLTrn.Rollback()
                ' The caller takes -1 as the failure signal and skips the till sales.
                newNumeroResa = -1
                Msg.Err(Localizzazione._DG("00240526"), True)
            End If

        Catch Err As Exception
            newNumeroResa = -1
            Msg.Err(GestioneErrori.TraceErr(Err, _VG_errRoot), True)

        Finally
            GestioneDB.KillConn(MySQLCnn)

        End Try

        Return newNumeroResa

    End Function


    ''' <summary>
    ''' Runs the update stored procedure inside the caller's connection and transaction, passing
    ''' quantities, return number, date, company and operator. Returns ESITO_OK, or 10 on any
    ''' exception. The exception itself is not shown here, so the caller's generic message is the
    ''' only report.
    ''' </summary>
    Private Function AggiornaRecordDistribuzione(ByVal conn As SqlConnection, ByVal tran As SqlTransaction, ByVal codiceEvasione As String, ByVal codiceArticolo As String, ByVal numeroResa As Integer, ByVal dataResa As DateTime, ByVal qtaResa As Decimal, ByVal qtaVenduta As Decimal) As Integer

        Dim esito As Integer = ESITO_OK

        Try

            Dim par(7) As SqlParameter

            par(0) = GetPar__IN("@CODEVASIONE", codiceEvasione, SqlDbType.NChar, 16)
            par(1) = GetPar__IN("@CODARTICOLO", codiceArticolo, SqlDbType.NChar, 16)
            par(2) = GetPar__IN("@QTARESA", qtaResa, SqlDbType.Float)
            par(3) = GetPar__IN("@QTAVENDUTA", qtaVenduta, SqlDbType.Float)
            par(4) = GetPar__IN("@NUMERORESA", numeroResa, SqlDbType.BigInt)
            ' SmallDateTime keeps only minutes, so the seconds of dataResa are rounded away when
            ' stored.
            par(5) = GetPar__IN("@DATARESA", dataResa, SqlDbType.SmallDateTime)
            par(6) = GetPar__IN("@keyaz", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            par(7) = GetPar__IN("@codOperatore", Operatore._codice, SqlDbType.NChar, 16)


            Call GestioneDB.EseguiSPInTransazione(conn, tran, "SP_RALRETOR_UPDATE_DISTRIBUZIONI_SATELLITI", par, 0)

        Catch Err As Exception
            esito = 10
        End Try
        Return esito
    End Function

    Private Function RecuperaProssimoNumeroResa(ByVal codiceEvasione As String) As Integer
        Dim MyConn As New SqlClient.SqlConnection()
        Dim nextNumero As Integer = 1

        Try
            MyConn.ConnectionString = GestioneDB.CNS
            MyConn.Open()
            'INTRODUCO I PARAMETRI DI INPUT ED OUTPUT DELLA STORED
            Dim Parameters(1) As SqlClient.SqlParameter
            'INPUT
            Parameters(0) = GetPar__IN("@CODEVASIONE", codiceEvasione, Data.SqlDbType.NChar, 16)
            Parameters(1) = GetPar_OUT("@nextNumero", 1, Data.SqlDbType.Int)
            'EFFETTUO LA STORED E GESTISCO GLI ERRORI
            Call GestioneDB.EseguiSPInTransazione(MyConn, Nothing, "SP_RALRETOR_GET_NEXT_NUMERO_RESA", Parameters, 0)

            If Not IsNothing(Parameters(1).Value) Then
                nextNumero = Parameters(1).Value
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)

        Finally
            'Chiudo la connessione
            GestioneDB.KillConn(MyConn)
        End Try

        Return nextNumero
    End Function

    ''' <summary>
    ''' Sells the copies kept by the client on a separate receipt of the main form, then restores
    ''' the receipt that was active before. Returns 0 on success. Returns -1 when the product array
    ''' is Nothing or an exception occurs. _chiamante must be an A010_Principale, or the first CType
    ''' throws and the error is shown.
    ''' </summary>
    Private Function EffettuaVenditeDeiNonResi() As Integer
        Dim esito As Integer = -1

        Try
            'controllo ci siano dati
            If IsNothing(_matriceProdottiDistribuzioneCorrente) Then Exit Function


            ' The active receipt id is saved so the same receipt can be made active again once
            ' this sale is closed.
            Dim oldidconto As Integer = CType(_chiamante, A010_Principale).SCONTRINO_GetIdContoAttivo


            ' All items below go onto receipt id 1000, not the one the operator was using.
            CType(_chiamante, A010_Principale).SCONTRINO_SetIdContoAttivo(1000)


            For indice = 0 To UBound(_matriceProdottiDistribuzioneCorrente)

                With _matriceProdottiDistribuzioneCorrente(indice)

                    ' Rows with nothing sold are skipped. For example, a row flagged for return
                    ' with QtaVenduta 0 adds no receipt line.
                    If .resoInCorso = True And .QtaVenduta > 0 Then

                        'aggiorno il singolo record
                        CType(_chiamante, A010_Principale).SCONTRINO_AggiuntaArticolo(.CodiceArticolo, .QtaVenduta)

                    End If

                End With

            Next


            ' The receipt is closed with the items just added before the earlier id is restored.
            CType(_chiamante, A010_Principale).SCONTRINO_ChiusuraDelContoAttivo()

            CType(_chiamante, A010_Principale).SCONTRINO_SetIdContoAttivo(oldidconto)


            esito = 0
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)


        End Try

        Return esito
    End Function

#End Region


#End Region



#Region " GESTIONE VETTORE CLIENTI "
    ''' <summary>
    ''' Grows the array by one slot at the end, keeping existing elements. The new slot holds
    ''' default values for the caller to fill. A Nothing array becomes a one-element array. For
    ''' example, UBound 2 becomes 3, giving four elements.
    ''' </summary>
    Private Sub aggiungiElementoMatriceClienti(ByRef matriceOggetti() As ClienteInt)
        Dim kProdotti As Integer

        Try

            kProdotti = 0

            If Not IsNothing(matriceOggetti) Then kProdotti = UBound(matriceOggetti) + 1

            ReDim Preserve matriceOggetti(kProdotti)

        Catch Err As Exception
            ' Errors are passed on to the caller instead of being shown here.
            Throw Err
        End Try

    End Sub

    ''' <summary>
    ''' Removes one element by shifting later elements left and cutting the last slot. For example,
    ''' with UBound 3 and index 1, elements 2 and 3 move to 1 and 2, and UBound becomes 2. Removing
    ''' the only element sets the array to Nothing. A Nothing array or an out-of-range index leaves
    ''' it unchanged.
    ''' </summary>
    Private Sub rimuoviElementoMatriceClienti(ByRef matriceOggetti() As ClienteInt, ByVal indiceElemento As Integer)
        Dim k As Integer

        Try

            If Not IsNothing(matriceOggetti) AndAlso _
               (indiceElemento > -1 And indiceElemento <= UBound(matriceOggetti)) Then

                If UBound(matriceOggetti) > 0 Then
                    For k = indiceElemento To (UBound(matriceOggetti) - 1)
                        matriceOggetti(k) = matriceOggetti(k + 1)
                    Next
                    ReDim Preserve matriceOggetti(UBound(matriceOggetti) - 1)
                Else
                    matriceOggetti = Nothing
                End If
            End If

        Catch Err As Exception
            Throw Err
        End Try

    End Sub

#End Region

#Region " GESTIONE VETTORE PRODOTTI "
    ''' <summary>
    ''' Same growth rule as the client version: one default slot is appended, and Nothing becomes a
    ''' single-element array.
    ''' </summary>
    Private Sub aggiungiElementoMatriceProdotti(ByRef matriceOggetti() As ProdottoInt)
        Dim kProdotti As Integer

        Try

            kProdotti = 0

            If Not IsNothing(matriceOggetti) Then kProdotti = UBound(matriceOggetti) + 1

            ReDim Preserve matriceOggetti(kProdotti)

        Catch Err As Exception
            Throw Err
        End Try

    End Sub

    ''' <summary>
    ''' Same removal rule as the client version: shift left and shrink, Nothing after the last
    ''' element, no change for a bad index.
    ''' </summary>
    Private Sub rimuoviElementoMatriceProdotti(ByRef matriceOggetti() As ProdottoInt, ByVal indiceElemento As Integer)
        Dim k As Integer

        Try

            If Not IsNothing(matriceOggetti) AndAlso _
               (indiceElemento > -1 And indiceElemento <= UBound(matriceOggetti)) Then

                If UBound(matriceOggetti) > 0 Then
                    For k = indiceElemento To (UBound(matriceOggetti) - 1)
                        matriceOggetti(k) = matriceOggetti(k + 1)
                    Next
                    ReDim Preserve matriceOggetti(UBound(matriceOggetti) - 1)
                Else
                    matriceOggetti = Nothing
                End If
            End If

        Catch Err As Exception
            Throw Err
        End Try

    End Sub

#End Region

#Region " GESTIONE RICERCA NELLE EVASIONI "
    ''' <summary>
    ''' Works only for a new distribution with a client and a product selected. It finds the
    ''' distribution where the product is still not returned and selects it in the client's list. It
    ''' then selects the product's row and loads it as if clicked. Finally it clears and refocuses
    ''' the product search box.
    ''' </summary>
    Private Sub _btnCercaNelleDistribuzioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            'contr. nuova 
            If Not _nuovaDistribuzione Then Exit Sub
            'contr. cliente
            If _clienteSelezionato.Codice = "" Then Exit Sub
            'contr. prodotto
            If IsNothing(_prodottoSelezionato.CodInforete) Then Exit Sub

            ' Cerco se il prodotto è stato distribuito al cliente senza essere ancora reso
            Dim _codiceEvasione As String = CercaProdottoNelleDistribuzioni(_clienteSelezionato.Codice, _prodottoSelezionato.CodiceArticolo)

            'Seleziono evasione associata
            If _codiceEvasione <> "" Then
                For Each item As ListViewItem In Me._lsvDistribuzioniCliente.Items
                    ' Both sides are trimmed because the code returned by the procedure is
                    ' fixed-width NChar.
                    If item.Text.Trim = _codiceEvasione.Trim Then
                        item.Selected = True

                        'Cerco prodotto
                        For Each subitem As ListViewItem In Me._lsvDistribuzione.Items
                            ' Column 4 of the product list is compared with the article code.
                            If subitem.SubItems(4).Text.Trim = _prodottoSelezionato.CodiceArticolo.Trim Then
                                subitem.Selected = True

                                ' Calls the click handler directly with no sender or arguments, so
                                ' it must not depend on them.
                                Me._lsvDistribuzione_Click(Nothing, Nothing)

                                Exit For
                            End If
                        Next
                        Exit For
                    End If
                Next

                'Azzero il campo Ricerca prodotto
                Me._txtRicercaProdotto.Text = ""
                Me._txtRicercaProdotto.Focus()
            End If


        Catch Err As Exception
            Msg.Err(GestioneErrori.TraceErr(Err, _VG_errRoot), True)
        End Try
    End Sub

    ''' <summary>
    ''' Asks a stored procedure for the distribution code in which this client's article was given
    ''' out and not yet returned. Returns the 16-character output, or an empty string when an error
    ''' is shown.
    ''' </summary>
    Private Function CercaProdottoNelleDistribuzioni(ByVal codiceCliente As String, ByVal codiceArticolo As String) As String

        Dim MySQLConnection As New SqlConnection()
        Dim MySQLCommand As SqlCommand = Nothing
        Dim parAutoINC As New SqlParameter
        Dim _codiceEvasione As String = ""

        Try
            'Apro la connessione con il database 
            If IsNothing(MySQLConnection) Then MySQLConnection = New SqlConnection()
            MySQLConnection.ConnectionString = GestioneDB.CNS
            MySQLConnection.Open()

            MySQLCommand = MySQLConnection.CreateCommand

            'Creo lista parametri
            With MySQLCommand
                .CommandText = "SP_RALRETOR_SELECT_EVASIONE_CON_ARTICOLO_NON_RESO"
                .CommandType = Data.CommandType.StoredProcedure
            End With
            AddParameter(MySQLCommand, "@CODCLIENTE", ParameterDirection.Input, codiceCliente, System.Data.SqlDbType.NChar, 16)
            AddParameter(MySQLCommand, "@CODARTICOLO", ParameterDirection.Input, codiceArticolo, System.Data.SqlDbType.NChar, 16)
            parAutoINC = AddParameter(MySQLCommand, "@CODEVASIONE", System.Data.ParameterDirection.Output, "", System.Data.SqlDbType.NChar, 16)
            'Apro la connessione al DB in sessione ed eseguo la SP
            Call MySQLCommand.ExecuteNonQuery()
            'Valorizzo il codice evasione ricevuto
            If Not IsNothing(parAutoINC) Then
                _codiceEvasione = parAutoINC.Value
            End If

        Catch Err As Exception
            Msg.Err(GestioneErrori.TraceErr(Err, _VG_errRoot), True)

        End Try

        Return _codiceEvasione
    End Function

#End Region


#Region " Resi del Giorno "


    ''' <summary>
    ''' Prints the client's returns for the day with the return-note template. It uses "---" as the
    ''' distribution code and a table from GetDTRESIOGGI instead of the current array. The PDF name
    ''' uses the fixed code "XXX", so every run for this report on the same day gets the same
    ''' "BR-XXX-" file name.
    ''' </summary>
    Private Sub _Stampa_bolla_RESIOGGI(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnResiDelGiorno.Click
        Try
            Dim parameters(3) As _Strutture.ParametroReport

            Dim Data_Ora_Evasione As DateTime
            Data_Ora_Evasione = Now


            parameters(0).NomeCampo = "dataEvasione"
            parameters(0).Valore = Data_Ora_Evasione
            parameters(1).NomeCampo = "codEvasione"
            parameters(1).Valore = "---"
            parameters(2).NomeCampo = "cliente"
            parameters(2).Valore = _clienteSelezionato.Denominazione
            parameters(3).NomeCampo = "codiceAssociato"
            parameters(3).Valore = Me.RecuperaCodiceAssociato(_clienteSelezionato.Codice)


            Dim Dati_Stampa_bolla As New DataSet("SETDATI")

            Dim DT_BOLLA As DataTable
            ' This table feeds the same template as the table built in _Stampa_bolla for return
            ' notes.
            DT_BOLLA = GetDTRESIOGGI(_clienteSelezionato.Codice)
            Dati_Stampa_bolla.Tables.Add(DT_BOLLA)


            Dim visualizzatore As New NuovaReportViewer
            Dim PathRPT As String = ""
            Dim PathPDFFileDaSalvare As String = ""


            PathRPT = AppParameters.Path & "\Reports\Templates\EDICOLAtemplates\Bolla_di_resa.rpt"
            PathPDFFileDaSalvare = "C:\PROGETTI_RETAIL\MASTER\Reports\Effettivi\EDICOLA\BOLLE_RESE\BR-" & Trim("XXX") & "-" & Format(Data_Ora_Evasione.Year, "00") & Format(Data_Ora_Evasione.Month, "00") & Format(Data_Ora_Evasione.Day, "00") & ".pdf"


            visualizzatore.VisualizzaReport(PathRPT, parameters, Dati_Stampa_bolla, PathPDFFileDaSalvare)
            visualizzatore.ShowDialog(Me)


        Catch Err As Exception
            Msg.Err(GestioneErrori.TraceErr(Err, _VG_errRoot), True)
        End Try

    End Sub


#End Region


End Class
