' Lets the user set the printer, paper, orientation, margins, label count and a grid of repeated
' tiles, shows a scrollable preview of the page and prints it. The constructor prepares the window
' and calls INIZIALIZZA, which loads printer defaults into _docToPrint, copies them into the
' controls and recomputes the page geometry. The control handlers keep the fields and
' _docToPrint.DefaultPageSettings in step, then call AGGIORNA_AREA_STAMPA. PREVIEW_STAMPA is the
' one drawing routine, used by the picture box Paint event for the preview and by the PrintPage
' event for printing, so both paths place boxes the same way. The page geometry fields and
' _paginaCorrente are the state these paths share.
Imports System.ComponentModel

Partial Public Class A300_LabelSystem
    Inherits Form

#Region "Variabili"

#End Region 'Variabili

#Region "Init/End"

    ''' <summary>
    ''' Builds the form at a fixed 850x650 size, attaches it to the given MDI container if there is
    ''' one, sets up rescaling and then runs INIZIALIZZA. Any exception from these steps, including
    ''' those rethrown by INIZIALIZZA, is caught here and passed to Msg.Err.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        ' Chiamata richiesta da Progettazione Windows Form
        Try
            InitializeComponent()

            '_______________________________________________
            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY
            '_______________________________________________

            Me.Width = 850
            Me.Height = 650
            ' Keeps the current font family and style and only sets the size to 8.25.
            Me.Font = New Font(Me.Font.FontFamily, 8.25, Me.Font.Style)
            Me.Location = New Point(0, 0)

            If Not IsNothing(Me._contenitoreMDI) Then
                Me.MdiParent = Me._contenitoreMDI
            Else
                ' With no MDI container the offsets are zeroed before they are added to the title
                ' and border sizes passed to RidimensionamentoForm.
                Me._offsetMDIX = 0
                Me._offsetMDIY = 0
            End If

            'GESTIONE FINESTRA APERTA DENTRO MDI FORM
            Me._CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + Me._offsetMDIY, _VG_SCALING_bordoWidthFTW + Me._offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 850, 650)

            CaricaImmagini()
            CaricaTesti()

            If _VG_errMode = 144 Then
            End If

            ' INIZIALIZZA rethrows its errors, so a failure there ends in the Catch below and the
            ' form keeps whatever state was reached.
            INIZIALIZZA()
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
                ' The leading spaces are part of the caption shown in the title bar.
                .Text = "   LabelSystem"
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        'NON USARE E (copia non modificabile)
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' The rescaling helper created in the constructor is disposed, and its reference
            ' cleared, only once the form has closed.
            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing

            ' A False result from F_Application.Clean_GC is turned into an exception, which the
            ' Catch below reports.
            If Not F_Application.Clean_GC() Then
                'Blocco le applicazione in modo da lasciarla in uno stato di leak e prevenirne l'uso
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Closing goes through the normal Close path, so Me_Closing and Me_FormClosed run and the
    ''' rescaling helper is released.
    ''' </summary>
    Private Sub btnAnnulla_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnAnnulla.Click
        Try
            'close
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
#End Region 'Init/End


