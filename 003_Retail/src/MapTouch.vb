''' <summary>
''' Table shapes of the restaurant map (PULSANTE.tipoTavolo, MapComponent.TIPO_TAVOLO). They come in
''' pairs of one size, the odd one square-cornered and the even one rounded. Sizes are counted in
''' map cells (columns x rows): 1-2 are 2x2, 3-4 3x2, 5-6 2x3, 7-8 3x3, 9-10 4x2, 11-12 2x4, 13-14 4x4.
''' </summary>
Public Enum TAVOLI As Byte
    ''' <summary>
    ''' DimensioneForma gives both values of a pair the same size, and MapComponent.OnPaint draws
    ''' even values rounded because it tests the value Mod 2. A PULSANTE left at its default has
    ''' tipoTavolo 0, which is not listed here: it counts as 2x2 and, being even, is drawn rounded.
    ''' </summary>
    QUADRATO_1X1 = 1
    ROTONDO_1X1 = 2
    RETTANGOLO_3X2 = 3
    OVALE_3X2 = 4
    RETTANGOLO_2X3 = 5
    OVALE_2X3 = 6
    QUADRATO_GRANDE = 7
    ROTONDO_GRANDE = 8
    RETTANGOLO_2X1 = 9
    OVALE_2X1 = 10
    RETTANGOLO_1X2 = 11
    OVALE_1X2 = 12
    QUADRATO_2X2 = 13
    ROTONDO_2X2 = 14
End Enum

