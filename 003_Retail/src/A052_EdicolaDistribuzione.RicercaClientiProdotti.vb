' Drives the delivery screen's row editing and its two incremental searches, one for customers and
' one for products. Clicking a delivery row opens a numeric keypad, and the action button that is
' currently enabled decides what the entered number changes. Each keystroke in a search box reruns
' a stored procedure and refills an array together with a list whose indexes match it. One match
' is auto-selected, and zero matches put the text back to the last accepted filter. Product
' results come in pages driven by a vertical scrollbar, and _vsbProdottiAttiva keeps that
' scrollbar's own updates from starting a new query.
Imports System.Data.SqlClient
Partial Public Class A052_EdicolaDistribuzione
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works out three states: with no customer code every action is disabled, with a customer but
    ''' _evasioneSelezionata = -1 only insertion is allowed, and with a selected delivery the two
    ''' radio buttons are enabled and each radio's Checked state decides whether modify or return is
    ''' possible.
    ''' </summary>
    Private Sub AbilitazionePulsantiDinamica()
        If _clienteSelezionato.Codice = "" Then
            _rdbEffettuaResa.Enabled = False
            _rdbRiapriBolla.Enabled = False
            _btnModificaDistribuzione.Enabled = False
            _btnEffettuaResa.Enabled = False
            _btnInserisciDistribuzione.Enabled = False
        Else
            If _evasioneSelezionata = -1 Then
                _rdbEffettuaResa.Enabled = False
                _rdbRiapriBolla.Enabled = False
                _btnModificaDistribuzione.Enabled = False
                _btnEffettuaResa.Enabled = False
                _btnInserisciDistribuzione.Enabled = True
            Else
                _rdbEffettuaResa.Enabled = True
                _rdbRiapriBolla.Enabled = True
                _btnModificaDistribuzione.Enabled = _rdbRiapriBolla.Checked
                _btnEffettuaResa.Enabled = _rdbEffettuaResa.Checked
                _btnInserisciDistribuzione.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tests the enabled buttons in a fixed order (return, then modify, then insert), so if more
    ''' than one is enabled the first one in that order wins.
    ''' </summary>
    Private Sub _lsvDistribuzione_Click( ByVal sender As Object,  ByVal e As System.EventArgs ) Handles _lsvDistribuzione.Click
        Try
            Dim id As Integer = -1
            ' Leaves id at the index of the last selected item, or -1 when nothing is selected,
            ' and then no action runs.
            For Each riga As ListViewItem In _lsvDistribuzione.SelectedItems
                id = riga.Index
            Next
            If id <> -1 Then
                If _btnEffettuaResa.Enabled Then
                    ' A row whose return is already recorded cannot be changed: the selection is
                    ' cleared and the method leaves before the sync call at the end.
                    If _matriceProdottiDistribuzioneCorrente(id).ResaEffettuata Then
                        Msg.Info(_DG("00240505"), True, 0) : _lsvDistribuzione.SelectedItems.Clear() : Exit Sub
                    Else
                        ' The buffers are read once the keypad dialog closes, so they are reset
                        ' first to stop a value or cancel left over from an earlier entry being
                        ' taken.
                        _bufferTastierino = 0 : _bufferAnnulloTastierino = False
                        _tastNum = New V006_CommonKeypad(Me, _DG("00240506") & ControlChars.NewLine & _DG("00240507") & _matriceProdottiDistribuzioneCorrente(id).QtaEvasa & ")", 0D, False, False, False, 0, True)
                        _tastNum.ShowDialog() : _tastNum = Nothing
                        If _bufferAnnulloTastierino = False Then
                            ' The returned quantity may be anything up to the dispatched quantity,
                            ' and sold is derived from it. With QtaEvasa 10 and input 3, QtaResa
                            ' becomes 3 and QtaVenduta 7. Input 10 gives 0 sold, while input 12
                            ' shows a message and leaves without clearing the selection or
                            ' syncing.
                            If _bufferTastierino <= _matriceProdottiDistribuzioneCorrente(id).QtaEvasa Then
                                _matriceProdottiDistribuzioneCorrente(id).QtaResa = _bufferTastierino
                                _matriceProdottiDistribuzioneCorrente(id).QtaVenduta = _matriceProdottiDistribuzioneCorrente(id).QtaEvasa - _matriceProdottiDistribuzioneCorrente(id).QtaResa
                                ' Marks the row so that a return counts as pending on it.
                                _matriceProdottiDistribuzioneCorrente(id).resoInCorso = True
                            Else
                                Msg.Info(_DG("00240508") & ControlChars.NewLine & _DG("00240509"), True, 0) : Exit Sub
                            End If
                        End If
                    End If
                ElseIf _btnModificaDistribuzione.Enabled Then
                    _bufferTastierino = 0 : _bufferAnnulloTastierino = False
                    _tastNum = New V006_CommonKeypad(Me, _DG("00240510") & ControlChars.NewLine & _DG("00240511") & _matriceProdottiDistribuzioneCorrente(id).Giacenza & ")", 0D, False, False, False, 0, True)
                    _tastNum.ShowDialog() : _tastNum = Nothing
                    If _bufferAnnulloTastierino = False Then
                        ' A non-zero entry replaces the dispatched quantity, and 0 removes the row
                        ' from the array. The prompt shows Giacenza, but the entry is not checked
                        ' against it.
                        If _bufferTastierino <> 0 Then
                            _matriceProdottiDistribuzioneCorrente(id).QtaEvasa = _bufferTastierino
                        Else
                            rimuoviElementoMatriceProdotti(_matriceProdottiDistribuzioneCorrente, id)
                        End If
                    End If
                ElseIf _btnInserisciDistribuzione.Enabled Then
                    ' Follows the same rules as the modify branch, with only the prompt texts
                    ' differing.
                    _bufferTastierino = 0 : _bufferAnnulloTastierino = False
                    _tastNum = New V006_CommonKeypad(Me, _DG("00240512") & ControlChars.NewLine & _DG("00240513") & _matriceProdottiDistribuzioneCorrente(id).Giacenza & ")", 0D, False, False, False, 0, True)
                    _tastNum.ShowDialog() : _tastNum = Nothing
                    If _bufferAnnulloTastierino = False Then
                        If _bufferTastierino <> 0 Then
                            _matriceProdottiDistribuzioneCorrente(id).QtaEvasa = _bufferTastierino
                        Else
                            rimuoviElementoMatriceProdotti(_matriceProdottiDistribuzioneCorrente, id)
                        End If
                    End If
                End If
            End If
            ' Every path that gets this far, including a cancelled keypad, clears the selection
            ' and calls SincronizzaMatriceProdottiDistribuzione, so clicking the same row again
            ' counts as a new selection.
            _lsvDistribuzione.SelectedItems.Clear() : SincronizzaMatriceProdottiDistribuzione()
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''RICERCA CLIENTE :
    Private Sub VisualizzaNascondiListaRicercaCliente( ByVal sender As Object,  ByVal e As EventArgs ) Handles _txtRicercaCliente.GotFocus, _txtRicercaCliente.LostFocus, _lstRicercaCliente.GotFocus, _lstRicercaCliente.LostFocus
        ' Both controls' focus events are handled here, so moving from the text box into the list
        ' keeps the list visible. Once neither control has focus, any partial filter is replaced
        ' by the selected customer's name.
        If _txtRicercaCliente.Focused = True Or _lstRicercaCliente.Focused = True Then
            _lstRicercaCliente.Visible = True
        Else
            _lstRicercaCliente.Visible = False : _txtRicercaCliente.Text = clienteSelezionato.Denominazione
        End If
    End Sub

    Private Sub _txtRicercaCliente_TextChanged( ByVal sender As Object,  ByVal e As EventArgs ) Handles _txtRicercaCliente.TextChanged
        ' Static locals keep their values between calls; ultimoFiltro holds the last text that
        ' produced at least one match.
        Static ultimoFiltro As String = ""
        Dim clientePreSelezionato As ClienteInt
        Try
            ' Runs the query on every text change, including changes this handler makes itself.
            PopolaListaClienti(_txtRicercaCliente.Text)
            Static attesaElementoSingolo As Boolean = False
            ' On a single match the text is set to that name, which raises TextChanged again. The
            ' flag keeps the nested call, which still finds one match, from selecting again.
            If _lstRicercaCliente.Items.Count = 1 Then
                If attesaElementoSingolo = False Then
                    attesaElementoSingolo = True
                    _txtRicercaCliente.Text = _lstRicercaCliente.Items(0) : SendKeys.Send("{END}")
                    clienteSelezionato = _matriceClienti(0) : _txtRicercaCliente.BackColor = Color.FromArgb(255, 255, 255, 192)
                End If
            Else
                ' With zero matches the keystroke is rejected: typing "ROSX" after "ROS" had
                ' matches puts the text back to "ROS", and the nested call runs that query again.
                If _lstRicercaCliente.Items.Count = 0 Then
                    _txtRicercaCliente.Text = ultimoFiltro : SendKeys.Send("{END}")
                Else
                    ' Several matches drop the current selection, reset the background and re-arm
                    ' the single-match rule.
                    clienteSelezionato = clientePreSelezionato : _txtRicercaCliente.BackColor = SystemColors.Window : attesaElementoSingolo = False
                End If
            End If
            ultimoFiltro = _txtRicercaCliente.Text
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The list index maps straight onto _matriceClienti because PopolaListaClienti fills both in
    ''' the same loop.
    ''' </summary>
    Private Sub _lstRicercaCliente_SelectedIndexChanged( ByVal sender As Object,  ByVal e As EventArgs ) Handles _lstRicercaCliente.SelectedIndexChanged
        Dim id As Integer
        Try
            id = _lstRicercaCliente.SelectedIndex
            If id > -1 Then
                ' The customer is copied before Text is set, because that assignment runs
                ' TextChanged, which rebuilds _matriceClienti and may reset the selection.
                ' Assigning clienteSelezionato afterwards overrides that reset.
                Dim cliente As ClienteInt = _matriceClienti(id)
                _txtRicercaCliente.Text = cliente.Denominazione : clienteSelezionato = cliente
                _txtRicercaCliente.BackColor = Color.FromArgb(255, 255, 255, 192) : _txtRicercaCliente.Focus() : SendKeys.Send("{END}")
                ' Resetting the index raises this handler once more, and the id > -1 check makes
                ' that call do nothing.
                _lstRicercaCliente.SelectedIndex = -1
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the array and the list, then appends one array element and one list item for each
    ''' returned row. With no rows _matriceClienti stays Nothing. On an error the message is shown,
    ''' whatever was loaded stays, and Finally still releases the connection.
    ''' </summary>
    Private Sub PopolaListaClienti( ByVal filtro As String)
        Dim conn As New SqlClient.SqlConnection
        Dim myReader As SqlClient.SqlDataReader = Nothing
        _matriceClienti = Nothing : _lstRicercaCliente.Items.Clear()
        Try
            conn.ConnectionString = GestioneDB.CNS : conn.Open()
            Dim par(1) As SqlParameter
            par(0) = GetPar__IN("@filtro", filtro, SqlDbType.NVarChar, 200)
            par(1) = GetPar__IN("@ricercaPerNomeBreve", False, SqlDbType.Bit)
            Dim tran As SqlClient.SqlTransaction = Nothing
            FillReaderBySPInTransazione(conn, tran, "SP_SELECT_CLIENTI_FORSCONTRINO", par, myReader)
            Do While myReader.Read
                aggiungiElementoMatriceClienti(_matriceClienti)
                _matriceClienti(UBound(_matriceClienti)).Codice = Trim(myReader(CLIENTI.Codice).ToString)
                _matriceClienti(UBound(_matriceClienti)).Denominazione = Trim(myReader(CLIENTI.Denominazione).ToString)
                _lstRicercaCliente.Items.Add(Trim(myReader(CLIENTI.Denominazione).ToString))
            Loop : myReader.Dispose() : myReader = Nothing
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(conn)
        End Try
    End Sub

    ''RICERCA PRODOTTO :
    Private Property prodottoSelezionato() As ProdottoInt
        Get
            Return _prodottoSelezionato
        End Get
        Set(ByVal value As ProdottoInt)
            ' Assigning the same non-empty product again does nothing, so the search in
            ' distributions and the focus change are not repeated. A product whose CodInforete is
            ' Nothing always passes and clears the labels.
            If IsNothing(value.CodInforete) = False And value.Equals(_prodottoSelezionato) = True Then
                Exit Property
            End If
            _prodottoSelezionato = value
            If IsNothing(value.CodInforete) = True Then
                _lblCodiceProdotto.Text = "" : _lblDenominazioneProdotto.Text = ""
                _txtRicercaProdotto.BackColor = SystemColors.Window : _btnAggiungi.Enabled = False
            Else
                _lblCodiceProdotto.Text = value.CodiceArticolo : _lblDenominazioneProdotto.Text = value.Titolo
                _txtRicercaProdotto.BackColor = Color.FromArgb(255, 255, 255, 192) : _btnAggiungi.Enabled = True
                ' When the checkbox is ticked, selecting a product also runs the distribution
                ' search handler directly.
                If _chkRicercaNelleEvasioni.Checked Then
                    _btnCercaNelleDistribuzioni_Click(Nothing, Nothing)
                End If
                ' Moving focus to Aggiungi makes the search controls lose focus, which hides the
                ' list and rewrites the search text.
                _btnAggiungi.Focus()
            End If
        End Set
    End Property

    ''' <summary>
    ''' The list stays up while any of the six search controls has focus. The scrollbar appears only
    ''' when _vsbStato records more rows than fit on one page.
    ''' </summary>
    Private Sub VisualizzaNascondiListaRicercaProdotto( ByVal sender As Object,  ByVal e As EventArgs ) Handles _txtRicercaProdotto.GotFocus, _txtRicercaProdotto.LostFocus, _lsvProdotti.GotFocus, _lsvProdotti.LostFocus, _vsbProdotti.GotFocus, _vsbProdotti.LostFocus, _rdbBarcode.GotFocus, _rdbBarcode.LostFocus, _rdbTitolo.GotFocus, _rdbTitolo.LostFocus, _rdbSottotitolo.GotFocus, _rdbSottotitolo.LostFocus
        Try
            'nascondi/visualizza elenco
            If _txtRicercaProdotto.Focused = True Or _lsvProdotti.Focused = True Or _vsbProdotti.Focused Or _rdbBarcode.Focused Or _rdbTitolo.Focused Or _rdbSottotitolo.Focused Then
                _lsvProdotti.Visible = True : _vsbProdotti.Visible = _vsbStato
            Else
                _lsvProdotti.Visible = False : _vsbProdotti.Visible = False
                'se è stato selezionato un elemento dalla lista lo metto nella casella di testo
                If _rdbBarcode.Checked = True Then
                    ' In barcode mode the text shows the two barcode fields joined with no
                    ' separator, the same as the text built on click and on a single match.
                    _txtRicercaProdotto.Text = prodottoSelezionato.Barcode & prodottoSelezionato.BarcodeUscita
                ElseIf _rdbTitolo.Checked = True Then
                    _txtRicercaProdotto.Text = prodottoSelezionato.Titolo
                ElseIf _rdbSottotitolo.Checked = True Then
                    _txtRicercaProdotto.Text = prodottoSelezionato.Sottotitolo
                End If
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for both the radio that is unchecked and the one that is checked, so
    ''' this can run twice for one switch. Clearing non-empty text reloads through TextChanged, and
    ''' empty text reloads directly from position 1.
    ''' </summary>
    Private Sub CambioModalitaRicerca( ByVal sender As Object,  ByVal e As EventArgs ) Handles _rdbBarcode.CheckedChanged, _rdbTitolo.CheckedChanged, _rdbSottotitolo.CheckedChanged
        Try
            If _txtRicercaProdotto.Text <> "" Then
                _txtRicercaProdotto.Text = ""
            Else
                PopolaListaProdotti("", "", "", 1, _righeRichieste)
            End If : _txtRicercaProdotto.Focus()
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Works like the customer search, but the filter goes into the parameter that matches the
    ''' search mode.
    ''' </summary>
    Private Sub _txtRicercaProdotto_TextChanged( ByVal sender As Object,  ByVal e As EventArgs ) Handles _txtRicercaProdotto.TextChanged
        Static ultimoFiltro As String = ""
        Dim prodottoPreSelezionato As ProdottoInt
        Try
            If _rdbBarcode.Checked = True Then
                PopolaListaProdotti(_txtRicercaProdotto.Text, "", "", 1, _righeRichieste)
            ElseIf _rdbTitolo.Checked = True Then
                PopolaListaProdotti("", _txtRicercaProdotto.Text, "", 1, _righeRichieste)
            ElseIf _rdbSottotitolo.Checked = True Then
                PopolaListaProdotti("", "", _txtRicercaProdotto.Text, 1, _righeRichieste)
            End If
            Static attesaElementoSingolo As Boolean = False

            ' _numeroRisultatiProdotti counts the rows of the fetched page, not the @righe total.
            If _numeroRisultatiProdotti = 1 Then
                If attesaElementoSingolo = False Then
                    attesaElementoSingolo = True
                    ' The product is assigned before the text, so the nested TextChanged finds the
                    ' flag already set and does not select again.
                    prodottoSelezionato = _matriceProdotti(0)
                    If _rdbBarcode.Checked = True Then
                        _txtRicercaProdotto.Text = prodottoSelezionato.Barcode & prodottoSelezionato.BarcodeUscita
                    ElseIf _rdbTitolo.Checked = True Then
                        _txtRicercaProdotto.Text = prodottoSelezionato.Titolo
                    ElseIf _rdbSottotitolo.Checked = True Then
                        _txtRicercaProdotto.Text = prodottoSelezionato.Sottotitolo
                    End If : SendKeys.Send("{END}")
                End If
            Else
                If _numeroRisultatiProdotti = 0 Then
                    _txtRicercaProdotto.Text = ultimoFiltro : SendKeys.Send("{END}")
                Else
                    ' After a click in the list, focus leaving rewrites the text with the full
                    ' field. That may match several products, and this check keeps the clicked
                    ' product from being dropped.
                    If _selezioneDaLista = False Then
                        prodottoSelezionato = prodottoPreSelezionato
                    End If : attesaElementoSingolo = False
                End If
            End If
            ' _selezioneDaLista only lasts for one text change.
            ultimoFiltro = _txtRicercaProdotto.Text : _selezioneDaLista = False
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _txtRicercaProdotto_KeyDown( ByVal sender As Object,  ByVal e As KeyEventArgs ) Handles _txtRicercaProdotto.KeyDown
        Try
            ' The Down arrow moves into the list and selects the first item, so picking from the
            ' list works with the keyboard.
            If e.KeyCode = Keys.Down Then
                If _lsvProdotti.Items.Count > 0 Then
                    _lsvProdotti.Focus()
                    _lsvProdotti.Items(0).Selected = True : _lsvProdotti.Items(0).Focused = True
                End If
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub PopolaListaProdotti( ByVal filtroBarcode As String,  ByVal filtroTitolo As String,  ByVal filtroSottotitolo As String,  ByVal posizione As Long,  ByVal righeRichieste As Long)
        Dim conn As New SqlClient.SqlConnection
        Dim dt As New DataTable("PRODOTTI")
        _matriceProdotti = Nothing : _lsvProdotti.Items.Clear() : _numeroRisultatiProdotti = 0
        Try
            conn.ConnectionString = GestioneDB.CNS : conn.Open()
            Dim par(5) As SqlParameter
            par(0) = GetPar__IN("@filtroBarcode", filtroBarcode, SqlDbType.NVarChar, 200)
            par(1) = GetPar__IN("@filtroTitolo", filtroTitolo, SqlDbType.NVarChar, 200)
            par(2) = GetPar__IN("@filtroSottotitolo", filtroSottotitolo, SqlDbType.NVarChar, 200)
            par(3) = GetPar__IN("@posizione", posizione, SqlDbType.BigInt)
            par(4) = GetPar__IN("@righeRichieste", righeRichieste, SqlDbType.BigInt)
            par(5) = GetPar_OUT("@righe", 0, SqlDbType.BigInt)
            Dim tran As SqlClient.SqlTransaction = Nothing
            FillDataTableBySPInTransazione(conn, tran, "SP_RALRETOR_SELECT_PRODOTTI_EDICOLA", par, dt)
            Dim resultsDataSet As DataRow() = dt.Select
            If resultsDataSet.Length > 0 Then
                _numeroRisultatiProdotti = resultsDataSet.Length : Dim myRow As DataRow = Nothing
                For Each myRow In resultsDataSet
                    aggiungiElementoMatriceProdotti(_matriceProdotti)
                    _matriceProdotti(UBound(_matriceProdotti)).CodInforete = Trim(myRow(1).ToString)
                    _matriceProdotti(UBound(_matriceProdotti)).Barcode = RTrim(myRow(2).ToString)
                    _matriceProdotti(UBound(_matriceProdotti)).BarcodeUscita = Trim(myRow(3).ToString)
                    _matriceProdotti(UBound(_matriceProdotti)).Titolo = RTrim(myRow(4).ToString)
                    _matriceProdotti(UBound(_matriceProdotti)).Sottotitolo = RTrim(myRow(5).ToString)
                    _matriceProdotti(UBound(_matriceProdotti)).CodiceArticolo = Trim(myRow(6).ToString)
                    Dim lvi As New ListViewItem
                    lvi.SubItems(0).Text = myRow(0).ToString : lvi.SubItems.Add(myRow(1).ToString)
                    ' The list shows the two barcodes joined with "-", but the array search text
                    ' joins them with no separator.
                    If Trim(myRow(3).ToString) <> "" Then lvi.SubItems.Add(Trim(myRow(2).ToString) & "-" & myRow(3).ToString) Else lvi.SubItems.Add(Trim(myRow(2).ToString))
                    lvi.SubItems.Add(myRow(4).ToString) : lvi.SubItems.Add(myRow(5).ToString) : lvi.SubItems.Add(myRow(6).ToString) : lvi.SubItems.Add(myRow(7).ToString)
                    _lsvProdotti.Items.Add(lvi)
                Next
            End If
            ' Setting the scrollbar's range and Value raises ValueChanged, and this flag stops
            ' that from querying again. If an exception skips the line that turns it back on,
            ' scroll paging stays off until a later load succeeds.
            _vsbProdottiAttiva = False
            With _vsbProdotti
                ' With a total of 50, page size 10 and LargeChange 10, Maximum is 60, then 50, so
                ' the highest reachable Value is 50 - 10 + 1 = 41, the start of the last page.
                .Minimum = 1 : .Maximum = par(5).Value + .LargeChange : If .Maximum > _righeRichieste Then .Maximum -= _righeRichieste
                If _lsvProdotti.Visible Then .Visible = par(5).Value > _righeRichieste Else .Visible = False
                ' Value must fall within Minimum and Maximum, otherwise the setter throws and the
                ' Catch reports it.
                _vsbStato = par(5).Value > _righeRichieste : .Value = CType(posizione, Integer)
            End With
            _vsbProdottiAttiva = True : dt.Dispose() : dt = Nothing
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(conn)
        End Try
    End Sub

    Private Sub _vsbProdotti_ValueChanged( ByVal sender As Object,  ByVal e As EventArgs ) Handles _vsbProdotti.ValueChanged
        Try
            ' Shows the scrollbar's value, minimum and maximum on _lblTEST with every move.
            _lblTEST.Text = _DG("00240515") & _vsbProdotti.Value & _DG("00240516") & _vsbProdotti.Minimum & _DG("00240517") & _vsbProdotti.Maximum
            ' Only a user scroll reloads the page at the new position, using the current text and
            ' search mode.
            If _vsbProdottiAttiva Then
                If _rdbBarcode.Checked = True Then
                    PopolaListaProdotti(_txtRicercaProdotto.Text, "", "", _vsbProdotti.Value, _righeRichieste)
                ElseIf _rdbTitolo.Checked = True Then
                    PopolaListaProdotti("", _txtRicercaProdotto.Text, "", _vsbProdotti.Value, _righeRichieste)
                ElseIf _rdbSottotitolo.Checked = True Then
                    PopolaListaProdotti("", "", _txtRicercaProdotto.Text, _vsbProdotti.Value, _righeRichieste)
                End If
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _lsvProdotti_KeyDown( ByVal sender As Object,  ByVal e As KeyEventArgs ) Handles _lsvProdotti.KeyDown
        Try
            ' KeyDown runs before the key moves the selection, so this records the row that was
            ' selected before the key press, or -1.
            _indiceRigaSelezionata = -1 : For Each riga As ListViewItem In _lsvProdotti.SelectedItems
                _indiceRigaSelezionata = riga.Index
            Next
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _lsvProdotti_Click( ByVal sender As Object,  ByVal e As System.EventArgs ) Handles _lsvProdotti.Click
        Try
            For Each riga As ListViewItem In _lsvProdotti.SelectedItems
                _lblTEST.Text = riga.Index : Dim testo As String = ""
                If _rdbBarcode.Checked = True Then
                    testo = _matriceProdotti(riga.Index).Barcode & _matriceProdotti(riga.Index).BarcodeUscita
                ElseIf _rdbTitolo.Checked = True Then
                    testo = _matriceProdotti(riga.Index).Titolo
                ElseIf _rdbSottotitolo.Checked = True Then
                    testo = _matriceProdotti(riga.Index).Sottotitolo
                End If
                ' The flag is set only when the text is actually going to change. With equal text
                ' no TextChanged runs to reset it, and the flag would carry over to a later edit.
                _selezioneDaLista = _txtRicercaProdotto.Text <> testo
                prodottoSelezionato = _matriceProdotti(riga.Index) : _lsvProdotti.SelectedIndices.Clear()
            Next
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

End Class