#Region "Inizializzazione"

    ''' <summary>
    ''' Runs once from the constructor and sets the starting state: printer name and paper format
    ''' from the global LabelSystem settings, landscape orientation and 30-unit margins, one label,
    ''' insert mode, the font list, tile defaults, predefined queries and the custom table.
    ''' Exceptions are rethrown to the constructor.
    ''' </summary>
    Private Sub INIZIALIZZA()
        Try
            'DEFAULT IMPOSTAZIONI FOGLIO E CARTA
            With Me
                ' Assigning _prtFormatoCarta goes through its property setter, which also updates
                ' the label that shows the chosen format.
                ._prtName = _VG_LabelSystem_PrinterName
                ._prtFormatoCarta = _VG_LabelSystem_PrinterFormat

                ._foglioORIZ = True
                ._foglioMargineSup = 30
                ._foglioMargineInf = 30
                ._foglioMargineSx = 30
                ._foglioMargineDx = 30
            End With

            With Me._docToPrint
                ' With an empty printer name the whole block is skipped and _docToPrint keeps its
                ' default printer and page settings, but the fields and controls are still filled
                ' from the defaults.
                If Me._prtName.Trim <> "" Then
                    If Not Me.verificaPresenzaStampante(Me._prtName) Then
                        Msg.Info("Stampante non presente.")
                        ' The jump skips applying paper, orientation and margins directly,
                        ' although the control change handlers fired below can still write
                        ' orientation and margins into _docToPrint.
                        GoTo AGGIORNA_CONTROLLI
                    Else
                        .PrinterSettings.PrinterName = Me._prtName
                        If Me._prtFormatoCarta.Trim <> "" Then
                            Dim _bIndSel As Boolean = False
                            ' Paper sizes are matched by their ToString text against the stored
                            ' format string, and the first exact match is applied; if nothing
                            ' matches, the format is reported as missing.
                            For _i As Integer = 0 To .DefaultPageSettings.PrinterSettings.PaperSizes.Count - 1
                                If .DefaultPageSettings.PrinterSettings.PaperSizes.Item(_i).ToString = Me._prtFormatoCarta Then
                                    .DefaultPageSettings.PaperSize = .DefaultPageSettings.PrinterSettings.PaperSizes.Item(_i)
                                    _bIndSel = True
                                    Exit For
                                End If
                            Next
                            ' An unmatched format leaves the printer name already set on
                            ' _docToPrint but skips orientation and margins.
                            If Not _bIndSel Then
                                Msg.Info("Formato carta non presente per questa stampante.")
                                GoTo AGGIORNA_CONTROLLI
                            End If
                        End If
                    End If

                    'IMPOSTAZIONI STAMPANTE
                    .DefaultPageSettings.Landscape = Me._foglioORIZ

                    ' Margins use hundredths of an inch, as PageSettings does, so the default of
                    ' 30 is 0.3 inch on each side.
                    .DefaultPageSettings.Margins.Top = Me._foglioMargineSup
                    .DefaultPageSettings.Margins.Bottom = Me._foglioMargineInf
                    .DefaultPageSettings.Margins.Left = Me._foglioMargineSx
                    .DefaultPageSettings.Margins.Right = Me._foglioMargineDx
                End If
            End With
AGGIORNA_CONTROLLI:
            With Me
                ' Each assignment raises its control's changed event only when the value differs.
                ' When it does, the handlers write the value back into the fields and _docToPrint
                ' and recompute the area. The explicit call below covers the case where nothing
                ' changed.
                ._ckbOrientamentoOrizzontale.Checked = Me._foglioORIZ
                ._nupMargineSup.Value = Me._foglioMargineSup
                ._nupMargineInf.Value = Me._foglioMargineInf
                ._nupMargineSx.Value = Me._foglioMargineSx
                ._nupMargineDx.Value = Me._foglioMargineDx
            End With

            Me.AGGIORNA_AREA_STAMPA()

            _numeroEtichetteDaStampare = 1
            ' If the value differs, this raises _nupEtichetteDaStampare_ValueChanged, which stores
            ' the count again and repaints the preview.
            Me._nupEtichetteDaStampare.Value = _numeroEtichetteDaStampare

            ' Uses the property rather than the field, so the box editor is disabled, the delete
            ' button is greyed and the selected box index is cleared to -1.
            modalitaInserimentoCaselle = True
            Me.resetPannelloCasella()

            Me.caricaListaFonts()

            ' Tile defaults are origin 0,0, size 5 by 2 and spacing of 10 both ways. The numeric
            ' controls are set to match, and calcoloAutomaticoNumeroTegole runs only after all six
            ' values are in place.
            Me.AbilitaEditorTegole(False)
            _tegolaX = 0
            _tegolaY = 0
            _tegolaW = 5
            _tegolaH = 2
            _tegolaSO = 10
            _tegolaSV = 10
            Me._nupTegolaX.Value = _tegolaX
            Me._nupTegolaY.Value = _tegolaY
            Me._nupTegolaW.Value = _tegolaW
            Me._nupTegolaH.Value = _tegolaH
            Me._nupTegolaSO.Value = _tegolaSO
            Me._nupTegolaSV.Value = _tegolaSV
            Me.calcoloAutomaticoNumeroTegole()

            Me.CaricaMatriceQueryPredefinite()

            Me.loadTabellaCustom()
        Catch ex As Exception
            ' Errors go up to the constructor, whose Catch reports them.
            Throw ex
        End Try
    End Sub

#End Region 'Inizializzazione

#Region "PRINT"
    ''' <summary>
    ''' Backing field for _prtFormatoCarta. While it is empty, PREVIEW_STAMPA draws nothing beyond
    ''' clearing the preview.
    ''' </summary>
    Private _prtFormatoCartaBUF As String = ""
    Private Property _prtFormatoCarta As String
        Get
            Return _prtFormatoCartaBUF
        End Get
        Set(ByVal value As String)
            ' Every assignment, including the one in INIZIALIZZA, also refreshes
            ' _lblFormatoCartaSEL, so the label shows the stored format.
            _prtFormatoCartaBUF = value

            'IMPOSTAZIONI TXT
            Me._lblFormatoCartaSEL.Text = Me._prtFormatoCartaBUF

        End Set
    End Property

    Private _prtNameBUF As String = ""