''' <summary>
''' The table map of A180_MapTouch: a grid of XCELLE x YCELLE cells holding one MapComponent per
''' table. In operating mode a click selects a table (several while SELEZIONE_MULTIPLA_TRG is on)
''' and a swipe over free space raises MAGIC_SCROLL; in setup mode (MODALITAFUNZIONAMENTO True) a
''' click asks to add or edit a table and a drag moves it. AGGIORNA_PROPRIETA lays the states read
''' from SP_MAP_TOUCH_P_SELECT_PROPRIETA_PULSANTI over the tables.
''' </summary>
Public Class MapTouch
    Inherits Panel

#Region " Tipi pubblici "
    ''' <summary>
    ''' Values of column 5 of the state table. 0 and 4 are free tables, 1 and 5 booked ones, 2 and
    ''' 3 tables with an open bill.
    ''' </summary>
    Public Enum STATI_TAVOLO
        ''' <summary>
        ''' Zero is also what a fresh PULSANTE holds and what AGGIORNA_PROPRIETA assigns to a table
        ''' with no row. A column-5 number outside 0 to 5 still becomes a value of this type through
        ''' CType, and ColoreStato shows it as Neutro.
        ''' </summary>
        NON_ASSEGNATO = 0
        PRENOTATO = 1
        RISTORATIVO_OCCUPATO_STATICO = 2
        RISTORATIVO_OCCUPATO_CONPRENOTAZIONE = 3
        RISTORATIVO_INOCCUPAZIONE = 4
        INOCCUPAZIONE_CONPRENOTAZIONE = 5
    End Enum

    ''' <summary>
    ''' One table. label2 is the table name (the key of the state rows), label1, label3 and label4
    ''' the other lines shown; posX and posY the 1-based cell of the top-left corner.
    ''' </summary>
    Public Structure PULSANTE
        Dim label1 As String
        Dim label2 As String
        Dim label3 As String
        Dim label4 As String
        ''' <summary>
        ''' A table added with this set to True also goes into the selection list, so PULSANTI_ADD
        ''' can restore a previous selection.
        ''' </summary>
        Dim selezionato As Boolean
        ''' <summary>
        ''' PULSANTI_ADD stores this and DatiTavolo hands it back, but AGGIORNA_PROPRIETA never
        ''' changes it.
        ''' </summary>
        Dim numeroConto As Long
        Dim tipoTavolo As Byte
        Dim statoTavolo As STATI_TAVOLO
        Dim postiOccupati As Integer
        ''' <summary>
        ''' 1-based cell, so valid values run from 1 to XCELLE for posX and from 1 to YCELLE for
        ''' posY. TAVOLO_MOUSEUP converts the old value with CByte, which holds any cell of this
        ''' grid.
        ''' </summary>
        Dim posX As Integer
        Dim posY As Integer
        Dim clockNumber As Integer
        Dim codiceCliente As String
    End Structure
#End Region

#Region " Proprieta' private "
    ''' <summary>
    ''' Cell pixel size comes from integer division of the panel size by these counts. For example,
    ''' a width of 1000 gives 41 px per cell, so 24 cells cover 984 px and a 16 px strip remains on
    ''' the right.
    ''' </summary>
    Public Const XCELLE As Integer = 24
    Public Const YCELLE As Integer = 14

    ''' <summary>
    ''' Backs MODALITAFUNZIONAMENTO. True is setup mode, where clicks edit and drags move tables.
    ''' False is operating mode, where clicks select tables and swipes scroll.
    ''' </summary>
    Private _modalitaProgrammazione As Boolean = False
    Private _selezioneMultipla As Boolean = False
    Private _sfondo As Image = Nothing
    ''' <summary>
    ''' The textures are copied into each MapComponent when PULSANTI_ADD runs. Setting a texture
    ''' property later therefore only affects tables added after the change.
    ''' </summary>
    Private _textureNeutro As Image = Nothing
    Private _textureBlu As Image = Nothing
    Private _textureGiallo As Image = Nothing
    Private _textureRosso As Image = Nothing
    Private _textureVerde As Image = Nothing
    Private _textureViola As Image = Nothing
    Private _textureSedia As Image = Nothing
    Private _textureClock As Image = Nothing
    ''' <summary>Tables in the order they were selected.</summary>
    Private _selezionati As New List(Of MapComponent)

    ''' <summary>
    ''' The table under the last press. TAVOLO_MOUSEDOWN sets it, and TAVOLO_MOUSEUP and
    ''' PULSANTI_CLEAR clear it. TAVOLO_MOUSEMOVE ignores movement while it is Nothing.
    ''' </summary>
    Private _trascinato As MapComponent = Nothing
    ''' <summary>
    ''' Set when a drag in setup mode reaches a cell other than the table's own. Only a new press on
    ''' a table or on the panel resets it, so the Click belonging to the same gesture is still
    ''' ignored.
    ''' </summary>
    Private _trascinamentoAvvenuto As Boolean = False
    ''' <summary>
    ''' The requested top-left cell of the drag. It only means something while
    ''' _trascinamentoAvvenuto is True.
    ''' </summary>
    Private _cellaRichiestaX As Integer = 0
    Private _cellaRichiestaY As Integer = 0
    ''' <summary>
    ''' True only between a press and a release on free panel area. Presses on a table go to that
    ''' child control, so OnMouseUp ignores releases that do not match a press.
    ''' </summary>
    Private _mouseDownPanel As Boolean = False
    ''' <summary>
    ''' Panel-client pixel position of the press, which OnMouseUp measures the swipe from.
    ''' </summary>
    Private _inizioSwipe As Point
#End Region

#Region " Proprieta' pubbliche "
    Public Property MODALITAFUNZIONAMENTO() As Boolean
        Get
            Return _modalitaProgrammazione
        End Get
        Set(ByVal value As Boolean)
            _modalitaProgrammazione = value
        End Set
    End Property

    ''' <summary>
    ''' Turning this off keeps the current selection. The next click in single mode clears it
    ''' through DESELEZIONA_TUTTO.
    ''' </summary>
    Public Property SELEZIONE_MULTIPLA_TRG() As Boolean
        Get
            Return _selezioneMultipla
        End Get
        Set(ByVal value As Boolean)
            _selezioneMultipla = value
        End Set
    End Property

    Public Property TEXTURE_TAVOLO_NEUTRO() As Image
        Get
            Return _textureNeutro
        End Get
        Set(ByVal value As Image)
            _textureNeutro = value
        End Set
    End Property

    Public Property TEXTURE_TAVOLO_BLU() As Image
        Get
            Return _textureBlu
        End Get
        Set(ByVal value As Image)
            _textureBlu = value
        End Set
    End Property

    Public Property TEXTURE_TAVOLO_GIALLO() As Image
        Get
            Return _textureGiallo
        End Get
        Set(ByVal value As Image)
            _textureGiallo = value
        End Set
    End Property

    Public Property TEXTURE_TAVOLO_ROSSO() As Image
        Get
            Return _textureRosso
        End Get
        Set(ByVal value As Image)
            _textureRosso = value
        End Set
    End Property

    Public Property TEXTURE_TAVOLO_VERDE() As Image
        Get
            Return _textureVerde
        End Get
        Set(ByVal value As Image)
            _textureVerde = value
        End Set
    End Property

    Public Property TEXTURE_TAVOLO_VIOLA() As Image
        Get
            Return _textureViola
        End Get
        Set(ByVal value As Image)
            _textureViola = value
        End Set
    End Property

    Public Property TEXTURE_SEDIA() As Image
        Get
            Return _textureSedia
        End Get
        Set(ByVal value As Image)
            _textureSedia = value
        End Set
    End Property

    Public Property TEXTURE_CLOCK() As Image
        Get
            Return _textureClock
        End Get
        Set(ByVal value As Image)
            _textureClock = value
        End Set
    End Property

    ''' <summary>
    ''' Integer division with a floor of 1, so converting a pointer to a cell never divides by zero
    ''' even when the panel has no width. Table bounds use this value only in PULSANTI_ADD and after
    ''' a move.
    ''' </summary>
    Private ReadOnly Property WCELLA() As Integer
        Get
            Return Math.Max(1, Me.Width \ XCELLE)
        End Get
    End Property

    Private ReadOnly Property HCELLA() As Integer
        Get
            Return Math.Max(1, Me.Height \ YCELLE)
        End Get
    End Property
#End Region

