' Shows a stock situation grid loaded from SP_SELECT_SITUAZIONEARTICOLI and lets the user find an
' article by description prefix, supplier article code prefix or barcode, then opens a modal
' A037_GiacenzeProdotto dialog for that article, optionally at a typed date and time.
' ExtractCurrenRowFromGridByCode finds the article's grid row and caches its stock and prices. The
' dialog can push changed values back through the write-only properties, UpdateCurrentRow and
' SelectCurrentRowOnGrid. Other paths zero stock for a category, import stock variations from a
' configured file in one transaction, record inventory history rows, and build automatic orders
' per supplier from the rows on screen. Most database methods share the _conn object, opening it
' and releasing it with KillConn in their Finally block, and _fDate switches several paths between
' immediate and dated updates.
Imports System.Data.SqlClient
Imports Retail.Localizzazione

''' <summary>
''' Modal or MDI child form; it is built with the caller, an optional MDI container and two pixel
''' offsets used by the rescaling helper.
''' </summary>
Public Class A020_SituazioneArticoli
    ''' <summary>
    ''' Form name; not read by any method in this class.
    ''' </summary>
    Private Const NOMEFORM As String = "A020_SituazioneArticoli"
    ''' <summary>
    ''' Equals the first four digits of the _DG text keys this form uses, such as 00580001 and
    ''' 00580525.
    ''' </summary>
    Private Const MSGPREFX As String = "0058"
    ''' <summary>
    ''' Rescaling helper created at the end of construction and disposed in Me_FormClosed; the
    ''' form's size and positions depend on it while it exists.
    ''' </summary>
    Friend WithEvents _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As System.Windows.Forms.Form = Nothing
    ''' <summary>
    ''' Starts at 0 because Decimal Nothing is zero; when no MDI container is given the constructor
    ''' forces both offsets back to 0 before they are added to the rescaling title and border
    ''' offsets.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing
    ''' <summary>
    ''' Key of the DataTable in _ds that the grid is bound to; LoadSituazioneArticoli clears and
    ''' refills it, and the print report copies it.
    ''' </summary>
    Private Const NOMETABELLASITUAZIONEARTICOLI As String = "SITUAZIONE_ARTICOLI"
    ''' <summary>
    ''' DataTable name for supplier article code suggestions filled by LoadListBox.
    ''' </summary>
    Private Const NOMETABELLAARTFORNBYPREFIX As String = "CODARTFORN_BYPREFIX"
    ''' <summary>
    ''' DataTable name for article description suggestions filled by LoadListBox.
    ''' </summary>
    Private Const NOMETABELLADENARTBYPREFIX As String = "DENART_BYPREFIX"
    ''' <summary>
    ''' Single DataSet holding the grid table and both suggestion tables, so a refill replaces their
    ''' rows without changing the grid's DataSource object.
    ''' </summary>
    Private _ds As New DataSet
    ''' <summary>
    ''' Replaced with a new adapter on each grid load or suggestion query; it holds only the last
    ''' command.
    ''' </summary>
    Private _da As SqlDataAdapter
    ''' <summary>
    ''' Shared by most database methods: each sets the connection string and opens it, then releases
    ''' it in Finally, because an open SqlConnection rejects a new ConnectionString or a second
    ''' Open.
    ''' </summary>
    Private _conn As SqlConnection
    Private _codArticle As String = ""
    ''' <summary>
    ''' Filled by OpenSituazioneArtSingolo just before the stock dialog opens when the code starts
    ''' with "1A"; read back through the Articolo property.
    ''' </summary>
    Private _articoloCorrente As _Strutture.Article
    ''' <summary>
    ''' Filled by OpenSituazioneArtSingolo for codes not starting with "1A"; read back through the
    ''' Confezione property.
    ''' </summary>
    Private _confezioneCorrente As _Strutture.Confezione
    ''' <summary>
    ''' Article code of the last grid row clicked, taken from the hidden CODARTICOLO column.
    ''' </summary>
    Private _codeItemSelected As String
    ''' <summary>
    ''' Index of the grid row for the article being edited, or -1 when SelectRowOnGridByCodArticolo
    ''' finds no row; the row-based methods do nothing while it is negative.
    ''' </summary>
    Private _currentRow As Integer
    ''' <summary>
    ''' Cached QUANTITATOTALESINGOLO value; SetPropertyWithCurrentRow loads it from the grid and
    ''' UpdateCurrentRow writes it back.
    ''' </summary>
    Private _giacenzaArticolo As Double
    ''' <summary>
    ''' Kept as a string because the GIACENZASFUSO column is a text column; a DBNull cell becomes
    ''' "0".
    ''' </summary>
    Private _giacenzaSfusoArticolo As String
    Private _giacenzaConfezioni As Double
    Private _prezzoAcquisto As Decimal
    Private _prezzoVendita As Decimal
    ''' <summary>
    ''' Mirrors _chkFromDate; while True, stock changes go through the dated path and the date
    ''' fields are validated before use.
    ''' </summary>
    Private _fDate As Boolean
    ''' <summary>
    ''' Declared WithEvents so CONNrichiestaAperturaRemotaAnagraficaProdotto can catch the dialog's
    ''' request to open the product record; cleared after the dialog closes.
    ''' </summary>
    Friend WithEvents frmGiaPrd As A037_GiacenzeProdotto = Nothing
    ''' <summary>
    ''' Raised to the owner with disattivaPannello set to False just before this form closes.
    ''' </summary>
    Public Event richiestaAperturaRemotaAnagraficaProdotto(ByVal codiceProdotto As String, ByVal disattivaPannello As Boolean)
    ''' <summary>
    ''' Inventory number used by the history stored procedures and passed to A205_GiacenzeEasy; -1
    ''' until generaInventario succeeds, which happens only from Load.
    ''' </summary>
    Private _inventario As Long = -1
    Private _giacIniziale As Decimal = 0
    Private _giacSfusoIniziale As Decimal = 0
    ''' <summary>
    ''' Answer to the question asked when the understock filter is switched on; sent to the grid
    ''' procedure and to automatic order generation, reset to False when the filter is off.
    ''' </summary>
    Private _includiQtaProdottiInRicezione As Boolean = False

    ''' <summary>
    ''' Builds the form without loading data: the grid is filled later in the Load handler, after
    ''' the configuration flags have decided which controls are visible.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        ' Any failure during construction is shown through Msg.Err, and the form is still returned
        ' to the caller in whatever state it reached.
        Try
            InitializeComponent()
            ' Must follow InitializeComponent, because the grid control only exists after it;
            ' columns are defined here before any DataSource is set.
            formattagrigliaRighe()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' Fixed starting size and position; the two size values match the minimum width and
            ' height given to the rescaling helper below.
            With Me
                .Width = 778
                .Height = 587
                Dim dimensioneFontForm As Decimal = 8.25
                ' Keeps the designer font family and style and forces only its size.
                .Font = New Font(.Font.FontFamily, dimensioneFontForm, .Font.Style)
                .Location = New System.Drawing.Point(123, 55)
                ' Without an MDI container the form is a normal top-level window, so the offsets
                ' that reserve MDI title and border space are zeroed.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' Indico se la dimensione del Form può essere modificata.
            ' 1Â°-> Larghezza form ottimale 
            ' 2Â°-> Altezza form ottimale 
            ' 3Â°-> Offset per le icone di ridimensionamento
            ' 4Â°-> Offset bordo sinistro del form
            ' 5Â°-> Offset bordo destro del form
            ' 6Â°-> Offset bordo di fondo del form
            ' 7Â°-> Offset di fonts
            ' 8Â°-> Offset antisbordo
            ' 9Â°-> larghezza minima del form quando ridimensionato
            ' 10Â°-> altezza minima del form qunado ridimensionato
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 778, 587)

            ' Both loaders run after the rescaling helper exists, so captions and images are set
            ' on controls it already tracks.
            CaricaImmagini()
            CaricaTesti()

            '########################################################################
            '###########INIZIO piazzo qua il codice d'inizializzazione del form
            _ds = New DataSet
            ' The suggestion lists stay hidden until LoadListBox finds matches for typed text.
            _lstCodArtFornitore.Visible = False
            _lstDenominazioneArticolo.Visible = False

            With Me
                ' Starts in immediate mode: date fields disabled, checkbox unchecked and _fDate
                ' False, which keeps the three in step before CheckedChanged ever fires.
                .ChangeEnabledState(False)
                ._chkFromDate.Checked = False
                ._fDate = False
            End With

            ' Points at the first row until a lookup sets a real index or -1.
            _currentRow = 0

            ' Passing False skips ClearInput and only moves focus to the description box.
            Clear(_txtDenominazioneArticolo, False)

            _txtDenominazioneArticolo.Focus()
            ' The goods transfer button is shown only when the history setting is "SI", compared
            ' case-insensitively.
            If _VG_STORICO_SPOSTAMENTI.ToUpper <> "SI" Then _bn_Spostamento_Merci.Visible = False

            '###########FINE piazzo qua il codice d'inizializzazione del form

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))

        End Try

    End Sub


    ''' <summary>
    ''' Defines the grid columns by hand; with AutoGenerateColumns off only these columns appear,
    ''' and each binds to the DataTable column named in DataPropertyName.
    ''' </summary>
    Private Sub formattagrigliaRighe()
        Try
            With _dgv_SituazioneArticoli

                ' Default background for all cells; rows highlighted later get their own row style
                ' that overrides this colour.
                .DefaultCellStyle.BackColor = Color.Silver


                ' Removes designer columns so this method can run on a fresh grid without
                ' duplicates.
                .Columns.Clear()
                .AutoGenerateColumns = False

            End With

            Dim colArtForn As New DataGridViewTextBoxColumn
            With colArtForn
                ' Header text comes from the localisation table through _DG; CONF and FORNITORE
                ' headers are fixed literals.
                .HeaderText = _DG("00580525")
                .DataPropertyName = "CODARTFORNITORE"
                .Name = "CODARTFORNITORE"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim colDenArt As New DataGridViewTextBoxColumn
            With colDenArt
                .HeaderText = _DG("00580501")
                .DataPropertyName = "DENOMINAZIONEARTICOLO"
                .Name = "DENOMINAZIONEARTICOLO"
                .Width = 250
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = "" ' | formattazione dei numeri 
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            ' Column names are used by the lookup and write-back methods, so renaming one here
            ' requires the same change in SetPropertyWithCurrentRow, UpdateCurrentRow and
            ' LoadSituazioneArticoli.
            Dim colQtaTot As New DataGridViewTextBoxColumn
            With colQtaTot
                .HeaderText = _DG("00580502")
                ' Text column whose value SetPropertyWithCurrentRow converts implicitly to Double,
                ' for example "12" gives 12.0.
                .DataPropertyName = "QUANTITATOTALESINGOLO"
                .Name = "QUANTITATOTALESINGOLO"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = "" ' | formattazione dei numeri 
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim colGiacenzaSfuso As New DataGridViewTextBoxColumn
            With colGiacenzaSfuso
                .HeaderText = _DG("00580503")
                ' Loose stock stays text; UpdateCurrentRow writes the cached string back
                ' unchanged.
                .DataPropertyName = "GIACENZASFUSO"
                .Name = "GIACENZASFUSO"
                .Width = 90
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim colQtaConf As New DataGridViewTextBoxColumn
            With colQtaConf
                .HeaderText = "CONF"
                ' Quantity held in packages; it is cached as a Double and written back as a
                ' number.
                .DataPropertyName = "QUANTITASINGOLIINCONFEZIONI"
                .Name = "QUANTITASINGOLIINCONFEZIONI"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim colPrezzoAcquisto As New DataGridViewTextBoxColumn
            With colPrezzoAcquisto
                .HeaderText = _DG("00580505")
                .DataPropertyName = "PREZZOACQUISTO"
                .Name = "PREZZOACQUISTO"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .CellTemplate.Style.Format = "" ' | formattazione dei numeri 
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim colPrezzoVendita As New DataGridViewTextBoxColumn
            With colPrezzoVendita
                .HeaderText = _DG("00580506")
                .DataPropertyName = "PREZZOVENDITA"
                .Name = "PREZZOVENDITA"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            ' Visible supplier name; the supplier code used for order grouping is in the hidden
            ' CODFORNITORE column.
            Dim colForn As New DataGridViewTextBoxColumn
            With colForn
                .HeaderText = "FORNITORE"
                .DataPropertyName = "FORNITORE"
                .Name = "FORNITORE"
                .Width = 150
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim colCategoria As New DataGridViewTextBoxColumn
            With colCategoria
                .HeaderText = _DG("00580507")
                .DataPropertyName = "CATEGORIA"
                .Name = "CATEGORIA"
                .Width = 150
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim colGruppo As New DataGridViewTextBoxColumn
            With colGruppo
                .HeaderText = _DG("00580508")
                .DataPropertyName = "GRUPPO"
                .Name = "GRUPPO"
                .Width = 150
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = "" ' | formattazione dei numeri 
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            'Hidden
            Dim colCodice As New DataGridViewTextBoxColumn
            ' Hidden article code column; row lookup and order generation read it, and clicking a
            ' row opens the dialog for this code.
            With colCodice
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODARTICOLO"
                .Name = "CODARTICOLO"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = "" ' | formattazione dei numeri 
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim colCodForn As New DataGridViewTextBoxColumn
            ' Hidden supplier code; getFornitoriAndProdottiForOrdiniSilenti groups the on-screen
            ' rows by this value.
            With colCodForn
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODFORNITORE"
                .Name = "CODFORNITORE"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = "" ' | formattazione dei numeri 
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            'Hidden
            Dim colGiacenzaGlobale As New DataGridViewTextBoxColumn
            ' Hidden total stock compared with LIVELLO to decide which rows are painted OrangeRed.
            With colGiacenzaGlobale
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "GIACENZAGLOBALE"
                .Name = "GIACENZAGLOBALE"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(System.Double)
            End With


            'Hidden
            Dim colLivello As New DataGridViewTextBoxColumn
            ' Hidden reorder level; a row is painted only when it is non-zero and greater than
            ' GIACENZAGLOBALE.
            With colLivello
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "LIVELLO"
                .Name = "LIVELLO"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(System.Double)
            End With

            ' Display order follows the Add order, so index 1 is DENOMINAZIONEARTICOLO, the column
            ' CellMouseUp selects by number after a reload.
            _dgv_SituazioneArticoli.Columns.Add(colArtForn)
            _dgv_SituazioneArticoli.Columns.Add(colDenArt)
            _dgv_SituazioneArticoli.Columns.Add(colQtaTot)
            _dgv_SituazioneArticoli.Columns.Add(colGiacenzaSfuso)
            _dgv_SituazioneArticoli.Columns.Add(colQtaConf)
            _dgv_SituazioneArticoli.Columns.Add(colPrezzoAcquisto)
            _dgv_SituazioneArticoli.Columns.Add(colPrezzoVendita)
            _dgv_SituazioneArticoli.Columns.Add(colForn)
            _dgv_SituazioneArticoli.Columns.Add(colCategoria)
            _dgv_SituazioneArticoli.Columns.Add(colGruppo)
            _dgv_SituazioneArticoli.Columns.Add(colCodice)
            _dgv_SituazioneArticoli.Columns.Add(colCodForn)
            _dgv_SituazioneArticoli.Columns.Add(colGiacenzaGlobale)
            _dgv_SituazioneArticoli.Columns.Add(colLivello)

            ' Header clicks cannot reorder the rows, so grid row indexes keep the order returned
            ' by the stored procedure and match the bound table's rows.
            For Each col As DataGridViewColumn In _dgv_SituazioneArticoli.Columns
                col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))

        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me
                ' La posizione e le dimensioni dell'immagine sono impostate automaticamente
                ' dalla funzione di ridimensionamento. Non modificare le proprietÃ  Left, Top,
                ' Width o Height delle immagini tramite codice ne' mediante la maschera di
                ' progettazione. In alternativa disabilitare la funzione di ridimensionamento.
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Loads captions from the localisation table by key; a key missing from the language file
    ''' shows whatever _DG returns for it.
    ''' </summary>
    Private Sub CaricaTesti()
        Try
            With Me
                ' I testi delle caption, delle finestre di messaggio e l'aspetto possono
                ' essere tradotti in lingue diverse o personalizzati tramite questa funzione.
                ' la localizzazione fa riferimento al file RetailWinPos?.lng dove ? Ã¨ 
                ' l'identificativo della lingua corrente (ITA, ENG, ecc.).
                ' Possono essere disponibili piÃ¹ file .lng. 
                .Text = "   " + _DG("00580001") + "   "
                ' The form title gets three spaces of padding on each side of the translated text.
                ._bnStampaInventario.Text = _DG("00580002")
                ' FRAME:
                ._gbRicerca.Text = _DG("00580004")
                ._gbDataModifica.Text = _DG("00580005")
                ' CHECK BOX:
                ._chkFromDate.Text = _DG("00580007")
                ._lblmm.Text = _DG("00580008")
                ._lblaa.Text = _DG("00580009")
                ._lblmin.Text = _DG("00580010")
                ._lblgg.Text = _DG("00580011")
                ._lblhh.Text = _DG("00580012")
                ._bnAzzeraGiacenza.Text = _DG("00580013")
                ._lblCategoria.Text = _DG("00580014")
                ._lblCodiceABarre.Text = _DG("00580015")
                ._lblCodArtFornitore.Text = _DG("00580016")
                ._lblDenominazioneArticolo.Text = _DG("00580017")
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Releases the rescaling helper when the form closes; a False result from Clean_GC becomes an
    ''' exception that is only reported.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' Disabilitare questa riga in caso di problemi di performance e \o necessita' di 
            ' gestione della memoria piu' accurata.
            If Not F_Application.Clean_GC() Then Throw New Exception("Error on cleaning GC.")

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' With clean True, ClearInput empties the form's inputs before focus moves; with False only
    ''' focus moves, as the date checks use to point at a bad field.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        If clean Then
            ClearInput(Me)
        End If
        startObject.Focus()
    End Sub


    ' chiamo la get dell'articolo
    Public Property Articolo As _Strutture.Article
        Get
            Return _articoloCorrente
        End Get

        Set(ByVal value As _Strutture.Article)
            Try
                ' The setter only stores the reference; OpenSituazioneArtSingolo assigns it before
                ' the stock dialog opens.
                _articoloCorrente = value
            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
            End Try
        End Set
    End Property

    ' chiamo la get della confezione
    Public Property Confezione As _Strutture.Confezione
        Get
            Return _confezioneCorrente
        End Get

        Set(ByVal value As _Strutture.Confezione)
            Try
                _confezioneCorrente = value
            Catch ex As Exception

                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))

            End Try
        End Set
    End Property

    ''' <summary>
    ''' Write-only setter for the cached total; the grid is not changed until UpdateCurrentRow runs.
    ''' </summary>
    Public WriteOnly Property GiacenzaArticolo As Double
        Set(ByVal value As Double)
            If Not IsNothing(value) Then
                _giacenzaArticolo = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' SetPropertyWithCurrentRow assigns 0 for a DBNull cell, which is stored here as the string
    ''' "0".
    ''' </summary>
    Public WriteOnly Property GiacenzaSfusoArticolo As String
        Set(ByVal value As String)
            If Not IsNothing(value) Then
                _giacenzaSfusoArticolo = value
            End If
        End Set
    End Property

    Public WriteOnly Property GiacenzaConfezioni As Double
        Set(ByVal value As Double)
            If Not IsNothing(value) Then
                _giacenzaConfezioni = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Cached purchase price written back to PREZZOACQUISTO by UpdateCurrentRow.
    ''' </summary>
    Public WriteOnly Property PrezzoAcquisto As Decimal
        Set(ByVal value As Decimal)
            If Not IsNothing(value) Then
                _prezzoAcquisto = value
            End If
        End Set
    End Property

    Public WriteOnly Property PrezzoVendita As Decimal
        Set(ByVal value As Decimal)
            If Not IsNothing(value) Then
                _prezzoVendita = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Enables or disables the five day, month, year, hour and minute boxes together.
    ''' </summary>
    Private Sub ChangeEnabledState(ByVal fState As Boolean)
        With Me
            ._txtgg.Enabled = fState
            ._txtmm.Enabled = fState
            ._txtaa.Enabled = fState
            ._txthh.Enabled = fState
            ._txtmin.Enabled = fState
        End With
    End Sub

    ''' <summary>
    ''' Entry point for one article from a grid click, barcode or list choice: checks date fields
    ''' when in dated mode, caches the grid row, loads the article or package, then shows the stock
    ''' dialog modally.
    ''' </summary>
    Private Sub OpenSituazioneArtSingolo(ByVal codeArticolo As String)
        Try
            If _fDate Then
                ' Empty fields are checked first and OrElse stops there, so a blank box gets the
                ' empty-field message rather than the non-numeric one.
                If ControlloCampiDateEmpty() OrElse ControlloCampiDateIsNotNumeric() Then Exit Sub
            End If

            Dim errCode As Short = 0
            ' Sets _currentRow and the cached values; errCode turns non-zero only when the lookup
            ' or caching throws, not when the article has no row.
            ExtractCurrenRowFromGridByCode(codeArticolo, errCode)

            If errCode <> 0 Then
                Msg.Err(_DG("88880505"))
                Exit Sub
            End If

            Dim DataDaModificare As DateTime = Nothing
            If _fDate Then
                ' Builds "gg/mm/aa hh:min" from the five boxes and parses it with the current
                ' culture, so the day and month order follows the machine settings.
                DataDaModificare = DateTime.Parse(_txtgg.Text & "/" & _txtmm.Text & "/" & _txtaa.Text & " " & _txthh.Text & ":" & _txtmin.Text)
            End If

            ' DataDaModificare stays DateTime.MinValue when not in dated mode; the flag tells the
            ' dialog which of the two it received.
            frmGiaPrd = New A037_GiacenzeProdotto(Me, Nothing, 0, 0, _fDate, DataDaModificare)

            ' The first two characters pick the loader: "1A" codes go to GetArticoloFromCode,
            ' others to GetFullConfezioneByCode; a code shorter than two characters throws and is
            ' reported.
            If codeArticolo.Substring(0, 2).Equals("1A") Then
                Articolo = GetArticoloFromCode(codeArticolo)
            Else
                Confezione = GetFullConfezioneByCode(codeArticolo)
            End If

            frmGiaPrd.CodiceProdotto = codeArticolo
            ' Runs modally with this form as owner, so the dialog can call back into the public
            ' update methods before it returns.
            frmGiaPrd.ShowDialog(Me)
            frmGiaPrd = Nothing

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Switching dated mode hides the quick stock button and disables category zeroing, and
    ''' restores both when unchecked.
    ''' </summary>
    Private Sub _chkFromDate_CheckedChanged(sender As Object, e As EventArgs) Handles _chkFromDate.CheckedChanged
        Try
            If _chkFromDate.Checked Then
                ChangeEnabledState(True)
                _fDate = True
                _bn_giacenzeEasy.Visible = False
                _bnAzzeraGiacenza.Enabled = False
            Else
                ChangeEnabledState(False)
                _fDate = False
                _bn_giacenzeEasy.Visible = True
                _bnAzzeraGiacenza.Enabled = True
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Maps a package code ("1O" prefix) to its article code through a stored procedure, then
    ''' locates and caches the grid row for that article.
    ''' </summary>
    Public Sub ExtractCurrenRowFromGridByCode(ByVal code As String, ByRef errCode As Short)
        Dim cmd As SqlCommand = Nothing
        Dim prmReturn As SqlParameter = Nothing
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()

            ' The grid is keyed by article code, so a package code must be turned into its article
            ' before the row search.
            If code.Substring(0, 2).Equals("1O") Then
                cmd = _conn.CreateCommand
                With cmd
                    .CommandText = "SP_SELECT_CODARTICOLO_BY_CODCONFEZIONE"
                    .CommandType = CommandType.StoredProcedure
                    AddParameter(cmd, "@codConfezione", ParameterDirection.Input, code, SqlDbType.NChar, 16)
                    prmReturn = AddParameter(cmd, "@codArticolo", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                End With
                cmd.ExecuteNonQuery()
                ' The NChar(16) output parameter replaces code, so the row search below uses the
                ' article code returned by the database.
                code = prmReturn.Value
            End If

            ' If no row matches, _currentRow is set to -1, so no other article's row is read or
            ' overwritten; the article itself is still handled through the database.
            SelectRowOnGridByCodArticolo(code, errCode)
            SetPropertyWithCurrentRow(errCode)
        Catch ex As Exception
            ' Logged without a message box; errCode -1 makes OpenSituazioneArtSingolo show one
            ' generic error instead.
            GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode)
            errCode = -1
        Finally
            KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Copies five cells of _currentRow into the cached fields through the property setters, using
    ''' 0 for DBNull cells; a conversion error sets errCode to -1.
    ''' </summary>
    Private Sub SetPropertyWithCurrentRow(ByRef errCode As Short)
        Try
            If _currentRow < 0 Then Exit Sub
            If Not IsDBNull(_dgv_SituazioneArticoli.Item("QUANTITATOTALESINGOLO", _currentRow).Value) Then
                GiacenzaArticolo = _dgv_SituazioneArticoli.Item("QUANTITATOTALESINGOLO", _currentRow).Value
            Else
                GiacenzaArticolo = 0
            End If
            If Not IsDBNull(_dgv_SituazioneArticoli.Item("GIACENZASFUSO", _currentRow).Value) Then
                GiacenzaSfusoArticolo = _dgv_SituazioneArticoli.Item("GIACENZASFUSO", _currentRow).Value
            Else
                GiacenzaSfusoArticolo = 0
            End If
            If Not IsDBNull(_dgv_SituazioneArticoli.Item("QUANTITASINGOLIINCONFEZIONI", _currentRow).Value) Then
                GiacenzaConfezioni = _dgv_SituazioneArticoli.Item("QUANTITASINGOLIINCONFEZIONI", _currentRow).Value
            Else
                GiacenzaConfezioni = 0
            End If
            If Not IsDBNull(_dgv_SituazioneArticoli.Item("PREZZOACQUISTO", _currentRow).Value) Then
                PrezzoAcquisto = _dgv_SituazioneArticoli.Item("PREZZOACQUISTO", _currentRow).Value
            Else
                PrezzoAcquisto = 0
            End If
            If Not IsDBNull(_dgv_SituazioneArticoli.Item("PREZZOVENDITA", _currentRow).Value) Then
                PrezzoVendita = _dgv_SituazioneArticoli.Item("PREZZOVENDITA", _currentRow).Value
            Else
                PrezzoVendita = 0
            End If
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Linear scan of the rows comparing CODARTICOLO with the code; the first equal row wins and -1
    ''' is stored when none matches.
    ''' </summary>
    Public Sub SelectRowOnGridByCodArticolo(ByVal codiceArticolo As String, ByRef errCode As Short)
        Try
            Dim numRow As Integer = _dgv_SituazioneArticoli.RowCount
            For n As Integer = 0 To numRow - 1
                If _dgv_SituazioneArticoli.Item("CODARTICOLO", n).Value = codiceArticolo Then
                    _currentRow = n
                    Exit Sub
                End If
            Next
            _currentRow = -1
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode)
            errCode = -1
        End Try

    End Sub

    ''' <summary>
    ''' Writes the cached stock and price values back to the row at _currentRow. That index must
    ''' already point at the row to update; at -1 (the article has no row) nothing is written.
    ''' </summary>
    Public Sub UpdateCurrentRow()
        ' Writing the cells updates the bound DataTable rows too, so a later print copies the
        ' edited values.
        Try
            If _currentRow < 0 Then Exit Sub
            _dgv_SituazioneArticoli.Item("QUANTITATOTALESINGOLO", _currentRow).Value = _giacenzaArticolo
            _dgv_SituazioneArticoli.Item("GIACENZASFUSO", _currentRow).Value = _giacenzaSfusoArticolo
            _dgv_SituazioneArticoli.Item("QUANTITASINGOLIINCONFEZIONI", _currentRow).Value = _giacenzaConfezioni
            _dgv_SituazioneArticoli.Item("PREZZOACQUISTO", _currentRow).Value = _prezzoAcquisto
            _dgv_SituazioneArticoli.Item("PREZZOVENDITA", _currentRow).Value = _prezzoVendita
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Making a stock cell current moves the grid selection to the edited row and scrolls it into
    ''' view; with -1 nothing changes.
    ''' </summary>
    Public Sub SelectCurrentRowOnGrid()
        Try
            If _currentRow >= 0 Then _dgv_SituazioneArticoli.CurrentCell = _dgv_SituazioneArticoli.Item("QUANTITATOTALESINGOLO", _currentRow)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Refills the grid from SP_SELECT_SITUAZIONEARTICOLI using the category text, understock
    ''' filter, level setting, workstation, optional product code and the in-receipt choice, then
    ''' colours rows by reorder level.
    ''' </summary>
    Private Sub LoadSituazioneArticoli(Optional ByVal codProdotto As String = "")
        Dim cmd As SqlCommand = Nothing
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()
            ' Rows are cleared instead of dropping the table, so the grid stays bound to the same
            ' DataTable object across reloads.
            If _ds.Tables.Contains(NOMETABELLASITUAZIONEARTICOLI) Then
                _ds.Tables(NOMETABELLASITUAZIONEARTICOLI).Rows.Clear()
            End If
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_SITUAZIONEARTICOLI"
                .CommandType = CommandType.StoredProcedure
                ' A CommandTimeout of 0 lets the procedure run without a time limit.
                .CommandTimeout = 0
            End With

            'Parametri input:

            AddParameter(cmd, "@denominazioneCategoria", ParameterDirection.Input, _cmbCategorie.Text, SqlDbType.VarChar, 50)
            AddParameter(cmd, "@visualizzaSoloSottoScorta", ParameterDirection.Input, _chkVisualizzaSoloSottoscorta.Checked, SqlDbType.Bit)
            AddParameter(cmd, "@controllaLivelloPR", ParameterDirection.Input, IIf(_VG_SIT_ARTICOLI_EVIDENZIA_LIVELLO.ToUpper = "SI", True, False), SqlDbType.Bit)
            AddParameter(cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            ' An empty product code is passed when reloading the whole list; ExtractArticolo
            ' passes a code to narrow the list while the understock filter is on.
            AddParameter(cmd, "@codprodotto", ParameterDirection.Input, codProdotto, SqlDbType.NChar, 16)
            AddParameter(cmd, "@includiQtaInRicezione", ParameterDirection.Input, _includiQtaProdottiInRicezione, SqlDbType.Bit)

            _da = New SqlDataAdapter(cmd)
            If Not _ds.Tables.Contains(NOMETABELLASITUAZIONEARTICOLI) Then
                _ds.Tables.Add(New DataTable(NOMETABELLASITUAZIONEARTICOLI))
            End If
            ' Fill appends to the cleared table, so the grid shows only the rows from this call.
            _da.Fill(_ds, NOMETABELLASITUAZIONEARTICOLI)

            _dgv_SituazioneArticoli.DataSource = _ds.Tables(NOMETABELLASITUAZIONEARTICOLI)

            If _VG_SIT_ARTICOLI_EVIDENZIA_LIVELLO.ToUpper = "SI" Then
                ' In understock mode all listed rows are painted OrangeRed by passing -1 to
                ' coloraRigheGriglia.
                If _chkVisualizzaSoloSottoscorta.Checked Then
                    coloraRigheGriglia(_dgv_SituazioneArticoli, Color.OrangeRed, -1)
                Else
                    For Each row As DataGridViewRow In _dgv_SituazioneArticoli.Rows
                        If _dgv_SituazioneArticoli.Item("LIVELLO", row.Index).Value <> 0 Then
                            ' A row with LIVELLO 10 and GIACENZAGLOBALE 4 is painted; with LIVELLO
                            ' 0 the row is skipped whatever its stock.
                            If _dgv_SituazioneArticoli.Item("LIVELLO", row.Index).Value > _dgv_SituazioneArticoli.Item("GIACENZAGLOBALE", row.Index).Value Then
                                coloraRigheGriglia(_dgv_SituazioneArticoli, Color.OrangeRed, row.Index)
                            End If
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode)
            ' Rethrows after logging, so each caller decides how the failure is shown.
            Throw
        Finally
            KillConn(_conn)
        End Try

    End Sub

    ''' <summary>
    ''' Runs on each key release in a search box: Down moves focus into a visible non-empty list,
    ''' any other key queries suggestions by prefix, and clearing the text hides the list.
    ''' </summary>
    Private Sub LoadListBox(ByVal l As ListBox, ByVal c As Control, ByVal NOMETABELLA As String, ByVal e As KeyEventArgs)
        Dim cmd As SqlCommand = Nothing
        Try
            If c.Text.Length > 0 And Not c.Text.Equals("") Then

                If e.KeyCode = Keys.Down And l.Visible = True And l.Items.Count > 0 Then
                    ' carico la griglia da li
                    l.Focus()
                    ' Selecting the first entry lets the user confirm it with Enter straight away.
                    l.SelectedIndex = 0
                Else
                    Try
                        If IsNothing(_conn) Then _conn = New SqlConnection
                        _conn.ConnectionString = GestioneDB.CNS
                        _conn.Open()
                        cmd = _conn.CreateCommand
                        With cmd
                            .CommandType = CommandType.StoredProcedure
                            ' The list control's name picks the procedure, so the two lists share
                            ' this method; both receive an empty supplier description.
                            If l.Name.Equals("_lstCodArtFornitore") Then
                                .CommandText = "SP_SELECT_ART_FORN_BYPREFISSO"
                                AddParameter(cmd, "@denFornitore", ParameterDirection.Input, "", SqlDbType.NVarChar)
                            ElseIf l.Name.Equals("_lstDenominazioneArticolo") Then
                                .CommandText = "SP_SELECT_DEN_ART_BYPREFISSO"
                                AddParameter(cmd, "@denFornitore", ParameterDirection.Input, "", SqlDbType.NVarChar)
                            End If
                            AddParameter(cmd, "@prefx", ParameterDirection.Input, c.Text, SqlDbType.NVarChar)
                        End With
                        _da = New SqlDataAdapter(cmd)
                        ' The table is emptied and reused if present, or created on first use.
                        If _ds.Tables.Contains(NOMETABELLA) Then
                            _ds.Tables(NOMETABELLA).Clear()
                        Else
                            _ds.Tables.Add(New DataTable(NOMETABELLA))
                        End If
                        _da.Fill(_ds, NOMETABELLA)

                        ' With no matches the old entries stay in the list but the list is hidden.
                        If _ds.Tables(NOMETABELLA).Rows.Count > 0 Then
                            l.Items.Clear()
                            For Each riga As DataRow In _ds.Tables(NOMETABELLA).Rows
                                If l.Name.Equals("_lstCodArtFornitore") Then
                                    l.Items.Add(riga("CODARTFORNITORE"))
                                    ' Showing one suggestion list hides the other, so at most one
                                    ' is visible after a successful query.
                                    _lstDenominazioneArticolo.Visible = False
                                ElseIf l.Name.Equals("_lstDenominazioneArticolo") Then
                                    l.Items.Add(riga("DENOMINAZIONE"))
                                    _lstCodArtFornitore.Visible = False
                                End If
                            Next
                            l.Visible = True
                        Else
                            l.Visible = False
                        End If
                    Catch ex As SqlException
                        ' Database errors are shown here and KillConn still runs; other exceptions
                        ' reach the outer handler.
                        Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
                    Finally
                        KillConn(_conn)
                    End Try
                End If
            Else
                l.Visible = False
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Passes the selected entry to ExtractArticolo, choosing description or supplier code mode
    ''' from the list's name, then hides the list.
    ''' </summary>
    Private Sub SelectItemFromListBox(ByVal l As ListBox, ByVal c As Control)
        Try
            If l.SelectedIndex > -1 Then
                If l.Name.Equals("_lstDenominazioneArticolo") Then
                    ExtractArticolo(l.Items(l.SelectedIndex).ToString, True)
                ElseIf l.Name.Equals("_lstCodArtFornitore") Then
                    ExtractArticolo(l.Items(l.SelectedIndex).ToString, False)
                End If
                l.Visible = False
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Resolves a description or supplier article code to an article code through a stored
    ''' procedure, then reloads the filtered grid in understock mode or opens the single-article
    ''' dialog otherwise.
    ''' </summary>
    Private Sub ExtractArticolo(ByVal denArticoloOrCodArtForn As String, ByVal isDenominazione As Boolean)
        Dim cmd As SqlCommand = Nothing
        Dim prmReturn As New SqlParameter
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandType = CommandType.StoredProcedure
                If isDenominazione Then
                    .CommandText = "SP_SELECT_CODARTICOLO_BY_DENOMINAZIONE_E_FORN"
                    AddParameter(cmd, "@denArticolo", ParameterDirection.Input, denArticoloOrCodArtForn, SqlDbType.NVarChar)
                Else
                    .CommandText = "SP_SELECT_CODARTICOLO_BY_CODARTFORN_E_DENFORN"
                    AddParameter(cmd, "@codArtFornitore", ParameterDirection.Input, denArticoloOrCodArtForn, SqlDbType.NVarChar)
                End If
                ' Both procedures take an empty supplier description, so the match uses the
                ' description or supplier code alone.
                AddParameter(cmd, "@denFornitore", ParameterDirection.Input, "", SqlDbType.NVarChar)
                prmReturn = AddParameter(cmd, "@codArticolo", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        Finally
            KillConn(_conn)
        End Try

        ' Comparing a string with Nothing treats Nothing as empty, and DBNull.ToString is empty
        ' too, so a search that returned no code does nothing.
        If Not prmReturn.Value.ToString = Nothing Then
            If _chkVisualizzaSoloSottoscorta.Checked Then
                LoadSituazioneArticoli(prmReturn.Value.ToString)
            Else
                OpenSituazioneArtSingolo(prmReturn.Value.ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads one package by code into a Confezione structure; with several rows the last one wins,
    ''' and with no row the structure comes back with default values.
    ''' </summary>
    Private Function GetFullConfezioneByCode(ByVal code As String) As _Strutture.Confezione
        Dim confezione As New _Strutture.Confezione
        Dim cmd As SqlCommand = Nothing
        Dim rd As SqlDataReader = Nothing
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_CONFEZIONE_BYCODE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@code", ParameterDirection.Input, code, SqlDbType.NChar)
            End With
            rd = cmd.ExecuteReader
            While rd.Read
                confezione.Codice = code
                confezione.Denominazione = rd("DENOMINAZIONE")
                ' The same SCONTO, MAGGIORAZIONE and rate columns fill both the purchase and the
                ' sale fields of the package.
                confezione.Scontoacq = rd("SCONTO")
                confezione.Maggiorazioneacq = rd("MAGGIORAZIONE")
                confezione.AliqScontoacq = rd("ALIQSCONTO")
                confezione.AliqMaggiorazioneacq = rd("ALIQMAGGIORAZIONE")
                confezione.PrezzoVen = rd("PREZZOVENDITA")
                confezione.Prezzoacq = rd("PREZZO")
                confezione.Scontoven = rd("SCONTO")
                confezione.Maggiorazioneven = rd("MAGGIORAZIONE")
                confezione.AliqScontoven = rd("ALIQSCONTO")
                confezione.AliqMaggiorazioneven = rd("ALIQMAGGIORAZIONE")
                confezione.Quantita = rd("QUANTITA")
                confezione.CodiceBarre = rd("CODICEABARRE")
                confezione.QuantitaConfezioni = rd("CONFEZIONI")
                confezione.Valorescmagacq = rd("VALORESCMAGG")
                confezione.Valorescmagven = rd("VALORESCMAGGVEN")
                confezione.CodiceArtFornitore = rd("CODARTFORNITORE")
                confezione.InPromozione = rd("INPROMOZIONE")
                confezione.Agio = rd("AGIO")
                confezione.ModeAcquisto = rd("MODEACQUISTO")
                confezione.ModeVendita = rd("MODEVENDITA")
                confezione.Peso = rd("PESO")
                confezione.UdmRiordino = rd("UDMRIORDINO")
                confezione.fornitore = rd("CODFORNITORE")
                confezione.isdefault = rd("ISDEFAULT")
                confezione.TipoAgio = rd("TIPOAGIO")
            End While
            rd.Close()
        Catch ex As Exception
            ' A read failure such as a DBNull in a typed field is shown, and the fields filled so
            ' far are still returned.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        Finally
            KillConn(_conn)
        End Try
        Return confezione
    End Function

    ''' <summary>
    ''' Creates a search form only to call its GetArticoloFromCode; the form is never shown.
    ''' </summary>
    Private Function GetArticoloFromCode(ByVal code As String) As _Strutture.Article
        Dim frmArticolo As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "", _Enumerazioni.ValueCallerToReturned.Settore, _Enumerazioni.ModalityQuery.General, "")
        Dim articolo As _Strutture.Article

        articolo = frmArticolo.GetArticoloFromCode(code)
        frmArticolo = Nothing

        Return articolo
    End Function

    ''' <summary>
    ''' True as soon as a TextBox directly inside a top-level GroupBox has text; nested or ungrouped
    ''' controls are not checked, and an exception returns the default False.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
            For Each c As Control In Me.Controls
                If c.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each cIn As Control In c.Controls
                        If cIn.GetType.ToString.Equals("System.Windows.Forms.TextBox") AndAlso (Not cIn.Text.Equals("")) Then
                            Return True
                        End If
                    Next
                End If
            Next

            Return False
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Function

    ''' <summary>
    ''' Runs the lookup on every key press; returnCodProdottoByEan yields a code only for Enter with
    ''' text, so other keys give an empty string and nothing opens.
    ''' </summary>
    Private Sub _txtCodiceABarre_KeyDown(sender As Object, e As KeyEventArgs) Handles _txtCodiceABarre.KeyDown
        Try
            Dim codProdotto As String = returnCodProdottoByEan(e, DirectCast(sender, TextBox).Text)

            If codProdotto.Trim <> String.Empty Then
                OpenSituazioneArtSingolo(codProdotto)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Looks up an article code from a barcode, returning an empty string when the key is not
    ''' Enter, the text is empty, the barcode is unknown or the query fails.
    ''' </summary>
    Private Function returnCodProdottoByEan(ByVal e As KeyEventArgs, ByVal ean As String) As String
        Dim cmd As SqlCommand = Nothing
        Dim parCodArticolo As New SqlParameter
        Dim ReturnCodProdotto As String = ""

        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()

            ' The connection is opened before this test, so non-Enter keys still open and release
            ' a connection.
            If e.KeyCode = Keys.Enter And Not ean.Equals("") Then
                cmd = _conn.CreateCommand
                With cmd
                    .CommandType = CommandType.StoredProcedure
                    .CommandText = "SP_SELECT_CODARTICOLO_BY_BARCODES"
                    AddParameter(cmd, "@codeBarcode", ParameterDirection.Input, ean.Trim, SqlDbType.NVarChar)
                    AddParameter(cmd, "@denFornitore", ParameterDirection.Input, "", SqlDbType.NVarChar)
                    parCodArticolo = AddParameter(cmd, "@codArticolo", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                    .ExecuteNonQuery()
                    ' A DBNull output means no match, and ReturnCodProdotto stays empty.
                    If parCodArticolo.Value.GetType.ToString <> "System.DBNull" Then
                        ReturnCodProdotto = parCodArticolo.Value.ToString
                    End If
                End With

                ' The barcode box is emptied after each Enter lookup, found or not, so the next
                ' scan starts clean; importGiacenze also clears it through this path.
                _txtCodiceABarre.Clear()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        Finally
            KillConn(_conn)
        End Try

        Return ReturnCodProdotto
    End Function

    Private Sub _txtCodArtFornitore_KeyUp(sender As Object, e As KeyEventArgs) Handles _txtCodArtFornitore.KeyUp
        Try
            LoadListBox(_lstCodArtFornitore, _txtCodArtFornitore, NOMETABELLAARTFORNBYPREFIX, e)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Clicking a suggestion opens the article and empties the search box, so the next KeyUp starts
    ''' a new search.
    ''' </summary>
    Private Sub _lstCodArtFornitore_Click(sender As Object, e As EventArgs) Handles _lstCodArtFornitore.Click
        Try
            SelectItemFromListBox(_lstCodArtFornitore, _txtCodArtFornitore)
            _txtCodArtFornitore.Clear()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Enter on the list acts like a click; other keys are left to the list for navigation.
    ''' </summary>
    Private Sub _lstCodArtFornitore_KeyDown(sender As Object, e As KeyEventArgs) Handles _lstCodArtFornitore.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                SelectItemFromListBox(_lstCodArtFornitore, _txtCodArtFornitore)
                _txtCodArtFornitore.Clear()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    Private Sub _txtCodArtFornitore_LostFocus(sender As Object, e As EventArgs) Handles _txtCodArtFornitore.LostFocus
        Try
            ' Focus moving into the list must keep it visible, otherwise Down could not reach the
            ' suggestions.
            If Not _lstCodArtFornitore.ContainsFocus Then
                _lstCodArtFornitore.Visible = False
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    Private Sub _lstCodArtFornitore_LostFocus(sender As Object, e As EventArgs) Handles _lstCodArtFornitore.LostFocus
        Try
            _lstCodArtFornitore.Visible = False
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    Private Sub _txtDenominazioneArticolo_KeyUp(sender As Object, e As KeyEventArgs) Handles _txtDenominazioneArticolo.KeyUp
        Try
            LoadListBox(_lstDenominazioneArticolo, _txtDenominazioneArticolo, NOMETABELLADENARTBYPREFIX, e)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    Private Sub _lstDenominazioneArticolo_Click(sender As Object, e As EventArgs) Handles _lstDenominazioneArticolo.Click
        Try
            SelectItemFromListBox(_lstDenominazioneArticolo, _txtDenominazioneArticolo)
            _txtDenominazioneArticolo.Clear()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    Private Sub _lstDenominazioneArticolo_KeyDown(sender As Object, e As KeyEventArgs) Handles _lstDenominazioneArticolo.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                SelectItemFromListBox(_lstDenominazioneArticolo, _txtDenominazioneArticolo)
                _txtDenominazioneArticolo.Clear()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Same rule as the supplier code box: the list survives only while it holds the focus.
    ''' </summary>
    Private Sub _txtDenominazioneArticolo_LostFocus(sender As Object, e As EventArgs) Handles _txtDenominazioneArticolo.LostFocus
        Try
            If Not _lstDenominazioneArticolo.ContainsFocus Then
                _lstDenominazioneArticolo.Visible = False
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    Private Sub _lstDenominazioneArticolo_LostFocus(sender As Object, e As EventArgs) Handles _lstDenominazioneArticolo.LostFocus
        Try
            _lstDenominazioneArticolo.Visible = False
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' With text in any grouped box the button asks before clearing the form; with none it closes
    ''' the form, and in both cases it then offers the inventory report if rows exist.
    ''' </summary>
    Private Sub _bnAnnulla_Click(sender As Object, e As EventArgs) Handles _bnAnnulla.Click
        Try
            If CheckSomeTextIsNotEmpty() Then
                If Msg.Question(_DG("88880514") & vbCrLf & _DG("88880515")) Then
                    Clear(_txtDenominazioneArticolo, True)
                End If
            Else
                Close()
            End If

            ' prodottiInventariati runs its query on each click, even after Close, with the
            ' current _inventario value.
            If prodottiInventariati.Rows.Count <> 0 Then
                If Msg.Question("Si desidera visualizzare i Prodotti Inventariati?") Then
                    generazioneReport()
                End If
            End If


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Opens the stock dialog for the clicked row; in level mode it then reloads the grid and
    ''' re-selects the same row index, since the dialog may have changed stock and level colours.
    ''' </summary>
    Private Sub _dgv_SituazioneArticoli_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles _dgv_SituazioneArticoli.CellMouseUp
        Try
            Dim rigaSelezionata As Integer = -1

            If _VG_SIT_ARTICOLI_EVIDENZIA_LIVELLO.ToUpper = "SI" Then
                ' The row is read before the dialog, because the reload below resets the grid's
                ' current cell.
                rigaSelezionata = _dgv_SituazioneArticoli.CurrentCell.RowIndex
            End If

            ' Header clicks give RowIndex -1 and are ignored after the row capture above.
            If e.RowIndex = -1 Then Exit Sub

            _codeItemSelected = _dgv_SituazioneArticoli.Item("CODARTICOLO", _dgv_SituazioneArticoli.CurrentCell.RowIndex).Value
            OpenSituazioneArtSingolo(_codeItemSelected)

            If _VG_SIT_ARTICOLI_EVIDENZIA_LIVELLO.ToUpper = "SI" Then

                LoadSituazioneArticoli()

                ' Column index 1 is the description column; the row index is reused, so it points
                ' at whatever row now sits at that position.
                _dgv_SituazioneArticoli.CurrentCell = _dgv_SituazioneArticoli(1, rigaSelezionata)

                _dgv_SituazioneArticoli.ClearSelection()
                ' ClearSelection first lets the PaleGoldenrod row colour show instead of the
                ' selection colour.
                coloraRigheGriglia(_dgv_SituazioneArticoli, Color.PaleGoldenrod, rigaSelezionata)
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Finds the first non-numeric TextBox among the five date fields, shows its message and moves
    ''' focus to it; other TextBoxes in group boxes pass the type test but match no Case and are
    ''' skipped.
    ''' </summary>
    Private Function ControlloCampiDateIsNotNumeric() As Boolean
        For Each c As Control In Me.Controls
            If c.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                For Each cIn As Control In c.Controls
                    If cIn.GetType.ToString.Equals("System.Windows.Forms.TextBox") AndAlso Not IsNumeric(cIn.Text) Then

                        Select Case cIn.Name
                            Case "_txtgg"
                                Msg.Info(_DG("00580510"))
                                Clear(cIn, False)
                                Return True
                            Case "_txtmm"
                                Msg.Info(_DG("00580511"))
                                Clear(cIn, False)
                                Return True
                            Case "_txtaa"
                                Msg.Info(_DG("00580512"))
                                Clear(cIn, False)
                                Return True
                            Case "_txthh"
                                Msg.Info(_DG("00580513"))
                                Clear(cIn, False)
                                Return True
                            Case "_txtmin"
                                Msg.Info(_DG("00580514"))
                                Clear(cIn, False)
                                Return True
                        End Select
                    End If
                Next
            End If
        Next
    End Function

    ''' <summary>
    ''' Same scan as the numeric check but for empty date fields; returns False when all five have
    ''' text.
    ''' </summary>
    Private Function ControlloCampiDateEmpty() As Boolean
        For Each c As Control In Me.Controls
            If c.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                For Each cIn As Control In c.Controls
                    If cIn.GetType.ToString.Equals("System.Windows.Forms.TextBox") AndAlso cIn.Text = "" Then

                        Select Case cIn.Name
                            Case "_txtgg"
                                Msg.Info(_DG("00580515"))
                                Clear(cIn, False)
                                Return True
                            Case "_txtmm"
                                Msg.Info(_DG("00580516"))
                                Clear(cIn, False)
                                Return True
                            Case "_txtaa"
                                Msg.Info(_DG("00580517"))
                                Clear(cIn, False)
                                Return True
                            Case "_txthh"
                                Msg.Info(_DG("00580518"))
                                Clear(cIn, False)
                                Return True
                            Case "_txtmin"
                                Msg.Info(_DG("00580519"))
                                Clear(cIn, False)
                                Return True
                        End Select
                    End If
                Next
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' The category list is reloaded from the database each time it drops down, so new categories
    ''' appear without reopening the form.
    ''' </summary>
    Private Sub _cmbCategorie_DropDown(sender As Object, e As EventArgs) Handles _cmbCategorie.DropDown
        Try
            PopolaComboBox(_cmbCategorie, "SP_SELECT_DENOMINAZIONE_CATEGORIE")
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    Private Sub PopolaComboBox(ByVal Combo As System.Windows.Forms.ComboBox, ByVal Interrogazione As String)
        Dim cmd As SqlCommand = Nothing
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = Interrogazione
                .CommandType = CommandType.StoredProcedure
                Dim reader As SqlDataReader = .ExecuteReader
                Combo.Items.Clear()
                ' The leading empty item lets the user return the category text to an empty
                ' string.
                Combo.Items.Add("")
                With reader
                    While .Read
                        ' Only the first column of each row is added.
                        If Not IsNothing(reader(0)) Then
                            Combo.Items.Add(reader(0))
                        End If
                    End While
                    .Close()
                End With
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        Finally
            KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Each category change reloads the grid with the new category text.
    ''' </summary>
    Private Sub _cmbCategorie_SelectedIndexChanged(sender As Object, e As EventArgs) Handles _cmbCategorie.SelectedIndexChanged
        Try
            LoadSituazioneArticoli()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Order generation is enabled only while the understock filter is on, because it works from
    ''' the rows on screen.
    ''' </summary>
    Private Sub _chkVisualizzaSoloSottoscorta_CheckedChanged(sender As Object, e As EventArgs) Handles _chkVisualizzaSoloSottoscorta.CheckedChanged
        Try
            _bn_generaOrdine.Enabled = _chkVisualizzaSoloSottoscorta.Checked

            'chiedere se vuole considerare nel calcolo della giacenza anche gli ordini gia presenti in ricezione ( aggiorna DP )
            If _chkVisualizzaSoloSottoscorta.Checked Then
                ' The answer is stored before the reload so the same choice drives the grid and
                ' later order generation.
                _includiQtaProdottiInRicezione = Msg.Question("Vuoi considerare anche eventuali ordini in Ricezione?")
            Else
                _includiQtaProdottiInRicezione = False
            End If

            LoadSituazioneArticoli()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    ' Azzera la giacenza dei prodotti legati ad una determinata categoria
    Private Sub _bnAzzeraGiacenza_Click(sender As Object, e As EventArgs) Handles _bnAzzeraGiacenza.Click
        Dim cmd As SqlCommand = Nothing

        If _cmbCategorie.Text <> "" Then
            If Msg.Question(_DG("00580520") & vbCrLf & _DG("00580521") & _cmbCategorie.Text & " ?") Then
                Try
                    Cursor.Current = Cursors.WaitCursor
                    If IsNothing(_conn) Then _conn = New SqlConnection
                    _conn.ConnectionString = GestioneDB.CNS
                    _conn.Open()
                    cmd = _conn.CreateCommand
                    With cmd
                        .CommandText = "SP_AZZERA_GIACENZA_ARTICOLI_BY_CATEGORIA"
                        .CommandType = CommandType.StoredProcedure
                        .CommandTimeout = 0

                        'Parametri input:
                        AddParameter(cmd, "@denominazioneCategoria", ParameterDirection.Input, _cmbCategorie.Text, SqlDbType.VarChar, 50)
                        ' The company key is sent uppercase in a three-character NChar parameter.
                        AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                        AddParameter(cmd, "@codiceOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                        AddParameter(cmd, "@dataoperazione", ParameterDirection.Input, Now, SqlDbType.SmallDateTime)
                        .ExecuteNonQuery()

                    End With
                Catch ex As Exception
                    Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
                Finally
                    KillConn(_conn)
                    Try
                        ' Reloads inside its own Try, so a reload error is shown without hiding
                        ' the original one, and the cursor is reset afterwards.
                        LoadSituazioneArticoli()
                    Catch ex As Exception
                        Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
                    End Try

                    Cursor.Current = Cursors.Default
                End Try
            End If
        Else
            Msg.Info(_DG("00580523"))
        End If
    End Sub

    '########################################x#####################################
    ' Apertura Pannello anagrafica prodotto
    Private Sub CONNrichiestaAperturaRemotaAnagraficaProdotto(ByVal codiceProdotto As String) Handles frmGiaPrd.richiestaAperturaRemotaAnagraficaProdotto
        Try
            RaiseEvent richiestaAperturaRemotaAnagraficaProdotto(codiceProdotto, False)
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub
    '#######################################x#####################################

    Public WriteOnly Property _giacIniziale_ As Decimal
        Set(ByVal value As Decimal)
            ' Caller-supplied starting stock kept until aggiornaInventario sends it as @qtaI.
            _giacIniziale = value
        End Set
    End Property

    Public WriteOnly Property _giacSfusoIniziale_ As Decimal
        Set(ByVal value As Decimal)
            _giacSfusoIniziale = value
        End Set
    End Property

    ''' <summary>
    ''' Sets visibility from configuration, loads the grid, and when inventory history is "SI"
    ''' starts a new inventory number unless base stock scaling or dated mode is active.
    ''' </summary>
    Private Sub A020_SituazioneArticoli_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            If _VG_SIT_ARTICOLI_EVIDENZIA_LIVELLO.ToUpper = "SI" Then
                _chkVisualizzaSoloSottoscorta.Visible = True
                _lblVisualizzaSoloSottoscorta.Visible = True
            End If

            ' The first grid load happens here, after the understock controls are shown, so their
            ' state is in place before the data arrives.
            LoadSituazioneArticoli()

            _bnImportfromFile.Visible = _VG_SITARTICOLI_IMPORT_FROM_FILE_ENABLED

            ' The quick stock button shows only without base stock scaling and outside dated mode,
            ' the same test its Click handler repeats.
            If Not _VG_SITARTICOLI_SCALAGIACBASI AndAlso _fDate = False Then _bn_giacenzeEasy.Visible = True

            If _VG_STORICO_INVENTARI.ToUpper = "SI" Then
                ' Exit Sub leaves _inventario at -1, so later history calls run with that value.
                If _VG_SITARTICOLI_SCALAGIACBASI OrElse _fDate Then Exit Sub

                generaInventario()
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Calls the inventory generator with a BigInt output parameter starting at -1 and stores the
    ''' returned value plus one, for example 41 becomes 42.
    ''' </summary>
    Private Sub generaInventario()
        Dim conn As New SqlClient.SqlConnection

        Try
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()

            Dim prms(0) As SqlClient.SqlParameter
            prms(0) = GestioneDB.GetPar_OUT("@inventario", -1, SqlDbType.BigInt, 0)

            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_STORICO_INVENTARI_GENERA_INVENTARIO", prms, 0)

            ' A DBNull output makes CLng throw; the error is shown and _inventario keeps its
            ' earlier value.
            _inventario = CLng(prms(0).Value) + 1
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        Finally
            KillConn(conn)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the quick stock form with the current inventory number, only without base scaling and
    ''' outside dated mode.
    ''' </summary>
    Private Sub _bn_giacenzeEasy_Click(sender As Object, e As EventArgs) Handles _bn_giacenzeEasy.Click
        Try
            If Not _VG_SITARTICOLI_SCALAGIACBASI AndAlso Not _fDate Then
                Using frm As New A205_GiacenzeEasy(Me, Nothing, Decimal.Zero, Decimal.Zero, _inventario)
                    frm.ShowDialog(Me)
                End Using
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Writes one inventory history row inside a transaction, combining the caller's counted
    ''' quantities with the starting quantities last set through the two write-only properties.
    ''' </summary>
    Public Sub aggiornaInventario(ByVal automatico As Boolean, ByVal codProdotto As String, ByVal qta As Decimal, ByVal qtaSfuso As Decimal, ByVal umaSfuso As String)
        Dim conn As New SqlClient.SqlConnection

        Try
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()

            Dim prms(11) As SqlClient.SqlParameter
            prms(0) = GestioneDB.GetPar__IN("@automatica", automatico, SqlDbType.Bit, 0)
            prms(1) = GestioneDB.GetPar__IN("@qtaI", CDbl(_giacIniziale), SqlDbType.Float, 0)
            prms(2) = GestioneDB.GetPar__IN("@qta", CDbl(qta), SqlDbType.Float, 0)
            prms(3) = GestioneDB.GetPar__IN("@inventario", _inventario, SqlDbType.BigInt, 0)
            ' New rows are always sent as not deleted; the @msg output is requested but not read
            ' here.
            prms(4) = GestioneDB.GetPar__IN("@eliminato", False, SqlDbType.Bit, 0)
            prms(5) = GestioneDB.GetPar__IN("@codicetgs", codProdotto, SqlDbType.NChar, 16)
            prms(6) = GestioneDB.GetPar__IN("@codoperatore", Operatore._codice, SqlDbType.NChar, 16)
            prms(7) = GestioneDB.GetPar__IN("@codpostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            prms(8) = GestioneDB.GetPar__IN("@qtaSfusoI", CDbl(_giacSfusoIniziale), SqlDbType.Float, 0)
            prms(9) = GestioneDB.GetPar__IN("@qtaSfuso", CDbl(qtaSfuso), SqlDbType.Float, 0)
            prms(10) = GestioneDB.GetPar__IN("@umaSfuso", umaSfuso, SqlDbType.NVarChar, 5)
            prms(11) = GestioneDB.GetPar_OUT("@msg", String.Empty, SqlDbType.NVarChar, 400)

            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_STORICO_INVENTARI_INSERT", prms, 0)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        Finally
            KillConn(conn)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the inventory rows for the current inventory and workstation; on a query error it
    ''' returns the table empty or partly filled instead of Nothing.
    ''' </summary>
    Private Function prodottiInventariati() As DataTable
        Dim conn As SqlClient.SqlConnection
        Dim dt As DataTable = Nothing

        conn = New SqlClient.SqlConnection
        Try
            dt = New DataTable("RPT_STORICO_INVENTARI")

            conn.ConnectionString = GestioneDB.CNS
            conn.Open()

            Dim prms(1) As SqlClient.SqlParameter
            prms(0) = GetPar__IN("@inventario", _inventario, SqlDbType.BigInt, 0)
            prms(1) = GetPar__IN("@codpostazione", AppParameters.Postazione, SqlDbType.NChar, 10)

            FillDataTableBySPInTransazione(conn, Nothing, "SP_STORICO_INVENTARI_SELECT", prms, dt)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        Finally
            KillConn(conn)
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Passes the owner name and inventory number as report parameters and shows the inventory
    ''' report modally.
    ''' </summary>
    Private Sub generazioneReport()
        Try
            Dim prms(1) As _Strutture.ParametroReport
            prms(0).NomeCampo = "RagioneSociale"
            prms(0).Valore = AppParameters.Proprietario
            prms(1).NomeCampo = "Inventario"
            prms(1).Valore = CStr(_inventario)

            Dim ds As New DataSet("NEW_REPORT")
            ' prodottiInventariati runs the query again here, so the report reflects the data at
            ' the time of printing.
            ds.Tables.Add(prodottiInventariati)

            Dim rptDlg As New NuovaReportViewer
            Dim strPdfPath As String = ""
            rptDlg.VisualizzaReport("C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\STORICO_INVENTARI_REPORT.rpt", prms, ds, strPdfPath)
            rptDlg.ShowDialog(Me)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Opens the goods transfer form modally and disposes it on return.
    ''' </summary>
    Private Sub _bn_Spostamento_Merci_Click(sender As Object, e As EventArgs) Handles _bn_Spostamento_Merci.Click
        Try
            Using frm As New A206_SpostamentiMerci(Me, Nothing, 0, 0)
                frm.ShowDialog(Me)
            End Using
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Paints one row, or all rows when nRiga is -1, by assigning a new DefaultCellStyle; the same
    ''' style object is shared by all rows painted in one call.
    ''' </summary>
    Private Sub coloraRigheGriglia(ByVal griglia As DataGridView, ByVal colore As Color, ByVal nRiga As Integer)
        Dim RowStyle As New DataGridViewCellStyle()
        Try
            If nRiga = -1 Then
                For Each row As DataGridViewRow In griglia.Rows
                    RowStyle.BackColor = colore
                    griglia.Rows(row.Index).DefaultCellStyle = RowStyle
                Next
            Else
                RowStyle.BackColor = colore
                griglia.Rows(nRiga).DefaultCellStyle = RowStyle
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        Finally
            RowStyle = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Clears the selection before painting so the selection highlight does not hide the new row
    ''' colour.
    ''' </summary>
    Private Sub decoloraRowsGrid(ByVal griglia As DataGridView, ByVal colore As Color, ByVal nRiga As Integer)
        Try
            griglia.ClearSelection()
            coloraRigheGriglia(griglia, colore, nRiga)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Clones the cell's current style before changing it, so only this cell changes; backcolor
    ''' True sets the background, otherwise the font and text colour.
    ''' </summary>
    Private Sub stileCellaGriglia(ByVal griglia As DataGridView, ByVal nRiga As Integer, ByVal ncol As Integer, ByVal carattere As String, ByVal altezza As Single, ByVal bold As FontStyle, ByVal red As Byte, ByVal green As Byte, ByVal blue As Byte, ByVal backcolor As Boolean)
        Try
            griglia.Item(ncol, nRiga).Style = New DataGridViewCellStyle(griglia.Item(ncol, nRiga).Style)
            If backcolor = True Then
                griglia.Item(ncol, nRiga).Style.BackColor = Color.FromArgb(red, green, blue)
            Else
                griglia.Item(ncol, nRiga).Style.Font = New Font(carattere, altezza, bold)
                griglia.Item(ncol, nRiga).Style.ForeColor = Color.FromArgb(red, green, blue)
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    'Cliccando bnImportFromFile
    'NelleConfig sarà possibile indicare il path del file e indicare il tipo di carattere separatore, tabulazione o spazio.
    'Una volta caricato il file ( non è possibile caricarne più di uno ), cerca gli articoli cercandoli nel campo BarCode e effettua la seguente operazione:
    'prende  i campi e imposta il valore della giacenza in SITUAZIONEARTICOLI pari al valore della giacenza + i valori inseriti nel file di configurazione.
    'Terminata l'importazione mostra il contenuto del file, evidenziando le eventuali anomalie di importazione quali ad esempio ean impossibili da reperire.
    Private Sub _bnImportfromFile_Click(sender As Object, e As EventArgs) Handles _bnImportfromFile.Click
        Try
            ' The backup copy is taken before the user is asked, so declining still leaves a copy
            ' in the backup folder.
            If IO.File.Exists(_VG_SITARTICOLI_IMPORT_FROM_FILE_PATH) Then
                bckFile()

                If Not Msg.Question("Presente file variazioni magazzino, IMPORTARE?") Then Exit Sub

                Dim rows As New List(Of String)
                ' Starts as 2 (separated fields); fileRead lowers it to 1 for fixed-width lines.
                Dim tipo As Byte = 2

                rows = fileRead(tipo)

                ' Separated files need the configured separator; fixed-width files do not.
                If _VG_SITARTICOLI_IMPORT_FROM_FILE_TYPE_SEPARATOR.Trim = String.Empty AndAlso tipo = 2 Then
                    Msg.Info("Chiave Separatore mancante nel file Config.")
                    Exit Sub
                End If

                Dim creationDateFile As DateTime = Nothing
                ' The last write time is kept so deleteFile can refuse to delete a file changed
                ' during the import.
                creationDateFile = IO.File.GetLastWriteTime(_VG_SITARTICOLI_IMPORT_FROM_FILE_PATH)

                If _fDate Then
                    ' Dated mode never adds to existing stock and does not ask.
                    importGiacenze(False, tipo, rows, creationDateFile)
                Else
                    importGiacenze(Msg.Question("Per questo file, le quantità devono essere SOMMATE alle esistenti?"), tipo, rows, creationDateFile)
                End If

                ' Runs only if importGiacenze did not throw, so a failed import leaves the file in
                ' place.
                deleteFile(creationDateFile)

                LoadSituazioneArticoli()
            Else
                Msg.Info("Nessun file variazioni magazzino presente.")
                Exit Sub
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Reads the import file and decides its layout: mixed line lengths leave tipo at 2, equal
    ''' lengths with a line not splitting into three fields set tipo to 1.
    ''' </summary>
    Private Function fileRead(ByRef tipo As Byte) As List(Of String)
        Dim rows As List(Of String) = Nothing

        Try
            rows = New List(Of String)

            ' Reads with the system's default ANSI code page, not UTF-8.
            Using sr As New IO.StreamReader(_VG_SITARTICOLI_IMPORT_FROM_FILE_PATH, System.Text.Encoding.Default)
                Dim line As String = String.Empty
                Do
                    line = sr.ReadLine
                    If Not IsNothing(line) Then
                        rows.Add(line)
                    End If
                Loop Until line Is Nothing
            End Using

            If rows.Count = 0 Then Return rows

            Dim lunghezzaStringa As Integer = 0

            ' A single different length ends the scan and keeps tipo 2, so separated files with
            ' varying field widths are not tested further.
            For Each s As String In rows
                If lunghezzaStringa <> 0 AndAlso s.Length <> lunghezzaStringa Then
                    Return rows
                Else
                    lunghezzaStringa = s.Length
                End If
            Next

            For Each s As String In rows
                ' UBound 2 means three fields, as "A;B;C" with ";" as separator; a line with
                ' another count marks the file fixed-width.
                If UBound(Split(s, _VG_SITARTICOLI_IMPORT_FROM_FILE_TYPE_SEPARATOR)) <> 2 Then
                    tipo = 1
                    Return rows
                End If
            Next

        Catch ex As Exception
            rows.Clear()
            If Not IsNothing(rows) Then rows = Nothing
            ' The list is emptied before rethrowing, and the caller's handler shows the error.
            Throw ex
        End Try

        Return rows
    End Function

    ''' <summary>
    ''' Imports the file rows into stock in one transaction: parses barcode and quantity, maps each
    ''' barcode to a product, sums duplicates, updates stock, stores the result rows, commits, then
    ''' shows the result report.
    ''' </summary>
    Private Sub importGiacenze(ByVal addQty As Boolean, ByVal tipo As Byte, ByVal lista As List(Of String), ByVal dataFile As DateTime)
        Dim frmGiaPrd As A037_GiacenzeProdotto = Nothing
        Dim retailWebOn As Boolean = False
        Dim conn As SqlConnection = Nothing
        Dim tran As SqlTransaction = Nothing
        Dim dic As Dictionary(Of String, rigaFile) = Nothing

        Try
            Dim dt As New DataTable("RPT_IMPORT_GIACENZE")

            If IsNothing(conn) Then conn = New SqlConnection
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()

            ' ReadUncommitted isolation is set on the import transaction.
            tran = conn.BeginTransaction(IsolationLevel.ReadUncommitted)

            With dt
                .Columns.Add("esito", System.Type.GetType("System.String"))
                .Columns.Add("ean", System.Type.GetType("System.String"))
                .Columns.Add("addQty", System.Type.GetType("System.String"))
                .Columns.Add("qta", System.Type.GetType("System.Decimal"))
                .Columns.Add("codprodotto", System.Type.GetType("System.String"))
                .Columns.Add("dataFile", System.Type.GetType("System.DateTime"))
                .Columns.Add("dataImport", System.Type.GetType("System.DateTime"))
                .Columns.Add("nomeprodotto", System.Type.GetType("System.String"))
                .Columns.Add("przVenProdotto", System.Type.GetType("System.Double"))
            End With

            ' A stock dialog instance is created only for its stock read and update methods; it is
            ' never shown and is disposed in Finally.
            frmGiaPrd = New A037_GiacenzeProdotto(Me, Nothing, 0, 0, False, Nothing)

            retailWebOn = If(_VG_CAUSALI_ON_DEMAND.ToUpper = "SI", True, False)
            ' The on-demand flag is turned off for the import and restored in Finally if it was
            ' on.
            If retailWebOn Then _VG_CAUSALI_ON_DEMAND = "NO"

            Dim codProdotto As String = String.Empty

            dic = New Dictionary(Of String, rigaFile)

            For Each s As String In lista
                codProdotto = String.Empty

                Dim rf As New rigaFile
                If tipo = 1 Then
                    rf.ean = s.Substring(0, 20).Trim
                    ' Fixed layout: first 20 characters are the barcode, the next 9 the quantity
                    ' in thousandths, so "000001500" gives 1.5; a line under 29 characters throws
                    ' and rolls back.
                    rf.qta = CDec(s.Substring(20, 9)) / 1000
                End If

                If tipo = 2 Then
                    ' Splits on the first character of the trimmed separator, then reads barcode
                    ' and thousandths quantity, so field "2500" gives 2.5.
                    Dim arrStr() As String = s.Split(CChar(_VG_SITARTICOLI_IMPORT_FROM_FILE_TYPE_SEPARATOR.Trim))
                    rf.ean = arrStr(0)
                    rf.qta = CDec(arrStr(1)) / 1000
                End If

                If rf.ean = String.Empty OrElse rf.qta = 0 Then
                    ' Bad lines are reported with seven values; the name and price columns stay
                    ' DBNull.
                    dt.Rows.Add("Qta o Ean non caricati correttamente", rf.ean, If(addQty, "SI", "NO"), rf.qta, String.Empty, dataFile, Now)
                Else
                    ' The barcode lookup uses a synthetic Enter key and the shared _conn, so it
                    ' runs outside this import transaction.
                    codProdotto = returnCodProdottoByEan(New KeyEventArgs(Keys.Enter), rf.ean)

                    If codProdotto.Trim = String.Empty Then
                        dt.Rows.Add("Ean Non Presente", rf.ean, If(addQty, "SI", "NO"), rf.qta, String.Empty, dataFile, Now)
                    Else
                        ' Repeated products are merged: lines of 1.5 and 2 for one code give a
                        ' single update of 3.5, reported under the first line's barcode.
                        If dic.ContainsKey(codProdotto.Trim) Then
                            dic(codProdotto.Trim).qta += rf.qta
                        Else
                            dic.Add(codProdotto.Trim, rf)
                        End If
                        ' Clears only the local variable; the dictionary still holds the object.
                        rf = Nothing
                    End If
                End If
            Next

            Dim giacenzaConf As Decimal = 0
            Dim giacenzaSfuso As Decimal = 0
            Dim DataDaModificare As DateTime = Nothing

            For Each rf As KeyValuePair(Of String, rigaFile) In dic
                giacenzaConf = 0
                giacenzaSfuso = 0

                ' Recupero giacenza attuale
                If Strings.Left(rf.Key, 2) = "1O" Then
                    giacenzaConf = frmGiaPrd.GetGiacenzaConfezioni(rf.Key)
                Else
                    giacenzaConf = frmGiaPrd.GetGiacenzaArticolo(rf.Key)
                    giacenzaSfuso = frmGiaPrd.GetGiacenzaSfusoProdotto(rf.Key)
                End If

                If _fDate Then
                    DataDaModificare = DateTime.Parse(_txtgg.Text & "/" & _txtmm.Text & "/" & _txtaa.Text & " " & _txthh.Text & ":" & _txtmin.Text)
                    ' The dated path sends the file quantity alone and does not receive conn or
                    ' tran.
                    If frmGiaPrd.UpdateGiacenzaWithDate(rf.Key, rf.Value.qta, If(Strings.Left(rf.Key, 2) = "1O", True, False), DataDaModificare) = 0 Then
                        dt.Rows.Add("Operazione Riuscita", rf.Value.ean, If(addQty, "SI", "NO"), rf.Value.qta, rf.Key, dataFile, Now, String.Empty, 0)
                    Else
                        dt.Rows.Add("Operazione NON Riuscita", rf.Value.ean, If(addQty, "SI", "NO"), rf.Value.qta, rf.Key, dataFile, Now, String.Empty, 0)
                    End If
                Else
                    ' Adding gives current plus file quantity, for example 10 plus 3.5 is 13.5,
                    ' while replacing writes 3.5; loose stock is passed unchanged, with 620 for
                    ' adding and 610 for replacing.
                    If frmGiaPrd.SetGiacenzaWithoutDate(conn, tran, rf.Key, If(addQty, giacenzaConf + rf.Value.qta, rf.Value.qta), giacenzaSfuso, If(Strings.Left(rf.Key, 2) = "1O", True, False), If(addQty, 620, 610)) = 0 Then
                        dt.Rows.Add("Operazione Riuscita", rf.Value.ean, If(addQty, "SI", "NO"), rf.Value.qta, rf.Key, dataFile, Now, String.Empty, 0)
                    Else
                        dt.Rows.Add("Operazione NON Riuscita", rf.Value.ean, If(addQty, "SI", "NO"), rf.Value.qta, rf.Key, dataFile, Now, String.Empty, 0)
                    End If
                End If
            Next

            ' Result rows are stored inside the same transaction, so a failure there rolls back
            ' the stock updates too.
            storicizzaResultImportazione(conn, tran, dt)

            ' The result report is shown modally after Commit, so the transaction is closed
            ' while the viewer is open.
            tran.Commit()

            generaReportResultImportazione(dt)
        Catch ex As Exception
            If Not IsNothing(tran) Then
                tran.Rollback()
            End If
            ' Rethrown after rollback, so the caller skips file deletion and shows the error.
            Throw ex
        Finally
            KillConn(conn)
            If retailWebOn Then _VG_CAUSALI_ON_DEMAND = "SI"
            If Not IsNothing(frmGiaPrd) Then
                frmGiaPrd.Dispose()
                frmGiaPrd = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Copies the import file into the backup folder under a name of BCK_ plus two-digit day and
    ''' month, four-digit year, then hour, minute and second without separators.
    ''' </summary>
    Private Sub bckFile()
        Try
            If Not IO.File.Exists("C:\PROGETTI_RETAIL\BCK_IMPORTGIACENZE\" & IO.Path.GetFileName(_VG_SITARTICOLI_IMPORT_FROM_FILE_PATH)) Then
                ' CreateDirectory does nothing if the folder already exists.
                IO.Directory.CreateDirectory("C:\PROGETTI_RETAIL\BCK_IMPORTGIACENZE\")
            End If

            Dim nuovoNome As String

            nuovoNome = "BCK_" + Format(DatePart(DateInterval.Day, Now), "00") + "_" + Format(DatePart(DateInterval.Month, Now), "00") + "_" + Format(DatePart(DateInterval.Year, Now), "0000") + "_" + Format(DatePart(DateInterval.Hour, Now), "00") + Format(DatePart(DateInterval.Minute, Now), "00") + Format(DatePart(DateInterval.Second, Now), "00") + IO.Path.GetExtension(_VG_SITARTICOLI_IMPORT_FROM_FILE_PATH)

            ' File.Copy does not overwrite, so a second backup in the same second throws and stops
            ' the import.
            IO.File.Copy(_VG_SITARTICOLI_IMPORT_FROM_FILE_PATH, "C:\PROGETTI_RETAIL\BCK_IMPORTGIACENZE\" + nuovoNome)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the import file only if its last write time still equals the time read before
    ''' import, so a file rewritten meanwhile is kept and the error reported.
    ''' </summary>
    Private Sub deleteFile(ByVal dataFile As DateTime)
        Try
            Dim creationDateFile As DateTime = Nothing

            creationDateFile = IO.File.GetLastWriteTime(_VG_SITARTICOLI_IMPORT_FROM_FILE_PATH)

            If dataFile <> creationDateFile Then Throw New Exception("La data di creazione del file al momento della lettura è diversa da quella del file al momento dell'eliminazione. Procedura BLOCCATA")

            If Not IO.File.Exists(_VG_SITARTICOLI_IMPORT_FROM_FILE_PATH) Then Throw New Exception("Il file letto non esiste più. Procedura BLOCCATA")

            If IO.File.Exists(_VG_SITARTICOLI_IMPORT_FROM_FILE_PATH) Then
                IO.File.Delete(_VG_SITARTICOLI_IMPORT_FROM_FILE_PATH)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Shows the import result table with the owner name as report parameter.
    ''' </summary>
    Private Sub generaReportResultImportazione(ByVal dt As DataTable)
        Try
            Dim prms(0) As _Strutture.ParametroReport
            prms(0).NomeCampo = "nomeRagioneSociale"
            prms(0).Valore = AppParameters.Proprietario

            Dim ds As New DataSet("NEW_REPORT")
            ' The table is added to a new DataSet; importGiacenze does not add it to any other set
            ' first.
            ds.Tables.Add(dt)

            Dim rptDlg As New NuovaReportViewer
            Dim strPdfPath As String = ""
            rptDlg.VisualizzaReport("C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\IMPORT_GIACENZE_REPORT.rpt", prms, ds, strPdfPath)
            rptDlg.ShowDialog(Me)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Stores each result row with a single reusable command inside the import transaction and
    ''' writes the returned product name and sale price back into the row for the report.
    ''' </summary>
    Private Sub storicizzaResultImportazione(ByVal conn As SqlConnection, ByVal tran As SqlTransaction, ByVal dt As DataTable)
        Try
            Dim nomeprodotto As SqlParameter = Nothing
            Dim przVenProdotto As SqlParameter = Nothing
            Dim cmd As SqlCommand
            cmd = conn.CreateCommand

            For Each r As DataRow In dt.Rows
                With cmd
                    .Transaction = tran
                    .CommandText = "SP_IMPORT_GIACENZE_INSERT_RESULT"
                    ' Parameters are cleared on each pass because the same command is reused for
                    ' every row.
                    .Parameters.Clear()
                    .CommandType = CommandType.StoredProcedure
                    AddParameter(cmd, "@esito", ParameterDirection.Input, r("esito"), SqlDbType.NVarChar, 4000)
                    AddParameter(cmd, "@ean", ParameterDirection.Input, r("ean"), SqlDbType.NVarChar, 4000)
                    AddParameter(cmd, "@qta", ParameterDirection.Input, CDbl(r("qta")), SqlDbType.Float)
                    AddParameter(cmd, "@codprodotto", ParameterDirection.Input, r("codprodotto"), SqlDbType.NChar, 16)
                    AddParameter(cmd, "@dataFile", ParameterDirection.Input, r("dataFile"), SqlDbType.DateTime)
                    AddParameter(cmd, "@dataImport", ParameterDirection.Input, r("dataImport"), SqlDbType.DateTime)
                    AddParameter(cmd, "@addQty", ParameterDirection.Input, r("addQty"), SqlDbType.NVarChar, 10)
                    nomeprodotto = AddParameter(cmd, "@nomeprodotto", ParameterDirection.Output, "", SqlDbType.NVarChar, 400)
                    przVenProdotto = AddParameter(cmd, "@przVenProdotto", ParameterDirection.Output, "", SqlDbType.NVarChar, 400)
                    .ExecuteNonQuery()
                    r.BeginEdit()
                    r("nomeprodotto") = nomeprodotto.Value.ToString
                    ' The price output is declared NVarChar and converted with CDbl; a DBNull or
                    ' non-numeric value throws and the caller rolls back.
                    r("przVenProdotto") = CDbl(przVenProdotto.Value)
                    r.EndEdit()
                End With
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Builds automatic orders per supplier from the rows on screen; if supplier info or a new
    ''' order header cannot be set the loop stops and the completion message is skipped.
    ''' </summary>
    Private Sub _bn_generaOrdine_Click(sender As Object, e As EventArgs) Handles _bn_generaOrdine.Click
        Cursor.Current = Cursors.WaitCursor

        Try
            ' An empty grid exits before the question, and Finally still resets the cursor.
            If _dgv_SituazioneArticoli.Rows.Count = 0 Then Exit Sub

            If Not Msg.Question("Si stanno per generare uno o più ordini Silenti,in base ai parametri sottoscorta, Continuare?") Then Exit Sub

            For Each element In getFornitoriAndProdottiForOrdiniSilenti()
                Using f As New A190_New_Ordini(Nothing, Nothing, 0, 0, String.Empty, String.Empty, 0)
                    With f
                        ._codFornitore_ = element.Key
                        If Not ._setInfoFornitore_ Then Exit Sub
                        If Not ._nuovaIntestazione_ Then Exit Sub

                        ' The generator receives the new order code and the supplier settings
                        ' loaded into the order form above.
                        Using r As New A195_New_Ordini_GenerazioneAutomatica(Me, Nothing, 0, 0, ._codOrdine, ._codFornitore_, ._ggVenditaStatistica_, ._decimaliPrz_, ._tipoGgVenditaStatistica_, ._aumentoOrdinePerc_, ._codFornitoreOnlyNumeric_)
                            With r
                                ._generaDaLista_ = True
                                ._tipoCalcolo_ = 0
                                ._includiQtaProdottiInRicezione_ = _includiQtaProdottiInRicezione
                                ' _esegui_ is set last, after list mode, calculation type and the
                                ' in-receipt choice.
                                ._esegui_ = True
                            End With
                        End Using

                        ._visualizzaErrori_ = True
                    End With
                End Using
            Next

            Msg.Info("Generazione Ordini Completata.")
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Groups the grid rows by supplier code: for rows with suppliers F1, F2, F1 it returns F1 with
    ''' the first and third article codes and F2 with the second.
    ''' </summary>
    Private Function getFornitoriAndProdottiForOrdiniSilenti() As Dictionary(Of String, List(Of String))
        Dim dict As New Dictionary(Of String, List(Of String))

        Try
            For Each row As DataGridViewRow In _dgv_SituazioneArticoli.Rows
                Try
                    ' A repeated supplier makes Add throw ArgumentException, which is skipped, so
                    ' each supplier keeps its first list; the list is still rebuilt on every row
                    ' before Add runs.
                    dict.Add(_dgv_SituazioneArticoli.Item("CODFORNITORE", row.Index).Value, returnListaProdotti(_dgv_SituazioneArticoli.Item("CODFORNITORE", row.Index).Value))
                Catch ex As ArgumentException
                    Continue For
                Catch ex As Exception
                    Throw ex
                End Try
            Next
        Catch ex As Exception
            dict.Clear()
            Throw ex
        End Try

        Return dict
    End Function

    ''' <summary>
    ''' Collects, in grid order, the article codes of all rows whose CODFORNITORE equals the given
    ''' code.
    ''' </summary>
    Private Function returnListaProdotti(ByVal codiceFornitore As String) As List(Of String)
        Dim lista As New List(Of String)

        Try
            For Each row As DataGridViewRow In _dgv_SituazioneArticoli.Rows
                If row.Cells("CODFORNITORE").Value = codiceFornitore Then lista.Add(row.Cells("CODARTICOLO").Value)
            Next

        Catch ex As Exception
            lista.Clear()
            Throw ex
        End Try

        Return lista
    End Function

    ''' <summary>
    ''' Prints the rows currently held in the grid's table.
    ''' </summary>
    Private Sub _bnStampa_Click(sender As Object, e As EventArgs) Handles _bnStampa.Click
        Try
            generazioneReportProdottiVisualizzati()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    Private Sub generazioneReportProdottiVisualizzati()
        Try
            Dim prms(0) As _Strutture.ParametroReport
            prms(0).NomeCampo = "nomeRagioneSociale"
            prms(0).Valore = AppParameters.Proprietario

            Dim ds As New DataSet("NEW_REPORT")
            Dim dt As New DataTable(NOMETABELLASITUAZIONEARTICOLI)
            ' A DataTable can belong to one DataSet only, so a copy of the grid's table is added
            ' instead of the table itself.
            dt = _ds.Tables(NOMETABELLASITUAZIONEARTICOLI).Copy

            ds.Tables.Add(dt)

            Dim rptDlg As New NuovaReportViewer
            rptDlg.VisualizzaReport("C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\SIT_ARTICOLI_REPORT.rpt", prms, ds, String.Empty)
            rptDlg.ShowDialog(Me)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' A class rather than a structure, so updating qta through the dictionary changes the stored
    ''' instance when duplicates are merged.
    ''' </summary>
    Private Class rigaFile
        Public ean As String
        Public qta As Decimal
    End Class
End Class
