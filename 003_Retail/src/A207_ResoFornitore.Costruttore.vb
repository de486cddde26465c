' Builds a supplier-return form, holding its grid data in form-level DataTables plus running
' totals and cell-focus state shared by the rest of the partial class. The constructor runs in a
' fixed order: it creates the controls, calls the grid-format routines, stores the caller and the
' optional MDI container, and fixes the size and location. It then builds the rescaler from the
' MDI offsets, loads the images and texts, and finally binds each table to its grid. Any exception
' is passed to Msg.Err instead of propagating, so the form is still created.
Partial Public Class A207_ResoFornitore
    Inherits System.Windows.Forms.Form

#Region "Variabili & Oggetti"

    Dim _offsetMDIX As Decimal = Decimal.Zero
    Dim _offsetMDIY As Decimal = Decimal.Zero
    Dim _chiudi As Boolean = False
    Dim _codFornitore As String = String.Empty
    Dim _abilitaMultiFornitori As Boolean = False
    Dim _codDoc As String = String.Empty
    ''' <summary>
    ''' These tables exist for the form's whole life and become the grids' DataSource in the
    ''' constructor, so rows added or removed here show directly in the bound grids.
    ''' </summary>
    Dim TABELLAPRODOTTI As New DataTable("TABELLAPRODOTTI")
    Dim TABELLARICERCADESC As New DataTable("TABELLARICDESC")
    Dim TABELLARICERCACOD As New DataTable("TABELLARICCOD")
    Dim TABELLAUNITA As New DataTable("TABELLAUNITA")
    Dim TABELLARIFORDINE As New DataTable("TABELLARIFORDINE")

    Dim _VisualizzaOrdiniAnnoCorrente As Integer = 0 ' = 0 spuntato lanno , = 1 spuntato tutti gli anni
    Dim _editRigaCorpoOrdine As Boolean = False
    Dim _qta As Decimal = Decimal.Zero
    Dim _totaleRiga As Decimal = Decimal.Zero
    ''' <summary>
    ''' Holds a key code as an Integer and starts as Enter until another key is recorded.
    ''' </summary>
    Dim _buttonPressedOnCellGridForFocus As Integer = Keys.Enter
    Dim _nextRigaForFocusBeforeDelete As Long = -1


    ' Oggetti
    Dim _codCausale As String = String.Empty

    ' Creiamo il cell attivo di partenza
    Dim _indexRowForBackColorCell As Integer = -1
    Dim _indexColumnForBackColorCell As Integer = -1


    ''' <summary>
    ''' Created with the form, so it is never Nothing even before a supplier is chosen.
    ''' </summary>
    Dim _anaFornitore As New _Strutture.Fornitore

    'Variabili stringhe
    Dim _stringaFormattazione As String = String.Empty

    ''' <summary>
    ''' Works alongside the three totals below, which all start at zero.
    ''' </summary>
    Dim _tabellaAliquote As New DataTable("ALIQUOTE")
    Dim _totaleImponibile As Decimal = Decimal.Zero
    Dim _totaleIva As Decimal = Decimal.Zero
    Dim _totaleMerce As Decimal = Decimal.Zero

    Dim TABELLAHOLES As New DataTable("TABELLAHOLES")
#End Region

#Region "Costruttore"

    ''' <summary>
    ''' The offsets only matter when contenitoreMDI is not Nothing; otherwise they are discarded
    ''' further down.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object _
                 , ByVal contenitoreMDI As Form _
                 , ByVal offsetMDIX As Decimal _
                 , ByVal offsetMDIY As Decimal)
        Try
            '------------------------------------------
            'Inizializzazione della form
            '------------------------------------------

            Me.InitializeComponent()

            Me.formattagrigliaProdotti()
            Me.formattagrigliaRicercaXDescrizione()
            Me.formattagrigliaRicercaXCodiceFornitore()
            Me.formattagrigliaUnita()
            Me.formattagrigliaRifOrdine()
            Me.formattagrigliaHoles()

            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI

            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY

            'Non verranno effettuati rescale ne sul font della form ne generale
            'vengono settati solo i parametri relativi al rescaling della form
            With Me
                ' 827 by 640 is the design size and must match the last two arguments given to
                ' RidimensionamentoForm.
                .Width = 827
                .Height = 640
                ' Only the size is forced to 8.25, while the family and style are kept.
                .Font = New Font(.Font.FontFamily, 8.25D, .Font.Style)

                ' A child form sits at the container's origin, while a standalone form opens at
                ' 88,55.
                If Not IsNothing(Me._contenitoreMDI) Then
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(88, 55)
                End If
            End With


            If Not (IsNothing(Me._contenitoreMDI)) Then
                Me.MdiParent = Me._contenitoreMDI
            Else
                ' With no container, the rescaler receives only the global title and border
                ' values; for example, a passed offsetMDIY of 20 adds nothing.
                Me._offsetMDIX = Decimal.Zero
                Me._offsetMDIY = Decimal.Zero
            End If


            ' The rescaler is given a 1024x768 reference and the 827x640 design size, and it reads
            ' the offsets only after they have been finalised above.
            Me._CLSrescaleForm = New RidimensionamentoForm(Me _
                                                           , 1024 _
                                                           , 768 _
                                                           , Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + Me._offsetMDIY _
                                                           , Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + Me._offsetMDIX _
                                                           , Libreria_Impostazioni._VG_SCALING_bordoHeightFTW _
                                                           , Libreria_Impostazioni._VG_SCALING_offsetFonts _
                                                           , Libreria_Impostazioni._VG_SCALING_antisbordo _
                                                           , 827 _
                                                           , 640)


            'Caricamento delle immagini sui bottoni
            Me.CaricaImmagini()

            'Caricamento dei testi della form
            Me.CaricaTesti()


            If Libreria_Impostazioni._VG_errMode = 144 Then
            End If

            ' Binding comes after the format calls, so the tables are bound only once those
            ' routines have run.
            Me._dgv_Prodotti.DataSource = Me.TABELLAPRODOTTI
            Me._dgv_ListaXDescrizione.DataSource = Me.TABELLARICERCADESC
            Me._dgv_ListaXCodiceFornitore.DataSource = Me.TABELLARICERCACOD
            Me._dgv_unita.DataSource = Me.TABELLAUNITA
            Me._dgv_RifOrdine.DataSource = Me.TABELLARIFORDINE

            Me._cmbFornitore.Focus()


            '------------------------------------------
            'Fine inizializzazione della form
            '------------------------------------------
        Catch ex As Exception
            ' An error in any step skips all later steps, so the form can end up half initialised,
            ' for example with the grids left unbound.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

#End Region


End Class