#Region "CONFIGURAZIONE PARAMETRI DI STAMPA"
    ''' <summary>
    ''' Mirrors the controls. The Altezza and Larghezza fields and the TOP and LEFT margins are
    ''' derived by AGGIORNA_AREA_STAMPA from _docToPrint and read by PREVIEW_STAMPA to draw the
    ''' preview frame.
    ''' </summary>
    Private _foglioORIZ As Boolean = False

    Private _foglioMargineSup As Decimal = 0
    Private _foglioMargineInf As Decimal = 0
    Private _foglioMargineSx As Decimal = 0
    Private _foglioMargineDx As Decimal = 0
    Private _foglioAltezza As Decimal = 0
    Private _foglioAltezzaNoMargin As Decimal = 0
    Private _foglioLarghezza As Decimal = 0
    Private _foglioLarghezzaNoMargin As Decimal = 0
    Private _foglioMargineTOP As Decimal = 0
    Private _foglioMargineLEFT As Decimal = 0

#End Region 'CONFIGURAZIONE PARAMETRI DI STAMPA

    Private Sub _ckbOrientamentoOrizzontale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ckbOrientamentoOrizzontale.CheckedChanged
        Try
            ' Orientation goes to both the field and _docToPrint before the area is recomputed,
            ' because AGGIORNA_AREA_STAMPA reads the Landscape flag from _docToPrint.
            Me._foglioORIZ = Me._ckbOrientamentoOrizzontale.Checked
            Me._docToPrint.DefaultPageSettings.Landscape = Me._foglioORIZ
            Me.AGGIORNA_AREA_STAMPA()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Shared by all four margin controls. The sender's Name picks which field to update, then all
    ''' four fields are copied into _docToPrint. A name not listed updates no field but still
    ''' rewrites the margins.
    ''' </summary>
    Private Sub _nupMargini_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _nupMargineSup.ValueChanged, _nupMargineInf.ValueChanged, _nupMargineDx.ValueChanged, _nupMargineSx.ValueChanged
        'L'ORIENTAMENTO VERTICALE O ORIZZONTALE RIMANGONO INVARIATI. QUESTO PROCEDURA SERVE AD AGGIORNARE I VALORI NEL DOCUMENTO DI STAMPA
        Try
            With Me
                Select Case DirectCast(sender, Control).Name
                    Case "_nupMargineSup" : ._foglioMargineSup = ._nupMargineSup.Value
                    Case "_nupMargineInf" : ._foglioMargineInf = ._nupMargineInf.Value
                    Case "_nupMargineSx" : ._foglioMargineSx = ._nupMargineSx.Value
                    Case "_nupMargineDx" : ._foglioMargineDx = ._nupMargineDx.Value
                End Select
            End With

            ' Margins are integers while the fields are Decimal, so each value is converted to a
            ' whole number on assignment.
            With Me._docToPrint.DefaultPageSettings.Margins
                .Top = Me._foglioMargineSup
                .Bottom = Me._foglioMargineInf
                .Left = Me._foglioMargineSx
                .Right = Me._foglioMargineDx
            End With

            Me.AGGIORNA_AREA_STAMPA()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Labels to print. PREVIEW_STAMPA draws a label only while its running number is at or below
    ''' this count.
    ''' </summary>
    Private _numeroEtichetteDaStampare As Int32 = 1
    ''' <summary>
    ''' One-based page counter. PREVIEW_STAMPA advances it after each printed page, and
    ''' _btnStampa_Click resets it to 1.
    ''' </summary>
    Private _paginaCorrente As Integer = 1
    ''' <summary>
    ''' Rows available to bound boxes. At 0, bound boxes print empty text and the Mod in
    ''' PREVIEW_STAMPA is never reached.
    ''' </summary>
    Private _numeroRecordQuery As Integer = 0

    Private Sub _nupEtichetteDaStampare_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _nupEtichetteDaStampare.ValueChanged
        Try
            ' The control yields a Decimal, which is converted to Int32; only the picture is
            ' repainted, not the box list.
            Me._numeroEtichetteDaStampare = Convert.ToInt32(Me._nupEtichetteDaStampare.Value)

            Me.AGGIORNA_VISUALIZZAZIONE(True)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the preview page frame from _docToPrint's paper size and margins, swapping width
    ''' and height in landscape, then resizes the preview and repaints it. Example: portrait paper
    ''' of 850x1100 with 30 on every side gives Larghezza 850, LarghezzaNoMargin 790, Altezza 1100
    ''' and AltezzaNoMargin 1040.
    ''' </summary>
    Private Sub AGGIORNA_AREA_STAMPA()
        Try
            Me.AGGIORNA_PROPRIETA_PREVIEW_SCROOLBARS(Me._foglioORIZ)

            With Me
                If Me._docToPrint.DefaultPageSettings.Landscape Then
                    ' In landscape the paper's Height becomes the drawn width. For the same
                    ' 850x1100 paper the width is 1100, and the width inside margins is 1100 minus
                    ' Top and Bottom, giving 1040.
                    ._foglioLarghezza = Me._docToPrint.DefaultPageSettings.PaperSize.Height
                    ._foglioLarghezzaNoMargin = Me._docToPrint.DefaultPageSettings.PaperSize.Height - Me._docToPrint.DefaultPageSettings.Margins.Top - Me._docToPrint.DefaultPageSettings.Margins.Bottom
                    ._foglioAltezza = Me._docToPrint.DefaultPageSettings.PaperSize.Width
                    ._foglioAltezzaNoMargin = Me._docToPrint.DefaultPageSettings.PaperSize.Width - Me._docToPrint.DefaultPageSettings.Margins.Left - Me._docToPrint.DefaultPageSettings.Margins.Right

                    ' In landscape the left preview margin comes from Margins.Top and the top one
                    ' from Margins.Right.
                    ._foglioMargineLEFT = Me._docToPrint.DefaultPageSettings.Margins.Top
                    ._foglioMargineTOP = Me._docToPrint.DefaultPageSettings.Margins.Right
                Else
                    ._foglioAltezza = Me._docToPrint.DefaultPageSettings.PaperSize.Height
                    ._foglioAltezzaNoMargin = Me._docToPrint.DefaultPageSettings.PaperSize.Height - Me._docToPrint.DefaultPageSettings.Margins.Top - Me._docToPrint.DefaultPageSettings.Margins.Bottom
                    ._foglioLarghezza = Me._docToPrint.DefaultPageSettings.PaperSize.Width
                    ._foglioLarghezzaNoMargin = Me._docToPrint.DefaultPageSettings.PaperSize.Width - Me._docToPrint.DefaultPageSettings.Margins.Left - Me._docToPrint.DefaultPageSettings.Margins.Right

                    ._foglioMargineLEFT = Me._docToPrint.DefaultPageSettings.Margins.Left
                    ._foglioMargineTOP = Me._docToPrint.DefaultPageSettings.Margins.Top
                End If
            End With

            Me.AGGIORNA_VISUALIZZAZIONE(True)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Sizes the preview picture to the paper plus 25 units and sets each scrollbar's Maximum to
    ''' how far the picture exceeds the panel, never below 0. Example: portrait 850x1100 in a
    ''' 600x500 panel gives an 875x1125 picture, a horizontal Maximum of 275 and a vertical Maximum
    ''' of 625.
    ''' </summary>
    Private Sub AGGIORNA_PROPRIETA_PREVIEW_SCROOLBARS(ByVal orientamentoOrizzontale As Boolean)
        Try
            'PictureBox = AREA DI STAMPA
            Const _offsetW As Integer = 25
            Const _offsetH As Integer = 25

            Dim _maxH As Integer = 0
            Dim _maxW As Integer = 0

            If orientamentoOrizzontale Then
                ' _maxH holds the value given to the picture's Width and _maxW its Height. In
                ' landscape the paper's Height goes to the picture width.
                _maxH = Me._docToPrint.DefaultPageSettings.PaperSize.Height + _offsetH
                _maxW = Me._docToPrint.DefaultPageSettings.PaperSize.Width + _offsetW
            Else
                _maxH = Me._docToPrint.DefaultPageSettings.PaperSize.Width + _offsetW
                _maxW = Me._docToPrint.DefaultPageSettings.PaperSize.Height + _offsetH
            End If

            With Me
                ._pictPreview.Width = _maxH
                ._pictPreview.Height = _maxW

                Dim _delta_w As Integer = _maxH - ._panDocumento.Width
                Dim _delta_h As Integer = _maxW - ._panDocumento.Height

                ' IIf returns Object, which is converted back to Integer on assignment. A panel
                ' larger than the picture gives 0, so there is no scrolling.
                ._hsbDocumento.Maximum = IIf(_delta_w > 0, _delta_w, 0)
                ._vsbDocumento.Maximum = IIf(_delta_h > 0, _delta_h, 0)
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub _vsbDocumento_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles _vsbDocumento.Scroll
        Try
            ' Moves the picture up by the bar value and keeps its X, so the page slides inside the
            ' panel.
            Me._pictPreview.Location = New Point(Me._pictPreview.Location.X, 0 - Me._vsbDocumento.Value)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub _hsbDocumento_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles _hsbDocumento.Scroll
        Try
            ' Works like the vertical bar, but shifts X and keeps Y.
            Me._pictPreview.Location = New Point(0 - Me._hsbDocumento.Value, Me._pictPreview.Location.Y)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