#Region " Eventi pubblici "
    ''' <summary>
    ''' Raised only in operating mode, after the selection has changed, with a copy of the clicked
    ''' table.
    ''' </summary>
    Public Event PULSANTE_CLICK(ByVal pulsante As PULSANTE)
    ''' <summary>
    ''' Carries no table. A handler that needs one can read GET_SELEZIONATO.
    ''' </summary>
    Public Event PULSANTE_DOUBLECLICK()
    ''' <summary>
    ''' pulsanteNew already holds the new posX/posY. oldX and oldY are the cell the table left.
    ''' </summary>
    Public Event PULSANTE_SPOSTATO(ByVal pulsanteNew As PULSANTE, ByVal oldX As Byte, ByVal oldY As Byte)
    ''' <summary>0 and 2 ask for the previous group, 1 and 3 for the next one.</summary>
    Public Event MAGIC_SCROLL(ByVal direzione As Byte)
    ''' <summary>
    ''' inAggiornamento is True when an existing table was clicked and False for free space. Each
    ''' forma_NN_OK tells whether shape NN fits with its corner at the pulsante's posX/posY.
    ''' </summary>
    Public Event INSERISCI_MODIFICA_PULSANTE(ByVal inAggiornamento As Boolean, ByVal pulsante As PULSANTE,
                                             ByVal forma_01_OK As Boolean, ByVal forma_02_OK As Boolean, ByVal forma_03_OK As Boolean, ByVal forma_04_OK As Boolean,
                                             ByVal forma_05_OK As Boolean, ByVal forma_06_OK As Boolean, ByVal forma_07_OK As Boolean, ByVal forma_08_OK As Boolean,
                                             ByVal forma_09_OK As Boolean, ByVal forma_10_OK As Boolean, ByVal forma_11_OK As Boolean, ByVal forma_12_OK As Boolean,
                                             ByVal forma_13_OK As Boolean, ByVal forma_14_OK As Boolean)
#End Region

#Region " Gestione MapTouch "
    ''' <summary>
    ''' The panel is painted in one pass into a back buffer, which keeps the stretched background
    ''' and the tables from flickering on redraw.
    ''' </summary>
    Public Sub New()
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.DoubleBuffered = True
    End Sub

    ''' <summary>
    ''' The image is stretched to the whole panel, while the cell grid uses integer cell sizes, so
    ''' the two can differ by the leftover strip.
    ''' </summary>
    Public Sub SETBACKGROUND(ByVal immagineSfondo As Image)
        _sfondo = immagineSfondo
        Me.BackgroundImage = immagineSfondo
        Me.BackgroundImageLayout = ImageLayout.Stretch
    End Sub

    ''' <summary>
    ''' Size in cells of a table shape; a value outside 1 to 14 counts as 2x2.
    ''' </summary>
    Public Shared Function DimensioneForma(ByVal forma As Byte) As Size
        ' Example: forma 9 gives 4x2 and forma 0 or 15 gives 2x2. Width is columns and height is
        ' rows, in cells, not pixels.
        Select Case forma
            Case 3, 4 : Return New Size(3, 2)
            Case 5, 6 : Return New Size(2, 3)
            Case 7, 8 : Return New Size(3, 3)
            Case 9, 10 : Return New Size(4, 2)
            Case 11, 12 : Return New Size(2, 4)
            Case 13, 14 : Return New Size(4, 4)
            Case Else : Return New Size(2, 2)
        End Select
    End Function

    ''' <summary>
    ''' Colour state shown for a table state: free green, booked yellow, open bill red, free table
    ''' being served blue, booked table being served violet.
    ''' </summary>
    Public Shared Function ColoreStato(ByVal stato As STATI_TAVOLO) As MapComponent.StatoTavolo
        Select Case stato
            Case STATI_TAVOLO.NON_ASSEGNATO : Return MapComponent.StatoTavolo.Verde
            Case STATI_TAVOLO.PRENOTATO : Return MapComponent.StatoTavolo.Giallo
            Case STATI_TAVOLO.RISTORATIVO_OCCUPATO_STATICO, STATI_TAVOLO.RISTORATIVO_OCCUPATO_CONPRENOTAZIONE : Return MapComponent.StatoTavolo.Rosso
            Case STATI_TAVOLO.RISTORATIVO_INOCCUPAZIONE : Return MapComponent.StatoTavolo.Blu
            Case STATI_TAVOLO.INOCCUPAZIONE_CONPRENOTAZIONE : Return MapComponent.StatoTavolo.Viola
            ' Any value beyond the six named states, such as 6 cast from the state table, is shown
            ' in the neutral texture or silver.
            Case Else : Return MapComponent.StatoTavolo.Neutro
        End Select
    End Function

    ''' <summary>
    ''' The table is placed where posX/posY say without calling CONTROLLO_SPAZIO_LIBERO, so the
    ''' caller decides whether the cells are free. label2 should be unique, because
    ''' AGGIORNA_PROPRIETA gives every table with the same trimmed name the same row.
    ''' </summary>
    Public Sub PULSANTI_ADD(ByVal pulsToAdd As PULSANTE)
        Dim tavolo As New MapComponent
        With tavolo
            .IMG_TAVOLO_NEUTRO = _textureNeutro
            .IMG_TAVOLO_BLU = _textureBlu
            .IMG_TAVOLO_GIALLO = _textureGiallo
            .IMG_TAVOLO_ROSSO = _textureRosso
            .IMG_TAVOLO_VERDE = _textureVerde
            .IMG_TAVOLO_VIOLA = _textureViola
            .IMG_SEDIA = _textureSedia
            .IMG_CLOCK = _textureClock
            ' OnPaint leaves the corners outside a rounded shape unpainted, so they show this
            ' colour instead of the panel background image.
            .BackColor = Me.BackColor
            .XINGRID = pulsToAdd.posX
            .YINGRID = pulsToAdd.posY
            .TIPO_TAVOLO = pulsToAdd.tipoTavolo
            .NUMERO_CONTO = pulsToAdd.numeroConto
            .LABEL2 = pulsToAdd.label2
            .SELEZIONATO = pulsToAdd.selezionato
            ' Uses the same setter as AGGIORNA_PROPRIETA, so the colour state always comes from
            ' ColoreStato of the raw state.
            ImpostaStato(tavolo, pulsToAdd.statoTavolo, pulsToAdd.label1, pulsToAdd.label3, pulsToAdd.label4, pulsToAdd.postiOccupati, pulsToAdd.clockNumber, pulsToAdd.codiceCliente)
        End With
        ' Bounds are set before the control is shown, so it never appears at 0,0 first.
        PosizionaTavolo(tavolo)
        Me.Controls.Add(tavolo)
        If tavolo.SELEZIONATO Then _selezionati.Add(tavolo)
        ' The table receives its own mouse events, so a press on it never reaches the panel's
        ' OnMouseDown and cannot start a swipe.
        AddHandler tavolo.Click, AddressOf GESTIONECLICK
        AddHandler tavolo.DoubleClick, AddressOf GESTIONEDOUBLECLICK
        AddHandler tavolo.MouseDown, AddressOf TAVOLO_MOUSEDOWN
        AddHandler tavolo.MouseMove, AddressOf TAVOLO_MOUSEMOVE
        AddHandler tavolo.MouseUp, AddressOf TAVOLO_MOUSEUP
    End Sub

    ''' <summary>
    ''' Removes the tables only: other children (the hidden texture holders of the designer) stay.
    ''' </summary>
    Public Sub PULSANTI_CLEAR()
        ' ElencoTavoli returns a separate list, so removing controls here does not disturb the
        ' loop.
        For Each tavolo As MapComponent In ElencoTavoli()
            Me.Controls.Remove(tavolo)
            tavolo.Dispose()
        Next
        ' The selection held references to the disposed tables and must not outlive them.
        _selezionati.Clear()
        _trascinato = Nothing
    End Sub

    ''' <summary>
    ''' Lays a state table over the tables: the row whose column 0 equals a table's name gives
    ''' label1 (column 1), label3 (2), label4 (3), seats (4) and state (5), and where present the
    ''' clock number (6) and the customer code (7). A table without a row is free and blank.
    ''' </summary>
    Public Sub AGGIORNA_PROPRIETA(ByVal statoTavoli As DataTable)
        ' Each table scans the rows in order, and the first row whose trimmed column 0 equals the
        ' trimmed name wins. A cell in column 4, 5 or 6 that CInt cannot convert raises an
        ' exception out of this method.
        For Each tavolo As MapComponent In ElencoTavoli()
            Dim riga As DataRow = Nothing
            ' A Nothing table resets every table to free and blank.
            If Not IsNothing(statoTavoli) Then
                For Each r As DataRow In statoTavoli.Rows
                    If Testo(r, 0).Trim = tavolo.LABEL2.Trim Then riga = r : Exit For
                Next
            End If
            If IsNothing(riga) Then
                ImpostaStato(tavolo, STATI_TAVOLO.NON_ASSEGNATO, "", "", "", 0, 0, "")
            Else
                ' Columns 6 and 7 may be missing, because Numero and Testo return 0 and "" for
                ' absent columns or DBNull.
                ImpostaStato(tavolo, CType(Numero(riga, 5), STATI_TAVOLO), Testo(riga, 1), Testo(riga, 2), Testo(riga, 3),
                             Numero(riga, 4), Numero(riga, 6), Testo(riga, 7))
            End If
        Next
    End Sub

    ''' <summary>
    ''' The last table selected, with selezionato False when there is none. numeroSelezionati gets
    ''' how many tables are selected.
    ''' </summary>
    Public Function GET_SELEZIONATO(Optional ByRef numeroSelezionati As Integer = 0) As PULSANTE
        ' The count is written even when no table is selected.
        numeroSelezionati = _selezionati.Count
        If _selezionati.Count = 0 Then Return New PULSANTE
        ' The newest entry of _selezionati, returned as a copy, so changing it does not touch the
        ' table.
        Return DatiTavolo(_selezionati(_selezionati.Count - 1))
    End Function

    ''' <summary>The selected tables in the order they were selected.</summary>
    Public Function GET_SELEZIONATI(ByRef numeroSelezionati As Integer) As PULSANTE()
        numeroSelezionati = _selezionati.Count
        ' With no selection the bound is -1, which gives an empty array, not an error.
        Dim risultato(_selezionati.Count - 1) As PULSANTE
        For i As Integer = 0 To _selezionati.Count - 1
            risultato(i) = DatiTavolo(_selezionati(i))
        Next
        Return risultato
    End Function

    ''' <summary>
    ''' Raises no event, and only clears tables that are in the list.
    ''' </summary>
    Public Sub DESELEZIONA_TUTTO()
        For Each tavolo As MapComponent In _selezionati
            tavolo.SELEZIONATO = False
        Next
        _selezionati.Clear()
    End Sub

    ''' <summary>
    ''' True when a table of the given shape fits with its top-left corner at (x, y): inside the
    ''' grid and over no other table but escluso.
    ''' </summary>
    Public Function CONTROLLO_SPAZIO_LIBERO(ByVal x As Integer, ByVal y As Integer, ByVal forma As Byte, Optional ByVal escluso As MapComponent = Nothing) As Boolean
        ' Example: forma 13 (4x4) at (22,1) gives 22+3=25 > 24, so False. At (21,11) it spans
        ' columns 21 to 24 and rows 11 to 14, so it passes the bounds test.
        Dim dimensione As Size = DimensioneForma(forma)
        If x < 1 Or y < 1 Or x + dimensione.Width - 1 > XCELLE Or y + dimensione.Height - 1 > YCELLE Then Return False
        ' Rectangles are in cell units. IntersectsWith is false for rectangles that only touch, so
        ' a 2-wide table at x=1 and a new one at x=3 may sit side by side.
        Dim area As New Rectangle(x, y, dimensione.Width, dimensione.Height)
        For Each tavolo As MapComponent In ElencoTavoli()
            ' Compared by reference. Passing the table being moved or edited lets its own current
            ' cells count as free, and Nothing excludes nothing.
            If tavolo Is escluso Then Continue For
            Dim d As Size = DimensioneForma(tavolo.TIPO_TAVOLO)
            If area.IntersectsWith(New Rectangle(tavolo.XINGRID, tavolo.YINGRID, d.Width, d.Height)) Then Return False
        Next
        Return True
    End Function
#End Region

#Region " Funzioni di supporto "
    ''' <summary>
    ''' A snapshot of the child controls that are tables; other children, such as designer image
    ''' holders, are skipped.
    ''' </summary>
    Private Function ElencoTavoli() As List(Of MapComponent)
        Dim lista As New List(Of MapComponent)
        For Each c As Control In Me.Controls
            If TypeOf c Is MapComponent Then lista.Add(CType(c, MapComponent))
        Next
        Return lista
    End Function

    ''' <summary>
    ''' A missing column or DBNull gives "", and other values go through CStr, so a number arrives
    ''' as its text.
    ''' </summary>
    Private Shared Function Testo(ByVal riga As DataRow, ByVal colonna As Integer) As String
        If colonna >= riga.Table.Columns.Count OrElse IsDBNull(riga(colonna)) Then Return ""
        Return CStr(riga(colonna))
    End Function

    Private Shared Function Numero(ByVal riga As DataRow, ByVal colonna As Integer) As Integer
        If colonna >= riga.Table.Columns.Count OrElse IsDBNull(riga(colonna)) Then Return 0
        Return CInt(riga(colonna))
    End Function

    ''' <summary>
    ''' STATO keeps the raw database state for DatiTavolo, while STATO_TAVOLO drives the colour.
    ''' Both must be set together.
    ''' </summary>
    Private Sub ImpostaStato(ByVal tavolo As MapComponent, ByVal stato As STATI_TAVOLO, ByVal label1 As String, ByVal label3 As String, ByVal label4 As String,
                             ByVal posti As Integer, ByVal clock As Integer, ByVal codiceCliente As String)
        With tavolo
            .STATO = stato
            .STATO_TAVOLO = ColoreStato(stato)
            .LABEL1 = label1
            .LABEL3 = label3
            .LABEL4 = label4
            .POSTI_OCCUPATI = posti
            .CLOCKNUMBER = clock
            .CODICE_CLIENTE = codiceCliente
            ' The label, seat, clock and customer fields are plain fields with no repaint of their
            ' own, so this Invalidate is what makes the new values appear.
            .Invalidate()
        End With
    End Sub

    ''' <summary>
    ''' Example: with WCELLA 40 and HCELLA 50, type 3 (3x2) at cell (2,3) gets left 40, top 100,
    ''' width 120 and height 100.
    ''' </summary>
    Private Sub PosizionaTavolo(ByVal tavolo As MapComponent)
        Dim dimensione As Size = DimensioneForma(tavolo.TIPO_TAVOLO)
        tavolo.SetBounds(WCELLA * (tavolo.XINGRID - 1), HCELLA * (tavolo.YINGRID - 1), WCELLA * dimensione.Width, HCELLA * dimensione.Height)
    End Sub

    ''' <summary>
    ''' Builds a fresh copy of the table's data, so the events and GET_ functions never hand out the
    ''' control itself.
    ''' </summary>
    Private Function DatiTavolo(ByVal tavolo As MapComponent) As PULSANTE
        Dim p As New PULSANTE
        With p
            .label1 = tavolo.LABEL1
            .label2 = tavolo.LABEL2
            .label3 = tavolo.LABEL3
            .label4 = tavolo.LABEL4
            .selezionato = tavolo.SELEZIONATO
            .numeroConto = tavolo.NUMERO_CONTO
            .tipoTavolo = tavolo.TIPO_TAVOLO
            .statoTavolo = tavolo.STATO
            .postiOccupati = tavolo.POSTI_OCCUPATI
            .posX = tavolo.XINGRID
            .posY = tavolo.YINGRID
            .clockNumber = tavolo.CLOCKNUMBER
            .codiceCliente = tavolo.CODICE_CLIENTE
        End With
        Return p
    End Function

    ''' <summary>
    ''' The array is indexed by shape value, so element 0 stays unused. All 14 shapes are tested at
    ''' the same corner, with escluso deciding whether the table's own cells count as free.
    ''' </summary>
    Private Sub RichiediInserimentoModifica(ByVal inAggiornamento As Boolean, ByVal p As PULSANTE, ByVal escluso As MapComponent)
        Dim ok(14) As Boolean
        For forma As Byte = 1 To 14
            ok(forma) = CONTROLLO_SPAZIO_LIBERO(p.posX, p.posY, forma, escluso)
        Next
        RaiseEvent INSERISCI_MODIFICA_PULSANTE(inAggiornamento, p, ok(1), ok(2), ok(3), ok(4), ok(5), ok(6), ok(7), ok(8), ok(9), ok(10), ok(11), ok(12), ok(13), ok(14))
    End Sub
#End Region

#Region " Gestione mouse dei tavoli "
    Private Sub GESTIONECLICK(ByVal sender As Object, ByVal e As EventArgs)
        Dim tavolo As MapComponent = CType(sender, MapComponent)
        ' The click that ends a drag is not a click on the table.
        If _trascinamentoAvvenuto Then Exit Sub
        If _modalitaProgrammazione Then
            RichiediInserimentoModifica(True, DatiTavolo(tavolo), tavolo)
        Else
            If _selezioneMultipla Then
                ' In multiple selection each click toggles the table, and the list keeps the order
                ' of selection.
                tavolo.SELEZIONATO = Not tavolo.SELEZIONATO
                If tavolo.SELEZIONATO Then _selezionati.Add(tavolo) Else _selezionati.Remove(tavolo)
            Else
                ' In single selection, clicking the already selected table keeps it selected and
                ' raises PULSANTE_CLICK again.
                DESELEZIONA_TUTTO()
                tavolo.SELEZIONATO = True
                _selezionati.Add(tavolo)
            End If
            RaiseEvent PULSANTE_CLICK(DatiTavolo(tavolo))
        End If
    End Sub

    Private Sub GESTIONEDOUBLECLICK(ByVal sender As Object, ByVal e As EventArgs)
        ' Only raised in operating mode; in setup mode the click already asked for an edit.
        If Not _modalitaProgrammazione Then RaiseEvent PULSANTE_DOUBLECLICK()
    End Sub

    Private Sub TAVOLO_MOUSEDOWN(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Any mouse button records the table, but only a left-button move in setup mode turns the
        ' press into a drag.
        _trascinato = CType(sender, MapComponent)
        _trascinamentoAvvenuto = False
    End Sub

    ''' <summary>
    ''' In setup mode the cell under the pointer becomes the requested top-left corner of the
    ''' dragged table.
    ''' </summary>
    Private Sub TAVOLO_MOUSEMOVE(ByVal sender As Object, ByVal e As MouseEventArgs)
        If Not _modalitaProgrammazione OrElse IsNothing(_trascinato) OrElse e.Button <> MouseButtons.Left Then Exit Sub
        ' e.Location is relative to the table, so it is converted through screen coordinates into
        ' panel coordinates.
        Dim punto As Point = Me.PointToClient(_trascinato.PointToScreen(e.Location))
        ' Example: panel x 130 with WCELLA 40 gives 130\40=3, so column 4. The cell under the
        ' pointer becomes the top-left corner, not the cell the table was grabbed by.
        Dim x As Integer = punto.X \ WCELLA + 1
        Dim y As Integer = punto.Y \ HCELLA + 1
        ' A cell outside the grid is still recorded here; CONTROLLO_SPAZIO_LIBERO rejects it on
        ' release.
        If x <> _trascinato.XINGRID Or y <> _trascinato.YINGRID Then
            _trascinamentoAvvenuto = True
            _cellaRichiestaX = x
            _cellaRichiestaY = y
        End If
    End Sub

    Private Sub TAVOLO_MOUSEUP(ByVal sender As Object, ByVal e As MouseEventArgs)
        Try
            ' The table moves only after a real drag onto cells that are inside the grid and free
            ' of other tables. Otherwise it stays where it was, and no event is raised.
            If _trascinamentoAvvenuto AndAlso Not IsNothing(_trascinato) AndAlso CONTROLLO_SPAZIO_LIBERO(_cellaRichiestaX, _cellaRichiestaY, _trascinato.TIPO_TAVOLO, _trascinato) Then
                Dim oldX As Byte = CByte(_trascinato.XINGRID)
                Dim oldY As Byte = CByte(_trascinato.YINGRID)
                _trascinato.XINGRID = _cellaRichiestaX
                _trascinato.YINGRID = _cellaRichiestaY
                ' The control is repositioned before the event, so handlers already see it in its
                ' new place.
                PosizionaTavolo(_trascinato)
                RaiseEvent PULSANTE_SPOSTATO(DatiTavolo(_trascinato), oldX, oldY)
            End If
        Finally
            _trascinato = Nothing
        End Try
    End Sub
#End Region

#Region " Gestione mouse del pannello "
    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        _mouseDownPanel = True
        _inizioSwipe = e.Location
        ' A press on free space cancels any leftover drag flag, so the next table click counts.
        _trascinamentoAvvenuto = False
        MyBase.OnMouseDown(e)
    End Sub

    ''' <summary>
    ''' A press and release at least one cell apart is a swipe (operating mode only); horizontal
    ''' movement wins. A release in the same cell is a click on free space, which in setup mode
    ''' asks to add a table there.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        ' Base first, so MouseUp subscribers run before a swipe or insert request.
        MyBase.OnMouseUp(e)
        If Not _mouseDownPanel Then Exit Sub
        _mouseDownPanel = False
        ' Integer division truncates toward zero. With WCELLA 40, a 39 px move gives 0 and counts
        ' as a click, 40 px gives 1, and -45 px gives -1.
        Dim dx As Integer = (e.X - _inizioSwipe.X) \ WCELLA
        Dim dy As Integer = (e.Y - _inizioSwipe.Y) \ HCELLA
        ' In setup mode a swipe does nothing at all.
        If dx <> 0 Or dy <> 0 Then
            If _modalitaProgrammazione Then Exit Sub
            ' Horizontal movement is checked first. For example, dx=1 and dy=-5 still raise 1.
            If dx <= -1 Then
                RaiseEvent MAGIC_SCROLL(0)
            ElseIf dx >= 1 Then
                RaiseEvent MAGIC_SCROLL(1)
            ElseIf dy <= -1 Then
                RaiseEvent MAGIC_SCROLL(2)
            Else
                ' Only reached with dx=0 and dy>=1.
                RaiseEvent MAGIC_SCROLL(3)
            End If
        ElseIf _modalitaProgrammazione Then
            Dim p As New PULSANTE
            ' Example: e.X 85 with WCELLA 40 gives 85\40=2, so column 3.
            p.posX = e.X \ WCELLA + 1
            p.posY = e.Y \ HCELLA + 1
            ' The proposed shape is value 1, a 2x2 table. The forma flags tell the handler which
            ' other shapes would fit.
            p.tipoTavolo = TAVOLI.QUADRATO_1X1
            p.label1 = "" : p.label2 = "" : p.label3 = "" : p.label4 = "" : p.codiceCliente = ""
            ' Clicks in the leftover strip past the last cell fall outside the grid. For example,
            ' width 1000 gives 41 px cells, and x=990 gives cell 25, so nothing is requested.
            If p.posX > XCELLE Or p.posY > YCELLE Then Exit Sub
            RichiediInserimentoModifica(False, p, Nothing)
        End If
    End Sub
#End Region

#Region " MapComponent "
    ''' <summary>
    ''' One table on the map (also the preview of A182): the shape in the colour or texture of its
    ''' state, the four label lines, the seats and the clock number, and a frame when selected.
    ''' </summary>
    Public Class MapComponent
        Inherits Control

        ''' <summary>
        ''' The colour shown, as chosen by MapTouch.ColoreStato; it is kept apart from the raw
        ''' STATO.
        ''' </summary>
        Public Enum StatoTavolo
            Neutro = 0
            Verde
            Giallo
            Rosso
            Blu
            Viola
        End Enum

        ''' <summary>
        ''' A state whose image is Nothing is drawn as a solid filled shape in Colore() instead.
        ''' </summary>
        Public IMG_TAVOLO_NEUTRO As Image = Nothing
        Public IMG_TAVOLO_BLU As Image = Nothing
        Public IMG_TAVOLO_GIALLO As Image = Nothing
        Public IMG_TAVOLO_ROSSO As Image = Nothing
        Public IMG_TAVOLO_VERDE As Image = Nothing
        Public IMG_TAVOLO_VIOLA As Image = Nothing
        Public IMG_SEDIA As Image = Nothing
        Public IMG_CLOCK As Image = Nothing
        ''' <summary>
        ''' Plain fields with no repaint. After changing one, call Invalidate, as ImpostaStato does.
        ''' </summary>
        Public LABEL1 As String = ""
        Public LABEL2 As String = ""
        Public LABEL3 As String = ""
        Public LABEL4 As String = ""
        Public CLOCKNUMBER As Integer = 0
        Public POSTI_OCCUPATI As Integer = 0
        Public NUMERO_CONTO As Long = 0
        Public CODICE_CLIENTE As String = ""
        ''' <summary>
        ''' Changing these does not move the control; PosizionaTavolo converts them to pixel bounds.
        ''' </summary>
        Public XINGRID As Integer = 0
        Public YINGRID As Integer = 0
        ''' <summary>The table state as read from the database.</summary>
        Public STATO As STATI_TAVOLO = STATI_TAVOLO.NON_ASSEGNATO
        Private _tipoTavolo As Byte = TAVOLI.QUADRATO_1X1
        Private _statoTavolo As StatoTavolo = StatoTavolo.Neutro
        Private _selezionato As Boolean = False

        Public Sub New()
            ' ResizeRedraw repaints the table whenever SetBounds changes its size, so shape and
            ' font follow the new size.
            Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property TIPO_TAVOLO() As Byte
            Get
                Return _tipoTavolo
            End Get
            Set(ByVal value As Byte)
                _tipoTavolo = value
                Me.Invalidate()
            End Set
        End Property

        Public Property STATO_TAVOLO() As StatoTavolo
            Get
                Return _statoTavolo
            End Get
            Set(ByVal value As StatoTavolo)
                _statoTavolo = value
                Me.Invalidate()
            End Set
        End Property

        Public Property SELEZIONATO() As Boolean
            Get
                Return _selezionato
            End Get
            Set(ByVal value As Boolean)
                _selezionato = value
                Me.Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Returns Nothing when the texture for the current state was never set, which sends
        ''' OnPaint to the solid colour.
        ''' </summary>
        Private Function Texture() As Image
            Select Case _statoTavolo
                Case StatoTavolo.Verde : Return IMG_TAVOLO_VERDE
                Case StatoTavolo.Giallo : Return IMG_TAVOLO_GIALLO
                Case StatoTavolo.Rosso : Return IMG_TAVOLO_ROSSO
                Case StatoTavolo.Blu : Return IMG_TAVOLO_BLU
                Case StatoTavolo.Viola : Return IMG_TAVOLO_VIOLA
                Case Else : Return IMG_TAVOLO_NEUTRO
            End Select
        End Function

        Private Function Colore() As Color
            Select Case _statoTavolo
                Case StatoTavolo.Verde : Return Color.LimeGreen
                Case StatoTavolo.Giallo : Return Color.Gold
                Case StatoTavolo.Rosso : Return Color.Red
                Case StatoTavolo.Blu : Return Color.DodgerBlue
                Case StatoTavolo.Viola : Return Color.MediumOrchid
                Case Else : Return Color.Silver
            End Select
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            ' Inset by 3 px on each side, leaving room for the 3 px selection frame at 1,1.
            ' Math.Max keeps the size positive on very small controls.
            Dim area As New Rectangle(3, 3, Math.Max(1, Me.Width - 7), Math.Max(1, Me.Height - 7))
            ' Even values, including 0, are rounded.
            Dim rotondo As Boolean = (_tipoTavolo Mod 2 = 0)
            Dim immagine As Image = Texture()
            ' A texture is stretched into the area whatever the shape value, so the image itself
            ' has to show the round or square outline.
            If Not IsNothing(immagine) Then
                g.DrawImage(immagine, area)
            Else
                Using pennello As New SolidBrush(Colore())
                    If rotondo Then g.FillEllipse(pennello, area) Else g.FillRectangle(pennello, area)
                End Using
                If rotondo Then g.DrawEllipse(Pens.DimGray, area) Else g.DrawRectangle(Pens.DimGray, area)
            End If
            If _selezionato Then
                Using bordo As New Pen(Color.Black, 3)
                    g.DrawRectangle(bordo, 1, 1, Me.Width - 3, Me.Height - 3)
                End Using
            End If

            ' Empty labels still take a line, so LABEL2 always stays the second of the four
            ' centred lines.
            Dim righe As String = String.Join(ControlChars.Lf, New String() {LABEL1, LABEL2, LABEL3, LABEL4})
            Using formato As New StringFormat()
                formato.Alignment = StringAlignment.Center
                formato.LineAlignment = StringAlignment.Center
                ' Example: a 72 px tall table gives 72/9 = 8 pt. At 120 px the size would be 13.3
                ' but is capped at 11, and below 54 px it stays at 6.
                Using carattere As New Font("Arial", Math.Max(6.0F, Math.Min(11.0F, Me.Height / 9.0F)), FontStyle.Bold)
                    g.DrawString(righe, carattere, Brushes.Black, New RectangleF(0, 0, Me.Width, Me.Height), formato)
                    ' Example: a height of 72 gives 12 px icons, and the minimum is 8.
                    Dim icona As Integer = Math.Max(8, Me.Height \ 6)
                    ' The seat count is drawn next to the chair even when IMG_SEDIA is Nothing.
                    If POSTI_OCCUPATI > 0 Then
                        If Not IsNothing(IMG_SEDIA) Then g.DrawImage(IMG_SEDIA, 5, Me.Height - icona - 5, icona, icona)
                        g.DrawString(CStr(POSTI_OCCUPATI), carattere, Brushes.Black, 7 + icona, Me.Height - icona - 5)
                    End If
                    If CLOCKNUMBER > 0 Then
                        ' The clock icon and its number are placed from the right edge: the icon
                        ' at Width-2*icona-10 and the number at Width-icona-8.
                        If Not IsNothing(IMG_CLOCK) Then g.DrawImage(IMG_CLOCK, Me.Width - 2 * icona - 10, Me.Height - icona - 5, icona, icona)
                        g.DrawString(CStr(CLOCKNUMBER), carattere, Brushes.Black, Me.Width - icona - 8, Me.Height - icona - 5)
                    End If
                End Using
            End Using
        End Sub
    End Class
#End Region

End Class
