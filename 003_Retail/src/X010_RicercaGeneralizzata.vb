' Implements a search-and-pick window over one kind of record, chosen by an entity code and a
' search-field code. The constructor stores these codes, and ConfiguraRicerca turns them into a
' title, a search column, a data source and the grid columns. PopolaListaRicerca then fills
' _tabRISULTATI in one of two ways: it filters a caller-supplied DataTable, or it runs a stored
' procedure with the company, the typed filter and any extra parameters. Every text change reruns
' that search, auto-selects a lone match and reverts the text when nothing matches. Enter, the
' check picture or a grid click raises valoreConfermato with the selected row. The form then
' closes, unless multiple selection is enabled, in which case it stays open with the box cleared.
' Flags shared between the handlers (_noTextChange, soloUnElemento, _selezioneDaLista, the saved
' scroll index) decide when a text change is a user search and when it is a side effect of the
' code rewriting the box.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Data

''' <summary>
''' The window is built with its caller, an optional MDI container and offsets, and it hands results
''' back only through the valoreConfermato event, so a caller must subscribe before showing it.
''' </summary>
Public Class X010_RicercaGeneralizzata
    ''' <summary>
    ''' Carries the first row of the selected table. It is raised from the text box Enter key and
    ''' from _pcbCheck_Click, which a grid click also reaches. In multiple-selection mode it can
    ''' fire several times while the window stays open.
    ''' </summary>
    Public Event valoreConfermato(ByVal valore As DataRow)

    ''' <summary>
    ''' Created in the constructor against a 1024x768 reference size and disposed in Me_FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "X010_RicercaGeneralizzata"
    Private Const MSGPREFX As String = "????"
    ''' <summary>
    ''' Becomes MdiParent when given; when it is Nothing the form is centred on screen and both
    ''' offsets are forced to zero.
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing
    ''' <summary>
    ''' Only used as the first argument when the on-screen keyboard is opened.
    ''' </summary>
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' Added to the title height and border width passed to RidimensionamentoForm, so the rescale
    ''' takes the container position into account.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing
    Private _entitaDaCercare As Integer = Nothing
    Private _ricercaPer As Integer = Nothing
    ''' <summary>
    ''' Column that is filtered in preloaded mode, copied into the text box and shown in
    ''' _lblDENOMINAZIONE. It must exist in the result table, or the CStr reads throw. A DBNull
    ''' value in it also makes CStr throw.
    ''' </summary>
    Private _nomeCampoRicercaPer As String = ""
    ''' <summary>
    ''' Holds either a stored procedure name or the marker "#PRECARICATO#", which switches
    ''' PopolaListaRicerca to filtering _DT_precaricato. It stays empty when the entity/field pair
    ''' matches no case.
    ''' </summary>
    Private _storedSelezione As String = ""
    ''' <summary>
    ''' After the three fixed parameters, each query passes every entry's name, value, type and size
    ''' through GetPar__IN.
    ''' </summary>
    Private _parametriAggiuntivi As SqlParameter() = Nothing
    ''' <summary>
    ''' Cleared and refilled by every search and bound to the grid. Row indexes in the grid are used
    ''' directly as indexes into this table.
    ''' </summary>
    Private _tabRISULTATI As New DataTable("RISULTATI")
    ''' <summary>
    ''' Holds at most one row, imported from _tabRISULTATI, and is normally assigned through
    ''' tabellaSelezionato so the labels stay in step.
    ''' </summary>
    Private _tabSELEZIONATO As New DataTable("SELEZIONATO")
    ''' <summary>
    ''' Grid row count after the last fill. A value of 1 triggers auto-selection in the text
    ''' handler. A value of 0 after an empty filter closes the form.
    ''' </summary>
    Private _numeroRisultatiProdotti As Long = 0
    ''' <summary>
    ''' Required when the search is preloaded. Its schema is cloned for the results, and its rows
    ''' are filtered with DataTable.Select.
    ''' </summary>
    Private _DT_precaricato As DataTable = Nothing
    ''' <summary>
    ''' When False, preloaded rows are sorted by the search column in descending order; the stored
    ''' procedure path ignores it.
    ''' </summary>
    Private _nonOrdinare As Boolean = False
    ''' <summary>
    ''' Set to True only for entities 102 and 103. It keeps the window open after a confirmation so
    ''' another item can be picked.
    ''' </summary>
    Private _CONSENTI_RICERCA_MULTIPLA As Boolean = False
    ''' <summary>
    ''' First visible grid row, saved before the list is rebuilt. PopolaListaRicerca restores it
    ''' only when it is greater than 0 and within the new row count, then resets it to -1.
    ''' </summary>
    Private _INDICE_POSIZIONE_CLICCATA_PER_RIPRISTINO_SCROLL As Integer = -1
    ''' <summary>
    ''' One-shot flag set by GestioneFocus. The next TextChanged consumes it and skips the search
    ''' entirely.
    ''' </summary>
    Private _noTextChange As Boolean = False
    ''' <summary>
    ''' Becomes True once a single match has been copied into the selection. This stops the nested
    ''' TextChanged, caused by rewriting the box with the full value, from copying again. It resets
    ''' when several rows match and after a multiple-selection confirmation.
    ''' </summary>
    Private soloUnElemento As Boolean = False
    ''' <summary>
    ''' Index of the selected grid row, captured on KeyDown before the grid moves its selection; -1
    ''' means none. KeyUp compares it with 0 for the Up key.
    ''' </summary>
    Private _indiceRigaSelezionata As Integer = 0
    ''' <summary>
    ''' Set by a grid pick that changes the text. The TextChanged it causes then keeps the picked
    ''' row instead of clearing the selection because several rows still match. Every TextChanged
    ''' resets it at the end.
    ''' </summary>
    Private _selezioneDaLista As Boolean = False
    ''' <summary>
    ''' Holds the on-screen keyboard only while its modal dialog is open; Nothing otherwise.
    ''' </summary>
    Private _frmTastieraGen As V014_CommonKeyboard = Nothing
    ''' <summary>
    ''' The setter keeps the header in step with the selection. Nothing or an empty table blanks
    ''' both labels, turns the box white and hides the check. A row shows column 0 as the code and
    ''' the search column as the name, with a light green box and the check visible.
    ''' </summary>
    Private Property tabellaSelezionato() As DataTable
        Get
            Return _tabSELEZIONATO
        End Get
        Set(ByVal value As DataTable)
            Try
                _tabSELEZIONATO = value
                If IsNothing(value) OrElse value.Rows.Count = 0 Then
                    _lblCODICE.Text = ""
                    _lblDENOMINAZIONE.Text = ""
                    _txtRicerca.BackColor = Color.White
                    _pcbCheck.Visible = False
                Else
                    ' Column 0 of the result set is taken as the code, so each stored procedure
                    ' must return its code column first.
                    _lblCODICE.Text = CStr(_tabSELEZIONATO.Rows.Item(0).Item(0))
                    _lblDENOMINAZIONE.Text = CStr(_tabSELEZIONATO.Rows.Item(0).Item(_nomeCampoRicercaPer))
                    _txtRicerca.BackColor = Color.FromArgb(255, 128, 255, 128)
                    _pcbCheck.Visible = True
                End If
            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
            End Try
        End Set
    End Property
    ''' <summary>
    ''' InitializeComponent must run before ConfiguraRicerca, because that method writes labels and
    ''' grid columns. The entity and field codes must be stored before it, since it switches on
    ''' them. The smallSize option halves the width and moves the box, label and check into the
    ''' narrower layout.
    ''' </summary>
    Sub New(ByVal chiamante As Object,
            ByVal contenitoreMDI As Form,
            ByVal offsetMDIX As Decimal,
            ByVal offsetMDIY As Decimal,
            ByVal entitaDaCercare As Integer,
            ByVal ricercaPer As Integer,
            Optional ByVal parametriAggiuntivi As SqlParameter() = Nothing,
            Optional ByRef DTprecaricato As DataTable = Nothing,
            Optional ByVal smallSize As Boolean = False,
            Optional ByVal nonOrdinare As Boolean = False)
        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()
            ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent()
            _entitaDaCercare = entitaDaCercare
            _ricercaPer = ricercaPer
            _parametriAggiuntivi = parametriAggiuntivi
            _DT_precaricato = DTprecaricato
            _nonOrdinare = nonOrdinare

            ' Runs before the MDI and offset fields are assigned, which is fine because
            ' ConfiguraRicerca only reads the two codes.
            ConfiguraRicerca()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            '*** necessarie per riposizionamento e resize
            Dim FTW_W As Integer = 874
            If smallSize Then
                FTW_W = 437
                _lblRicercaPer.Location = New Point(16, 60)
                _txtRicerca.Location = New Point(14, 85)
                _pcbCheck.Location = New Point(357, 55)
            End If
            Dim FTW_H As Integer = 550
            ' Centres the window on a 1024x768 area. A width of 874 gives X = (1024-874)/2 = 75.
            ' The small width 437 gives 293.5, which CInt rounds to even, so 294. Height 550 gives
            ' Y = 109.
            Dim FTW_X As Integer = CInt((1024 - FTW_W) / 2)
            Dim FTW_Y As Integer = CInt((768 - FTW_H) / 2)
            With Me
                .Width = FTW_W
                .Height = FTW_H
                .Font = New System.Drawing.Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                ' Inside an MDI container the form sits at the container origin; otherwise it uses
                ' the centred position computed above.
                If Not IsNothing(_contenitoreMDI) Then .Location = New Point(0, 0) Else .Location = New Point(FTW_X, FTW_Y)
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' With no container, the offsets are zeroed before they are added to the
                    ' rescale margins below.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            '*** necessarie per resize
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768,
                                                        _VG_SCALING_titoloHeightFTW + _offsetMDIY,
                                                        _VG_SCALING_bordoWidthFTW + _offsetMDIX,
                                                        _VG_SCALING_bordoHeightFTW,
                                                        _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo,
                                                        FTW_W, FTW_H)
            CaricaImmagini()
            CaricaTesti()
            If _VG_errMode = enErrorMode.eM_Debug Then
                'ancora non utilizzata poichè non appena si termina la stesura si pulirà questo sistema di log inserendo MyBase
            End If

            ' Errors anywhere in construction are reported through Msg.Err instead of being
            ' raised, so the caller always gets a form object.
            Me.Refresh()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Loads the first list with an empty filter. In preloaded mode this becomes LIKE '%%', which
    ''' matches every non-null value of the search column. With exactly one row, the box takes its
    ''' value; that fires TextChanged and auto-selects it. With no rows, PopolaListaRicerca closes
    ''' the form.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            'se ho uno precaricato lo visualizzo
            PopolaListaRicerca("")
            _dgvRicerca.ClearSelection()
            If _numeroRisultatiProdotti = 1 Then
                _txtRicerca.Text = CStr(_tabRISULTATI.Rows(0).Item(_nomeCampoRicercaPer))
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    Private Sub CaricaTesti()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    Private Sub Me_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Releases the rescale helper and raises an exception when Clean_GC reports failure; the Catch
    ''' below turns that into a logged error.
    ''' </summary>
    Private Sub Me_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            If Not Clean_GC() Then Throw New Exception("Error on cleaning GC.")
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Closing without a confirmation means valoreConfermato is never raised, which is how the
    ''' caller sees a cancel.
    ''' </summary>
    Private Sub _btnChiudi_Click(sender As Object, e As EventArgs) Handles _btnChiudi.Click
        Try
            Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    Private Sub Ricerca_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        Try
            If IsNothing(_frmTastieraGen) Then
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    Private Sub _btnEsci_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Maps each entity/field pair to a title, a label, the search column, a stored procedure or
    ''' the preloaded marker, and the grid columns. AutoGenerateColumns is False, so only the
    ''' columns added here appear even when the result set has more. A pair with no matching case
    ''' leaves no columns and an empty procedure name.
    ''' </summary>
    Private Sub ConfiguraRicerca()
        Try
            With _dgvRicerca
                .Columns.Clear()
                .DefaultCellStyle.ForeColor = Color.Black
                .DefaultCellStyle.BackColor = Color.FromArgb(255, 255, 255, 255)
                .AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(255, 192, 192, 255)
                .RowHeadersVisible = False
                .AutoGenerateColumns = False
            End With
            ' Entities 100 and 500 share one configuration. Entity 200 accepts field 1 or 2.
            ' Entity 1000 searches by name with field 1 and by ABI with field 2. Entity 1001
            ' reacts only to field 3.
            Select Case _entitaDaCercare
                Case 1
                    Select Case _ricercaPer
                        Case 1
                            _lblTitolo.Text = "RICERCA PORTATA PER DENOMINAZIONE"
                            _lblRicercaPer.Text = "Denominazione"
                            _nomeCampoRicercaPer = "DENOMINAZIONE"
                            _storedSelezione = "SP_PORTATE_SELECT_FULL"
                            AddColonnaDGV(_dgvRicerca, "Denominazione", "DENOMINAZIONE", 600)
                        Case Else
                    End Select
                Case 2
                    Select Case _ricercaPer
                        Case 1
                            _lblTitolo.Text = "RICERCA MENÙ PER DENOMINAZIONE"
                            _lblRicercaPer.Text = "Denominazione"
                            _nomeCampoRicercaPer = "DENOMINAZIONE"
                            _storedSelezione = "SP_MENU_SELECT_FULL"
                            AddColonnaDGV(_dgvRicerca, "Denominazione", "DENOMINAZIONE", 600)
                        Case Else
                    End Select
                Case 100, 500
                    Select Case _ricercaPer
                        Case 1
                            _lblTitolo.Text = "RICERCA ARTICOLO PER DENOMINAZIONE"
                            _lblRicercaPer.Text = "Denominazione"
                            _nomeCampoRicercaPer = "DENOMINAZIONE"
                            _storedSelezione = "SP_ARTICOLI_SELECT_FULL"
                            AddColonnaDGV(_dgvRicerca, "Denominazione", "DENOMINAZIONE", 600)

                        Case Else
                    End Select
                Case 101
                    Select Case _ricercaPer
                        Case 1
                            _lblTitolo.Text = "RICERCA ARTICOLO DA SCARICARE PER DENOMINAZIONE"
                            _lblRicercaPer.Text = "Denominazione"
                            _nomeCampoRicercaPer = "DENOMINAZIONE"
                            _storedSelezione = "SP_VARIANTI_ARTICOLO_SFUSO_SELECT_FULL"
                            AddColonnaDGV(_dgvRicerca, "Denominazione", "DENOMINAZIONE", 225)
                            AddColonnaDGV(_dgvRicerca, "UDMA", "MODEACQUISTO", 125)

                        Case Else
                    End Select
                Case 102
                    Select Case _ricercaPer
                        Case 1
                            ' These associations turn on multiple selection, so confirming adds an
                            ' item and leaves the window open.
                            _CONSENTI_RICERCA_MULTIPLA = True
                            _lblTitolo.Text = "RICERCA ARTICOLO DA ASSOCIARE PER DENOMINAZIONE"
                            _lblRicercaPer.Text = "Denominazione"
                            _nomeCampoRicercaPer = "DENOMINAZIONE"
                            _storedSelezione = "SP_VARIANTI_ARTICOLI_ASSOCIABILI_SELECT_FULL"
                            AddColonnaDGV(_dgvRicerca, "Denominazione", "DENOMINAZIONE", 225)
                            AddColonnaDGV(_dgvRicerca, "Cod. Art. Fornitore", "CODARTFOR", 125)

                        Case Else
                    End Select
                Case 103
                    Select Case _ricercaPer
                        Case 1
                            _CONSENTI_RICERCA_MULTIPLA = True
                            _lblTitolo.Text = "RICERCA VARIANTE DA ASSOCIARE PER DENOMINAZIONE"
                            _lblRicercaPer.Text = "Denominazione"
                            _nomeCampoRicercaPer = "DENOMINAZIONE"
                            _storedSelezione = "SP_VARIANTI_VARIANTI_ASSOCIABILI_SELECT_FULL"
                            AddColonnaDGV(_dgvRicerca, "Denominazione", "DENOMINAZIONE", 250)
                        Case Else
                    End Select
                Case 110
                    Select Case _ricercaPer
                        Case 1
                            _lblTitolo.Text = "RICERCA PRODOTTO PER DENOMINAZIONE"
                            _lblRicercaPer.Text = "Denominazione"
                            _nomeCampoRicercaPer = "DENOMINAZIONE"
                            _storedSelezione = "PRODOTTI_SELECT_FULL"
                            AddColonnaDGV(_dgvRicerca, "Denominazione", "DENOMINAZIONE", 600)
                        Case Else
                    End Select
                Case 115
                    Select Case _ricercaPer
                        Case 1
                            _lblTitolo.Text = "RICERCA MARCA PER DENOMINAZIONE"
                            _lblRicercaPer.Text = "Denominazione"
                            _nomeCampoRicercaPer = "DENOMINAZIONE"
                            _storedSelezione = "MARCHE_SELECT_FULL"
                            AddColonnaDGV(_dgvRicerca, "Denominazione", "DENOMINAZIONE", 600)
                        Case Else
                    End Select
                Case 120
                    Select Case _ricercaPer
                        Case 1
                            _lblTitolo.Text = "RICERCA CATEGORIA PER DENOMINAZIONE"
                            _lblRicercaPer.Text = "Denominazione"
                            _nomeCampoRicercaPer = "DENOMINAZIONE"
                            _storedSelezione = "CATEGORIE_SELECT_FULL"
                            AddColonnaDGV(_dgvRicerca, "Denominazione", "DENOMINAZIONE", 375)
                        Case Else
                    End Select
                Case 125
                    Select Case _ricercaPer
                        Case 1
                            _lblTitolo.Text = "RICERCA GRUPPO TOUCH PER DENOMINAZIONE"
                            _lblRicercaPer.Text = "Denominazione"
                            ' The label reads Denominazione, but the filtered and displayed column
                            ' is DESCRIZIONE.
                            _nomeCampoRicercaPer = "DESCRIZIONE"
                            _storedSelezione = "SP_TOUCH_G_SELECT_FULL"
                            AddColonnaDGV(_dgvRicerca, "Denominazione", "DESCRIZIONE", 375)
                        Case Else
                    End Select
                Case 130
                    Select Case _ricercaPer
                        Case 1
                            _lblTitolo.Text = "RICERCA TIPOLOGIA CLIENTE PER DENOMINAZIONE"
                            _lblRicercaPer.Text = "Denominazione"
                            _nomeCampoRicercaPer = "DENOMINAZIONE"
                            _storedSelezione = "TIPOLOGIECLIENTI_SELECT_FULL"
                            AddColonnaDGV(_dgvRicerca, "Denominazione", "DENOMINAZIONE", 600)
                        Case Else
                    End Select
                Case 150
                    Select Case _ricercaPer
                        Case 1
                            _lblTitolo.Text = "RICERCA FIDELITY PER CLIENTE"
                            _lblRicercaPer.Text = "Cliente"
                            _nomeCampoRicercaPer = "DENCLIENTE"
                            _storedSelezione = "SP_FIDELITY_SELECT_FULL"
                            AddColonnaDGV(_dgvRicerca, "Cliente", "DENCLIENTE", 400)
                            AddColonnaDGV(_dgvRicerca, "Card", "CODFIDELITY", 200)
                        Case Else
                    End Select
                Case 200
                    Select Case _ricercaPer
                        Case 1, 2
                            _lblTitolo.Text = "RICERCA PROMOZIONE PER DENOMINAZIONE"
                            _lblRicercaPer.Text = "Denominazione"
                            _nomeCampoRicercaPer = "DENOMINAZIONE"
                            _storedSelezione = "PROMOZIONI_SELECT_FULL"
                            AddColonnaDGV(_dgvRicerca, "Denominazione", "DENOMINAZIONE", 300)
                            AddColonnaDGV(_dgvRicerca, "Attiva", "STATO", 150)
                            AddColonnaDGV(_dgvRicerca, "Validità", "VALIDITA", 200)
                            AddColonnaDGV(_dgvRicerca, "Sconto", "SCONTO", 150)
                    End Select
                Case 800
                    Select Case _ricercaPer
                        Case 1
                            _lblTitolo.Text = "CONTI WEB APERTI"
                            _lblRicercaPer.Text = "Denominazione"
                            _nomeCampoRicercaPer = "NOME"
                            _storedSelezione = "SP_CONTISCONTRINO_ACCONTI_SELECT_FULL"
                            AddColonnaDGV(_dgvRicerca, "N. Conto", "IDCONTO", 100)
                            AddColonnaDGV(_dgvRicerca, "Nome", "NOME", 400)
                            AddColonnaDGV(_dgvRicerca, "Acconto", "ACCONTO", 200)
                        Case Else
                    End Select
                Case 850
                    Select Case _ricercaPer
                        Case 1
                            _lblTitolo.Text = "OPERATORI"
                            _lblRicercaPer.Text = "Denominazione"
                            _nomeCampoRicercaPer = "UTENTE"
                            _storedSelezione = "SP_OPERATORI_SELECT_FULL"
                            AddColonnaDGV(_dgvRicerca, "Utente", "UTENTE", 300)
                            AddColonnaDGV(_dgvRicerca, "Nome", "NOME", 200)
                            AddColonnaDGV(_dgvRicerca, "Cognome", "COGNOME", 200)
                        Case Else
                    End Select
                Case 851
                    Select Case _ricercaPer
                        Case 1
                            _lblTitolo.Text = "OPERATORI"
                            _lblRicercaPer.Text = "Denominazione"
                            _nomeCampoRicercaPer = "UTENTE"
                            _storedSelezione = "SP_OPERATORI_SELECT_FULL"
                            AddColonnaDGV(_dgvRicerca, "Utente", "UTENTE", 300)
                        Case Else
                    End Select
                Case 900
                    Select Case _ricercaPer
                        Case 1
                            _lblTitolo.Text = "STORICO TAVOLO"
                            _lblRicercaPer.Text = "Storico"
                            _nomeCampoRicercaPer = "STORICO"
                            _storedSelezione = "SP_CONTISCONTRINO_STORICO_SELECT_FULL"
                            AddColonnaDGV(_dgvRicerca, "Storico", "STORICO", 200)
                            AddColonnaDGV(_dgvRicerca, "Data", "DATAFORMAT", 400)
                        Case Else
                    End Select
                Case 1000
                    Select Case _ricercaPer
                        Case 1
                            _lblTitolo.Text = "ISTITUTI BANCARI"
                            _lblRicercaPer.Text = "Denominazione"
                            _nomeCampoRicercaPer = "BANCA"
                            _storedSelezione = "Z0_ARCHIVIO_BANCHE_AGENZIE_SELECT_FULL"
                            AddColonnaDGV(_dgvRicerca, "ABI", "ABI", 150)
                            AddColonnaDGV(_dgvRicerca, "Denominazione", "BANCA", 450)
                        Case 2
                            _lblTitolo.Text = "ISTITUTI BANCARI"
                            _lblRicercaPer.Text = "ABI"
                            _nomeCampoRicercaPer = "ABI"
                            _storedSelezione = "Z0_ARCHIVIO_BANCHE_AGENZIE_SELECT_FULL"
                            AddColonnaDGV(_dgvRicerca, "ABI", "ABI", 150)
                            AddColonnaDGV(_dgvRicerca, "Denominazione", "BANCA", 450)
                        Case Else
                    End Select
                Case 1001
                    Select Case _ricercaPer
                        Case 3
                            _lblTitolo.Text = "AGENZIE BANCARIE"
                            _lblRicercaPer.Text = "ABICAB"
                            _nomeCampoRicercaPer = "ABICAB"
                            _storedSelezione = "Z0_ARCHIVIO_BANCHE_AGENZIE_SELECT_FULL"
                            AddColonnaDGV(_dgvRicerca, "ABICAB", "ABICAB", 150)
                            AddColonnaDGV(_dgvRicerca, "Banca", "BANCA", 300)
                            AddColonnaDGV(_dgvRicerca, "Agenzia", "AGENZIA", 300)
                            AddColonnaDGV(_dgvRicerca, "Provincia", "PROVINCIA", 50)
                        Case Else
                    End Select
                Case 5000
                    Select Case _ricercaPer
                        Case 1
                            _lblTitolo.Text = "RICERCA IMPEGNO PER DENOMINAZIONE"
                            _lblRicercaPer.Text = "Denominazione"
                            _nomeCampoRicercaPer = "DENOMINAZIONE"
                            _storedSelezione = "Z1_SELRILIA_IMPEGNI_SELECT_FULL"
                            AddColonnaDGV(_dgvRicerca, "Denominazione", "DENOMINAZIONE", 300)
                            AddColonnaDGV(_dgvRicerca, "Dal", "DALFRM", 200)
                            AddColonnaDGV(_dgvRicerca, "al", "ALFRM", 200)
                            ' Prefills the box and sends END so the caret sits after the prefix.
                            ' Me_Load still loads the first list with an empty filter.
                            _txtRicerca.Text = "Pren. cliente "
                            System.Windows.Forms.SendKeys.Send("{END}")
                        Case Else
                    End Select
                Case 5010
                    Select Case _ricercaPer
                        Case 1
                            _lblTitolo.Text = "RICERCA CONVENZIONE PER DENOMINAZIONE"
                            _lblRicercaPer.Text = "Denominazione"
                            _nomeCampoRicercaPer = "DENOMINAZIONE"
                            _storedSelezione = "Z1_SELRILIA_CONVENZIONI_SELECT_FULL"
                            AddColonnaDGV(_dgvRicerca, "Denominazione", "DENOMINAZIONE", 300)
                            AddColonnaDGV(_dgvRicerca, "Variazione", "DESCRIZIONE", 400)
                        Case Else
                    End Select
                Case 5020
                    Select Case _ricercaPer
                        Case 1
                            _lblTitolo.Text = "RICERCA PACCHETTO PER DENOMINAZIONE"
                            _lblRicercaPer.Text = "Denominazione"
                            _nomeCampoRicercaPer = "DENOMINAZIONE"
                            _storedSelezione = "Z1_SELRILIA_PACCHETTI_SELECT_FULL"
                            AddColonnaDGV(_dgvRicerca, "Denominazione", "DENOMINAZIONE", 300)
                            AddColonnaDGV(_dgvRicerca, "Omb.", "N_OMB", 50)
                            AddColonnaDGV(_dgvRicerca, "Ten.", "N_TEN", 50)
                            AddColonnaDGV(_dgvRicerca, "Cab.", "N_CAB", 50)
                            AddColonnaDGV(_dgvRicerca, "Par.", "N_PAR", 50)
                            AddColonnaDGV(_dgvRicerca, "Sdraio", "N_GAM1", 50)
                            AddColonnaDGV(_dgvRicerca, "Sedie", "N_GAM2", 50)
                            AddColonnaDGV(_dgvRicerca, "Lettini", "N_GAM3", 50)
                            AddColonnaDGV(_dgvRicerca, "Durata", "DURATA", 150)
                        Case Else
                    End Select
                Case 6000
                    Select Case _ricercaPer
                        Case 1
                            _lblTitolo.Text = "RICERCA IMPEGNO PER DENOMINAZIONE"
                            _lblRicercaPer.Text = "Denominazione"
                            _nomeCampoRicercaPer = "DENOMINAZIONE"
                            _storedSelezione = "Z5_BELMEVEL_IMPEGNI_SELECT_FULL"
                            AddColonnaDGV(_dgvRicerca, "Denominazione", "DENOMINAZIONE", 300)
                            AddColonnaDGV(_dgvRicerca, "Dal", "DALFRM", 200)
                            AddColonnaDGV(_dgvRicerca, "al", "ALFRM", 200)
                        Case Else
                    End Select

                Case 8000
                    Select Case _ricercaPer
                        Case 1
                            _lblTitolo.Text = "SELEZIONE STAMPANTE"
                            _lblRicercaPer.Text = "Denominazione"
                            _nomeCampoRicercaPer = "VALORE"
                            ' Preloaded configurations read from the DataTable passed to the
                            ' constructor; it must contain the search column and every bound
                            ' column.
                            _storedSelezione = "#PRECARICATO#"
                            AddColonnaDGV(_dgvRicerca, "Denominazione", "VALORE", 700)
                        Case Else
                    End Select
                Case 8001
                    Select Case _ricercaPer
                        Case 1
                            _lblTitolo.Text = "SELEZIONE FORMATO STAMPA"
                            _lblRicercaPer.Text = "Denominazione"
                            _nomeCampoRicercaPer = "PaperName"
                            _storedSelezione = "#PRECARICATO#"
                            AddColonnaDGV(_dgvRicerca, "Denominazione", "PaperName", 280)
                            AddColonnaDGV(_dgvRicerca, "Tipo", "Kind", 250)
                            AddColonnaDGV(_dgvRicerca, "Larghezza", "Width", 120)
                            AddColonnaDGV(_dgvRicerca, "Altezza", "Height", 120)
                        Case Else
                    End Select
                Case 9000
                    Select Case _ricercaPer
                        Case 1
                            _lblTitolo.Text = "SELEZIONE MOTORE GMV"
                            _lblRicercaPer.Text = "Numero"
                            _nomeCampoRicercaPer = "NUMERO"
                            _storedSelezione = "#PRECARICATO#"
                            AddColonnaDGV(_dgvRicerca, "Numero", "NUMERO", 280)
                        Case Else
                    End Select
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Builds one read-only, non-sortable text column bound by DataPropertyName to aliasDB. The
    ''' header and cells share the same alignment, and the optional format string applies to the
    ''' cells. The Name also equals aliasDB.
    ''' </summary>
    Private Sub AddColonnaDGV(ByRef dgv As DataGridView,
                              ByVal intestazione As String,
                              ByVal aliasDB As String,
                              ByVal larghezza As Integer,
                              Optional ByVal allineamento As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft,
                              Optional ByVal format As String = "")
        Try
            Dim newColum As System.Windows.Forms.DataGridViewTextBoxColumn
            newColum = New DataGridViewTextBoxColumn
            With newColum
                .HeaderText = intestazione
                .DataPropertyName = aliasDB
                .Name = aliasDB
                .Width = larghezza
                .HeaderCell.Style.Alignment = allineamento
                .CellTemplate.Style.Alignment = allineamento
                .CellTemplate.Style.Format = format
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            dgv.Columns.Add(newColum)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Each keystroke reruns the search. Exactly one match copies it into the selection and
    ''' rewrites the box with its full value. That rewrite triggers a nested call, which
    ''' soloUnElemento stops from copying again. Zero matches restore the last text that matched.
    ''' Several matches clear the selection unless it came from a grid pick.
    ''' </summary>
    Private Sub _txtRicerca_TextChanged(sender As Object, e As EventArgs) Handles _txtRicerca.TextChanged
        If _noTextChange Then
            _noTextChange = False
            Exit Sub
        End If
        ' Static, so it keeps the last text that produced results across calls; it starts empty.
        Static preEsecuzione As String = ""
        Try
            'sfruttanto una call ricorsiva sulle operazioni
            'bisogna effettuare dei controlli se eseguire o no l'evento
            PopolaListaRicerca(_txtRicerca.Text)
            If _numeroRisultatiProdotti = 1 Then
                If Me.soloUnElemento = False Then
                    Me.soloUnElemento = True
                    Me.tabellaSelezionato = Me._tabRISULTATI.Copy()
                    _txtRicerca.Text = CStr(Me.tabellaSelezionato.Rows(0).Item(_nomeCampoRicercaPer))
                    System.Windows.Forms.SendKeys.Send("{END}")
                End If
            Else
                If _numeroRisultatiProdotti = 0 Then
                    ' With "Piz" matching rows and "Pizx" matching none, the box goes back to
                    ' "Piz", which in effect refuses the keystroke. The restore fires a nested
                    ' TextChanged that searches "Piz" again.
                    _txtRicerca.Text = preEsecuzione
                    System.Windows.Forms.SendKeys.Send("{END}")
                Else
                    ' specifico su modello vecchio per configurazione
                    If _selezioneDaLista = False Then
                        Me.tabellaSelezionato = Nothing
                    End If
                    Me.soloUnElemento = False
                End If
            End If
            ' Runs after any nested call, so it ends up holding the text the box now shows.
            preEsecuzione = _txtRicerca.Text
            _selezioneDaLista = False
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Down moves the focus to the grid's first row. Enter confirms like the check picture, with
    ''' one difference: in multiple-selection mode the window stays open only when the box is not
    ''' empty, and an empty box closes it.
    ''' </summary>
    Private Sub _txtRicerca_KeyDown(sender As Object, e As KeyEventArgs) Handles _txtRicerca.KeyDown
        Try
            If e.KeyCode = Keys.Down Then
                If _dgvRicerca.RowCount > 0 Then
                    _dgvRicerca.Focus()
                    _dgvRicerca.Rows(0).Selected = True
                End If
            ElseIf e.KeyCode = Keys.Enter Then
                If Not IsNothing(tabellaSelezionato) AndAlso tabellaSelezionato.Rows.Count > 0 Then
                    ' In single mode the window is hidden before the event, so the handler runs
                    ' with the search already off screen. In multiple mode it stays visible.
                    Me.Visible = _CONSENTI_RICERCA_MULTIPLA
                    RaiseEvent valoreConfermato(tabellaSelezionato.Rows(0))
                    ' SE E' DI RICERCA MULTIPLA NON CHIUDO IL FORM ++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                    If _CONSENTI_RICERCA_MULTIPLA And _txtRicerca.Text <> "" Then
                        ' Saves the scroll position so the list rebuilt by clearing the box opens
                        ' at the same place.
                        _INDICE_POSIZIONE_CLICCATA_PER_RIPRISTINO_SCROLL = _dgvRicerca.FirstDisplayedScrollingRowIndex
                        Me.soloUnElemento = False
                        _txtRicerca.Text = ""
                    Else
                        Close()
                    End If
                    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    '******************************************************************************************************************************************************
    '* http://stackoverflow.com/questions/22117287/detecting-if-a-control-gets-the-focus
    '******************************************************************************************************************************************************
    Private Sub GestioneFocus(sender As Object, e As EventArgs) Handles _txtRicerca.LostFocus _
                                                                     , _txtRicerca.GotFocus
        Try
            If _txtRicerca.Focused Or _dgvRicerca.Focused Then Exit Sub
            _noTextChange = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Opens a connection on every call, even in preloaded mode, and always releases it in Finally.
    ''' The results are bound to the grid, the count is taken from the grid rows, and the saved
    ''' scroll position is restored. A call with an empty filter that yields nothing closes the
    ''' form.
    ''' </summary>
    Private Sub PopolaListaRicerca(ByVal filtro As String, Optional ByVal restorePosition As Boolean = True)
        Dim connection As New SqlConnection
        _numeroRisultatiProdotti = 0
        _tabRISULTATI.Clear()
        Try

            connection.ConnectionString = GestioneDB.CNS(0)
            connection.Open()
            Select Case _storedSelezione

                Case "#PRECARICATO#"
                    ' The result table takes the preloaded schema. Quotes in the filter are
                    ' doubled so the Select expression stays valid: "d'a" becomes DENOMINAZIONE
                    ' like '%d''a%'.
                    _tabRISULTATI = _DT_precaricato.Clone
                    Dim strDaCerc As String = _nomeCampoRicercaPer & " like '%" & Replace(filtro, "'", "''") & "%'"
                    Dim orderByClause As String = ""
                    Dim arrSpc As DataRow() = Nothing
                    If _nonOrdinare = False Then
                        orderByClause = _nomeCampoRicercaPer & " desc"
                        arrSpc = _DT_precaricato.Select(strDaCerc, orderByClause)
                    Else
                        arrSpc = _DT_precaricato.Select(strDaCerc)
                    End If
                    ' An empty match gives an array with upper bound -1, so no rows are imported.
                    For i = 0 To arrSpc.GetUpperBound(0)
                        _tabRISULTATI.ImportRow(arrSpc(i))
                    Next

                Case Else
                    Dim countPSaggiuntivi As Integer = 0
                    If Not IsNothing(_parametriAggiuntivi) Then
                        ' UBound is the last index, so adding 1 gives the count: two extra
                        ' parameters give 2.
                        countPSaggiuntivi = UBound(_parametriAggiuntivi) + 1
                    End If
                    ' Declares indexes 0 to 2+n. With two extras that is 0 to 4: the fixed
                    ' parameters take 0, 1 and 2, and the extras go in 3 and 4.
                    Dim MyParams(2 + countPSaggiuntivi) As SqlParameter
                    MyParams(0) = GetPar__IN("@KAZI", AppParameters.Azienda, SqlDbType.NChar, 3)
                    MyParams(1) = GetPar__IN("@filtro", filtro, SqlDbType.NVarChar, 200)
                    MyParams(2) = GetPar__IN("@ricercaPer", _ricercaPer, SqlDbType.Int)
                    If countPSaggiuntivi > 0 Then
                        For i = 0 To UBound(_parametriAggiuntivi)
                            MyParams(3 + i) = GetPar__IN(_parametriAggiuntivi(i).ParameterName, _parametriAggiuntivi(i).Value, _parametriAggiuntivi(i).SqlDbType, _parametriAggiuntivi(i).Size)
                        Next
                    End If
                    ' Passing Nothing runs the procedure outside a transaction on the connection
                    ' opened above.
                    FillDataTableBySPInTransazione(connection, Nothing, _storedSelezione, MyParams, _tabRISULTATI)

            End Select

            ' Clears the binding first; the stored procedure path refills the same table object,
            ' and resetting makes the grid rebind to the new rows.
            _dgvRicerca.DataSource = Nothing
            _dgvRicerca.DataSource = _tabRISULTATI
            _dgvRicerca.ClearSelection()
            _numeroRisultatiProdotti = _dgvRicerca.Rows.Count

            ' The index must be greater than 0 because row 0 is already at the top after
            ' rebinding. It is reset to -1 after use so a later search does not scroll again.
            If _INDICE_POSIZIONE_CLICCATA_PER_RIPRISTINO_SCROLL > 0 AndAlso _INDICE_POSIZIONE_CLICCATA_PER_RIPRISTINO_SCROLL <= _dgvRicerca.Rows.Count - 1 Then
                _dgvRicerca.FirstDisplayedScrollingRowIndex = _INDICE_POSIZIONE_CLICCATA_PER_RIPRISTINO_SCROLL
                _INDICE_POSIZIONE_CLICCATA_PER_RIPRISTINO_SCROLL = -1
            End If

            ' Also applies when multiple selection clears the box and nothing remains to pick.
            If filtro = "" And _numeroRisultatiProdotti = 0 Then Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(connection)
        End Try
    End Sub

    ''' <summary>
    ''' Records the selected row before the grid handles the key, so KeyUp can tell where Up
    ''' started. Suppressing Enter stops the grid from stepping to the next row, so KeyUp picks the
    ''' row the user was on.
    ''' </summary>
    Private Sub _dgvRicerca_KeyDown(sender As Object, e As KeyEventArgs) Handles _dgvRicerca.KeyDown
        Try
            _indiceRigaSelezionata = -1
            For Each row As DataGridViewRow In _dgvRicerca.SelectedRows
                _indiceRigaSelezionata = row.Index
            Next
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Copies the clicked row into the selection and writes its value into the box. It then
    ''' confirms at once through _pcbCheck_Click, so one click both picks and confirms.
    ''' </summary>
    Private Sub _dgvRicerca_Click(sender As Object, e As EventArgs) Handles _dgvRicerca.Click
        Try
            For Each row As DataGridViewRow In _dgvRicerca.SelectedRows
                Me._INDICE_POSIZIONE_CLICCATA_PER_RIPRISTINO_SCROLL = _dgvRicerca.FirstDisplayedScrollingRowIndex
                _lblTEST.Text = CStr(row.Index)
                Dim delta As String = CStr(_tabRISULTATI.Rows(row.Index).Item(_nomeCampoRicercaPer))
                ' True only when the text will actually change. Only then does a TextChanged run
                ' to consume and reset the flag.
                _selezioneDaLista = (_txtRicerca.Text <> delta)
                ' Clone copies only the schema; ImportRow then adds a copy of the one picked row.
                _tabSELEZIONATO = _tabRISULTATI.Clone
                _tabSELEZIONATO.ImportRow(_tabRISULTATI.Rows(row.Index))
                tabellaSelezionato = _tabSELEZIONATO
                _txtRicerca.Text = delta
                _txtRicerca.Focus()
                System.Windows.Forms.SendKeys.Send("{END}")
                _dgvRicerca.ClearSelection()
                _pcbCheck_Click(Nothing, Nothing)
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Enter picks the row like a click but does not confirm, leaving that to Enter in the box or
    ''' the check picture. Up returns to the box only from the first row.
    ''' </summary>
    Private Sub _dgvRicerca_KeyUp(sender As Object, e As KeyEventArgs) Handles _dgvRicerca.KeyUp
        Try
            If e.KeyCode = Keys.Enter Then
                For Each row As DataGridViewRow In _dgvRicerca.SelectedRows
                    _lblTEST.Text = CStr(row.Index)
                    Dim delta As String = CStr(_tabRISULTATI.Rows(row.Index).Item(_nomeCampoRicercaPer))
                    _selezioneDaLista = (_txtRicerca.Text <> delta)
                    _tabSELEZIONATO = _tabRISULTATI.Clone
                    _tabSELEZIONATO.ImportRow(_tabRISULTATI.Rows(row.Index))
                    tabellaSelezionato = _tabSELEZIONATO
                    _txtRicerca.Text = delta
                    _txtRicerca.Focus()
                    System.Windows.Forms.SendKeys.Send("{END}")
                    _dgvRicerca.ClearSelection()
                Next
            ElseIf e.KeyCode = Keys.Up Then
                For Each row As DataGridViewRow In _dgvRicerca.SelectedRows
                    ' _indiceRigaSelezionata holds the row selected before the key, so this returns to the box only
                    ' when Up was pressed on the first row.
                    If _indiceRigaSelezionata = 0 Then
                        _txtRicerca.Focus()
                        System.Windows.Forms.SendKeys.Send("{END}")
                    End If
                Next
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Leaving the grid forgets its selection, so a later KeyUp works from a fresh state.
    ''' </summary>
    Private Sub _dgvRicerca_LostFocus(sender As Object, e As EventArgs) Handles _dgvRicerca.LostFocus
        Try
            _indiceRigaSelezionata = -1
            _dgvRicerca.ClearSelection()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Confirms the current selection. In multiple-selection mode it clears the box, which reruns
    ''' the full search and drops the selection unless only one row remains. The grid click calls it
    ''' with Nothing arguments, which it never reads.
    ''' </summary>
    Private Sub _pcbCheck_Click(sender As Object, e As EventArgs) Handles _pcbCheck.Click
        Try
            If Not IsNothing(tabellaSelezionato) AndAlso tabellaSelezionato.Rows.Count > 0 Then
                ' Keeps the window visible only in multiple-selection mode; otherwise it is hidden
                ' before the event and closed after it.
                Me.Visible = _CONSENTI_RICERCA_MULTIPLA
                RaiseEvent valoreConfermato(tabellaSelezionato.Rows(0))
                ' SE E' DI RICERCA MULTIPLA NON CHIUDO IL FORM ++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                If _CONSENTI_RICERCA_MULTIPLA Then
                    Me.soloUnElemento = False
                    _txtRicerca.Text = ""
                Else
                    Close()
                End If
                '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Opens the on-screen keyboard as a modal dialog over the text box with the current text,
    ''' disposes it when it returns, and puts the focus back in the box.
    ''' </summary>
    Private Sub _btnKeyboard_Click(sender As Object, e As EventArgs) Handles _btnKeyboard.Click
        Try
            _frmTastieraGen = New V014_CommonKeyboard(_chiamante, Nothing, Decimal.Zero, Decimal.Zero, _txtRicerca.Text, "", _txtRicerca, 0)
            With _frmTastieraGen
                .specialModeExitWithoutSync = True
                .ShowDialog()
                .Dispose()
            End With
            _frmTastieraGen = Nothing
            _txtRicerca.Focus()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

End Class