#End Region 'PRINT

#Region "GRAPHICS"

    ''' <summary>
    ''' Refresh repaints the picture at once, which runs _pictPreview_Paint and so PREVIEW_STAMPA in
    ''' preview mode. With soloPicture False, the box list is also rebuilt.
    ''' </summary>
    Private Sub AGGIORNA_VISUALIZZAZIONE(Optional soloPicture As Boolean = False)
        Try
            Me._pictPreview.Refresh()
            If Not soloPicture Then
                Me.aggiornaListaCaselle()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub _pictPreview_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _pictPreview.Paint
        Try
            ' False selects preview mode: the surface is cleared, the white page and dashed
            ' margins are drawn, and editing aids such as outlines and the selection highlight are
            ' shown.
            Me.PREVIEW_STAMPA(False, e.Graphics)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub


#Region "PREVIEW"
    Private Sub _btnStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnStampa.Click
        Try
            ' PREVIEW_STAMPA derives each printed page's first label from _paginaCorrente, so the
            ' counter must restart at 1. Otherwise a new job would begin after the previous job's
            ' labels.
            Me._paginaCorrente = 1
            ' Print raises PrintPage once per page until a handler leaves HasMorePages False.
            Me._docToPrint.Print()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

#End Region

#End Region 'GRAPHICS

