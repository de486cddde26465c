' Lets the operator pick a customer, list the distributions delivered to that customer, and load
' one distribution's product lines into an in-memory array that drives a grid. The constructor
' sets up layout and texts, then fills the customer and product lists. Assigning
' clienteSelezionato either clears everything or reloads the customer's distribution list.
' Selecting a row in that list loads the row's detail through a stored procedure into
' _matriceProdottiDistribuzioneCorrente, then calls SincronizzaMatriceProdottiDistribuzione.
' Switching between the resa and riapri bolla radios reloads the same detail, using the shared
' _evasioneSelezionata index. The keypad handlers only store what they receive into buffer fields.
#Region " Imports "
Imports System
Imports System.Data
Imports System.Data.SqlClient

Imports PuntoCassa

#End Region

Partial Public Class A052_EdicolaDistribuzione
    Inherits System.Windows.Forms.Form

#Region " Controlli "

#End Region

#Region " Dichiarazioni "

    'layout
    Dim _offsetMDIX As Decimal = 0
    ''' <summary>
    ''' Both offsets are added to the title height and border width passed to the rescaler, and are
    ''' forced to 0 when the form has no MDI container.
    ''' </summary>
    Dim _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' Field initializers run when each instance is built, so these texts follow the language
    ''' active at that moment.
    ''' </summary>
    Private INTESTAZIONE_MESSAGGI As String = Localizzazione._DG("00240501")
    Private RICHIESTA_MESSAGGI As String = Localizzazione._DG("00240502")

    'tastierino numerico per buoni

    'esito delle operazioni sulla resa (ogni altro valore è un errore)
    Private Const ESITO_OK As Integer = 0

    'colonne lette da SP_SELECT_CLIENTI_FORSCONTRINO
    Private NotInheritable Class CLIENTI
        ''' <summary>
        ''' Kept as constants in a nested class so callers write CLIENTI.Codice instead of repeating
        ''' the literal column name.
        ''' </summary>
        Public Const Codice As String = "CODICE"
        Public Const Denominazione As String = "DENOMINAZIONE"
    End Class

    'struttura per identificare il cliente
    Private Structure ClienteInt
        'Variabili
        Dim Codice As String
        ''' <summary>
        ''' A default ClienteInt has Codice = Nothing, which the clienteSelezionato setter treats as
        ''' "no customer selected".
        ''' </summary>
        Dim Denominazione As String

        'Costruttore
        Sub New(ByVal codice As String, _
                ByVal denominazione As String)

            ' Me is required because VB is case-insensitive, so the parameter codice would
            ' otherwise hide the field Codice.
            Me.Codice = codice
            Me.Denominazione = denominazione

        End Sub

    End Structure

    'variabile privata per il cliente

    'variabile per gestire l'eventuale selezione di prodotto fornito per rendere tale scelta vincolante scegliendolo nella maschera superiore 
    Private _nuovaDistribuzione As Boolean = True
    ''' <summary>
    ''' While True, assigning a customer empties the product array. The setter puts it back to True
    ''' after every non-empty assignment, so setting it False spares the array for exactly one
    ''' assignment.
    ''' </summary>
    Private _svuota_matriceProdottiDistribuzioneCorrente As Boolean = True

    'variabile per la gestione della modifica della distribuzione di un cliente caricata dalla distribuzione
    Private _evasioneSelezionata As Integer = -1
    ''' <summary>
    ''' Together with _evasioneSelezionata (-1 = no row selected), this holds the code of the
    ''' distribution whose lines are in the array. It is "" when no row is selected.
    ''' </summary>
    Private _codiceEvasioneCorrente As String = ""

    'struttura per identificare il prodotto
    Private Structure ProdottoInt
        'Variabili
        Dim CodiceArticolo As String
        Dim Denominazione As String
        ''' <summary>
        ''' Filled per line by RecuperaGiacenzaAttualeProdotto from the article code, not from the
        ''' detail query.
        ''' </summary>
        Dim Giacenza As Decimal
        Dim CodInforete As String
        Dim Barcode As String
        Dim BarcodeUscita As String
        Dim Titolo As String
        Dim Sottotitolo As String

        ''' <summary>
        ''' These fields come from the detail procedure. The columns used are 0, 1 and 2 for code,
        ''' customer and date, 9 to 11 for the quantities, and 12 to 14 for the resa state.
        ''' </summary>
        Dim CodEvasione As String
        Dim CodCliente As String
        Dim DataEvasione As DateTime
        Dim QtaEvasa As Decimal
        Dim QtaResa As Decimal
        Dim QtaVenduta As Decimal
        Dim ResaEffettuata As Boolean
        Dim DataResa As DateTime
        Dim NumeroResa As Long

        ''' <summary>
        ''' Looked up per line from CodInforete by the two price helpers.
        ''' </summary>
        Dim PrezzoAcquisto As Decimal
        Dim PrezzoVendita As Decimal
        Dim resoInCorso As Boolean

        'Costruttore
        Sub New(ByVal codice As String, _
                ByVal denominazione As String, _
                ByVal giacenza As Decimal)

            ' Only three fields are set here; the rest keep their defaults (Nothing, 0, False,
            ' DateTime.MinValue). The detail loader does not use this constructor and assigns each
            ' field itself.
            Me.CodiceArticolo = codice
            Me.Denominazione = denominazione
            Me.Giacenza = giacenza

        End Sub
    End Structure

    'variabile privata per il prodotto

    'mantenimento della ricerca sui prodotti
    Private _numeroRisultatiProdotti As Long = 0
    ''' <summary>
    ''' Passed to PopolaListaProdotti in the constructor together with the argument 1.
    ''' </summary>
    Private _righeRichieste As Integer = 7

    Dim _vsbProdottiAttiva As Boolean = True
    Dim _vsbStato As Boolean = False

    'gestione apertura popup scontrino
    Dim _indiceRigaSelezionata As Integer = 0

    'variabile per la gestione da lista
    Dim _selezioneDaLista As Boolean = False

#End Region

#Region " Codice "

#Region "Form"

    ''' <summary>
    ''' Stores the caller, MDI container and offsets first, because the rescaler built below reads
    ''' the offsets.
    ''' </summary>
    Public Sub New(ByVal chiamante As System.Windows.Forms.Form, _
                   ByVal contenitoreMDI As System.Windows.Forms.Form, _
                   ByVal offsetMDIX As Decimal, _
                   ByVal offsetMDIY As Decimal)

        ' Any exception during construction is reported through Msg.Err, and the caller still gets
        ' the form back with only the steps before the failure done.
        Try
            InitializeComponent()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                .Width = 811
                .Height = 652
                ' Fixes the size at 8.25 while keeping family and style, so the rescaler starts
                ' from a known font.
                .Font = New Font(.Font.FontFamily, CSng(8.25D), .Font.Style)
                .Location = New Point(0, 0)

                ' With a container the form becomes an MDI child. Without one the offsets are
                ' zeroed, so the rescaler adds nothing for them.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            'ridimensionamento della form
            Me._CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _
                                                           _VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                                           _VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                                                           _VG_SCALING_bordoHeightFTW, _
                                                           _VG_SCALING_offsetFonts, _
                                                           _VG_SCALING_antisbordo, _
                                                           811, 652)

            CaricaImmagini()
            CaricaTesti()

            ' Error mode 144 reveals labels that show the current customer and product codes.
            If _VG_errMode = 144 Then
                _lblCodiceCliente.Visible = True
                _lblDenominazioneCliente.Visible = True
                _lblCodiceProdotto.Visible = True
                _lblDenominazioneProdotto.Visible = True
                _lblTEST.Visible = True
            End If

            ' Paints the form before the two list queries, which may take time.
            Me.Refresh()

            ' Empty filters load the initial customer list and the first set of products.
            PopolaListaClienti("")
            PopolaListaProdotti("", "", "", 1, _righeRichieste)

            _txtRicercaCliente.Focus()

        Catch ex As System.Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub CaricaImmagini()

        Try
            With Me
            End With

        Catch ex As System.Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Each caption comes from a Localizzazione key. The window title gets three leading spaces.
    ''' </summary>
    Private Sub CaricaTesti()

        Try
            With Me
                .Text = "   " & Localizzazione._DG("00240001")
                .Button4.Text = Localizzazione._DG("00240002")
                .Button1.Text = Localizzazione._DG("00240003")
                .Button2.Text = Localizzazione._DG("00240004")
                .Button3.Text = Localizzazione._DG("00240005")
                ._btnEffettuaResa.Text = Localizzazione._DG("00240006")
                ._btnModificaDistribuzione.Text = Localizzazione._DG("00240007")
                ._btnInserisciDistribuzione.Text = Localizzazione._DG("00240008")
                ._btnAggiungi.Text = Localizzazione._DG("00240009")
                ._rdbSottotitolo.Text = Localizzazione._DG("00240010")
                ._rdbTitolo.Text = Localizzazione._DG("00240011")
                ._rdbBarcode.Text = Localizzazione._DG("00240012")
                .Label4.Text = Localizzazione._DG("00240013")
                .Label3.Text = Localizzazione._DG("00240014")
                .Label2.Text = Localizzazione._DG("00240015")
                .Label1.Text = Localizzazione._DG("00240016")
                ._btnChiudi.Text = Localizzazione._DG("00240017")
                ._rdbEffettuaResa.Text = Localizzazione._DG("00240018")
                ._rdbRiapriBolla.Text = Localizzazione._DG("00240019")
                .ColumnHeader27.Text = Localizzazione._DG("00240021")
                .ColumnHeader28.Text = Localizzazione._DG("00240022")
                .ColumnHeader7.Text = Localizzazione._DG("00240023")
                .ColumnHeader12.Text = Localizzazione._DG("00240024")
                .ColumnHeader13.Text = Localizzazione._DG("00240025")
                .ColumnHeader14.Text = Localizzazione._DG("00240026")
                .ColumnHeader15.Text = Localizzazione._DG("00240027")
                .ColumnHeader17.Text = Localizzazione._DG("00240028")
                .ColumnHeader18.Text = Localizzazione._DG("00240029")
                .ColumnHeader19.Text = Localizzazione._DG("00240030")
                .ColumnHeader20.Text = Localizzazione._DG("00240031")
                .ColumnHeader21.Text = Localizzazione._DG("00240032")
                .ColumnHeader22.Text = Localizzazione._DG("00240033")
                .ColumnHeader2.Text = Localizzazione._DG("00240034")
                .ColumnHeader16.Text = Localizzazione._DG("00240035")
                .ColumnHeader1.Text = Localizzazione._DG("00240036")
                .ColumnHeader3.Text = Localizzazione._DG("00240037")
                .ColumnHeader24.Text = Localizzazione._DG("00240038")
                .ColumnHeader23.Text = Localizzazione._DG("00240039")
                .ColumnHeader4.Text = Localizzazione._DG("00240040")
                .ColumnHeader5.Text = Localizzazione._DG("00240041")
                .ColumnHeader6.Text = Localizzazione._DG("00240042")
                .ColumnHeader8.Text = Localizzazione._DG("00240043")
                .ColumnHeader9.Text = Localizzazione._DG("00240044")
                .ColumnHeader10.Text = Localizzazione._DG("00240045")
                .ColumnHeader11.Text = Localizzazione._DG("00240046")
            End With

        Catch ex As System.Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub EdicolaDistribuzione_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Try

        Catch ex As System.Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Releases the rescaler. A false result from Clean_GC is turned into an exception so it is
    ''' reported through the same Msg.Err path.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            If Not F_Application.Clean_GC() Then
                Throw New System.Exception("Error on cleaning GC.")
            End If

        Catch ex As System.Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Close raises Closing and then FormClosed, where the rescaler is disposed.
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click

        Try
            Close()

        Catch ex As System.Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

#End Region

#Region "ADO.NET & Provvigionali"

    ''' <summary>
    ''' Only the confirmed value is kept in _bufferTastierino. The percentage and single-item flags
    ''' are not used here.
    ''' </summary>
    Public Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato

        Try
            _bufferTastierino = valore

        Catch ex As System.Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Public Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato

        Try

        Catch ex As System.Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Sets the cancel flag, which is never cleared here, so whoever reads it must reset it.
    ''' </summary>
    Public Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento

        Try
            _bufferAnnulloTastierino = True

        Catch ex As System.Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

