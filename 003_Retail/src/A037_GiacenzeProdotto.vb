' Shows and edits the stock and prices of one product, either an article or a package
' (confezione), for a calling A020_SituazioneArticoli form. Setting CodiceProdotto is the entry
' point: it loads the product, its stock figures and its linked packages through stored
' procedures, fills the labels and the list view, and highlights the default price list. Clicks on
' the stock, loose-stock and price labels open a modal V006_CommonKeypad whose events fill shared
' buffers, and confirmed values stay in fields until _bnConferma_Click writes them. That save
' takes one of three paths: a dated correction, a composite-with-bases update, or a plain update.
' After a save the caller's grid row is refreshed, and when causali on demand are enabled a reason
' picked from _cmbCausali must be set before any write.
Imports System.Data.SqlClient
Imports Retail.ClassGestioneLicenze
Imports System.ComponentModel

''' <summary>
''' Works in one of two modes fixed at construction: normal editing, or a dated correction
''' (_rettInData). In dated mode, price, loose-stock and reorder editing are blocked and stock is
''' written through UpdateGiacenzaWithDate.
''' </summary>
Public Class A037_GiacenzeProdotto

#Region "...::: DICHIARAZIONI :::..."
    '-- ridimensionamento dimanico
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    ' --------------------------------------------------------------------------------
    ' Nome del form stesso .. obbligatorio valorizzarlo a mano
    ' --------------------------------------------------------------------------------
    Const NOMEFORM As String = "A037_GiacenzeProdotto"

    ' --------------------------------------------------------------------------------
    ' Prefisso dei messaggi specifico del form
    ' (Non indispensabile .. ma, se valorizzato, permette di avere nel
    '  msg il numero del messaggio che si riferisce all'effettivo Form
    '  della classe. Questo aiuta quando si sviluppa e sopratutto
    '  quando ci sono molte classi)
    ' --------------------------------------------------------------------------------
    Const MSGPREFX As String = "0059"

    ' --------------------------------------------------------------------------------
    ' Dichiarazione variabili Form
    ' --------------------------------------------------------------------------------
    ' riferimenti ai forms chiamanti e contenitori
    Private _contenitoreMDI As Form = Nothing   ' riferimento al form contenitore
    ''' <summary>
    ''' Must be an A020_SituazioneArticoli whenever a save or the inventory-history branch runs,
    ''' because those paths cast it with CType and would throw on any other form.
    ''' </summary>
    Private _chiamante As Form = Nothing   ' riferimento al form chiamante
    Private _offsetMDIX As Decimal = 0 ' offset così com'è stato inizializzato al form chiperché contenuto in un MDIC
    Private _offsetMDIY As Decimal = 0 ' offset così com'è stato inizializzato al form chiperché contenuto in un MDIC

    ' --------------------------------------------------------------------------------
    ' Var di comodo generale
    ' --------------------------------------------------------------------------------
    Private _rettInData As Boolean = False
    ''' <summary>
    ''' Date and time of the correction in dated mode. UpdateGiacenzaWithDate splits it into day,
    ''' month, year, hour and minute, and the constructor prints it in _lblLEDRettInData. It keeps
    ''' its default value when the form is not in dated mode.
    ''' </summary>
    Private _dataRettifica As DateTime
    Private _codiceProdotto As String = "" 'Codice prodotto del prodotto in uso
    ''' <summary>
    ''' Assigning Nothing to a Boolean yields False, so the form treats the product as a
    ''' non-composite article until the CodiceProdotto setter decides the type from the code prefix.
    ''' </summary>
    Private _isConfezione As Boolean = Nothing 'Indica se il prodotto è una confezione oppure un articolo
    ''' <summary>
    ''' Together with _isGiacenzaImpostabileComposto this gates stock editing: a composite article
    ''' whose stock is not settable ignores clicks on the stock label, and a package is never marked
    ''' composite.
    ''' </summary>
    Private _isComposto As Boolean = Nothing 'Indica se il prodotto è un articolo composto (True) oppure semplice (false)
    Private _isGiacenzaImpostabileComposto As Boolean = False
    Private _codiceArticolo As String = "" 'Codice articolo del prodotto in uso
    Private _codiceProdottoFornitore As String = "" 'Codice cui il fornitore fa rifriemento per l'articolo/confezione in vendita 
    Private _denominazioneProdotto As String = "" 'Denominazione del prodotto in uso
    Private _prezzoAcquisto As Decimal = 0 'Prezzo di Acquisto (non standard) da visualizzare solo in questa pagina
    Private _giacenzaArticolo As Decimal = 0 'Giacenza dell'articolo
    ''' <summary>
    ''' Stock of the selected product in its purchase unit (_UDMAProdotto).
    ''' _lblGiacenzaProdotto_Click keeps it in step with _giacenzaProdotto through database
    ''' conversions, so either representation can be typed by the user.
    ''' </summary>
    Private _giacenzaProdottoUDMA As Decimal = 0
    Private _UDMAProdotto As String = ""
    Private _giacenzaSfusoArticoloUDMA As Decimal = 0 'Quantita giacente dell'articolo in UDMA
    Private _giacenzaSfusoArticoloPEZZI As Decimal = 0 'Quantita giacente dell'articolo in Pezzi
    Private _giacenzaInConfezione As Decimal = 0 'Giacenza degli articoli inscatolati in confezione
    Private _giacenzaTotale As Decimal = 0 'Giacenza totale dell'articolo (articolo + articolo in confezioni + articolo sfuso)
    ''' <summary>
    ''' This is the value _bnConferma_Click saves. For an article it equals _giacenzaArticolo
    ''' (pieces); for a package it is the package count read by GetGiacenzaConfezioni.
    ''' </summary>
    Private _giacenzaProdotto As Decimal = 0 'Giacenza del prodotto selezionato (articolo o confezione)
    ''' <summary>
    ''' _l1 to _l5 hold the five price-list (listino) selling prices. They are edited in memory by
    ''' _lblPrezzoVendita_Click and reach the database through aggiornaPrezzi or
    ''' scaricaGiacenzeBasiESetGiacenzaWithoutDate.
    ''' </summary>
    Private _l1 As Decimal = 0
    Private _l2 As Decimal = 0
    Private _l3 As Decimal = 0
    Private _l4 As Decimal = 0
    Private _l5 As Decimal = 0
    ''' <summary>
    ''' Default list code, compared in upper case with L1 to L5. It is filled through the ByRef
    ''' output of the multilistino lookup and chooses the highlighted label, the selling price
    ''' pushed to the caller, and the label treated as default in _lblPrezzoVendita_Click. Any other
    ''' value highlights nothing and gives the caller a selling price of 0.
    ''' </summary>
    Private _lDefault As String = String.Empty
    ''' <summary>
    ''' Set when the default list's label is clicked for editing. aggiornaPrezzi then asks whether
    ''' linked packages should be updated too, and a No answer clears it.
    ''' </summary>
    Private _lDefaultClikkato As Boolean = False
    'Permette di controllare se sono scaturiete o meno delle chiamate da parte degli eventi della list view
    Private _gestisciEventiListViewSelectionChange As Boolean = False
    'Permette di gestire gli eventi del caricamento delel giacenze al momento dell'impostazione di un nuovo codice prodotto senza triggerare più volte il caricamento della stessa
    Private _triggerCallFromListView As Boolean = False
    ''' <summary>
    ''' Set by MouseClick and cleared in MouseUp's Finally, so MouseUp can tell a press that raised
    ''' MouseClick from one that did not.
    ''' </summary>
    Private _triggerClickBeforeUp As Boolean = False
    ''' <summary>
    ''' Text of the last item reported as selected. MouseUp restores the selection only once some
    ''' item has been selected at least once.
    ''' </summary>
    Private _lastSelectedItem As String = ""
    ' --------------------------------------------------------------------------------
    ' Variabili della classe
    ' --------------------------------------------------------------------------------
    Private _conn As SqlConnection
    ''' <summary>
    ''' A new keypad is created for each edit. WithEvents lets valoreConfermato and annullamento
    ''' write _bufferTastierino and _bufferAnnulloTastierino while ShowDialog blocks the caller.
    ''' </summary>
    Private WithEvents _tastNum As V006_CommonKeypad
    ''' <summary>
    ''' Both buffers are reset before each ShowDialog. After the dialog closes, a False cancel flag
    ''' therefore means _bufferTastierino holds a value confirmed in that same session.
    ''' </summary>
    Private _bufferTastierino As Decimal
    Private _bufferAnnulloTastierino As Boolean
    Private _modificaPrezzi As Boolean = False
    'Cotiene la lista delle causali di riferimento
    Private _listaCausali() As String = Nothing
    ''' <summary>
    ''' Code of the reason picked in _cmbCausali, taken from _listaCausali at the same index. While
    ''' it is blank and causali on demand are on, _bnConferma_Click refuses to save.
    ''' </summary>
    Private _codCausale As String = String.Empty

#End Region

#Region "...::: PROPRIETA :::..."
    ' -------------------------------------------------------------------------
    ' PROPRIETA PUBBLICHE
    ' -------------------------------------------------------------------------

    ' --------------------------------------------------------------------------------
    ' Restituisce o setta il codice del prodotto in visualizzazione
    ' --------------------------------------------------------------------------------
    Public Property CodiceProdotto() As String
        Get
            Return (_codiceProdotto)
        End Get
        Set(ByVal value As String)
            Try
                ' Codes of four characters or more load the product. Null, blank or shorter codes
                ' fall to the Else branch, which clears every field and label and disables the
                ' reorder button.
                If Not (IsNothing(value)) _
               AndAlso value.Trim <> "" _
               AndAlso Len(value) > 3 Then

                    _codiceProdotto = value 'Aggiorno il codice prodotto in uso
                    ' Only the first two characters decide the type: a code starting with 1A is an
                    ' article, and any other code is a package.
                    _isConfezione = Not (value.Substring(0, 2) = "1A")
                    If _isConfezione Then

                        Dim conf As _Strutture.Confezione = Nothing
                        conf = GetFullConfezioneByCode(value)
                        Dim confPerListini As _Strutture.Confezione = Nothing
                        ' _lDefault is passed ByRef and overwritten with the @listinoDefault
                        ' output, so the highlighting further down uses the default list returned
                        ' for this product.
                        confPerListini = GetConfezioneForMultilistinoByCode(value, _lDefault)
                        ' The full package record is read first, then its five list prices are
                        ' replaced with the multilistino ones. The labels therefore show per-list
                        ' prices rather than those of the base query.
                        conf.PrezzoL1 = confPerListini.PrezzoL1
                        conf.PrezzoL2 = confPerListini.PrezzoL2
                        conf.PrezzoL3 = confPerListini.PrezzoL3
                        conf.PrezzoL4 = confPerListini.PrezzoL4
                        conf.PrezzoL5 = confPerListini.PrezzoL5
                        _codiceProdottoFornitore = conf.CodiceArtFornitore 'Indica il codice con il quale il fornitore riferisce all'articolo/confezione
                        _denominazioneProdotto = conf.Denominazione 'Indica la denominazione dell'articolo/confezione
                        ' A package is never treated as composite, so the composite checks in the
                        ' click and save handlers never apply to it.
                        _isComposto = False
                        _isGiacenzaImpostabileComposto = False
                        ' For a package the article code comes from a separate lookup, while for
                        ' an article it is the product code itself. This is why the later
                        ' article-level queries use _codiceArticolo.
                        _codiceArticolo = GetCodiceArticoloByCodiceProdotto(value)
                        _prezzoAcquisto = conf.Prezzoacq
                        _l1 = conf.PrezzoL1
                        _l2 = conf.PrezzoL2
                        _l3 = conf.PrezzoL3
                        _l4 = conf.PrezzoL4
                        _l5 = conf.PrezzoL5
                    Else
                        Dim art As _Strutture.Article = Nothing
                        art = GetArticoloFromCode(value) 'Carico l'articolo (simile a caricaarticolo)
                        _codiceProdottoFornitore = art.CodeArtFornitore 'Indica il codice con il quale il fornitore riferisce all'articolo/confezione
                        _denominazioneProdotto = art.Denominazione 'Indica la denominazione dell'articolo/confezione
                        _isComposto = art.ArticoloComposto 'Indica se l'articolo/confezione è composto oppure singolo
                        _isGiacenzaImpostabileComposto = art.GiacenzaImpostabileComposto 'Indica se l'articolo/confezione è modificabile
                        _codiceArticolo = value
                        _prezzoAcquisto = art.PrezzoAcquisto
                        _l1 = art.PrezzoL1
                        _l2 = art.PrezzoL2
                        _l3 = art.PrezzoL3
                        _l4 = art.PrezzoL4
                        _l5 = art.PrezzoL5
                    End If

                    ' The stock figures are read after the type branch because they need
                    ' _codiceArticolo, which is set only by that branch.
                    _giacenzaArticolo = GetGiacenzaArticolo(_codiceArticolo)
                    ' GetGiacenzaProdottoInUdmModeAcquisto is called twice with modeConverti
                    ' False, once for the quantity and once for the unit, and each call is a
                    ' separate query on _conn.
                    _giacenzaProdottoUDMA = GetGiacenzaProdottoInUdmModeAcquisto(_codiceProdotto).Quantita
                    _UDMAProdotto = GetGiacenzaProdottoInUdmModeAcquisto(_codiceProdotto).UdmModeAcquisto
                    _giacenzaSfusoArticoloUDMA = GetGiacenzaSfusoProdotto(_codiceArticolo)
                    'abbiamo bisogno di sapere quanto è sfuso in pezzi per eseguire le operazioni 
                    _giacenzaSfusoArticoloPEZZI = stdRND(GetQuantitaSfusoInPezzi(_codiceArticolo, _giacenzaSfusoArticoloUDMA))
                    _giacenzaInConfezione = GetTotaleArticoliInConfezioni(_codiceArticolo)
                    ' For example, 10 pieces of the article, 2.5 loose converted to pieces, and 24
                    ' pieces inside packages give a total of 36.5.
                    _giacenzaTotale = _giacenzaArticolo + _giacenzaSfusoArticoloPEZZI + _giacenzaInConfezione 'Deve essere la somma delle altre tre
                    If _isConfezione Then
                        ' A package's stock is a count of packages while an article's is a piece
                        ' count, so _giacenzaProdotto changes unit with the product type.
                        _giacenzaProdotto = GetGiacenzaConfezioni(_codiceProdotto)
                    Else
                        _giacenzaProdotto = _giacenzaArticolo
                    End If
                    'Setto le label
                    _lblCodiceProdotto.Text = value
                    _lblCodiceArtFor.Text = _codiceProdottoFornitore
                    _lblDenominazione.Text = _denominazioneProdotto
                    _lblCodiceArticolo.Text = _codiceArticolo
                    If _isConfezione Then
                        _lblTipologiaProdotto.Text = "CONFEZIONE"
                    Else
                        _lblTipologiaProdotto.Text = IIf(_isComposto, "ARTICOLO COMPOSTO", "ARTICOLO")
                    End If
                    ' When the setter runs because the user picked a row in the list, the list is
                    ' left untouched so the picked row stays selected. Otherwise the list is
                    ' reloaded and the row of the current product is selected.
                    If Not _triggerCallFromListView Then
                        GetArticoloConfezioniCollegate(_codiceProdotto) 'carico tutte le confezioni contenenti l'articolo
                        For Each item As ListViewItem In _lsvElementiCollegati.Items
                            If item.Text = _codiceProdotto Then
                                ' Selection events are switched off while this row is selected in
                                ' code, so the selection does not call back into the setter. This
                                ' is the only place that switches them on, so the list reacts to
                                ' the user only after a load has found the product's row.
                                _gestisciEventiListViewSelectionChange = False
                                item.Selected = True
                                _gestisciEventiListViewSelectionChange = True
                                Exit For
                            End If
                        Next
                    End If
                    _lblPrezzoAcquisto.Text = stdFRM(_prezzoAcquisto)

                    _lblListino1.Text = stdFRM(_l1)
                    _lblListino2.Text = stdFRM(_l2)
                    _lblListino3.Text = stdFRM(_l3)
                    _lblListino4.Text = stdFRM(_l4)
                    _lblListino5.Text = stdFRM(_l5)
                    _lblListino1.BackColor = Color.White
                    _lblListino2.BackColor = Color.White
                    _lblListino3.BackColor = Color.White
                    _lblListino4.BackColor = Color.White
                    _lblListino5.BackColor = Color.White
                    ' Example: _lDefault = "l3" is upper-cased to L3 and paints _lblListino3
                    ' yellow, after all five labels were first reset to white.
                    Select Case _lDefault.ToUpper()
                        Case "L1"
                            _lblListino1.BackColor = Color.Yellow

                        Case "L2"
                            _lblListino2.BackColor = Color.Yellow

                        Case "L3"
                            _lblListino3.BackColor = Color.Yellow

                        Case "L4"
                            _lblListino4.BackColor = Color.Yellow

                        Case "L5"
                            _lblListino5.BackColor = Color.Yellow

                    End Select

                    _lblGiacenzaArticolo.Text = stdFRM(_giacenzaArticolo)
                    _lblGiacenzaSfusoInPezzi.Text = stdFRM(_giacenzaSfusoArticoloPEZZI)
                    _lblGiacenzaInConfezione.Text = stdFRM(_giacenzaInConfezione)
                    _lblGiacenzaTotale.Text = stdFRM(_giacenzaTotale)

                    _ckbUDMA.Checked = False
                    ' The unit checkbox is reset, so every product starts displayed in pieces or
                    ' packages. Unchecking may already redraw through CheckedChanged; the explicit
                    ' call covers the case where the box was already unchecked.
                    VisualizzaGiacenzaProdotto()

                    '20160606 patch trello - modifica giacenza 
                    If _VG_STORICO_INVENTARI.ToUpper = "SI" AndAlso _VG_SITARTICOLI_SCALAGIACBASI = False AndAlso _rettInData = False Then

                        Dim situazioneArticoli As A020_SituazioneArticoli
                        situazioneArticoli = CType(_chiamante, A020_SituazioneArticoli)

                        situazioneArticoli._giacIniziale_ = _giacenzaProdotto
                        situazioneArticoli._giacSfusoIniziale_ = _giacenzaSfusoArticoloUDMA

                        situazioneArticoli = Nothing

                    End If


                    ' Reorder parameters are offered only for articles, and only outside dated
                    ' mode.
                    If _isConfezione Or _rettInData Then
                        _btnParametriRiordinoArticolo.Enabled = False
                    Else
                        _btnParametriRiordinoArticolo.Enabled = True
                    End If

                Else
                    ' Resets every cached value and label, so nothing from the previously loaded
                    ' product remains on screen or in the fields.
                    _codiceProdotto = ""
                    _isConfezione = False
                    _isComposto = False
                    _isGiacenzaImpostabileComposto = False
                    _codiceArticolo = ""
                    _codiceProdottoFornitore = ""
                    _denominazioneProdotto = ""
                    _prezzoAcquisto = 0
                    _giacenzaArticolo = 0
                    _giacenzaProdottoUDMA = 0
                    _UDMAProdotto = ""
                    _giacenzaSfusoArticoloUDMA = 0 'Quantita giacente dell'articolo in UDMA
                    _giacenzaSfusoArticoloPEZZI = 0 'Quantita giacente dell'articolo in PEZZI
                    _giacenzaInConfezione = 0
                    _giacenzaTotale = 0
                    _giacenzaProdotto = 0
                    _lblCodiceProdotto.Text = ""
                    _lblCodiceArtFor.Text = ""
                    _lblDenominazione.Text = ""
                    _lblCodiceArticolo.Text = ""
                    _lsvElementiCollegati.Items.Clear()
                    _lblTipologiaProdotto.Text = ""
                    _lblPrezzoAcquisto.Text = stdFRM(_prezzoAcquisto)

                    _lblListino1.Text = 0
                    _lblListino2.Text = 0
                    _lblListino3.Text = 0
                    _lblListino4.Text = 0
                    _lblListino5.Text = 0

                    _lblGiacenzaArticolo.Text = stdFRM(_giacenzaArticolo)
                    _lblGiacenzaSfusoInPezzi.Text = stdFRM(_giacenzaSfusoArticoloPEZZI)
                    _lblGiacenzaInConfezione.Text = stdFRM(_giacenzaInConfezione)
                    _lblGiacenzaTotale.Text = stdFRM(_giacenzaTotale)

                    _ckbUDMA.Checked = False
                    VisualizzaGiacenzaProdotto()

                    _btnParametriRiordinoArticolo.Enabled = False
                End If
            Catch ex As Exception
                ' A failure during loading is shown to the user, and the fields keep whatever the
                ' completed steps had already set.
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            End Try
        End Set
    End Property
#End Region

#Region "...::: METODI AUSILIARI :::..."
    ''' <summary>aggiorna la visualizzazione della giacenza. Il controllo della chkbox deve essere eseguita a monte</summary>
    Public Sub VisualizzaGiacenzaProdotto()
        Try
            ' Unchecked, the label shows pieces or packages formatted with stdFRM. Checked, it
            ' shows the purchase-unit quantity, and the checkbox caption always names the unit
            ' currently displayed.
            If Not (_ckbUDMA.Checked) Then
                _lblGiacenzaProdotto.Text = stdFRM(_giacenzaProdotto)
                _ckbUDMA.Text = IIf(_isConfezione, "CONF", "PEZZI")

            Else
                _lblGiacenzaProdotto.Text = _giacenzaProdottoUDMA
                _ckbUDMA.Text = _UDMAProdotto
            End If

            ' Loose stock exists only for articles, so its three labels are hidden for a package,
            ' which also makes them unclickable.
            _lblDescSfusoInUDMA.Visible = Not (_isConfezione)
            _lblSfusoInUDMA.Visible = Not (_isConfezione)
            _lblUDMSfuso.Visible = Not (_isConfezione)
            _lblSfusoInUDMA.Text = _giacenzaSfusoArticoloUDMA
            _lblUDMSfuso.Text = _UDMAProdotto

        Catch ex As Exception
            ' tracciamento dell'errore
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Toggling the checkbox only redraws. No conversion happens here because both representations
    ''' are already held in fields.
    ''' </summary>
    Private Sub _ckbUDMA_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ckbUDMA.CheckedChanged
        Try
            VisualizzaGiacenzaProdotto()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region "...::: POPOLAZIONE DATI DELLA PAGINA :::..."
    ' Restituisce una confezione dato il proprio codice
    Public Function GetFullConfezioneByCode(ByVal code As String) As _Strutture.Confezione
        ' Reads the package record through SP_SELECT_CONFEZIONE_BYCODE on the shared _conn. Each
        ' row read overwrites the same fields, so with several rows the last one wins. The
        ' purchase and sale discount, markup and their rates are filled from the same columns.
        Dim cm As SqlCommand = Nothing
        Dim conf As _Strutture.Confezione = Nothing
        Try
            ' Like the other methods using _conn, this one sets the connection string, opens the
            ' connection at the start, and hands it to KillConn in Finally whether or not the
            ' query succeeded.
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            cm = _conn.CreateCommand
            With cm
                .CommandText = "SP_SELECT_CONFEZIONE_BYCODE"
                .CommandType = CommandType.StoredProcedure
                'aggiungo i parameter
                AddParameter(cm, "@code", ParameterDirection.Input, code, SqlDbType.NChar, 16)
            End With

            Dim reader As SqlDataReader = cm.ExecuteReader()
            While reader.Read

                conf.Codice = code
                conf.Denominazione = reader("DENOMINAZIONE")
                conf.Scontoacq = reader("SCONTO")
                conf.Maggiorazioneacq = reader("MAGGIORAZIONE")
                conf.AliqScontoacq = reader("ALIQSCONTO")
                conf.AliqMaggiorazioneacq = reader("ALIQMAGGIORAZIONE")
                conf.PrezzoVen = reader("PREZZOVENDITA")
                conf.Prezzoacq = reader("PREZZO")
                conf.Scontoven = reader("SCONTO")
                conf.Maggiorazioneven = reader("MAGGIORAZIONE")
                conf.AliqScontoven = reader("ALIQSCONTO")
                conf.AliqMaggiorazioneven = reader("ALIQMAGGIORAZIONE")
                conf.Quantita = reader("QUANTITA")
                conf.CodiceBarre = reader("CODICEABARRE")
                conf.QuantitaConfezioni = reader("CONFEZIONI")
                conf.Valorescmagacq = reader("VALORESCMAGG")
                conf.Valorescmagven = reader("VALORESCMAGGVEN")
                conf.CodiceArtFornitore = reader("CODARTFORNITORE")
                conf.InPromozione = reader("INPROMOZIONE")
                conf.Agio = reader("AGIO")
                conf.ModeAcquisto = reader("MODEACQUISTO")
                conf.ModeVendita = reader("MODEVENDITA")
                conf.Peso = reader("PESO")
                conf.UdmRiordino = reader("UDMRIORDINO")
                conf.fornitore = reader("CODFORNITORE")
                conf.isdefault = reader("ISDEFAULT")
                conf.TipoAgio = reader("TIPOAGIO")
            End While
            reader.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(_conn)
        End Try

        Return (conf)
    End Function

    ''' <summary>
    ''' Uses its own local connection and returns only the name and the five list prices, which the
    ''' setter copies over the full record.
    ''' </summary>
    Private Function GetConfezioneForMultilistinoByCode(ByVal code As String, ByRef listinoDefault As String) As _Strutture.Confezione
        Dim conn As SqlConnection = Nothing
        Dim conf As _Strutture.Confezione = Nothing
        Dim p As SqlParameter = Nothing

        Try
            If IsNothing(conn) Then conn = New SqlConnection
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()
            Dim cm As SqlCommand = conn.CreateCommand
            With cm
                .CommandText = "SP_SELECT_CONFEZIONE_FOR_MULTILISTINO"
                .CommandType = CommandType.StoredProcedure

                .Parameters.Add(New SqlParameter("@code", code))
                p = (AddParameter(cm, "@listinoDefault", ParameterDirection.Output, String.Empty, SqlDbType.NChar, 2))
            End With

            Dim reader As SqlDataReader = cm.ExecuteReader()

            While reader.Read
                conf.Codice = code
                conf.Denominazione = reader("DENOMINAZIONE")
                conf.PrezzoL1 = reader("PRZL1")
                conf.PrezzoL2 = reader("PRZL2")
                conf.PrezzoL3 = reader("PRZL3")
                conf.PrezzoL4 = reader("PRZL4")
                conf.PrezzoL5 = reader("PRZL5")
            End While
            reader.Close()
            ' Output parameters of a SqlCommand are filled only once its reader is closed, so
            ' @listinoDefault is read after reader.Close and returned through the ByRef argument.
            listinoDefault = p.Value

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(conn)
        End Try
        Return (conf)
    End Function

    'Restituisce un articolo da codice
    Public Function GetArticoloFromCode(ByVal code As String) As _Strutture.Article
        ' Creates a Z010_RicercaGeneralizzata instance just for its lookup methods. The article
        ' record is fetched first, then its five list prices are replaced by those of the
        ' multilistino query for the same code, which also receives _lDefault.
        Dim ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "", _Enumerazioni.ValueCallerToReturned.Settore, _Enumerazioni.ModalityQuery.General, "")
        Dim art As _Strutture.Article = Nothing
        art = ricerca.GetArticoloFromCode(code)
        'Reperisce il listino corretto se in multilistino
        Dim listini As _Strutture.Article = Nothing
        listini = ricerca.GetArticoloForMultilistinoByCode(code, _lDefault)
        art.PrezzoL1 = listini.PrezzoL1
        art.PrezzoL2 = listini.PrezzoL2
        art.PrezzoL3 = listini.PrezzoL3
        art.PrezzoL4 = listini.PrezzoL4
        art.PrezzoL5 = listini.PrezzoL5
        ricerca = Nothing
        Return (art)
    End Function

    'Restituisce il codice articolo data una confezione
    Private Function GetCodiceArticoloByCodiceProdotto(ByVal codiceProdotto As String) As String
        ' Runs the procedure only for its @codArticolo output. On any error the message is shown
        ' and an empty string is returned, leaving the package without an article code.
        Dim cm As SqlCommand = Nothing
        Dim res As String = ""
        Dim p As SqlParameter
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            cm = _conn.CreateCommand
            With cm
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_GET_CODARTICOLO_BY_CODPRODOTTO"
                'aggiungo i parameter
                AddParameter(cm, "@codProdotto", ParameterDirection.Input, codiceProdotto, SqlDbType.NChar, 16)
                p = AddParameter(cm, "@codArticolo", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                .ExecuteNonQuery()
            End With
            res = p.Value.ToString
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(_conn)
        End Try
        Return (res)
    End Function

    'Si occupa della query di ricerca delle confezioni
    Private Sub GetArticoloConfezioniCollegate(ByVal codiceProdotto As String)
        ' The list is cleared before the query, so a failed query leaves it empty. Each result row
        ' becomes an item: column 0 as its text, then a fixed F.U. subitem, then column 1. The
        ' item text is what the setter and the list handlers compare with _codiceProdotto.
        Dim conn As New SqlConnection
        Dim prodottiCollegati As New DataTable("RISULTATI")
        Dim lsvi As ListViewItem
        _lsvElementiCollegati.Items.Clear() ' svuoto la lista dei risultati
        Try
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            ' carico il datatable
            Dim p(0) As SqlParameter
            p(0) = GestioneDB.GetPar__IN("@codeProduct", codiceProdotto, SqlDbType.NChar, 16)

            GestioneDB.FillDataTableBySPInTransazione(conn, Nothing, "SP_SELECT_PRODOTTI_COLLEGATI", p, prodottiCollegati)

            Dim dr() As DataRow = prodottiCollegati.Select()

            'scorro i risultati...
            For Each r As DataRow In prodottiCollegati.Rows
                lsvi = New ListViewItem
                lsvi.SubItems(0).Text = r(0).ToString
                lsvi.SubItems.Add("F.U.")
                lsvi.SubItems.Add(r(1).ToString)
                _lsvElementiCollegati.Items.Add(lsvi)
            Next

            ' pulizia oggetti
            prodottiCollegati.Dispose()

        Catch ex As Exception
            ' tracciamento errore
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        Finally
            KillConn(conn)
        End Try 'Errore generico
    End Sub
    'Ritorna la giacenza dell'articolo
    Public Function GetGiacenzaArticolo(ByVal code As String) As Double
        ' definizione oggetti di connessione
        Dim cm As SqlCommand = Nothing
        ' Returns the article's piece stock from the @qta output. On failure it shows the error
        ' and returns 0, which callers see the same as a zero stock.
        Dim giacenza As Double = 0.0 'articolo base 

        Try
            ' definizione connessione ad alto livello
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            'definizione comando
            cm = _conn.CreateCommand
            With cm
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_GETQUANTITAINGIACENZA_BYCODEARTICOLO"
                AddParameter(cm, "@code", ParameterDirection.Input, code, SqlDbType.NChar, 16)
                Dim p As SqlParameter = AddParameter(cm, "@qta", ParameterDirection.Output, 0.0, SqlDbType.Float, 8)
                .ExecuteNonQuery()
                giacenza = Double.Parse(p.Value.ToString)
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(_conn)
        End Try

        Return (giacenza)
    End Function
    ''' <summary>Restituisce la quantità sfusa del prodotto</summary>
    Public Function GetGiacenzaSfusoProdotto(ByVal codiceProdotto As String) As Decimal
        ' definizione oggetti di connessione
        Dim quantitaSfusa As Decimal = Nothing
        ' The procedure fills three stock outputs, but only @giacenzaSfuso, the loose quantity in
        ' the purchase unit, is returned. On error the result stays 0, since Nothing on a Decimal
        ' is 0.
        Dim cm As SqlCommand = Nothing

        Try
            ' definizione connessione ad alto livello
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            'definizione comando
            cm = _conn.CreateCommand
            With cm
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_REV_GIACENZE_PRODOTTI_GET_GIACENZE"
                AddParameter(cm, "@codProdotto", ParameterDirection.Input, codiceProdotto, SqlDbType.NChar, 16)
                Dim giacenza As SqlParameter = AddParameter(cm, "@giacenza", ParameterDirection.Output, 0, SqlDbType.Float, 0)
                Dim giacenzaSfuso As SqlParameter = AddParameter(cm, "@giacenzaSfuso", ParameterDirection.Output, 0, SqlDbType.Float, 0)
                Dim giacenzaInConfezioni As SqlParameter = AddParameter(cm, "@giacenzaInConfezioni", ParameterDirection.Output, 0, SqlDbType.Float, 0)
                .ExecuteNonQuery()
                Dim g As Decimal = Decimal.Parse(giacenza.Value.ToString())
                quantitaSfusa = Decimal.Parse(giacenzaSfuso.Value.ToString())
                Dim gc As Decimal = Decimal.Parse(giacenzaInConfezioni.Value.ToString())
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(_conn)
        End Try
        Return (quantitaSfusa)
    End Function
    ''' <summary>Restituisce la quantità in Pezzi dello sfuso in primo valore di input in UDMA</summary>
    ''' <param name="codeProduct"> codice articolo </param>
    ''' <param name="sfusoInUDMA"> quantità sfusa in UDMA </param>
    ''' <returns> Decimal </returns>
    ''' <remarks>Lo so che il param andrebbe chiamato codArticolo, ma, a tutti gli effetti sla un codice del prodotto</remarks>
    Private Function GetQuantitaSfusoInPezzi(ByVal codeProduct As String, ByVal sfusoInUDMA As Decimal) As Decimal
        ' Converts a loose purchase-unit quantity to pieces through SP_CONVERT_QTAINUDMA_IN_PEZZI.
        ' On error the result stays 0, so the setter's total then counts no loose stock.
        Dim conn As SqlConnection = Nothing
        Dim cm As SqlCommand = Nothing
        Dim giacenzaFinale As Decimal = 0
        Try
            If IsNothing(conn) Then conn = New SqlConnection
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()
            cm = conn.CreateCommand
            cm.CommandText = "SP_CONVERT_QTAINUDMA_IN_PEZZI"
            cm.CommandType = CommandType.StoredProcedure
            AddParameter(cm, "@codeProduct", ParameterDirection.Input, codeProduct, SqlDbType.NChar, 16)
            AddParameter(cm, "@giacenzaIniziale", ParameterDirection.Input, sfusoInUDMA, SqlDbType.Float, 0)
            Dim giacFin As SqlParameter = AddParameter(cm, "@giacenzaFinale", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
            cm.ExecuteNonQuery()
            giacenzaFinale = giacFin.Value
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(conn)
        End Try
        Return (giacenzaFinale)
    End Function
    ''' <summary>
    ''' Funzione che restituisce un oggetto _Strutture.GiacenzaInModeAcquisto contenente (dove dovuto) la giacenza, modeAcquisto e codice
    ''' </summary>
    ''' <param name="code">codice dell'articolo</param>
    ''' <param name="modeConverti">booleano che indica se il prodotto sia in modeConverti</param>
    ''' <returns>Un oggetto di tipo _Strutture.GiacenzaInModeAcquisto</returns>
    Private Function GetGiacenzaProdottoInUdmModeAcquisto(ByVal code As String, Optional ByVal modeConverti As Boolean = False, Optional ByVal qtaIniziale As Decimal = 0) As _Strutture.GiacenzaInModeAcquisto
        ' definizione oggetti di connessione
        Dim cm As SqlCommand = Nothing
        ' With modeConverti False the procedure reports the product's stored stock in its purchase
        ' unit. With True it converts qtaIniziale instead, which is how a piece or package count
        ' typed by the user becomes a purchase-unit quantity. Code, quantity and unit come back
        ' together in one structure.
        Dim giacenzaInModeAcquisto As _Strutture.GiacenzaInModeAcquisto = Nothing

        Try
            ' definizione connessione ad alto livello
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            'definizione comando
            cm = _conn.CreateCommand
            With cm
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_GETQUANTITAINGIACENZA_BYCODPRD_INMODEACQUISTO"
                AddParameter(cm, "@code", ParameterDirection.Input, code, SqlDbType.NChar, 16)
                Dim qta As SqlParameter = AddParameter(cm, "@qtaFinale", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
                Dim modeAcquisto As SqlParameter = AddParameter(cm, "@modeAcquisto", ParameterDirection.Output, "", SqlDbType.NVarChar, 5)
                AddParameter(cm, "@modeConverti", ParameterDirection.Input, modeConverti, SqlDbType.Bit, 0)
                AddParameter(cm, "@qtaIniziale", ParameterDirection.Input, qtaIniziale, SqlDbType.Float, 0)
                .ExecuteNonQuery()
                giacenzaInModeAcquisto.Codice = code
                giacenzaInModeAcquisto.Quantita = qta.Value.ToString
                giacenzaInModeAcquisto.UdmModeAcquisto = modeAcquisto.Value.ToString
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(_conn)
        End Try
        Return (giacenzaInModeAcquisto)
    End Function
    'Ritorna il numero di articoli presenti in confezioni contenenti l'articolo
    Private Function GetTotaleArticoliInConfezioni(ByVal code As String) As Double
        ' definizione oggetti di connessione
        Dim cm As SqlCommand = Nothing
        ' Returns how many pieces of the article sit inside packages, the third term of
        ' _giacenzaTotale, or 0 on error.
        Dim totaleArticoli As Double = 0.0 'articolo base 

        Try
            ' definizione connessione ad alto livello
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            'definizione comando
            cm = _conn.CreateCommand
            With cm
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_GET_TOTARTICOLI_INCONFEZIONI_BYCODEARTICOLO"
                AddParameter(cm, "@code", ParameterDirection.Input, code, SqlDbType.NChar, 16)
                Dim p As SqlParameter = AddParameter(cm, "@qta", ParameterDirection.Output, 0.0, SqlDbType.Float, 8)
                .ExecuteNonQuery()
                totaleArticoli = Double.Parse(p.Value.ToString)
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(_conn)
        End Try

        Return (totaleArticoli)
    End Function

    ''' <summary>
    ''' Returns a package's stock as a package count. It is used both to display a package's stock
    ''' and, in _bnConferma_Click, to compare the typed value with the stored one.
    ''' </summary>
    Public Function GetGiacenzaConfezioni(ByVal code As String) As Double
        ' definizione oggetti di connessione
        Dim cm As SqlCommand = Nothing
        Dim giacenza As Double = 0.0 'articolo base 

        Try
            ' definizione connessione ad alto livello
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            'definizione comando
            cm = _conn.CreateCommand
            With cm
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_GETQUANTITAINGIACENZA_BYCODECONF"
                AddParameter(cm, "@code", ParameterDirection.Input, code, SqlDbType.NChar, 16)
                Dim p As SqlParameter = AddParameter(cm, "@qta", ParameterDirection.Output, 0.0, SqlDbType.Float, 8)
                .ExecuteNonQuery()
                giacenza = Double.Parse(p.Value.ToString())
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(_conn)
        End Try
        Return (giacenza)
    End Function

    Private Function GetUdmAcquisto(ByVal code As String) As String
        ' definizione oggetti di connessione
        Dim cm As SqlCommand
        Dim conn As New SqlConnection
        Dim p As SqlParameter
        Dim UDMA As String = ""

        Try
            ' definizione connessione ad alto livello
            If IsNothing(conn) Then conn = New SqlConnection
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()
            'definizione comando
            cm = conn.CreateCommand
            With cm
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_GET_UDMA_BYCODART"
                AddParameter(cm, "@code", ParameterDirection.Input, code, SqlDbType.NChar, 16)
                p = AddParameter(cm, "@UDMA", ParameterDirection.Output, "", SqlDbType.VarChar, 5)
                .ExecuteNonQuery()
                UDMA = p.Value.ToString()
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(conn)
        End Try
        Return (UDMA)
    End Function

    ''' <summary>Aggiorna la giacenza base del prodotto senza data rettifica</summary>
    ''' <remarks></remarks>
    Public Function SetGiacenzaWithoutDate(ByVal code As String, ByVal newGiac As Decimal, ByVal nuovaGiacenzaSfuso As Decimal, ByVal isConf As Boolean) As Integer
        ' Opens a transaction on _conn, writes the new stock and loose stock, and commits. Both
        ' the procedure name and the extra @CODCAUSALE parameter depend on the causali on demand
        ' setting. Returns 0 on success and -1 after a rollback; errors are traced but not shown,
        ' so the caller decides what the user sees.
        Dim ret As Integer = 0 'return code della funzione 
        Dim t As SqlTransaction = Nothing
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            t = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)

            Dim cm As SqlCommand = Nothing 'oggetto comando 
            cm = _conn.CreateCommand()
            With cm
                .Transaction = t

                If _VG_CAUSALI_ON_DEMAND.ToUpper = "SI" Then
                    .CommandText = "SP_UPDATE_GIACENZA_BYPRODOTTO_CAUSALI_ON_DEMAND"
                Else
                    .CommandText = "SP_UPDATE_GIACENZA_BYPRODOTTO"
                End If

                .CommandType = CommandType.StoredProcedure

                AddParameter(cm, "@codeProdotto", ParameterDirection.Input, code, SqlDbType.NChar, 16)
                AddParameter(cm, "@giacenza", ParameterDirection.Input, newGiac, SqlDbType.Float, 0)
                AddParameter(cm, "@isConfezione", ParameterDirection.Input, isConf, SqlDbType.Bit, 1)
                AddParameter(cm, "@keyaz", ParameterDirection.Input, Azienda.ToUpper, SqlDbType.NChar, 3)
                AddParameter(cm, "@codiceOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                AddParameter(cm, "@giacenzaSfuso", ParameterDirection.Input, nuovaGiacenzaSfuso, SqlDbType.Float, 0)

                If _VG_CAUSALI_ON_DEMAND.ToUpper = "SI" Then
                    AddParameter(cm, "@CODCAUSALE", ParameterDirection.Input, _codCausale, SqlDbType.NChar, 16)
                End If

                .ExecuteNonQuery()
                t.Commit()
            End With

        Catch ex As Exception
            Call GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            If t IsNot Nothing Then t.Rollback()
            ret = -1
        Finally
            KillConn(_conn)
        End Try
        Return (ret)
    End Function

    ''' <summary>Aggiorna la giacenza base del prodotto senza data rettifica</summary>
    ''' <remarks>Con passaggio del valore della coppia connessione/transazione</remarks>
    Public Function SetGiacenzaWithoutDate(ByVal conn As SqlConnection, ByVal tran As SqlTransaction, ByVal code As String, ByVal newGiac As Decimal, ByVal nuovaGiacenzaSfuso As Decimal, ByVal isConf As Boolean, Optional ByVal tipoOperazione As Integer = 20) As Integer
        ' Runs on a connection and transaction owned by the caller: it never opens, commits, rolls
        ' back or closes them, so on -1 the caller must roll back. Unlike the other overload it
        ' also sends @tipoOperazione, which defaults to 20.
        Dim ret As Integer = 0 'return code della funzione 
        Try
            Dim cm As SqlCommand = New SqlCommand 'oggetto comando 
            cm = conn.CreateCommand()
            With cm

                .Transaction = tran

                If _VG_CAUSALI_ON_DEMAND.ToUpper = "SI" Then
                    .CommandText = "SP_UPDATE_GIACENZA_BYPRODOTTO_CAUSALI_ON_DEMAND"
                Else
                    .CommandText = "SP_UPDATE_GIACENZA_BYPRODOTTO"
                End If

                .Parameters.Clear()
                .CommandType = CommandType.StoredProcedure

                AddParameter(cm, "@codeProdotto", ParameterDirection.Input, code, SqlDbType.NChar, 16)
                AddParameter(cm, "@giacenza", ParameterDirection.Input, newGiac, SqlDbType.Float, 0)
                AddParameter(cm, "@isConfezione", ParameterDirection.Input, isConf, SqlDbType.Bit, 1)
                AddParameter(cm, "@keyaz", ParameterDirection.Input, Azienda.ToUpper, SqlDbType.NChar, 3)
                AddParameter(cm, "@codiceOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                AddParameter(cm, "@giacenzaSfuso", ParameterDirection.Input, nuovaGiacenzaSfuso, SqlDbType.Float, 0)

                If _VG_CAUSALI_ON_DEMAND.ToUpper = "SI" Then
                    AddParameter(cm, "@CODCAUSALE", ParameterDirection.Input, _codCausale, SqlDbType.NChar, 16)
                End If

                AddParameter(cm, "@tipoOperazione", ParameterDirection.Input, tipoOperazione, SqlDbType.Int, 0)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            Call GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            ret = -1
        End Try
        Return (ret)
    End Function

    'Imposta in data la giacenza del prodotto che può essere un articolo o una confezioni
    Public Function UpdateGiacenzaWithDate(ByVal code As String, ByRef newGiac As Decimal, ByRef isConf As Boolean, ByVal dataRettifica As DateTime) As Integer
        ' Writes the stock as of a given date, sent as separate day, month, year, hour and minute
        ' parameters. A False @isPresente throws a localized message, which the Catch rolls back
        ' and turns into -1. Only after the commit is newGiac overwritten through ByRef with
        ' @nuovaGiacenza, so the caller then holds the value computed by the database.
        Dim ret As Integer = 0 'return code della funzione 
        Dim t As SqlTransaction = Nothing
        Dim iParameterOutput As SqlParameter
        Dim dParameterOutput As SqlParameter

        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            t = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)
            Dim cm As SqlCommand = Nothing 'oggetto comando 
            cm = _conn.CreateCommand()
            iParameterOutput = New SqlParameter
            dParameterOutput = New SqlParameter
            With cm
                .Transaction = t
                .CommandText = "SP_INSERT_GIACENZE_IN_DATA_FROM_DATE"
                .CommandType = CommandType.StoredProcedure
                ' A CommandTimeout of 0 lets the dated insert run without a time limit.
                .CommandTimeout = 0
                'Aggiungo i parameters
                AddParameter(cm, "@codprodotto", ParameterDirection.Input, code, SqlDbType.NChar, 16)
                AddParameter(cm, "@giacNew", ParameterDirection.Input, newGiac, SqlDbType.Float, 0)
                AddParameter(cm, "@giorno", ParameterDirection.Input, dataRettifica.Day, SqlDbType.TinyInt, 1)
                AddParameter(cm, "@mese", ParameterDirection.Input, dataRettifica.Month, SqlDbType.TinyInt, 1)
                AddParameter(cm, "@anno", ParameterDirection.Input, dataRettifica.Year, SqlDbType.SmallInt, 0)
                AddParameter(cm, "@ora", ParameterDirection.Input, dataRettifica.Hour, SqlDbType.TinyInt, 1)
                AddParameter(cm, "@minuti", ParameterDirection.Input, dataRettifica.Minute, SqlDbType.TinyInt, 1)
                AddParameter(cm, "@confezione", ParameterDirection.Input, isConf, SqlDbType.Bit, 1)
                AddParameter(cm, "@keyaz", ParameterDirection.Input, Azienda, SqlDbType.NChar, 3)
                AddParameter(cm, "@codiceOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                iParameterOutput = AddParameter(cm, "@isPresente", ParameterDirection.Output, False, SqlDbType.Bit, 1)
                dParameterOutput = AddParameter(cm, "@nuovaGiacenza", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
                ' The multi-company flag is sent as a bit: True only when _VG_MULTIAZ_GIAC_IN_DATA
                ' reads SI in any letter case.
                AddParameter(cm, "@multiAz_GiacInData", ParameterDirection.Input, IIf(_VG_MULTIAZ_GIAC_IN_DATA.ToUpper() = "SI", True, False), SqlDbType.Bit, 0)
                .ExecuteNonQuery()
                If Not Boolean.Parse(iParameterOutput.Value.ToString()) Then
                    Throw New Exception(_DG("00590508") & vbNewLine & _DG("00590509"))
                End If
                t.Commit()
            End With

            newGiac = Decimal.Parse(dParameterOutput.Value.ToString())
        Catch ex As Exception
            Call GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            If t IsNot Nothing Then t.Rollback()
            ret = -1
        Finally
            KillConn(_conn)
        End Try
        Return (ret)
    End Function


    ''' <summary>
    ''' Converts in the opposite direction to the UDMA lookup, turning a purchase-unit quantity into
    ''' pieces for an article or packages for a package. Used when stock is typed in the purchase
    ''' unit; returns 0 on error.
    ''' </summary>
    Private Function CalculateGiacenzaInPezziOrConfezioniByUdmAcquisto(ByVal codeProduct As String, ByVal valore As Decimal) As Decimal
        Dim conn As SqlConnection = Nothing
        Dim cm As SqlCommand = Nothing
        Dim giacenzaFinale As Decimal = 0
        Try
            If IsNothing(conn) Then conn = New SqlConnection
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()
            cm = conn.CreateCommand
            cm.CommandText = "SP_GETQUANTITAINGIACENZA_BYCODPRD_IN_PEZZI_OR_CONFEZIONI"
            cm.CommandType = CommandType.StoredProcedure
            AddParameter(cm, "@codeProduct", ParameterDirection.Input, codeProduct, SqlDbType.NChar, 16)
            AddParameter(cm, "@giacenzaIniziale", ParameterDirection.Input, valore, SqlDbType.Float, 0)
            Dim giacFin As SqlParameter = AddParameter(cm, "@giacenzaFinale", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
            cm.ExecuteNonQuery()
            giacenzaFinale = giacFin.Value
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(conn)
        End Try
        Return (giacenzaFinale)
    End Function
#End Region

#Region "...::: TASTIERINO :::..."

    ''' <summary>
    ''' Reperisce il valore dal tastierino
    ''' </summary>
    ''' <param name="valore"></param>
    ''' <remarks></remarks>
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        ' Raised when the keypad confirms. Only the value is kept; the percentage and single-item
        ' flags are ignored.
        Try
            _bufferTastierino = valore
        Catch ex As Exception
            ' visualizzazione errore
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Reperisce i valori dal tastierno mentre lo si sta utilizzando
    ''' </summary>
    ''' <param name="valore"></param>
    ''' <remarks></remarks>
    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        Try

        Catch ex As Exception
            ' visualizzazione errore
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Permette di verificare se è stata annullata il tastierino
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            ' Raised on cancel. The flag stays True until the next edit resets it before opening a
            ' new keypad.
            _bufferAnnulloTastierino = True
        Catch ex As Exception
            ' visualizzazione errore
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "...::: EVENTI :::..."
    ''' <summary>
    ''' The keypad starts from the value in the unit on display. A confirmed entry updates both
    ''' representations through a database conversion, then saves at once by calling
    ''' _bnConferma_Click with a Nothing sender.
    ''' </summary>
    Private Sub _lblGiacenzaProdotto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblGiacenzaProdotto.Click
        'Non è possibile impostare la giacenza di un articolo composto non impostabile
        If _isComposto AndAlso Not _isGiacenzaImpostabileComposto Then
            Exit Sub
        End If
        Try
            Dim bufferLetto As Decimal
            Dim infoTextTast As String = ""
            Dim qntINVD As Integer = 0

            If _ckbUDMA.Checked Then
                infoTextTast = "Immettere la nuova giacenza in " & _UDMAProdotto
                bufferLetto = _giacenzaProdottoUDMA
                qntINVD = 5
            Else
                infoTextTast = "Immettere la nuova giacenza in " & IIf(_isConfezione, "CONF", "PEZZI")
                bufferLetto = _giacenzaProdotto
                qntINVD = 2
            End If

            _bufferTastierino = 0
            _bufferAnnulloTastierino = False
            _tastNum = New V006_CommonKeypad(Me.ParentForm, infoTextTast, bufferLetto, True, True, False, qntINVD, True)

            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            If Not _bufferAnnulloTastierino Then
                If _ckbUDMA.Checked Then
                    _giacenzaProdottoUDMA = _bufferTastierino
                    ' Example: with the checkbox on and 3 typed, _giacenzaProdottoUDMA becomes 3
                    ' and _giacenzaProdotto the count returned by the pieces conversion. With it
                    ' off, the typed count is converted the other way with modeConverti True.
                    _giacenzaProdotto = CalculateGiacenzaInPezziOrConfezioniByUdmAcquisto(_codiceProdotto, _giacenzaProdottoUDMA)
                Else
                    _giacenzaProdotto = _bufferTastierino
                    _giacenzaProdottoUDMA = GetGiacenzaProdottoInUdmModeAcquisto(_codiceProdotto, True, _giacenzaProdotto).Quantita
                End If
                VisualizzaGiacenzaProdotto()
                _bnConferma_Click(Nothing, Nothing)
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Loose stock is edited only for non-composite articles in normal mode. The value stays in
    ''' memory and is written by the next save as newGiacSfuso.
    ''' </summary>
    Private Sub _lblSfusoInUDMA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblSfusoInUDMA.Click
        'Non effettuo l'impostazione dello sfuso nel caso in cui non sia un articolo o usata la rettifica in data
        If _isComposto Or _rettInData Then
            Exit Sub
        End If
        Try
            Dim bufferLetto As Decimal
            Dim infoTextTast As String = ""
            Dim qntINVD As Integer = 0

            infoTextTast = "Immettere la nuova giacenza SFUSA in " & _UDMAProdotto
            bufferLetto = _giacenzaSfusoArticoloUDMA
            qntINVD = 5

            _bufferTastierino = 0
            _bufferAnnulloTastierino = False
            _tastNum = New V006_CommonKeypad(Me.ParentForm, infoTextTast, bufferLetto, True, True, False, qntINVD, True)

            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            If Not _bufferAnnulloTastierino Then
                _giacenzaSfusoArticoloUDMA = _bufferTastierino
                VisualizzaGiacenzaProdotto()
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Changes only the field and its label. The label's TextChanged sets _modificaPrezzi, and the
    ''' new price reaches the database with the next save.
    ''' </summary>
    Private Sub _lblPrezzoAcquisto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblPrezzoAcquisto.Click
        If _rettInData Then Exit Sub
        Try
            Dim bufferLetto As Decimal
            Dim infoTextTast As String = ""
            Dim qntINVD As Integer = 0

            infoTextTast = "Immettere il nuovo prezzo di ACQUISTO..."
            bufferLetto = _prezzoAcquisto
            qntINVD = 2
            _bufferTastierino = 0
            _bufferAnnulloTastierino = False

            _tastNum = New V006_CommonKeypad(Me.ParentForm, infoTextTast, bufferLetto, False, True, False, qntINVD, True)

            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            If Not _bufferAnnulloTastierino Then
                _prezzoAcquisto = _bufferTastierino
                _lblPrezzoAcquisto.Text = stdFRM(_prezzoAcquisto)

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    '' modifica listini tutti in globale
    Private Sub _lblPrezzoVendita_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblPrezzoVendita.Click, _lblListino1.Click, _lblListino2.Click, _lblListino3.Click, _lblListino4.Click, _lblListino5.Click
        If _rettInData Then Exit Sub
        Try
            Dim bufferLetto As Decimal
            Dim infoTextTast As String = ""
            Dim qntINVD As Integer = 0

            infoTextTast = "Immettere il nuovo prezzo di VENDITA..."
            bufferLetto = 0
            ' One handler serves _lblPrezzoVendita and the five list labels, and the sender's Name
            ' picks the field to edit. For _lblPrezzoVendita no case matches, so the keypad starts
            ' at 0 and a confirmed value changes none of the five prices.
            Select Case DirectCast(sender, Label).Name

                Case "_lblListino1"
                    bufferLetto = _l1

                Case "_lblListino2"
                    bufferLetto = _l2

                Case "_lblListino3"
                    bufferLetto = _l3

                Case "_lblListino4"
                    bufferLetto = _l4

                Case "_lblListino5"
                    bufferLetto = _l5

            End Select

            ' 20151007 - modifica per prezzi da aggiornare in modo globale
            If DirectCast(sender, Label).Name.ToUpper = "_LBLLISTINO" & Mid(_lDefault.ToUpper, 2) Then
                _lDefaultClikkato = True 'se è il listino predefinito devo chiedere all'utente se vuole aggiornare anche tutte le confezioini collegate
            End If

            qntINVD = 2
            _bufferTastierino = 0
            _bufferAnnulloTastierino = False

            _tastNum = New V006_CommonKeypad(Me.ParentForm, infoTextTast, bufferLetto, True, True, False, qntINVD, True)

            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            If Not _bufferAnnulloTastierino Then
                Select Case DirectCast(sender, Label).Name 'Aggiorno il prezzo corretto

                    Case "_lblListino1"
                        _l1 = _bufferTastierino

                    Case "_lblListino2"
                        _l2 = _bufferTastierino

                    Case "_lblListino3"
                        _l3 = _bufferTastierino

                    Case "_lblListino4"
                        _l4 = _bufferTastierino

                    Case "_lblListino5"
                        _l5 = _bufferTastierino

                End Select
                ' Redraws all five labels from the fields after the chosen one was updated.
                _lblListino1.Text = stdFRM(_l1)
                _lblListino2.Text = stdFRM(_l2)
                _lblListino3.Text = stdFRM(_l3)
                _lblListino4.Text = stdFRM(_l4)
                _lblListino5.Text = stdFRM(_l5)
            End If


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' The checks run in a fixed order: the causali rules first, then the ban on dated edits with
    ''' base scaling, the composite-with-bases path, dated mode, and finally the plain update.
    ''' </summary>
    Private Sub _bnConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnConferma.Click
        Cursor.Current = Cursors.WaitCursor
        Try
            If _VG_CAUSALI_ON_DEMAND.ToUpper = "SI" AndAlso _rettInData = True Then
                Msg.Info("Non è consentito modificare in data le giacenze, con l'Impostazione delle Causali On Demand Abilitata.", True, 0)
                Exit Sub
            End If
            If _VG_CAUSALI_ON_DEMAND.ToUpper = "SI" AndAlso _codCausale.Trim = String.Empty Then
                Msg.Info("Inserire la Causale per la modifica.", True, 0)
                sender = Nothing
                Exit Sub
            End If
            ' The stock is rounded with stdRND before any comparison or write; the loose quantity
            ' is taken exactly as typed.
            Dim newGiac As Decimal = stdRND(_giacenzaProdotto)
            Dim newGiacSfuso As Decimal = _giacenzaSfusoArticoloUDMA
            ' Dated corrections are also refused when automatic scaling of base stock is enabled.
            If _VG_SITARTICOLI_SCALAGIACBASI And _rettInData Then
                Msg.Info("Non è consentito modificare in data le giacenze, con l'impostazione scarico aut. basi abilitata.", True, 0)
                Exit Sub
            ElseIf _VG_SITARTICOLI_SCALAGIACBASI And _isComposto And newGiac <> 0 Then
                ' Example: typing 12 with 10 stored gives 2 and runs the combined update; 8 gives
                ' -2, shows a warning and still runs it; an unchanged 10 gives 0 and writes
                ' nothing. A typed 0 skips this branch altogether and falls through to the plain
                ' update.
                Dim quantitaVendutaOregalata As Double = newGiac - GetGiacenzaArticolo(_codiceArticolo)
                If quantitaVendutaOregalata > 0 Then
                    scaricaGiacenzeBasiESetGiacenzaWithoutDate(_codiceProdotto, newGiac, _prezzoAcquisto)
                ElseIf quantitaVendutaOregalata < 0 Then
                    Msg.Info("Attenzione giacenza inferiore a quella precedente.", True, 0)
                    scaricaGiacenzeBasiESetGiacenzaWithoutDate(_codiceProdotto, newGiac, _prezzoAcquisto)
                End If
            ElseIf _rettInData Then
                ' A failure returns before the caller is updated. On success newGiac holds the
                ' value returned by the database, and that is what the caller receives.
                If UpdateGiacenzaWithDate(_codiceProdotto, newGiac, _isConfezione, _dataRettifica) <> 0 Then Exit Sub
            Else
                Dim giacenzaAttuale As Double
                ' For an article the product code is the article code, so GetGiacenzaArticolo
                ' receives _codiceProdotto directly. Stock is written only when the count or the
                ' loose quantity differs from the stored one, but aggiornaPrezzi always sends the
                ' prices.
                giacenzaAttuale = IIf(_isConfezione, GetGiacenzaConfezioni(_codiceProdotto), GetGiacenzaArticolo(_codiceProdotto))
                If Not (newGiac = giacenzaAttuale) Or Not (newGiacSfuso = GetGiacenzaSfusoProdotto(_codiceArticolo)) Then
                    If SetGiacenzaWithoutDate(_codiceProdotto, newGiac, newGiacSfuso, _isConfezione) <> 0 Then Exit Sub
                End If
                aggiornaPrezzi()
            End If

            ' aggiorno le info globali
            Call UpdateSituazioneArticoli(newGiac, _isConfezione, newGiacSfuso, _UDMAProdotto)

            '20160606 patch trello - modifica giacenza 
            If _VG_STORICO_INVENTARI.ToUpper = "SI" AndAlso _VG_SITARTICOLI_SCALAGIACBASI = False AndAlso _rettInData = False Then

                ' Hands the saved stock to the caller's inventory history, under the same
                ' conditions that seeded _giacIniziale_ in the setter.
                Dim situazioneArticoli As A020_SituazioneArticoli
                situazioneArticoli = CType(_chiamante, A020_SituazioneArticoli)
                situazioneArticoli.aggiornaInventario(False, _codiceProdotto, newGiac, newGiacSfuso, _UDMAProdotto)
                situazioneArticoli = Nothing

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            Cursor.Current = Cursors.Default
            ' The form closes only when a real button click triggered the save. Exit Sub inside
            ' the Try still runs this Finally, so a save refused by the other checks above, or one
            ' that failed, also closes the form when it came from the button; a missing reason
            ' keeps it open.
            If Not (IsNothing(sender)) Then Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Pushes the saved values into the caller's current row. A package updates only its package
    ''' stock. An article also sends its loose stock as the value followed by a space and
    ''' _UDMAProdotto, its purchase price, and the default list's price (0 if _lDefault is not L1 to
    ''' L5). UpdateCurrentRow runs in both cases.
    ''' </summary>
    Private Sub UpdateSituazioneArticoli(ByVal newGiacenza As Decimal, ByVal isConf As Boolean, ByVal newGiacenzaSfuso As Decimal, ByVal udma As String)

        Try
            'Foglio Situazione articoli -- aggiorna giacenze
            If isConf Then
                CType(_chiamante, A020_SituazioneArticoli).GiacenzaConfezioni = newGiacenza
            Else
                CType(_chiamante, A020_SituazioneArticoli).GiacenzaArticolo = newGiacenza
                CType(_chiamante, A020_SituazioneArticoli).GiacenzaSfusoArticolo = newGiacenzaSfuso & " " & udma
                CType(_chiamante, A020_SituazioneArticoli).PrezzoAcquisto = _prezzoAcquisto
                Dim prz As Decimal = 0
                Select Case _lDefault.ToUpper
                    Case "L1"
                        prz = _l1
                    Case "L2"
                        prz = _l2
                    Case "L3"
                        prz = _l3
                    Case "L4"
                        prz = _l4
                    Case "L5"
                        prz = _l5
                End Select
                CType(_chiamante, A020_SituazioneArticoli).PrezzoVendita = prz
                CType(_chiamante, A020_SituazioneArticoli).SelectCurrentRowOnGrid()
            End If
            ' aggiornamento della riga
            CType(_chiamante, A020_SituazioneArticoli).UpdateCurrentRow()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' The same message refuses the Standard version and any other version that lacks every listed
    ''' module. An operator without ARTICOLI_PARAMETRIRIORDINO gets neither a message nor a dialog.
    ''' </summary>
    Private Sub _btnParametriRiordinoArticolo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnParametriRiordinoArticolo.Click

        If Guardian._Versione = Guardian.Versioni.Standard Then
            Msg.Info(_DG("88880602") & vbCrLf & _DG("88880603") & vbCrLf & _DG("88880604"), True, 0)
            Exit Sub
        Else
            If Not Guardian._Mod_TABACCHI And Not Guardian._Mod_BAR And Not Guardian._Mod_RISTORANTE And Not Guardian._Mod_BEAUTY And Not Guardian._Mod_PLAYA And Not Guardian._Mod_MULTIAZIENDA Then
                Msg.Info(_DG("88880602") & vbCrLf & _DG("88880603") & vbCrLf & _DG("88880604"), True, 0)
                Exit Sub
            End If
        End If

        Try
            Dim objStrutturaRiordinoArticolo As Entita_StrutturaRiordinoArticolo
            Dim frmRiordinoArticoli As A036_ParametriOrdineArticolo
            If Operatore._permessi.ARTICOLI_PARAMETRIRIORDINO Then
                objStrutturaRiordinoArticolo = New Entita_StrutturaRiordinoArticolo(_codiceProdotto, _denominazioneProdotto, True)
                frmRiordinoArticoli = New A036_ParametriOrdineArticolo(Me, Nothing, 0, 0, objStrutturaRiordinoArticolo, True)
                frmRiordinoArticoli.ShowDialog()
                objStrutturaRiordinoArticolo = Nothing
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub


    ''' <summary>
    ''' Raises richiestaAperturaRemotaAnagraficaProdotto with the article code for whatever handles
    ''' it, then closes the form. With no article loaded, nothing happens.
    ''' </summary>
    Private Sub _btnAnagrafica_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnAnagrafica.Click
        Try
            If _lblCodiceArticolo.Text.Trim <> "" Then ' Verifico che ci sia un articolo al quale collegarmi.
                RaiseEvent richiestaAperturaRemotaAnagraficaProdotto(_lblCodiceArticolo.Text.Trim)
                Me.Close()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Public Event richiestaAperturaRemotaAnagraficaProdotto(ByVal codiceProdotto As String)

    Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "...::: EVENTI LISTVIEW :::..."
    ''' <summary>
    ''' Only selections count, not deselections. When handling is on, _triggerCallFromListView tells
    ''' the setter not to rebuild the list that raised this event.
    ''' </summary>
    Private Sub _lsvElementiCollegati_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles _lsvElementiCollegati.ItemSelectionChanged
        Try
            If e.IsSelected Then
                _lastSelectedItem = e.Item.Text
                If _gestisciEventiListViewSelectionChange Then
                    _triggerCallFromListView = True
                    Me.CodiceProdotto = e.Item.Text
                    _triggerCallFromListView = False
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub _lsvElementiCollegati_MouseClick(sender As Object, e As MouseEventArgs) Handles _lsvElementiCollegati.MouseClick
        _triggerClickBeforeUp = True
    End Sub
    ''' <summary>
    ''' When MouseUp arrives without a MouseClick before it and an item was selected earlier, the
    ''' row of the loaded product is selected again, keeping the list in step with the product on
    ''' display.
    ''' </summary>
    Private Sub _lsvElementiCollegati_MouseUp(sender As Object, e As MouseEventArgs) Handles _lsvElementiCollegati.MouseUp
        Try
            If Not _triggerClickBeforeUp AndAlso _lastSelectedItem <> "" Then
                'NOTA CONCETTUALE, al momento del click forzo la selezione in quella precedentemente selezionata
                For Each item As ListViewItem In _lsvElementiCollegati.Items
                    If item.Text = _codiceProdotto Then
                        item.Selected = True
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            _triggerClickBeforeUp = False
        End Try
    End Sub
#End Region

#Region "...::: COPIA NEGLI APPUNTI :::..."
    ''' <summary>
    ''' Clicking either code label copies its trimmed text through F_ClipBoard.
    ''' </summary>
    Private Sub _lblCodiceArticolo_Click(sender As Object, e As EventArgs) Handles _lblCodiceArticolo.Click
        Try
            ' Copia del codice nella clip board
            F_ClipBoard.SetString(_lblCodiceArticolo.Text.Trim, True)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _lblCodiceProdotto_Click(sender As Object, e As EventArgs) Handles _lblCodiceProdotto.Click
        Try
            ' Copia del codice nella clip board
            F_ClipBoard.SetString(_lblCodiceProdotto.Text.Trim, True)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

    Private Sub scaricaGiacenzeBasiESetGiacenzaWithoutDate(ByVal code As String, ByVal newGiac As Decimal, ByVal prezzoAcquisto As Decimal)
        Dim conn As New SqlConnection
        Dim p(CInt(IIf(_VG_CAUSALI_ON_DEMAND.ToUpper = "SI", 12, 11))) As SqlParameter
        Try
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()
            p(0) = GestioneDB.GetPar__IN("@codComposto", code, SqlDbType.NChar, 16)
            p(1) = GestioneDB.GetPar__IN("@prezzoAcquisto", prezzoAcquisto, SqlDbType.Float, 0)
            p(2) = GestioneDB.GetPar__IN("@keyaz", Azienda, SqlDbType.NChar, 3)
            p(3) = GestioneDB.GetPar__IN("@giacNew", newGiac, SqlDbType.Float, 0)
            p(4) = GestioneDB.GetPar__IN("@codiceOperatore", Operatore._codice, SqlDbType.NChar, 16)
            p(5) = GestioneDB.GetPar__IN("@l1", Convert.ToDouble(_l1), SqlDbType.Float, 0)
            p(6) = GestioneDB.GetPar__IN("@l2", Convert.ToDouble(_l2), SqlDbType.Float, 0)
            p(7) = GestioneDB.GetPar__IN("@l3", Convert.ToDouble(_l3), SqlDbType.Float, 0)
            p(8) = GestioneDB.GetPar__IN("@l4", Convert.ToDouble(_l4), SqlDbType.Float, 0)
            p(9) = GestioneDB.GetPar__IN("@l5", Convert.ToDouble(_l5), SqlDbType.Float, 0)
            p(10) = GestioneDB.GetPar__IN("@key", Radice.ToUpper, SqlDbType.NChar, 3)
            p(11) = GestioneDB.GetPar__IN("@aggiornaPrezzi", _modificaPrezzi, SqlDbType.Bit, 0)
            If _VG_CAUSALI_ON_DEMAND.ToUpper = "SI" Then
                p(12) = GestioneDB.GetPar__IN("@CODCAUSALE", _codCausale, SqlDbType.NChar, 16)
                GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_UPDATE_GIACENZE_COMPOSTI_E_BASI_CAUSALI_ON_DEMAND", p, 0)
            Else
                GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_UPDATE_GIACENZE_COMPOSTI_E_BASI", p, 0)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            KillConn(conn)
        End Try
    End Sub

    ''' <summary>
    ''' Any text change on a price label marks the prices as modified for the rest of the form's
    ''' life, since nothing sets the flag back to False.
    ''' </summary>
    Private Sub _prezzi_TextChanged(sender As Object, e As EventArgs)
        Try
            _modificaPrezzi = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The price handlers are attached here, so changes made to those labels before Load are not
    ''' recorded. The causali group and combo are shown only when causali on demand are on.
    ''' </summary>
    Private Sub A037_GiacenzeProdotto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            AddHandler _lblPrezzoAcquisto.TextChanged, AddressOf _prezzi_TextChanged
            AddHandler _lblListino1.TextChanged, AddressOf _prezzi_TextChanged
            AddHandler _lblListino2.TextChanged, AddressOf _prezzi_TextChanged
            AddHandler _lblListino3.TextChanged, AddressOf _prezzi_TextChanged
            AddHandler _lblListino4.TextChanged, AddressOf _prezzi_TextChanged
            AddHandler _lblListino5.TextChanged, AddressOf _prezzi_TextChanged
            If _VG_CAUSALI_ON_DEMAND.ToUpper = "SI" Then
                _gbCausali.Visible = True
                _cmbCausali.Visible = True
                _cmbCausali.Enabled = True
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the reason list each time the combo opens. Slot 0 of both the combo and
    ''' _listaCausali is blank, so combo index i matches array index i: the combo shows column 0
    ''' trimmed, and the array keeps column 1 as the code. Example: two rows give combo items blank,
    ''' A, B, and array entries blank, code of A, code of B.
    ''' </summary>
    Private Sub _cmbCausali_DropDown(sender As Object, e As EventArgs) Handles _cmbCausali.DropDown

        Dim con As New SqlConnection
        Dim rd As SqlDataReader = Nothing
        _listaCausali = Nothing
        _cmbCausali.Items.Clear()
        _cmbCausali.Items.Add(String.Empty)

        aggiungiElementoMatriceStringhe(_listaCausali)
        _listaCausali(0) = String.Empty

        Try
            con.ConnectionString = GestioneDB.CNS(0)
            con.Open()
            GestioneDB.FillReaderBySPInTransazione(con, Nothing, "SP_CAUSALI_ON_DEMAND_SELECT", Nothing, rd)
            While rd.Read
                aggiungiElementoMatriceStringhe(_listaCausali)
                _listaCausali(UBound(_listaCausali)) = CStr(rd(1))
                _cmbCausali.Items.Add(rd(0).trim)
            End While
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If rd IsNot Nothing Then rd.Close()
            rd = Nothing
            KillConn(con)
        End Try

    End Sub

    ''' <summary>
    ''' Index 0 (the blank entry) or no selection (-1) leaves _codCausale empty, which blocks saving
    ''' while causali on demand are on.
    ''' </summary>
    Private Sub _cmbCausali_selected(sender As Object, e As EventArgs) Handles _cmbCausali.SelectedIndexChanged
        Try
            _codCausale = String.Empty

            If _cmbCausali.SelectedIndex <= 0 Then
                Exit Sub
            Else
                _codCausale = _listaCausali(_cmbCausali.SelectedIndex)
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Grows the array by one slot and keeps its contents: Nothing becomes one empty slot, and a
    ''' three-slot array (upper bound 2) becomes four slots.
    ''' </summary>
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe() As String)
        Dim dimensioneMatrice As Integer = 0
        If Not IsNothing(matriceStringhe) Then dimensioneMatrice = UBound(matriceStringhe) + 1
        ReDim Preserve matriceStringhe(0 To dimensioneMatrice)
    End Sub

    ''' <summary>
    ''' Linear search that returns the first index whose value equals the text, or -1 when nothing
    ''' matches or the array is Nothing.
    ''' </summary>
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal elementoDaCercare As String) As Integer
        Dim posElement As Integer = -1
        If Not IsNothing(matriceStringhe) Then
            For i As Integer = 0 To UBound(matriceStringhe)
                If matriceStringhe(i) = elementoDaCercare Then
                    posElement = i
                    Exit For
                End If
            Next
        End If
        Return posElement
    End Function

    'fix per gestire anche la cancellazione dei prezzi
    Private Sub aggiornaPrezzi()
        ' Writes the purchase price and the five list prices for the loaded product. If the
        ' default list label was edited, the user is asked whether linked packages should change
        ' too; a No clears _lDefaultClikkato, so later saves do not ask again. Errors are rethrown
        ' to _bnConferma_Click.
        Try

            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()

            Dim cm As SqlCommand = Nothing
            cm = _conn.CreateCommand()
            With cm
                .CommandText = "SP_UPDATE_PREZZI_BYPRODOTTO"
                .CommandType = CommandType.StoredProcedure
                .CommandTimeout = 0

                .Parameters.Clear()
                AddParameter(cm, "@codeProdotto", ParameterDirection.Input, _codiceProdotto, SqlDbType.NChar, 16)
                AddParameter(cm, "@isConfezione", ParameterDirection.Input, _isConfezione, SqlDbType.Bit, 1)
                AddParameter(cm, "@keyaz", ParameterDirection.Input, Azienda.ToUpper, SqlDbType.NChar, 3)
                AddParameter(cm, "@key", ParameterDirection.Input, Radice.ToUpper, SqlDbType.NChar, 3)
                'Aggiunta del prezzo d'acquisto
                AddParameter(cm, "@prezzoAcquisto", ParameterDirection.Input, Convert.ToDouble(_prezzoAcquisto), SqlDbType.Float, 0)
                AddParameter(cm, "@l1", ParameterDirection.Input, Convert.ToDouble(_l1), SqlDbType.Float, 0)
                AddParameter(cm, "@l2", ParameterDirection.Input, Convert.ToDouble(_l2), SqlDbType.Float, 0)
                AddParameter(cm, "@l3", ParameterDirection.Input, Convert.ToDouble(_l3), SqlDbType.Float, 0)
                AddParameter(cm, "@l4", ParameterDirection.Input, Convert.ToDouble(_l4), SqlDbType.Float, 0)
                AddParameter(cm, "@l5", ParameterDirection.Input, Convert.ToDouble(_l5), SqlDbType.Float, 0)

                If _lDefaultClikkato Then
                    If Not Msg.Question("Aggiornare anche tutte le Confezioni Collegate ?", True, 0) Then
                        _lDefaultClikkato = False
                    End If
                End If

                AddParameter(cm, "@aggiornaConfCollegate", ParameterDirection.Input, _lDefaultClikkato, SqlDbType.Bit, 1)
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            Throw ex
        Finally
            KillConn(_conn)
        End Try
    End Sub

#Region "...::: COSTRUTTORE :::..."
    ''' <summary>
    ''' Builds the form for a caller, optionally inside an MDI container. The dated-mode flag and
    ''' date are stored at the end of construction, and the CodiceProdotto setter and every click
    ''' handler read them.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form,
                       ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal,
                       Optional ByVal rettificaInData As Boolean = False, Optional ByVal dataRettifica As DateTime = Nothing)

        Try
            ' --------------------------------------------------------------------------------
            ' Inizializzazione normale
            ' --------------------------------------------------------------------------------
            InitializeComponent()

            ' --------------------------------------------------------------------------------
            ' Memorizza il riferimento alla classe chiamante (Se esiste!)
            ' --------------------------------------------------------------------------------
            ' riferimento alla form chiamante
            _chiamante = chiamante

            ' --------------------------------------------------------------------------------
            ' Imposta gli estremi (MDIPARENT, OFFFSET, DIMENSIONI ORIG, LUNGHEZZE/ALTEZZE
            ' --------------------------------------------------------------------------------
            Dim dimensioneFont As Decimal = 8.25
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            With Me
                ' The design size 669 by 479 is also passed to RidimensionamentoForm against a
                ' 1024 by 768 reference, so the two pairs of values must change together.
                .Width = 669
                .Height = 479
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(dimensioneFont), .Font.Style)
                ' --------------------------------------------------------------------------------
                ' Adattamenti per il form
                ' --------------------------------------------------------------------------------
                .Location = New Point(118, 100)
                ' --------------------------------------------------------------------------------
                ' Se è allocato qualcosa nella variabile globale MDI
                ' --------------------------------------------------------------------------------
                If Not IsNothing(_contenitoreMDI) Then
                    ' --------------------------------------------------------------------------------
                    ' Imposta ora il MdiParent
                    ' --------------------------------------------------------------------------------
                    .MdiParent = _contenitoreMDI
                Else
                    ' form senza contenitore .. quindi offset posizionali a 0 =================================
                    _offsetMDIX = 0
                    ' Without a container there is no MDI offset, so both offsets are zeroed
                    ' before they feed the rescaling helper.
                    _offsetMDIY = 0
                    ' =========================================================================================
                End If
            End With
            ' --------------------------------------------------------------------------------
            ' Gestione ridimensionamento form ed elementi
            ' N.B.: Effettuare DOPO initializecomponent e dopo set offset
            ' --------------------------------------------------------------------------------
            _CLSrescaleForm = New RidimensionamentoForm( _
                Me _
                , 1024 _
                , 768 _
                , _VG_SCALING_titoloHeightFTW + _offsetMDIY _
                , _VG_SCALING_bordoWidthFTW + _offsetMDIX _
                , _VG_SCALING_bordoHeightFTW _
                , _VG_SCALING_offsetFonts _
                , _VG_SCALING_antisbordo _
                , 669 _
                , 479 _
            )
            ' Inizializzazioni grafiche
            CaricaImmagini() : CaricaTesti()

            ' Gestione degli errori (uscita/continua)
            If _VG_errMode = 144 Then
            End If
            _rettInData = rettificaInData
            _dataRettifica = dataRettifica

            ' In dated mode the info group is disabled, and the price and loose-stock click
            ' handlers also return early.
            _gbInfo.Enabled = Not _rettInData

            If _rettInData Then
                _lblLEDRettInData.Visible = True
                _lblLEDRettInData.Text = "RETTIFICA IN DATA " & Format(_dataRettifica, "dd/MM/yyyy HH:mm")
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub
#End Region

#Region "...::: ROUTINES DI INIT FORM (CARICA TESTI, CARICA IMMAGINI ... :::..."
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            With Me
                ' Captions come from the message table by key; the leading spaces pad the window
                ' title.
                .Text = "   " & _DG("00590001")
                ._bnConferma.Text = _DG("00590006")
                ._bnAnnulla.Text = _DG("00590007")
                ._btnParametriRiordinoArticolo.Text = _DG("00590017")
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region "...::: CHIUSURA FORM :::..."
    Private Sub Me_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            ' The rescaling helper is disposed on close. A False from Clean_GC is turned into an
            ' exception so it is reported like any other error.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            If Clean_GC() = False Then Throw New Exception("Error on cleaning GC.")
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

End Class