#Region "INSERIMENTO"

    Private Sub _docToPrint_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles _docToPrint.PrintPage
        Try
            ' PREVIEW_STAMPA returns True only when labels remain after this page, which requests
            ' another page. Otherwise HasMorePages stays False and the job ends.
            If Me.PREVIEW_STAMPA(True, e.Graphics) Then
                e.HasMorePages = True
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub


    Private _pagineDaStampare As Integer = 1
    ''' <summary>
    ''' Field initialisers run in declaration order, so this starts at 1, the value of
    ''' _pagineDaStampare.
    ''' </summary>
    Private _pagineRimaste As Integer = Me._pagineDaStampare
    ''' <returns>1=TRUE se la pagina da stampare successiva deve ancora essere stampata, 0=FALSE se è già stata stampata anche quella.</returns>
    Private Function PREVIEW_STAMPA(ByVal stampa As Boolean, ByRef GRP As Graphics) As Boolean
        ' Draws one page of boxes onto GRP. In print mode _np starts as the number of the page's
        ' first label. Each tile, or the whole page when tiles are off, uses one label number. The
        ' result is True only in print mode and only while the next label number is within
        ' _numeroEtichetteDaStampare.
        Dim _out As Boolean = False

        Try
            ' The preview always starts at label 1. When printing with tiles, each page holds
            ' _tegolaNC times _tegolaNR labels: with 3 columns and 4 rows, page 2 starts at 1 +
            ' 1*12 = 13. With tiles off, page 2 starts at label 2.
            Dim _np As Integer = 1
            If stampa Then
                If _ckbTegolaAttiva.Checked Then
                    _np = _np + (_paginaCorrente - 1) * (_tegolaNC * _tegolaNR)
                Else
                    _np = _np + (_paginaCorrente - 1)
                End If
            End If

            ' Text is centred both ways in each box rectangle, and LineLimit lays out only whole
            ' lines that fit.
            Dim format As StringFormat = New StringFormat(StringFormatFlags.LineLimit)
            format.Alignment = StringAlignment.Center
            format.LineAlignment = StringAlignment.Center

            With GRP
                'MODALITA PREVIEW
                If Not stampa Then
                    '   Cancellazione
                    .Clear(Me._pictPreview.BackColor)
                End If

                ' With no paper format stored nothing is drawn, and in print mode _out stays
                ' False, so the job ends after this page.
                If Me._prtFormatoCarta <> "" Then
                    'REGULAR
                    If Not stampa Then
                        'DISEGNO AREA BIANCA CORRISPONDENTE ALLO IMPAGINATO
                        .FillRectangle(Brushes.White, 0, 0, Convert.ToSingle(Me._foglioLarghezza), Convert.ToSingle(Me._foglioAltezza))

                        'DISEGNO ZONA MARGINI
                        Dim _penMargini As New Pen(Color.Black)
                        _penMargini.DashStyle = Drawing2D.DashStyle.Dash

                        'TOP & BOTTOM
                        .DrawLine(_penMargini, 0, Convert.ToSingle(Me._foglioMargineTOP), Convert.ToSingle(Me._foglioLarghezza), Convert.ToSingle(Me._foglioMargineTOP))
                        ' The bottom margin line is placed at the top margin plus the height
                        ' inside the margins, and the right-hand line below is placed the same
                        ' way.
                        .DrawLine(_penMargini, 0, Convert.ToSingle(Me._foglioMargineTOP + Me._foglioAltezzaNoMargin), Convert.ToSingle(Me._foglioLarghezza), Convert.ToSingle(Me._foglioMargineTOP + Me._foglioAltezzaNoMargin))
                        'LEFT & RIGHT
                        .DrawLine(_penMargini, Convert.ToSingle(Me._foglioMargineLEFT), 0, Convert.ToSingle(Me._foglioMargineLEFT), Convert.ToSingle(Me._foglioAltezza))
                        .DrawLine(_penMargini, Convert.ToSingle(Me._foglioMargineLEFT + Me._foglioLarghezzaNoMargin), 0, Convert.ToSingle(Me._foglioMargineLEFT + Me._foglioLarghezzaNoMargin), Convert.ToSingle(Me._foglioAltezza))
                        _penMargini.Dispose()
                    End If

                    'LABEL SYSTEM - ELABORAZIONE E STAMPA CASELLE
                    Dim _nR As Integer = 1
                    ' Without tiles the loops run once, drawing a single label at the boxes' own
                    ' coordinates.
                    Dim _nC As Integer = 1
                    Dim _rectZonaCambioPagina As New Drawing.Rectangle()
                    Dim _rectZonaCambioPaginaBORDO As New Drawing.Rectangle()
                    Dim _reg As Region = Nothing

                    If Me._ckbTegolaAttiva.Checked Then
                        _nC = _tegolaNC
                        _nR = _tegolaNR
                    End If

                    Dim _y As Integer
                    Dim _x As Integer
                    For _y = 0 To _nR - 1
                        For _x = 0 To _nC - 1
                            ' With no boxes defined nothing is drawn and _np is not advanced for
                            ' that tile.
                            If Not IsNothing(_MATCAS) Then
                                Dim _ii As Integer
                                ' Each box is drawn once per tile, shifted right by _tegolaW +
                                ' _tegolaSO per column and down by _tegolaH + _tegolaSV per row.
                                ' With W 5 and SO 10, the third column (_x 2) moves boxes 30 units
                                ' right. The shift does not add _tegolaX or _tegolaY, so box
                                ' coordinates are page positions.
                                For _ii = 0 To UBound(_MATCAS)
                                    'GESTIONE TEGOLE
                                    If Me._ckbTegolaAttiva.Checked Then
                                        'CALCOLO ZONA CLIP
                                        _rectZonaCambioPagina = New Drawing.Rectangle(Me._tegolaX + (Me._tegolaW * _x) + (Me._tegolaSO * _x), Me._tegolaY + (Me._tegolaH * _y) + (Me._tegolaSV * _y), Me._tegolaW, Me._tegolaH)
                                        ' The clip rectangle is one unit wider and taller than the
                                        ' tile, so the tile outline, which covers one extra pixel
                                        ' on its right and bottom edges, is not cut off.
                                        _rectZonaCambioPaginaBORDO = New Drawing.Rectangle(Me._tegolaX + (Me._tegolaW * _x) + (Me._tegolaSO * _x), Me._tegolaY + (Me._tegolaH * _y) + (Me._tegolaSV * _y), Me._tegolaW + 1, Me._tegolaH + 1)
                                        _reg = New Region(_rectZonaCambioPaginaBORDO)
                                        .Clip = _reg
                                        _reg.Dispose()
                                    End If

                                    'PRECALCOLI
                                    Dim _rectCas As New Drawing.Rectangle(Me._MATCAS(_ii).X + (Me._tegolaW * _x) + (Me._tegolaSO * _x), Me._MATCAS(_ii).Y + (Me._tegolaH * _y) + (Me._tegolaSV * _y), Me._MATCAS(_ii).W, Me._MATCAS(_ii).H)
                                    ' Bold, italic and underline are separate bit flags in
                                    ' FontStyle, so adding them gives the same result as Or.
                                    Dim _Italic As Drawing.FontStyle = Drawing.FontStyle.Regular
                                    If Me._MATCAS(_ii).FontBold Then
                                        _Italic += Drawing.FontStyle.Bold
                                    End If
                                    If Me._MATCAS(_ii).FontItalic Then
                                        _Italic += Drawing.FontStyle.Italic
                                    End If
                                    If Me._MATCAS(_ii).FontUnderline Then
                                        _Italic += Drawing.FontStyle.Underline
                                    End If
                                    ' The font size is in pixels. A new font and brush are made
                                    ' for every box in every tile and disposed at the end of that
                                    ' box.
                                    Dim _font As New Drawing.Font(Me._MATCAS(_ii).FontName, Convert.ToSingle(Me._MATCAS(_ii).FontSize), _Italic, Drawing.GraphicsUnit.Pixel)
                                    Dim _fntColorBrush As New SolidBrush(Me._MATCAS(_ii).TextColor)
                                    Dim _testoInStampa As String = ""

                                    'ASSEGNAZIONE TESTO
                                    If Me._MATCAS(_ii).CampoAssociato Then
                                        ' A bound box takes its value from CampoMatriceValori,
                                        ' chosen by label number and wrapped over the rows. With 5
                                        ' rows, label 13 uses index (13 - 1) Mod 5 = 2. No rows or
                                        ' no values give an empty string.
                                        If Me._numeroRecordQuery = 0 Then
                                            _testoInStampa = ""
                                        Else
                                            If Not IsNothing(Me._MATCAS(_ii).CampoMatriceValori) Then
                                                _testoInStampa = Me._MATCAS(_ii).CampoMatriceValori(((_np - 1) Mod (Me._numeroRecordQuery)))
                                            Else
                                                _testoInStampa = ""
                                            End If
                                        End If
                                    Else
                                        _testoInStampa = Me._MATCAS(_ii).Text
                                    End If

                                    'ALTRI PARAMETRI GRAFICI
                                    If Me._MATCAS(_ii).FormatoNumeroStandard Then
                                        ' Formatting comes before the asterisks, so the asterisks
                                        ' wrap the formatted number.
                                        _testoInStampa = Me.formattaStringaNumero(_testoInStampa)

                                    End If
                                    ' Asterisks are added only to text that is not empty, so an
                                    ' empty bound value stays blank.
                                    If _testoInStampa <> "" And Me._MATCAS(_ii).AggiungiAsterischi Then
                                        _testoInStampa = "*" & _testoInStampa & "*"
                                    End If

                                    'STAMPA EFFETTIVA DELLA STRINGA
                                    If _np <= Me._numeroEtichetteDaStampare Then
                                        ' Boxes whose label number exceeds the requested count are
                                        ' not drawn, but tile outlines still appear in the
                                        ' preview.
                                        .DrawString(_testoInStampa, _font, _fntColorBrush, _rectCas, format)

                                        'BORDO
                                        If Not stampa AndAlso Me._ckbVisualizzaBordi.Checked Then
                                            ' The grey guide and the green highlight appear only
                                            ' in the preview. StampaBordo draws a border in the
                                            ' box's text colour in both modes.
                                            .DrawRectangle(Pens.DarkGray, _rectCas)
                                        End If
                                        If Me._MATCAS(_ii).StampaBordo Then
                                            Dim _pen As New Pen(Me._MATCAS(_ii).TextColor)
                                            .DrawRectangle(_pen, _rectCas)
                                            _pen.Dispose()
                                        End If
                                        'RETTANGOLO DI EVIDENZA
                                        If Not stampa AndAlso _ii = Me._indiceCasellaInAggiornamento Then
                                            ' The box open in the editor, given by
                                            ' _indiceCasellaInAggiornamento, is outlined in green;
                                            ' -1 highlights none.
                                            Dim _pen As New Pen(Color.GreenYellow)
                                            _pen.DashStyle = Drawing2D.DashStyle.Solid
                                            .DrawRectangle(_pen, _rectCas)
                                            _pen.Dispose()
                                        End If
                                    End If

                                    'ZONA CAMBIO PAGINA
                                    If Not stampa AndAlso Me._ckbTegolaAttiva.Checked Then
                                        ' The outline is drawn inside the loop over boxes, so a
                                        ' tile outline appears only when at least one box exists.
                                        Dim _pen As New Pen(Color.BlueViolet)
                                        _pen.DashStyle = Drawing2D.DashStyle.Dash
                                        .DrawRectangle(_pen, _rectZonaCambioPagina)
                                        _pen.Dispose()
                                    End If
                                    _font.Dispose()
                                    _fntColorBrush.Dispose()
                                Next
                                ' One label number is used per tile, after all its boxes are
                                ' drawn.
                                _np += 1
                            End If
                        Next
                    Next

                    'ZONA CAMBIO PAGINA
                    If Me._ckbTegolaAttiva.Checked Then
                        ' After the loops the clip is set back to the first tile, so while tiles
                        ' are on, the mouse rectangle drawn next shows only inside that tile.
                        _rectZonaCambioPagina = New Drawing.Rectangle(Me._tegolaX, Me._tegolaY, Me._tegolaW, Me._tegolaH)
                        _rectZonaCambioPaginaBORDO = New Drawing.Rectangle(Me._tegolaX, Me._tegolaY, Me._tegolaW + 1, Me._tegolaH + 1)
                        _reg = New Region(_rectZonaCambioPaginaBORDO)
                        .Clip = _reg
                        _reg.Dispose()
                    End If

                    'PULSANTE MOUSE ATTIVO
                    If Not stampa AndAlso Me._mouseTastoPremuto Then
                        ' While the mouse button is held, the rectangle from _casellaX, _casellaY,
                        ' _casellaW and _casellaH is drawn in dashed purple.
                        Dim _pen As New Pen(Color.Purple)
                        _pen.DashStyle = Drawing2D.DashStyle.Dash
                        .DrawRectangle(_pen, Me._casellaX, Me._casellaY, Me._casellaW, Me._casellaH)
                        _pen.Dispose()
                    End If

                    If stampa Then
                        ' The page counter advances only when printing, and _np now holds the next
                        ' page's first label. Example: 30 labels at 12 per page end page 1 at 13,
                        ' page 2 at 25 and page 3 at 37. Page 3 therefore prints labels 25 to 30
                        ' and returns False.
                        Me._paginaCorrente = Me._paginaCorrente + 1
                        If (_np <= Me._numeroEtichetteDaStampare) Then
                            _out = True
                        End If

                    End If

                    'REGULAR END
                End If
            End With
            format.Dispose()
        Catch ex As Exception
            ' Errors are reported here rather than raised, so the Paint and PrintPage handlers get
            ' _out as it stood when the error occurred.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
        Return _out

    End Function

#Region "Configurazione Caselle"

    ''' <summary>
    ''' True (insert mode) disables the box editor and delete button and clears the selection to -1.
    ''' False enables both and titles the editor with the current index, so
    ''' _indiceCasellaInAggiornamento must be set before assigning False.
    ''' </summary>
    Private Property modalitaInserimentoCaselle As Boolean
        Get
            Return Me._modalitaInserimentoCaselle
        End Get
        Set(ByVal value As Boolean)
            Me._modalitaInserimentoCaselle = value
            If value Then
                '   EDITOR: DISATTIVAZIONE
                Me.AbilitaEditorCasella("")
                Me._btnEliminaCasella.Enabled = False
                Me._indiceCasellaInAggiornamento = -1
            Else
                '   EDITOR: ATTIVAZIONE
                Me.AbilitaEditorCasella("Casella " & Me._indiceCasellaInAggiornamento)
                Me._btnEliminaCasella.Enabled = True
            End If
        End Set
    End Property

#End Region

#End Region
#Region "Variabili"
    ''' <summary>
    ''' Rectangle drawn by PREVIEW_STAMPA while the mouse button is held; 100x100 is its starting
    ''' size.
    ''' </summary>
    Private _casellaX As Integer = 0
    Private _casellaY As Integer = 0

    Private _casellaW As Integer = 100
    Private _casellaH As Integer = 100

    '   Modalita Caselle
    Private _modalitaInserimentoCaselle As Boolean = True
    ''' <summary>
    ''' Index of the box in the editor, or -1 when none is selected. PREVIEW_STAMPA highlights the
    ''' box at this index.
    ''' </summary>
    Private _indiceCasellaInAggiornamento As Integer = -1
    Private _inibizioneAggiornamentoCasella As Boolean = False

#End Region


#Region "QUERY PREDEFINITE"

    ''' <summary>
    ''' Declared with upper bound 4, so it holds five entries, indexes 0 to 4.
    ''' </summary>
    Private _matriceQueryPredefinite(4) As queryPredefinita

#End Region 'QUERY PREDEFINITE

#Region "Variabili"

    Private _ricercaMODE As Integer = 0


#End Region 'Variabili

End Class