#End Region

#Region "Distribuzione"

    'pproprietà per le dichiarazioni della distribuzione
    Private Property clienteSelezionato() As ClienteInt
        Get
            Return _clienteSelezionato
        End Get
        Set(ByVal value As ClienteInt)
            ' Stored first because CaricaDistribuzioniCliente reads clienteSelezionato.Codice and
            ' must see the new customer.
            _clienteSelezionato = value

            'svuota i campi di denominazione cliente
            If IsNothing(value.Codice) Then
                _lblCodiceCliente.Text = ""
                _lblDenominazioneCliente.Text = ""

                _txtRicercaCliente.BackColor = SystemColors.Window

                _lsvDistribuzioniCliente.Items.Clear()

                _evasioneSelezionata = -1

                _matriceProdottiDistribuzioneCorrente = Nothing
                SincronizzaMatriceProdottiDistribuzione()

                ' If this changes the radio, its CheckedChanged handler runs at once.
                ' _evasioneSelezionata is already -1, so that handler reloads no detail.
                _rdbEffettuaResa.Checked = True

                AbilitazionePulsantiDinamica()
                'mostra i dati
            Else
                _lblCodiceCliente.Text = value.Codice
                _lblDenominazioneCliente.Text = value.Denominazione

                ' The light-yellow background (ARGB 255,255,255,192) marks the search box as
                ' holding a selected customer. The empty branch restores SystemColors.Window.
                _txtRicercaCliente.BackColor = Color.FromArgb(255, 255, 255, 192)

                ' Reset before reloading the list so a stale index cannot point into the new
                ' customer's rows.
                _evasioneSelezionata = -1

                'carica la lista delle distribuzioni effettuate al cliente
                CaricaDistribuzioniCliente()

                ' Keeps the current product lines only when a caller has set the flag to False
                ' just before this assignment.
                If _svuota_matriceProdottiDistribuzioneCorrente Then
                    _matriceProdottiDistribuzioneCorrente = Nothing
                    SincronizzaMatriceProdottiDistribuzione()
                End If
                _svuota_matriceProdottiDistribuzioneCorrente = True

                _rdbEffettuaResa.Checked = True
                AbilitazionePulsantiDinamica()

                ' Moves the cursor to product search once a customer is chosen.
                _txtRicercaProdotto.Focus()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Fills the distribution list for clienteSelezionato, one row per record. Column 0
    ''' (distribution code) becomes the item text and column 1 (date) the first subitem, which the
    ''' selection handler later parses with CDate.
    ''' </summary>
    Private Sub CaricaDistribuzioniCliente()

        Dim Conn As New SqlConnection

        Dim Rec As SqlDataReader = Nothing

        ' Svuota prima la listview
        _lsvDistribuzioniCliente.Items.Clear()

        Try
            ' The customer code is sent as NChar(16). The list is cleared before the Try, so a
            ' failed query leaves it empty.
            Conn.ConnectionString = GestioneDB.CNS(0)
            Conn.Open()

            Dim PARS(0) As SqlClient.SqlParameter

            PARS(0) = GestioneDB.GetPar__IN("@CODCLIENTE", clienteSelezionato.Codice, SqlDbType.NChar, 16)

            Dim TRN As SqlClient.SqlTransaction = Nothing

            ' ''0-CODEVASIONE
            ' ''1-DATA 
            ' ''2-CODCLIENTE 
            ' ''3-BARCODE 
            ' ''4-BARCODE USCITA 
            ' ''5-TITOLO  
            ' ''6-SOTTOTITOLO 
            ' ''7-CODINFORETE 
            ' ''8-CODARTICOLO 
            ' ''9-QTA FORNITA 
            ' ''10-QTA RESA FORNITORE
            ' ''11-QTA VENDUTA RIEMESSA 
            ' ''12-RESA EFFETTUATA
            ' ''13-DATA RESA  
            ' ''14-NUMERO RESA 


            GestioneDB.FillReaderBySPInTransazione(Conn, TRN, _
                                                   "SP_RALRETOR_SELECT_DISTRIBUZIONI_SATELLITI", _
                                                   PARS, Rec)

            While Rec.Read()
                With _lsvDistribuzioniCliente
                    Dim lvi As New System.Windows.Forms.ListViewItem
                    lvi.SubItems(0).Text = Trim(CStr(Rec(0).ToString()))
                    lvi.SubItems.Add(Trim(CStr(Rec(1).ToString())))
                    .Items.Add(lvi)

                End With

            End While

            Rec.Dispose()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' The connection is released in Finally whether or not the read succeeded.
            Call GestioneDB.KillConn(Conn)
        End Try

    End Sub

    'carica il dettaglio delle distribuzioni al cliente
    Private Sub CaricaDettaglioDistribuzioniCliente(ByVal codiceEvasione As String)

        ' Rebuilds the product array for one distribution code. The array is emptied and the grid
        ' resynced before the query, so a failed query leaves an empty grid rather than the
        ' previous lines.
        Dim Conn As New SqlConnection

        Dim Rec As SqlDataReader = Nothing

        'sincronizza la griglia risultati con la matrice items
        _matriceProdottiDistribuzioneCorrente = Nothing
        SincronizzaMatriceProdottiDistribuzione()

        Try
            Conn.ConnectionString = GestioneDB.CNS(0)
            Conn.Open()

            Dim PARS(0) As SqlClient.SqlParameter

            PARS(0) = GestioneDB.GetPar__IN("@CODEVASIONE", codiceEvasione, SqlDbType.NChar, 16)

            Dim TRN As SqlClient.SqlTransaction = Nothing

            ' ''0-CODEVASIONE
            ' ''1-CODCLIENTE 
            ' ''2-DATA 
            ' ''3-CODINFORETE 
            ' ''4-CODARTICOLO 
            ' ''5-BARCODE 
            ' ''6-BARCODE USCITA 
            ' ''7-TITOLO  
            ' ''8-SOTTOTITOLO 
            ' ''9-QTA FORNITA 
            ' ''10-QTA RESA FORNITORE
            ' ''11-QTA VENDUTA RIEMESSA 
            ' ''12-RESA EFFETTUATA
            ' ''13-DATA RESA  
            ' ''14-NUMERO RESA 

            GestioneDB.FillReaderBySPInTransazione(Conn, TRN, _
                                                   "SP_RALRETOR_SELECT_DETTAGLIO_DISTRIBUZIONI_SATELLITI", _
                                                   PARS, Rec)

            ' Each record grows the array by one element and fills the last slot. After the third
            ' record UBound is 2, so Index = 2.
            While Rec.Read()

                'Aggiunge una nuova riga vuota all'array contenente il prouotto da gestire
                aggiungiElementoMatriceProdotti(_matriceProdottiDistribuzioneCorrente)
                'Aggiorna solo l'ultima riga inserita
                Dim Index As Integer = UBound(_matriceProdottiDistribuzioneCorrente)

                'BARCODE
                _matriceProdottiDistribuzioneCorrente(Index).CodInforete = Trim(CStr(Rec(3).ToString()))
                ' The column order differs from the list procedure: here 1 is the customer, 2 the
                ' date, 3 the Inforete code and 4 the article code.
                _matriceProdottiDistribuzioneCorrente(Index).Barcode = Trim(CStr(Rec(5).ToString()))
                _matriceProdottiDistribuzioneCorrente(Index).BarcodeUscita = Trim(CStr(Rec(6).ToString()))
                'TITOLO
                _matriceProdottiDistribuzioneCorrente(Index).Titolo = Trim(CStr(Rec(7).ToString()))

                'SOTTOTITOLO
                _matriceProdottiDistribuzioneCorrente(Index).Sottotitolo = Trim(CStr(Rec(8).ToString()))

                'ARTICOLO
                _matriceProdottiDistribuzioneCorrente(Index).CodiceArticolo = Trim(CStr(Rec(4).ToString()))

                'CODICE/DATA EVASIONE
                _matriceProdottiDistribuzioneCorrente(Index).CodEvasione = Trim(CStr(Rec(0).ToString()))
                _matriceProdottiDistribuzioneCorrente(Index).CodCliente = Trim(CStr(Rec(1).ToString()))
                _matriceProdottiDistribuzioneCorrente(Index).DataEvasione = CDate(Trim(CStr(Rec(2).ToString())))

                'QTA'
                'ITEM 0-fornito
                _matriceProdottiDistribuzioneCorrente(Index).QtaEvasa = Decimal.Parse(CStr(Rec(9)))

                'ITEM 1-reso
                _matriceProdottiDistribuzioneCorrente(Index).QtaResa = Decimal.Parse(CStr(Rec(10)))

                'ITEM 2-venduto
                _matriceProdottiDistribuzioneCorrente(Index).QtaVenduta = Decimal.Parse(CStr(Rec(11)))

                'RESA EFFETTUATA
                _matriceProdottiDistribuzioneCorrente(Index).ResaEffettuata = CBool(Rec(12))
                ' CDate on a NULL resa date also throws, so the procedure must return a value in
                ' column 13 even for lines not yet returned.
                _matriceProdottiDistribuzioneCorrente(Index).DataResa = CDate(Rec(13))
                'NUMERO RESA 
                _matriceProdottiDistribuzioneCorrente(Index).NumeroResa = Long.Parse(CStr(Rec(14)))


                ' ''Giacenza attuale
                _matriceProdottiDistribuzioneCorrente(Index).Giacenza = RecuperaGiacenzaAttualeProdotto(Trim(CStr(Rec(4).ToString())))


                _matriceProdottiDistribuzioneCorrente(Index).PrezzoAcquisto = RecuperaPrezzoAcquistoProdottoEdicola(Trim(CStr(Rec(3).ToString())))


                _matriceProdottiDistribuzioneCorrente(Index).PrezzoVendita = RecuperaPrezzoVenditaProdottoEdicola(Trim(CStr(Rec(3).ToString())))

            End While

            ' Runs after all records are read, so the grid is redrawn once instead of once per
            ' line.
            Rec.Dispose()

            'Richiama la funzione per sincronizzare la griglia con l'array
            SincronizzaMatriceProdottiDistribuzione()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            Call GestioneDB.KillConn(Conn)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the chosen distribution's lines and records its code and date, or clears them when
    ''' nothing is selected.
    ''' </summary>
    Private Sub _lsvDistribuzioniCliente_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lsvDistribuzioniCliente.SelectedIndexChanged

        Try
            'l'utente ha fatto una modifica ad una distribuzione, per prima cosa gli si carica una distribuzione solo in lettura nel caso voglia annullare 
            _evasioneSelezionata = -1

            ' With multiple selection the last selected item wins; with none the index stays -1.
            For Each Combo As ListViewItem In _lsvDistribuzioniCliente.SelectedItems
                _evasioneSelezionata = Combo.Index

            Next

            'carica la distribuzione su cui ha fatto doppioclick, lo stato della distribuzione deve essere caricato subito, secondo il valore del radiobutton, se effettuata resa, quello in memoria deve diventare quello originale, contrario per riapri bolla
            _rdbEffettuaResa.Checked = True

            'setta lo stato onfunzione di se effettuare resa o riapri bolla 
            AbilitazionePulsantiDinamica()

            If _evasioneSelezionata <> -1 Then

                ' The item text is the distribution code written by CaricaDistribuzioniCliente.
                CaricaDettaglioDistribuzioniCliente(_lsvDistribuzioniCliente.Items(_evasioneSelezionata).Text)

                'si occupa di rendere disponibile l'id della distribuzione aperta in modifica 
                _codiceEvasioneCorrente = _lsvDistribuzioniCliente.Items(_evasioneSelezionata).Text
                ' The date shown in subitem 1 is parsed with CDate, which follows the current
                ' culture.
                _dataEvasioneCorrente = CDate(_lsvDistribuzioniCliente.Items(_evasioneSelezionata).SubItems(1).Text)


            Else

                ' With no selection the array and grid are emptied and the current distribution
                ' identifiers are blanked.
                _matriceProdottiDistribuzioneCorrente = Nothing
                SincronizzaMatriceProdottiDistribuzione()

                _codiceEvasioneCorrente = ""
                _dataEvasioneCorrente = Nothing

            End If


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Runs on both checking and unchecking of _rdbEffettuaResa. It may refuse the switch to riapri
    ''' bolla, and otherwise reloads the selected distribution from the database.
    ''' </summary>
    Private Sub _rdbEffettuaResa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rdbEffettuaResa.CheckedChanged

        ' The Static local lives across calls. When the switch is refused, setting Checked back to
        ' True fires this handler again, and the flag makes that nested call return at once and
        ' clear itself.
        Static _evitaControllo As Boolean = False

        If _evitaControllo = True Then
            _evitaControllo = False
            Return
        End If

        Try
            'cerca se ci sono dei prodotti resi 
            Dim resi As Boolean = False


            ' Only a move toward riapri bolla is checked. If any line already has ResaEffettuata,
            ' reopening is refused.
            If _rdbRiapriBolla.Checked Then

                'se non ci sono elementi in memoria, esce senza inserire nell'array
                If Not IsNothing(_matriceProdottiDistribuzioneCorrente) Then

                    For Indice As Integer = 0 To UBound(_matriceProdottiDistribuzioneCorrente)

                        'le bolle secondarie non possono essere alterate perchè ad ogni modifica la bolla primaria verrà fatta ex-novo, quindi anche tutte quelle secondarie nel caso siano presenti
                        If _matriceProdottiDistribuzioneCorrente(Indice).ResaEffettuata Then
                            resi = True
                            Exit For
                        End If

                    Next
                End If

                If resi Then
                    _evitaControllo = True
                    _rdbEffettuaResa.Checked = True
                    Msg.Info(Localizzazione._DG("00240503") + vbCrLf + Localizzazione._DG("00240504"), True, 0)

                    Return
                End If

            End If

            'setta lo stato onfunzione di se effettuare resa o riapri bolla 
            AbilitazionePulsantiDinamica()

            ' Reloading from the database discards in-memory changes, so each switch starts from
            ' the stored state of the distribution.
            If _evasioneSelezionata <> -1 Then
                CaricaDettaglioDistribuzioniCliente(_lsvDistribuzioniCliente.Items(_evasioneSelezionata).Text)
            End If

        Catch ex As System.Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try


    End Sub

#End Region

#End Region

End Class
