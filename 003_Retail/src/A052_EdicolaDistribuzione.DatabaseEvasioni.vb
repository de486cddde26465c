' Handles the product and distribution lists of the newsstand distribution form and writes
' distributions to the database through stored procedures. Enter in the product list picks a
' product, and the add button then checks the customer and duplicates, loads stock and prices,
' asks a quantity on a keypad and appends the product to _matriceProdottiDistribuzioneCorrente,
' which SincronizzaMatriceProdottiDistribuzione redraws into _lsvDistribuzione. The insert and
' modify buttons print the delivery note, ask for confirmation and save that array in one
' transaction. InserisciEvasione saves it under a newly drawn code, and AggiornaEvasione deletes
' and reinserts the rows of the current code. Each write helper returns 0 on success and 10 on
' failure, so callers roll back on the first nonzero result.
Imports System.Data.SqlClient


Partial Public Class A052_EdicolaDistribuzione
    Inherits System.Windows.Forms.Form

#Region "Eventi "
    ''' <summary>
    ''' Enter turns the highlighted rows into the selected product. Up and Down on the first or last
    ''' visible row scroll the list through _vsbProdotti instead of leaving it, so the list shows a
    ''' window of _righeRichieste rows over _matriceProdotti.
    ''' </summary>
    Private Sub _lsvProdotti_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _lsvProdotti.KeyUp
        Try
            Dim oItem As ListViewItem
            Dim testoRicerca As String
            If e.KeyCode = Keys.Enter Then
                'Simula il click di selezione
                For Each oItem In _lsvProdotti.SelectedItems
                    ' The label shows the index of the row being handled. The same index addresses
                    ' _matriceProdotti, so list rows and array slots must stay aligned.
                    _lblTEST.Text = oItem.Index
                    testoRicerca = ""
                    If _rdbBarcode.Checked Then
                        ' Barcode and BarcodeUscita are joined with no separator, e.g. "977123"
                        ' and "01" give "97712301", unlike the dash used in the distribution list.
                        testoRicerca = _matriceProdotti(oItem.Index).Barcode & _matriceProdotti(oItem.Index).BarcodeUscita
                    ElseIf _rdbTitolo.Checked Then
                        testoRicerca = _matriceProdotti(oItem.Index).Titolo
                    ElseIf _rdbSottotitolo.Checked Then
                        testoRicerca = _matriceProdotti(oItem.Index).Sottotitolo
                    End If
                    'Se il nuovo testo ricerca è diverso dall'attuale
                    _selezioneDaLista = (_txtRicercaProdotto.Text <> testoRicerca)
                    prodottoSelezionato = _matriceProdotti(oItem.Index)

                    ' The selection is cleared once the product is taken, so the same rows are not
                    ' picked again.
                    _lsvProdotti.SelectedIndices.Clear()
                Next oItem
            ElseIf e.KeyCode = Keys.Up Then
                For Each oItem In _lsvProdotti.SelectedItems
                    ' Only the top visible row scrolls upward, and only while the scrollbar value
                    ' is above 1. Otherwise focus returns to the search box and END puts the caret
                    ' after the typed text.
                    If _indiceRigaSelezionata = 0 Then
                        If _vsbProdotti.Value > 1 Then
                            _vsbProdotti.Value -= 1
                            _lsvProdotti.Items(0).Selected = True
                            _lsvProdotti.Items(0).Focused = True
                        Else
                            _txtRicercaProdotto.Focus()
                            SendKeys.Send("{END}")
                        End If
                    End If
                Next
            ElseIf e.KeyCode = Keys.Down Then
                For Each oItem In _lsvProdotti.SelectedItems
                    ' Only the bottom visible row scrolls downward. Value may grow to Maximum -
                    ' LargeChange + 1, e.g. Maximum 50 and LargeChange 10 stop scrolling at 41,
                    ' after which the key does nothing more.
                    If _indiceRigaSelezionata = _righeRichieste - 1 Then
                        If _vsbProdotti.Value <= (_vsbProdotti.Maximum - _vsbProdotti.LargeChange) Then
                            _vsbProdotti.Value += 1
                            _lsvProdotti.Items(_righeRichieste - 1).Selected = True
                            _lsvProdotti.Items(_righeRichieste - 1).Focused = True
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    Private Sub _lsvProdotti_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lsvProdotti.LostFocus
        Try
            'Azzera il riferimento di selezione corrente
            _indiceRigaSelezionata = -1
            Dim oItem As ListViewItem
            _lsvProdotti.SelectedIndices.Clear()
            For Each oItem In _lsvProdotti.Items
                oItem.Focused = False
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    Private Sub _btnInserisciDistribuzione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnInserisciDistribuzione.Click
        InserisciEvasione()
        ' The self-assignment has an effect only if clienteSelezionato is a property, in which
        ' case its setter runs again with the same customer after the save.
        clienteSelezionato = clienteSelezionato
    End Sub

    Private Sub _btnModificaDistribuzione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnModificaDistribuzione.Click
        AggiornaEvasione()
        clienteSelezionato = clienteSelezionato
    End Sub

    Private Sub _btnAggiungi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAggiungi.Click
        ' While return mode is checked and enabled, adding products is refused with a message.
        ' When _nuovaDistribuzione is False the button does nothing.
        If _rdbEffettuaResa.Checked And _rdbEffettuaResa.Enabled Then
            Msg.Info(_DG("00240518") & vbCrLf & _DG("00240519"))
        Else
            Try
                Dim i As Integer
                If _nuovaDistribuzione Then
                    ' Controllo presenza cliente
                    If _clienteSelezionato.Codice = "" Then
                        Msg.Info(_DG("00240520"))
                        _txtRicercaCliente.Text = ""
                        _txtRicercaCliente.Focus()
                        Exit Try
                    End If

                    'Controlla che il prodotto non sia già presente nella matrice
                    If Not IsNothing(_matriceProdottiDistribuzioneCorrente) Then
                        Dim i1 As Integer
                        ' A product counts as a duplicate when its CodInforete matches any row
                        ' already in the current distribution, so the same product cannot appear
                        ' twice.
                        For i1 = 0 To UBound(_matriceProdottiDistribuzioneCorrente)
                            If _matriceProdottiDistribuzioneCorrente(i1).CodInforete = _prodottoSelezionato.CodInforete Then
                                Msg.Info(_DG("00240521"))
                                _txtRicercaProdotto.Text = ""
                                _txtRicercaProdotto.Focus()
                                Exit Try
                            End If
                        Next
                    End If

                    ' Visualizza la form che chiede la quantita da distribuire
                    If _codiceEvasioneCorrente <> "" Then
                        _prodottoSelezionato.CodEvasione = _codiceEvasioneCorrente
                        _prodottoSelezionato.DataEvasione = _dataEvasioneCorrente
                        _prodottoSelezionato.DataResa = _dataEvasioneCorrente
                    End If
                    _prodottoSelezionato.CodCliente = _clienteSelezionato.Codice

                    ' Each lookup opens its own connection. On failure it shows the error and
                    ' returns 0, so the product still continues with zero stock or price.
                    _prodottoSelezionato.Giacenza = RecuperaGiacenzaAttualeProdotto(_prodottoSelezionato.CodiceArticolo)
                    _prodottoSelezionato.PrezzoAcquisto = RecuperaPrezzoAcquistoProdottoEdicola(_prodottoSelezionato.CodInforete)
                    _prodottoSelezionato.PrezzoVendita = RecuperaPrezzoVenditaProdottoEdicola(_prodottoSelezionato.CodInforete)

                    ' Both buffers are reset before the keypad opens. If the dialog does not set
                    ' them, the code below reads 0 and False instead of a previous product's
                    ' values.
                    _bufferTastierino = 0
                    _bufferAnnulloTastierino = False

                    ' The prompt ends with the stock just loaded, so the operator sees it while
                    ' typing the quantity.
                    _tastNum = New V006_CommonKeypad(Me, _DG("00240522") & vbCrLf & _DG("00240523") & _prodottoSelezionato.Giacenza & ")", 0, False, False, False, 0, True)
                    _tastNum.ShowDialog()
                    _tastNum = Nothing

                    'Prendo il valore catturato dal tastierino
                    _prodottoSelezionato.QtaEvasa = _bufferTastierino

                    ' A cancelled keypad or a quantity of 0 adds nothing. In either case the
                    ' search box is cleared for the next product.
                    If Not _bufferAnnulloTastierino And _prodottoSelezionato.QtaEvasa <> 0 Then
                        'Aggiunge il prodotto nella matrice prodotti distribuzione corrente
                        aggiungiElementoMatriceProdotti(_matriceProdottiDistribuzioneCorrente)
                        ' After the array has been grown, its last slot receives the product, and
                        ' the list is redrawn from the whole array.
                        _matriceProdottiDistribuzioneCorrente(UBound(_matriceProdottiDistribuzioneCorrente)) = _prodottoSelezionato
                        SincronizzaMatriceProdottiDistribuzione()
                    End If

                    _txtRicercaProdotto.Text = ""
                    _txtRicercaProdotto.Focus()
                End If

            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
            End Try
        End If
    End Sub
#End Region

#Region "Database"
    ''' <summary>
    ''' Returns the total stock that the stored procedure reports for the article code. The loose
    ''' and packaged quantities are read from their output parameters but not returned.
    ''' </summary>
    Private Function RecuperaGiacenzaAttualeProdotto(ByVal codProdotto As String) As Decimal
        Dim conn As New SqlClient.SqlConnection
        Dim giacenza As Decimal = 0
        Dim giacenzaSfuso As Decimal = 0
        Dim giacenzaConfezioni As Decimal = 0
        Try
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()
            Dim par(3) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@codProdotto", codProdotto, SqlDbType.NChar, 16)
            par(1) = GestioneDB.GetPar_OUT("@giacenza", 0, SqlDbType.Float)
            par(2) = GestioneDB.GetPar_OUT("@giacenzaSfuso", 0, SqlDbType.Float)
            par(3) = GestioneDB.GetPar_OUT("@giacenzaInConfezioni", 0, SqlDbType.Float)


            ' Tran is passed as Nothing, so this method supplies no transaction to the procedure
            ' call.
            Dim Tran As SqlClient.SqlTransaction = Nothing
            Dim s As String = "SP_REV_GIACENZE_PRODOTTI_GET_GIACENZE"
            GestioneDB.EseguiSPInTransazione(conn, Tran, s, par)


            ' Output parameters are Float and are converted to Decimal on assignment. A caught
            ' error leaves giacenza at 0, which is what the caller then gets.
            If Not IsNothing(par(1).Value) Then
                giacenza = par(1).Value
            End If
            If Not IsNothing(par(2).Value) Then
                giacenzaSfuso = par(2).Value
            End If
            If Not IsNothing(par(3).Value) Then
                giacenzaConfezioni = par(3).Value
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            ' The connection is released in Finally, so it is handled whether or not the procedure
            ' call failed.
            GestioneDB.KillConn(conn)
        End Try
        Return giacenza
    End Function
    ''' <summary>
    ''' Looks up the sale price by CodInforete. Any error is shown to the user and the function
    ''' returns 0.
    ''' </summary>
    Private Function RecuperaPrezzoVenditaProdottoEdicola(ByVal codInforete As String) As Decimal
        Dim conn As New SqlClient.SqlConnection
        Dim prezzoVendita As Decimal = 0
        Try
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()
            Dim par(1) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@codiceInforete", codInforete, SqlDbType.NVarChar, 150)
            par(1) = GestioneDB.GetPar_OUT("@prezzo", 0, SqlDbType.Float)


            Dim Tran As SqlClient.SqlTransaction = Nothing
            Dim s As String = "SP_RALRETOR_GET_PREZZO_VENDITA"
            GestioneDB.EseguiSPInTransazione(conn, Tran, s, par)


            If Not IsNothing(par(1).Value) Then
                prezzoVendita = par(1).Value
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(conn)
        End Try
        Return prezzoVendita
    End Function

    ''' <summary>
    ''' Looks up the purchase price by CodInforete in the same way as the sale price, returning 0 on
    ''' error.
    ''' </summary>
    Private Function RecuperaPrezzoAcquistoProdottoEdicola(ByVal codInforete As String) As Decimal
        Dim conn As New SqlClient.SqlConnection
        Dim prezzoAcquisto As Decimal = 0
        Try
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()
            Dim par(1) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@codiceInforete", codInforete, SqlDbType.NVarChar, 150)
            par(1) = GestioneDB.GetPar_OUT("@prezzo", 0, SqlDbType.Float)


            Dim Tran As SqlClient.SqlTransaction = Nothing
            Dim s As String = "SP_RALRETOR_GET_PREZZO_ACQUISTO"
            GestioneDB.EseguiSPInTransazione(conn, Tran, s, par)


            If Not IsNothing(par(1).Value) Then
                prezzoAcquisto = par(1).Value
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(conn)
        End Try
        Return prezzoAcquisto
    End Function
#End Region

    ''' <summary>
    ''' Rebuilds _lsvDistribuzione from the array on every call, so the array is the only source of
    ''' the rows shown. A Nothing array leaves the list empty.
    ''' </summary>
    Private Sub SincronizzaMatriceProdottiDistribuzione()
        ' Row colouring depends on whether the return button is enabled. A yellow row marks a
        ' return in progress, a light red row a completed return, and any other row is white.
        Dim bEnableCheckbox As Boolean = _btnEffettuaResa.Enabled
        'Azzera lista
        _lsvDistribuzione.Items.Clear()
        Dim i As Integer
        Try
            If Not IsNothing(_matriceProdottiDistribuzioneCorrente) Then
                For i = 0 To UBound(_matriceProdottiDistribuzioneCorrente)
                    Dim lvItem As New ListViewItem()

                    With _matriceProdottiDistribuzioneCorrente(i)
                        If bEnableCheckbox Then
                            If .resoInCorso Then
                                lvItem.BackColor = Color.FromArgb(255, 255, 255, 192)
                            ElseIf .ResaEffettuata Then
                                lvItem.BackColor = Color.FromArgb(255, 255, 128, 128)
                            Else
                                lvItem.BackColor = Color.White
                            End If
                        Else
                            ' With UseItemStyleForSubItems False, each cell keeps its own colours,
                            ' so a zero or negative stock cell shows red. When return colouring is
                            ' on, the row style covers every cell and hides that red.
                            lvItem.UseItemStyleForSubItems = False
                        End If

                        ' The cells fill 17 columns in a fixed order, from the evasion code to the
                        ' return date. Adding or moving a column here must match the list's column
                        ' layout.
                        lvItem.SubItems(0).Text = .CodEvasione
                        lvItem.SubItems.Add(.CodCliente)
                        lvItem.SubItems.Add(.DataEvasione)
                        lvItem.SubItems.Add(.CodInforete)
                        lvItem.SubItems.Add(.CodiceArticolo)
                        lvItem.SubItems.Add(.Titolo)
                        lvItem.SubItems.Add(.Sottotitolo)
                        lvItem.SubItems.Add(.QtaEvasa)
                        lvItem.SubItems.Add(.QtaResa)
                        lvItem.SubItems.Add(.QtaVenduta)
                        lvItem.SubItems.Add(.ResaEffettuata)
                        If .Giacenza <= 0 Then _
                            lvItem.SubItems.Add(.Giacenza, Color.Red, Color.White, _lsvDistribuzione.Font) Else _
                        lvItem.SubItems.Add(.Giacenza)



                        ' The exit barcode is shown after a dash only when it is not blank, e.g.
                        ' "977123-01", and otherwise just "977123".
                        If Trim(.BarcodeUscita) <> "" Then
                            lvItem.SubItems.Add(Trim(.Barcode) & "-" & .BarcodeUscita)
                        Else
                            lvItem.SubItems.Add(Trim(.Barcode))
                        End If

                        lvItem.SubItems.Add(.NumeroResa)
                        lvItem.SubItems.Add(.PrezzoAcquisto)
                        lvItem.SubItems.Add(.PrezzoVendita)
                        lvItem.SubItems.Add(.DataResa)
                    End With
                    _lsvDistribuzione.Items.Add(lvItem)
                Next
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Saves the current array as a new distribution. The code is drawn and the delivery note
    ''' printed before the operator confirms, so declining still uses up a code.
    ''' </summary>
    Private Sub InserisciEvasione()
        Dim conn As New SqlClient.SqlConnection
        Dim codEvasione As String = ""
        Dim tran As SqlTransaction = Nothing
        Dim i As Integer
        Dim n As Integer
        Try
            If IsNothing(_matriceProdottiDistribuzioneCorrente) Then Exit Sub

            codEvasione = AUTOINCID_Distribuzioni_Satelliti()

            Cursor.Current = Cursors.WaitCursor
            _Stampa_bolla(1, codEvasione)
            Cursor.Current = Cursors.Default
            ' Declining sets _svuota_matriceProdottiDistribuzioneCorrente to False and returns
            ' before any database write.
            If Not Msg.Question(_DG("00240527")) Then
                _svuota_matriceProdottiDistribuzioneCorrente = False
                Exit Sub
            End If

            conn.ConnectionString = GestioneDB.CNS
            conn.Open()
            ' All rows are written in one transaction, which commits only if every insert returns
            ' 0.
            tran = conn.BeginTransaction(IsolationLevel.ReadUncommitted)
            i = 0

            For n = 0 To UBound(_matriceProdottiDistribuzioneCorrente)
                ' Each row takes the new code before its insert, and the array keeps that code
                ' even when the transaction is rolled back.
                _matriceProdottiDistribuzioneCorrente(n).CodEvasione = codEvasione
                i = InserisciRecordDistribuzione(conn, tran, _matriceProdottiDistribuzioneCorrente(n))
                ' The loop stops at the first failing row. With 5 rows and a failure on the third,
                ' i is 10, nothing is committed and the error message is shown.
                If i <> 0 Then Exit For
            Next

            If i = 0 Then
                tran.Commit()
            Else
                tran.Rollback()
                Msg.Err(_DG("00240524"))
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(conn)
        End Try
    End Sub
    ''' <summary>
    ''' Saves changes to the distribution identified by _codiceEvasioneCorrente by deleting its rows
    ''' and reinserting the array, both inside one transaction.
    ''' </summary>
    Private Sub AggiornaEvasione()
        Dim conn As New SqlClient.SqlConnection
        Dim tran As SqlTransaction = Nothing
        Dim i As Integer
        Dim n As Integer
        Dim com As SqlClient.SqlCommand = Nothing
        Try
            Cursor.Current = Cursors.WaitCursor
            ' The note is printed before confirmation, as in InserisciEvasione, and declining
            ' clears the same flag without writing.
            _Stampa_bolla(1, _codiceEvasioneCorrente)
            Cursor.Current = Cursors.Default
            If Not Msg.Question(_DG("00240527")) Then
                _svuota_matriceProdottiDistribuzioneCorrente = False
                Exit Sub
            End If


            'Modifica (Solamente tramite l'elimina/reinserisci)
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()
            tran = conn.BeginTransaction(IsolationLevel.ReadUncommitted)
            i = 0

            'ELIMINA gli elementi della griglia da tabella modifiche (Creando delle eliminazioni da distinte)
            i = EliminaDistribuzione(conn, tran, _codiceEvasioneCorrente)

            'Se non ci sono stati problemi, reinserisce gli elementi della griglia a DB
            If i = 0 And Not IsNothing(_matriceProdottiDistribuzioneCorrente) Then
                For n = 0 To UBound(_matriceProdottiDistribuzioneCorrente)
                    i = InserisciRecordDistribuzione(conn, tran, _matriceProdottiDistribuzioneCorrente(n))
                    If i <> 0 Then Exit For
                Next
            End If

            ' A failure in either the delete or any insert rolls back both, so the stored rows
            ' stay as they were.
            If i = 0 Then
                tran.Commit()
            Else
                tran.Rollback()
                Msg.Err(_DG("00240525"))
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(conn)
        End Try
    End Sub

#Region "Scrittura Database"
    ''' <summary>
    ''' Writes one product row inside the caller's transaction. It returns 0 on success and 10 on
    ''' any exception, which is caught here and never reaches the caller.
    ''' </summary>
    Private Function InserisciRecordDistribuzione(ByVal conn As SqlConnection,
                                                  ByVal tran As SqlTransaction,
                                                  ByVal prodotto As ProdottoInt) As Integer
        InserisciRecordDistribuzione = 0
        Try
            Dim par(18) As SqlParameter

            par(0) = GestioneDB.GetPar__IN("@CODEVASIONE", prodotto.CodEvasione, SqlDbType.NChar, 16)
            par(1) = GestioneDB.GetPar__IN("@CODCLIENTE", prodotto.CodCliente, SqlDbType.NChar, 16)
            ' The evasion date is the product's own date, or Now when it has none. The return and
            ' last-update dates are stamped with Now. SmallDateTime keeps whole minutes only.
            par(2) = GestioneDB.GetPar__IN("@DATAEVASIONE", If(prodotto.DataEvasione = Nothing, Now, prodotto.DataEvasione), SqlDbType.SmallDateTime)
            par(3) = GestioneDB.GetPar__IN("@CODINFORETE", prodotto.CodInforete, SqlDbType.NVarChar, 150)
            par(4) = GestioneDB.GetPar__IN("@CODARTICOLO", prodotto.CodiceArticolo, SqlDbType.NChar, 16)
            par(5) = GestioneDB.GetPar__IN("@BARCODE", prodotto.Barcode, SqlDbType.NChar, 20)
            par(6) = GestioneDB.GetPar__IN("@BARCODEUSCITA", prodotto.BarcodeUscita, SqlDbType.NChar, 5)
            par(7) = GestioneDB.GetPar__IN("@TITOLO", prodotto.Titolo, SqlDbType.VarChar, 50)
            par(8) = GestioneDB.GetPar__IN("@SOTTOTITOLO", prodotto.Sottotitolo, SqlDbType.VarChar, 80)
            par(9) = GestioneDB.GetPar__IN("@QTAEVASA", prodotto.QtaEvasa, SqlDbType.Float)
            par(10) = GestioneDB.GetPar__IN("@QTARESA", prodotto.QtaResa, SqlDbType.Float)
            par(11) = GestioneDB.GetPar__IN("@QTAVENDUTA", prodotto.QtaVenduta, SqlDbType.Float)
            par(12) = GestioneDB.GetPar__IN("@TRANSAZIONECHIUSA", prodotto.ResaEffettuata, SqlDbType.Bit)
            par(13) = GestioneDB.GetPar__IN("@DATARESA", Now, SqlDbType.SmallDateTime)
            par(14) = GestioneDB.GetPar__IN("@NUMERORESA", prodotto.NumeroResa, SqlDbType.BigInt)
            par(15) = GestioneDB.GetPar__IN("@DATAULTIMOAGGIORNAMENTO", Now, SqlDbType.SmallDateTime)
            ' New rows are always written as not deleted, and are tagged with the upper-case
            ' company key and the current operator code.
            par(16) = GestioneDB.GetPar__IN("@ELIMINATO", 0, SqlDbType.Bit)
            par(17) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            par(18) = GestioneDB.GetPar__IN("@codOperatore", Operatore._codice, SqlDbType.NChar, 16)
            Dim s As String = "SP_RALRETOR_INSERT_DISTRIBUZIONI_SATELLITI"
            GestioneDB.EseguiSPInTransazione(conn, tran, s, par)
        Catch ex As Exception
            InserisciRecordDistribuzione = 10
        End Try
    End Function

    ''' <summary>
    ''' Runs the delete procedure for every row of one evasion code, scoped by company and operator.
    ''' It returns 0 on success and 10 on any caught exception, so AggiornaEvasione can stop before
    ''' reinserting.
    ''' </summary>
    Private Function EliminaDistribuzione(ByVal conn As SqlConnection,
                                          ByVal tran As SqlTransaction,
                                          ByVal codiceEvasione As String) As Integer
        EliminaDistribuzione = 0
        Try
            Dim par(2) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@CODEVASIONE", codiceEvasione, SqlDbType.NChar, 16)
            par(1) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            par(2) = GestioneDB.GetPar__IN("@codOperatore", Operatore._codice, SqlDbType.NChar, 16)
            Dim s As String = "SP_RALRETOR_DELETE_DISTRIBUZIONI_SATELLITI"
            GestioneDB.EseguiSPInTransazione(conn, tran, s, par)
        Catch ex As Exception
            EliminaDistribuzione = 10
        End Try
    End Function
#End Region
End Class
