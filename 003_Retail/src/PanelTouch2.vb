Public Class PanelTouch2
    Inherits Panel

#Region " Proprieta' Pubbliche "
    ''' <summary>
    ''' When True, taps on buttons or empty cells raise INSERISCI_MODIFICA_PULSANTE, buttons can be
    ''' dragged to free cells and the empty cell under the pointer is highlighted; when False, taps
    ''' raise PULSANTE_CLICK and swipes raise MAGIC_SCROLL. Changing it neither repaints nor resets
    ''' a drag already in progress.
    ''' </summary>
    Public Property MODALITAFUNZIONAMENTO() As Boolean
        Get
            Return _modalitaProgrammazione
        End Get
        Set(ByVal valore As Boolean)
            _modalitaProgrammazione = valore
        End Set
    End Property
#End Region

#Region " Proprieta' Private "
    ''' <summary>
    ''' Backs MODALITAFUNZIONAMENTO and is read by the click, drag, release and Paint handlers to
    ''' choose between the editing and the operating behaviour.
    ''' </summary>
    Private _modalitaProgrammazione As Boolean = False
    ''' <summary>
    ''' When True the Paint handler outlines all 12 x 10 cells in dark grey.
    ''' </summary>
    Private _disegnaGriglia As Boolean = False

    ''' <summary>
    ''' State images that PULSANTI_ADD hands to each new button. They are declared without a type,
    ''' so they hold Object and the Image properties below convert on read. The same references go
    ''' to every button, no button disposes them, and changing them later leaves existing buttons
    ''' untouched.
    ''' </summary>
    Private _TouchNormalImage = Nothing
    Private _TouchMouseHoverImage = Nothing
    Private _TouchMouseClickImage = Nothing
    Private _TouchDisableImage = Nothing
    Public Property TOUCHNormalImage() As Image
        Get
            TOUCHNormalImage = _TouchNormalImage
        End Get
        Set(ByVal Value As Image)
            _TouchNormalImage = Value
        End Set
    End Property
    Public Property TOUCHMouseHoverImage() As Image
        Get
            TOUCHMouseHoverImage = _TouchMouseHoverImage
        End Get
        Set(ByVal Value As Image)
            _TouchMouseHoverImage = Value
        End Set
    End Property
    Public Property TOUCHMouseClickImage() As Image
        Get
            TOUCHMouseClickImage = _TouchMouseClickImage
        End Get
        Set(ByVal Value As Image)
            _TouchMouseClickImage = Value
        End Set
    End Property
    Public Property TOUCHDisableImage() As Image
        Get
            TOUCHDisableImage = _TouchDisableImage
        End Get
        Set(ByVal Value As Image)
            _TouchDisableImage = Value
        End Set
    End Property

    ''' <summary>
    ''' Grid size in cells, 12 columns by 10 rows; button positions are 1-based, so valid cells run
    ''' from (1,1) to (12,10).
    ''' </summary>
    Private XPulsanti As Integer = 12
    Private YPulsanti As Integer = 10
    Private ReadOnly Property WTouch() As Integer
        Get
            WTouch = Me.Width
        End Get
    End Property
    Private ReadOnly Property HTouch() As Integer
        Get
            HTouch = Me.Height
        End Get
    End Property
    ''' <summary>
    ''' Pixel width of one cell by integer division: a 610-pixel panel gives 610 \ 12 = 50, and the
    ''' 10 pixels left at the right edge belong to no cell. Layout, hit testing and the preview all
    ''' use this value, so it changes with every resize.
    ''' </summary>
    Private ReadOnly Property WMIN() As Integer
        Get
            WMIN = Me.Width \ XPulsanti
        End Get
    End Property
    ''' <summary>
    ''' Pixel height of one cell by integer division over the 10 rows; for example 455 \ 10 = 45,
    ''' leaving 5 spare pixels at the bottom.
    ''' </summary>
    Private ReadOnly Property HMIN() As Integer
        Get
            HMIN = Me.Height \ YPulsanti
        End Get
    End Property
    ''' <summary>
    ''' The image given to SETBACKGROUND, kept unscaled so each resize stretches it again from the
    ''' source; this class never disposes it.
    ''' </summary>
    Private _sfondoTouch As Image = Nothing
    ''' <summary>
    ''' Panel-sized copy of _sfondoTouch that the Paint handler draws and that button slices are cut
    ''' from; it is created here and disposed when replaced.
    ''' </summary>
    Private _sfondoTouchResize As Image = Nothing

    ''' <summary>
    ''' Drag state for a button, set by GESTIONEMOUSEPRESSMOVE and cleared by GESTIONEMOUSEUP:
    ''' whether a drag is in progress, whether the current target cells are free, which button is
    ''' dragged, and its 1-based target cell. The Paint handler reads all of them to draw the
    ''' preview.
    ''' </summary>
    Private _SpostamentoRichiesto As Boolean = False
    Private _SpostamentoPossibile As Boolean = False
    Private _ControlloRichiedente As PictureTouch = Nothing
    Private _PosXRichiesta As Integer = 0
    Private _PosYRichiesta As Integer = 0

    ''' <summary>
    ''' Occupancy per cell indexed (column, row), with bounds 0..12 and 0..10 so 1-based positions
    ''' index it directly. It is only meaningful right after CARICA_MATRICE_CASELLE_OCCUPATE has
    ''' refilled it.
    ''' </summary>
    Private _caselleOccupate(XPulsanti, YPulsanti) As Boolean

    ''' <summary>
    ''' Swipe and hover state for the bare panel surface: press flag, whether the pointer moved
    ''' while pressed, first and last pointer positions of that press, and the 1-based cell under
    ''' the pointer.
    ''' </summary>
    Private _PANEL_MOUSEISDOWN As Boolean = False
    Private _PANEL_SpostamentoRichiesto As Boolean = False
    Private _PANEL_MOUSESTART_X As Integer = 0
    Private _PANEL_MOUSESTART_Y As Integer = 0
    Private _PANEL_MOUSEEND_X As Integer = 0
    Private _PANEL_MOUSEEND_Y As Integer = 0
    ''' <summary>
    ''' Held as Integer although assigned True and False, so True is stored as -1; the Paint handler
    ''' combines it with a bitwise And, which is nonzero only when both it and the programming flag
    ''' are set.
    ''' </summary>
    Private _PANEL_MOUSEISIN As Integer = 0
    Private _PANEL_CASELLAX As Integer = 0
    Private _PANEL_CASELLAY As Integer = 0
#End Region

#Region " Proprieta' della classe "
    ''' <summary>
    ''' One button as exchanged with the host: posX and posY are the 1-based cell of its top-left
    ''' corner, and forma is a shape code 0 to 8 (0 = 1x1, 1 = 2x1, 2 = 1x2, 3 = 2x2, 4 = 3x1, 5 =
    ''' 3x2, 6 = 1x3, 7 = 2x3, 8 = 3x3, columns by rows). The other fields are carried onto the
    ''' button as given.
    ''' </summary>
    Public Structure PULSANTE
        Dim posX As Integer
        Dim posY As Integer
        Dim forma As Byte
        Dim testo As String
        Dim pathImmagine As String
        Dim immagine As Image
        Dim codice As String
        Dim identita As Object
        ''' <summary>
        ''' Font of the text (PanelTouch of A013). An empty FONT_Name keeps Arial 14. FONT_Centrato
        ''' centres the text over the whole button also when it has an icon.
        ''' </summary>
        Dim FONT_Name As String
        ''' <summary>
        ''' Point size used with FONT_Name; zero or less also makes FontTesto fall back to Arial 14.
        ''' </summary>
        Dim FONT_Size As Integer
        Dim FONT_Centrato As Boolean
    End Structure
#End Region

#Region " proprieta' del Panel di Supporto "

    ''' <summary>
    ''' One button on the grid: a PictureBox that paints its own background slice, a state image for
    ''' normal, hover or pressed, an optional icon and an outlined caption. It reports a
    ''' press-and-drag to the panel through MousePressMove once the pointer has moved past
    ''' _DELTA_TOLLERANZA.
    ''' </summary>
    Private Class PictureTouch
        Inherits PictureBox
#Region " Proprieta' private del pictureTouch "
        Private _normalImage As Image = Nothing
        Private _mouseHoverImage As Image = Nothing
        Private _mouseClickImage As Image = Nothing
        Private _disableImage As Image = Nothing
        Private _sfondoContainer As Image = Nothing
        ''' <summary>
        ''' Pointer flags updated by the mouse overrides; AGGIORNA_SFONDO turns them into
        ''' _statoCorrente.
        ''' </summary>
        Private _mouseISIN As Boolean = False
        Private _mouseISDOWN As Boolean = False
        ''' <summary>
        ''' True from each press until the pointer has moved past the tolerance, so jitter during a
        ''' tap never starts a drag.
        ''' </summary>
        Private _INIBITORE_SPOSTAMENTO As Boolean = True
        ''' <summary>
        ''' Press point in button coordinates; it is the origin of the tolerance test and is passed
        ''' on as startX/startY.
        ''' </summary>
        Private _POS_INIZIALE_X As Integer = 0
        Private _POS_INIZIALE_Y As Integer = 0
        ''' <summary>
        ''' Pixels of movement along either axis, from the press point, that must be exceeded before
        ''' a drag is reported; a press at (10,10) starts one only when X or Y goes above 60 or
        ''' below -40.
        ''' </summary>
        Private Const _DELTA_TOLLERANZA As Integer = 50
        Private Enum Stati
            NORMAL = 0
            MOUSEHOVER
            MOUSECLICK
            DISABLE
        End Enum
        ''' <summary>
        ''' Chosen by AGGIORNA_SFONDO and read by OnPaint to pick the state image.
        ''' </summary>
        Private _statoCorrente As Stati = Stati.NORMAL
        Private _icon As Image = Nothing
        Private _testo As String = ""
        Private _forma As Byte = 0
        ''' <summary>
        ''' 1-based cell of the top-left corner; the panel derives Location from it on add, resize
        ''' and drop, and marks occupied cells from it together with FORMA.
        ''' </summary>
        Private _xInGrid As Integer = 0
        Private _yInGrid As Integer = 0
        Private _codice As String = ""
        Private _identita As Object = Nothing
        Private _imagePath As String = ""
        ''' <summary>
        ''' Copied from PULSANTE; FontTesto reads them on each paint, so a change shows at the next
        ''' repaint.
        ''' </summary>
        Public FONT_Name As String = ""
        Public FONT_Size As Integer = 14
        Public FONT_Centrato As Boolean = False
#End Region

#Region " Proprieta' Pubbliche del PictureTouch "
        ''' <summary>
        ''' Stored without a repaint; the new image appears the next time the button paints.
        ''' </summary>
        Public Property NormalImage() As Image
            Get
                Return _normalImage
            End Get
            Set(ByVal Value As Image)
                Try
                    _normalImage = Value
                Catch ex As Exception
                    Throw ex
                End Try
            End Set
        End Property
        Public Property MouseHoverImage() As Image
            Get
                Return _mouseHoverImage
            End Get
            Set(ByVal Value As Image)
                Try
                    _mouseHoverImage = Value
                Catch ex As Exception
                    Throw ex
                End Try
            End Set
        End Property
        Public Property MouseClickImage() As Image
            Get
                Return _mouseClickImage
            End Get
            Set(ByVal Value As Image)
                Try
                    _mouseClickImage = Value
                Catch ex As Exception
                    Throw ex
                End Try
            End Set
        End Property
        Public Property DisableImage() As Image
            Get
                Return _disableImage
            End Get
            Set(ByVal Value As Image)
                Try
                    _disableImage = Value
                Catch ex As Exception
                    Throw ex
                End Try
            End Set
        End Property
        Public Property SfondoContainer() As Image
            Get
                Return _sfondoContainer
            End Get
            Set(ByVal Value As Image)
                Try
                    ' The old slice is disposed only after the new one is stored and the button
                    ' repainted, and never when the same image is set again, so the button owns
                    ' whatever slice it holds; Nothing clears it and frees the old one.
                    Dim vecchioSfondo As Image = _sfondoContainer
                    _sfondoContainer = Value
                    AGGIORNA_SFONDO()
                    If Not IsNothing(vecchioSfondo) AndAlso Not vecchioSfondo Is Value Then vecchioSfondo.Dispose()
                Catch ex As Exception
                    Throw ex
                End Try
            End Set
        End Property

#Region " GESTIONE DI QUALI pictureBox E' CLICCATO "
        Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
            Try
                _mouseISIN = True
                AGGIORNA_SFONDO()
                MyBase.OnMouseEnter(e)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
            Try
                _mouseISIN = False
                AGGIORNA_SFONDO()
                MyBase.OnMouseLeave(e)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        ''' <summary>
        ''' Every press rearms the tolerance and records its own start point, so each drag is
        ''' measured from its own press.
        ''' </summary>
        Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
            Try
                _mouseISDOWN = True
                _INIBITORE_SPOSTAMENTO = True
                _POS_INIZIALE_X = e.X
                _POS_INIZIALE_Y = e.Y
                AGGIORNA_SFONDO()
                MyBase.OnMouseDown(e)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        ''' <summary>
        ''' The base call raises MouseUp, which the panel handles in GESTIONEMOUSEUP to finish any
        ''' drag.
        ''' </summary>
        Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
            Try
                _mouseISDOWN = False
                AGGIORNA_SFONDO()
                MyBase.OnMouseUp(e)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        ''' <summary>
        ''' Re-derives the state so a button that becomes disabled shows the normal image.
        ''' </summary>
        Protected Overrides Sub OnEnabledChanged(ByVal e As System.EventArgs)
            Try
                AGGIORNA_SFONDO()
                MyBase.OnEnabledChanged(e)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        ''' <summary>
        ''' Priority of states: a disabled button shows NORMAL; otherwise pressed beats hover, so
        ''' pressing and then leaving the button still shows MOUSECLICK until release. Refresh
        ''' redraws at once, so every enter, leave, press, release or enable change repaints the
        ''' button.
        ''' </summary>
        Private Sub AGGIORNA_SFONDO()
            Try
                If Me.Enabled Then
                    If _mouseISDOWN Then
                        Me._statoCorrente = Stati.MOUSECLICK
                    ElseIf _mouseISIN Then
                        Me._statoCorrente = Stati.MOUSEHOVER
                    Else
                        Me._statoCorrente = Stati.NORMAL
                    End If
                Else
                    Me._statoCorrente = Stati.NORMAL
                End If
                Me.Refresh()
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
#End Region

        ''' <summary>
        ''' User painting with double buffering, so OnPaint draws all layers in one buffered pass.
        ''' </summary>
        Public Sub New()
            Try
                Me.SetStyle(ControlStyles.UserPaint, True)
                Me.SetStyle(ControlStyles.DoubleBuffer, True)
                Me.SetStyle(System.Windows.Forms.ControlStyles.AllPaintingInWmPaint, True)
                Me.DoubleBuffered = True
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        ''' <summary>
        ''' Only the background slice is owned and disposed here; state images and icon come from
        ''' outside and are left alone.
        ''' </summary>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso Not IsNothing(_sfondoContainer) Then
                _sfondoContainer.Dispose()
                _sfondoContainer = Nothing
            End If
            MyBase.Dispose(disposing)
        End Sub
        ''' <summary>
        ''' OnPaint switches to the icon layout whenever this is not Nothing; setting it does not
        ''' repaint.
        ''' </summary>
        Public Property ICON() As Image
            Get
                Return _icon
            End Get
            Set(ByVal Value As Image)
                Try
                    _icon = Value
                Catch ex As Exception
                    Throw
                End Try
            End Set
        End Property
        Public Property TESTO() As String
            Get
                Return _testo
            End Get
            Set(ByVal Value As String)
                _testo = Value
                ' Setting the caption repaints at once; among the other properties only
                ' SfondoContainer also repaints, and PULSANTI_ADD sets TESTO after all of them.
                Me.Refresh()
            End Set
        End Property
        ''' <summary>
        ''' Setting the code does not resize the button; the panel sizes it from this code when
        ''' adding it or on resize.
        ''' </summary>
        Public Property FORMA() As Byte
            Get
                Return _forma
            End Get
            Set(ByVal Value As Byte)
                _forma = Value
            End Set
        End Property
        Public Property XINGRID() As Integer
            Get
                Return _xInGrid
            End Get
            Set(ByVal Value As Integer)
                _xInGrid = Value
            End Set
        End Property
        Public Property YINGRID() As Integer
            Get
                Return _yInGrid
            End Get
            Set(ByVal Value As Integer)
                _yInGrid = Value
            End Set
        End Property
        Public Property CODICE() As String
            Get
                Return _codice
            End Get
            Set(ByVal Value As String)
                _codice = Value
            End Set
        End Property
        ''' <summary>
        ''' Kept for the host; the PULSANTE values this class raises always carry identita as
        ''' Nothing, not this object.
        ''' </summary>
        Public Property IDENTITA() As Object
            Get
                IDENTITA = _identita
            End Get
            Set(ByVal Value As Object)
                Try
                    _identita = Value
                Catch ex As Exception
                    Throw
                End Try
            End Set
        End Property
        ''' <summary>
        ''' Only carried along; drawing uses ICON, never this path.
        ''' </summary>
        Public Property ICONPATH() As String
            Get
                Return _imagePath
            End Get
            Set(ByVal Value As String)
                _imagePath = Value
            End Set
        End Property

        ''' <summary>
        ''' Paints in layers, each stretched to the client area: background slice, then the state
        ''' image for _statoCorrente, then either the icon with a caption band or a silver plate
        ''' with a centred caption. Any missing image layer is skipped.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)

            Try
                ' PITTURO LO SFONDO se OK
                If Not IsNothing(_sfondoContainer) Then
                    pe.Graphics.DrawImage(_sfondoContainer, 0, 0, Me.Width, Me.Height)
                End If
                Select Case Me._statoCorrente
                    Case Stati.NORMAL
                        If Not IsNothing(_normalImage) Then
                            pe.Graphics.DrawImage(_normalImage, 0, 0, Me.Width, Me.Height)
                        End If
                    Case Stati.MOUSEHOVER
                        If Not IsNothing(_mouseHoverImage) Then
                            pe.Graphics.DrawImage(_mouseHoverImage, 0, 0, Me.Width, Me.Height)
                        End If
                    Case Stati.MOUSECLICK
                        If Not IsNothing(_mouseClickImage) Then
                            pe.Graphics.DrawImage(_mouseClickImage, 0, 0, Me.Width, Me.Height)
                        End If
                    Case Stati.DISABLE
                        If Not IsNothing(_disableImage) Then
                            pe.Graphics.DrawImage(_disableImage, 0, 0, Me.Width, Me.Height)
                        End If
                End Select

                ' PITTURO IL TESTO
                If Not IsNothing(_icon) Then
                    ' Icon inset 5 pixels on each side; a 100x80 button draws it at (5,5) sized
                    ' 90x70.
                    Dim iconWidth As Single = 5.0F
                    Dim iconHight As Single = 5.0F
                    pe.Graphics.DrawImage(_icon, 0.0F + iconWidth, 0.0F + iconHight, Me.Width - 2 * iconWidth, Me.Height - 2 * iconHight)
                    ' Caption band is the bottom 40%: for a height of 80 it starts at y = 48 and
                    ' is 32 high. FONT_Centrato widens it to the whole button so the text sits
                    ' over the middle of the icon.
                    Dim layoutRettangolo_testoF As New RectangleF(0, Me.Height * 0.6, Me.Width, Me.Height * 0.4)
                    If FONT_Centrato Then layoutRettangolo_testoF = New RectangleF(0, 0, Me.Width, Me.Height)
                    ' LineLimit keeps only whole lines that fit the box, and centring both ways
                    ' places the caption in the middle of its band.
                    Dim testoFormat As New StringFormat(StringFormatFlags.LineLimit)
                    testoFormat.Alignment = StringAlignment.Center
                    testoFormat.LineAlignment = StringAlignment.Center

                    ' The font made here may be replaced through the ByRef parameter of
                    ' PaintAutoAdattamentoFont; whichever instance is final is drawn and then
                    ' disposed.
                    Dim fontStringa As Font = FontTesto()
                    PaintAutoAdattamentoFont(pe, _testo, fontStringa, layoutRettangolo_testoF, testoFormat)
                    PaintScriviStringa(pe, Me.TESTO, fontStringa, Brushes.Black, layoutRettangolo_testoF, testoFormat, True, Brushes.White)
                    fontStringa.Dispose()
                    testoFormat.Dispose()
                Else
                    Dim layoutRettangolo_testoF As New RectangleF(0, 0, Me.Width, Me.Height)

                    Dim iconWidth As Single = 5.0F
                    Dim iconHight As Single = 5.0F
                    ' Without an icon a silver plate inset 5 pixels fills the button and the
                    ' caption is laid out over the full area.
                    Dim layoutRettangolo_icon As New RectangleF(0.0F + iconWidth, 0.0F + iconHight, Me.Width - 2 * iconWidth, Me.Height - 2 * iconHight)
                    pe.Graphics.FillRectangle(Brushes.Silver, layoutRettangolo_icon)

                    Dim testoFormat As New StringFormat(StringFormatFlags.LineLimit)
                    testoFormat.Alignment = StringAlignment.Center
                    testoFormat.LineAlignment = StringAlignment.Center

                    Dim fontStringa As Font = FontTesto()
                    PaintAutoAdattamentoFont(pe, _testo, fontStringa, layoutRettangolo_testoF, testoFormat)
                    PaintScriviStringa(pe, Me.TESTO, fontStringa, Brushes.Black, layoutRettangolo_testoF, testoFormat, True, Brushes.White)
                    fontStringa.Dispose()
                    testoFormat.Dispose()
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' Returns a new Font on each call, which the caller disposes; an empty name or a size not
        ''' above zero gives regular Arial 14.
        ''' </summary>
        Private Function FontTesto() As Font
            If String.IsNullOrEmpty(FONT_Name) Or FONT_Size <= 0 Then Return New Font("Arial", 14, FontStyle.Regular)
            Return New Font(FONT_Name, FONT_Size, FontStyle.Regular)
        End Function

        ''' <summary>
        ''' Shrinks the font by 25% per step while the wrapped caption is taller than the box and
        ''' the size is still above 10, and returns the number of steps. From 14, a too-tall caption
        ''' goes to 10.5, then to 7.875, where the loop stops whether it fits or not.
        ''' </summary>
        Private Function PaintAutoAdattamentoFont(ByRef e As PaintEventArgs, ByVal stringa As String, ByRef fontStringa As Font, ByVal layoutRettangoloF As RectangleF, ByVal formatoTesto As StringFormat) As Integer

            Dim i As Integer = 0
            Try
                ' The measuring area allows twice the button height, so a caption taller than its
                ' band can report that height and trigger a shrink.
                Dim layoutDimensioni As New SizeF(layoutRettangoloF.Width, Me.Height * 2)

                While e.Graphics.MeasureString(stringa, fontStringa, layoutDimensioni, formatoTesto).Height > layoutRettangoloF.Height AndAlso fontStringa.Size > 10
                    Dim size As Single = CType(fontStringa.Size * 0.75, Single)
                    ' Each replaced font is disposed as soon as its successor exists; with the
                    ' ByRef parameter the caller ends up holding only the last one.
                    Dim fontPrecedente As Font = fontStringa
                    fontStringa = New Font(fontStringa.FontFamily, size, fontStringa.Style)
                    fontPrecedente.Dispose()
                    i += 1
                End While
            Catch ex As Exception
                Throw ex
            End Try
            Return i
        End Function
        ''' <summary>
        ''' Draws the caption in coloreTesto. With withBordo it first draws it eight times in
        ''' coloreBordo shifted one pixel in each direction, leaving a one-pixel outline; without
        ''' it, it fills the box inset 5 pixels with coloreBordo as a plate. OnPaint passes True,
        ''' black text and a white outline.
        ''' </summary>
        Private Sub PaintScriviStringa(ByVal e As PaintEventArgs, ByVal stringa As String, ByVal fontStringa As Font, ByVal coloreTesto As Brush, ByVal layoutRettangoloF As RectangleF, ByVal formatoTesto As StringFormat, ByVal withBordo As Boolean, ByVal coloreBordo As Brush)
            Try
                If withBordo Then
                    Dim layoutRettangolo_Shift As New RectangleF(layoutRettangoloF.X + 1, layoutRettangoloF.Y + 0, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, layoutRettangolo_Shift, formatoTesto)

                    Dim layoutRettangolo_Shift_2 As New RectangleF(layoutRettangoloF.X + 0, layoutRettangoloF.Y + 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, layoutRettangolo_Shift_2, formatoTesto)

                    Dim layoutRettangolo_Shift_3 As New RectangleF(layoutRettangoloF.X - 1, layoutRettangoloF.Y + 0, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, layoutRettangolo_Shift_3, formatoTesto)

                    Dim layoutRettangolo_Shift_4 As New RectangleF(layoutRettangoloF.X + 0, layoutRettangoloF.Y - 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, layoutRettangolo_Shift_4, formatoTesto)

                    Dim layoutRettangolo_Shift_5 As New RectangleF(layoutRettangoloF.X + 1, layoutRettangoloF.Y + 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, layoutRettangolo_Shift_5, formatoTesto)

                    Dim layoutRettangolo_Shift_6 As New RectangleF(layoutRettangoloF.X + 1, layoutRettangoloF.Y - 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, layoutRettangolo_Shift_6, formatoTesto)

                    Dim layoutRettangolo_Shift_7 As New RectangleF(layoutRettangoloF.X - 1, layoutRettangoloF.Y + 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, layoutRettangolo_Shift_7, formatoTesto)

                    Dim layoutRettangolo_Shift_8 As New RectangleF(layoutRettangoloF.X - 1, layoutRettangoloF.Y - 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                    e.Graphics.DrawString(stringa, fontStringa, coloreBordo, layoutRettangolo_Shift_8, formatoTesto)
                Else
                    Dim iconWidth As Single = 5.0F
                    Dim iconHight As Single = 5.0F
                    Dim layoutRettangolo_sfondoBordo As New RectangleF(layoutRettangoloF.X + iconWidth, layoutRettangoloF.Y + iconHight, layoutRettangoloF.Width - 2 * iconWidth, layoutRettangoloF.Height - 2 * iconHight)
                    e.Graphics.FillRectangle(coloreBordo, layoutRettangolo_sfondoBordo)
                End If

                ' Drawn last so the main text sits on top of the outline or plate.
                e.Graphics.DrawString(stringa, fontStringa, coloreTesto, layoutRettangoloF, formatoTesto)

            Catch ex As Exception
                Throw ex
            End Try
        End Sub
#End Region

        ''' <summary>
        ''' Raised on each move while pressed once the tolerance is passed; startX/startY let the
        ''' panel keep the grab point steady during the drag.
        ''' </summary>
        Public Event MousePressMove(ByVal sender As Object, ByVal e As MouseEventArgs, ByVal startX As Integer, ByVal startY As Integer)
        Private Sub RichiestaSpostamento(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseMove
            Try
                If _mouseISDOWN Then
                    ' The move that crosses the tolerance only unlocks dragging; events start from
                    ' the following move.
                    If _INIBITORE_SPOSTAMENTO Then
                        If Math.Abs(e.X - _POS_INIZIALE_X) > _DELTA_TOLLERANZA Or Math.Abs(e.Y - _POS_INIZIALE_Y) > _DELTA_TOLLERANZA Then
                            _INIBITORE_SPOSTAMENTO = False
                        End If
                    Else
                        RaiseEvent MousePressMove(sender, e, _POS_INIZIALE_X, _POS_INIZIALE_Y)
                    End If
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

    End Class
#End Region

#Region " gestione PanelTouch "
    Public Sub New()
        Try
            Me.SetStyle(ControlStyles.UserPaint, True)
            Me.SetStyle(ControlStyles.DoubleBuffer, True)
            Me.SetStyle(System.Windows.Forms.ControlStyles.AllPaintingInWmPaint, True)
            Me.DoubleBuffered = True
            ' With Nothing both background fields stay empty, so nothing is drawn behind the
            ' buttons until SETBACKGROUND receives an image.
            INIZIALIZZA(Nothing)

            AddHandler Me.Resize, AddressOf Me_Resize
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Forwards to SETBACKGROUND; the Resize handler also calls it to rebuild the stretched copy
    ''' and slices from the stored source.
    ''' </summary>
    Public Sub INIZIALIZZA(ByVal sfondo As Image)
        Try
            SETBACKGROUND(sfondo)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Keeps the source, stretches a copy to the current panel size, disposes the previous copy,
    ''' gives every button a fresh slice cut at its bounds and repaints. Nothing clears both fields,
    ''' and each slice becomes Nothing because CopyBitmap returns Nothing for a missing source.
    ''' </summary>
    Public Sub SETBACKGROUND(ByVal immagineSfondo As Image)
        Try
            'PER IMMAGINI GRANDI NON PIU' DI 10 MB CI METTIAMO PARECCHIO A PULIRLE QUINDI...(2 SECONDI O PIU')
            Dim vecchioSfondo As Image = _sfondoTouchResize
            If IsNothing(immagineSfondo) Then
                _sfondoTouch = Nothing
                _sfondoTouchResize = Nothing
            Else
                _sfondoTouch = immagineSfondo
                ' The copy matches the panel's pixel size, so cropping it at a button's Left, Top,
                ' Width and Height yields exactly the area under that button.
                _sfondoTouchResize = New Bitmap(immagineSfondo, Me.WTouch, Me.HTouch)
            End If
            ' The old copy goes only after the new one is in place; each button's old slice is
            ' freed by the SfondoContainer setter as it is replaced.
            If Not IsNothing(vecchioSfondo) Then vecchioSfondo.Dispose()
            For Each Cont As Control In Me.Controls
                ' Exact type match, so only PictureTouch buttons get a slice and other children
                ' are skipped.
                If Cont.GetType().Equals(GetType(PictureTouch)) Then
                    Dim Cnt As PictureTouch = CType(Cont, PictureTouch)
                    Cnt.SfondoContainer = CopyBitmap(CType(_sfondoTouchResize, Bitmap), New Rectangle(Cnt.Left, Cnt.Top, Cnt.Width, Cnt.Height))
                End If
            Next
            ' Repaints the panel at once with the new background.
            Me.Refresh()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub Me_Resize(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Buttons are laid out again on the new cell size before the slices are recut.
            Dim colonne() As Integer = {1, 2, 1, 2, 3, 3, 1, 2, 3}
            ' Column and row spans indexed by FORMA: shape 5 takes colonne(5) = 3 and righe(5) =
            ' 2, so with 50x45 cells it becomes 150x90 pixels.
            Dim righe() As Integer = {1, 1, 2, 2, 1, 2, 3, 3, 3}
            For Each Cont As Control In Me.Controls
                If Cont.GetType().Equals(GetType(PictureTouch)) Then
                    Dim Cnt As PictureTouch = CType(Cont, PictureTouch)
                    ' XINGRID 4 and YINGRID 2 with 50x45 cells place the button at (150, 45).
                    Cnt.Location = New Point(Me.WMIN * (Cnt.XINGRID - 1), Me.HMIN * (Cnt.YINGRID - 1))
                    ' Codes above 8 keep their current size, since the tables hold only nine
                    ' entries.
                    If Cnt.FORMA <= 8 Then Cnt.Size = New Size(Me.WMIN * colonne(Cnt.FORMA), Me.HMIN * righe(Cnt.FORMA))
                End If
            Next
            ' Stretches the unscaled source again to the new size and gives every button a slice
            ' at its new bounds.
            INIZIALIZZA(_sfondoTouch)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Returns a new bitmap of the source scaled to W x H, owned by the caller.
    ''' </summary>
    Private Function StretchImage(ByVal sorgente As Image, ByVal W As Integer, ByVal H As Integer) As Image
        Try
            StretchImage = New Bitmap(sorgente, W, H)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Crops rectangle R, in source pixels, into a new bitmap of R's size owned by the caller; a
    ''' missing source yields Nothing.
    ''' </summary>
    Private Function CopyBitmap(ByVal sorgente As Bitmap, ByVal R As Rectangle) As Bitmap
        Dim B As Bitmap = Nothing
        Try
            If IsNothing(sorgente) Then Exit Function

            B = New Bitmap(R.Width, R.Height)
            Dim G As Graphics = Graphics.FromImage(B)
            ' DrawImage with a source rectangle in pixel units copies that region 1:1 to the new
            ' bitmap's origin.
            G.DrawImage(sorgente, 0, 0, R, System.Drawing.GraphicsUnit.Pixel)
            G.Dispose()

            CopyBitmap = B
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Paints the panel in layers: stretched background, optional grid, the drop preview while a
    ''' button is dragged, and in programming mode the cell under the pointer. Buttons are child
    ''' controls and cover whatever is painted beneath them.
    ''' </summary>
    Private Sub RIDISEGNO(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        Try
            ' LA RIDETERMINAZIONE COSTANTE DELL'IMMAGINE DI SFONDO LA METTO QUI (POICHE' MOLTO PESANTE)
            If Not IsNothing(_sfondoTouchResize) Then
                e.Graphics.DrawImage(Me._sfondoTouchResize, 0, 0)
            End If

            ' FACCIO VEDERE LA GRIGLIA SE UN FLAG E' SELEZIONATO (solo in fasi di debug)
            If (_disegnaGriglia) Then
                ' Cells are drawn one pixel short so neighbouring outlines do not overlap; with
                ' 50x45 cells, cell (3,2) is drawn at (100,45) sized 49x44.
                Dim p As New Pen(Color.DarkGray, 1)
                For Y As Integer = 1 To YPulsanti
                    For X As Integer = 1 To XPulsanti
                        e.Graphics.DrawRectangle(p, (Me.WMIN * (X - 1)), (Me.HMIN * (Y - 1)), (Me.WMIN - 1), (Me.HMIN - 1))
                    Next
                Next
            End If

            ' CONTROLLO (sia in programmazione sia in funzionamento)
            ' SE DEVO DISEGNARE LO SPOSTAMENTO DEL TASTO PER COLORARE IL PUNTO DI DESTINAZIONE (rosso o verde)
            ' CIOE SE E' SPOSTAMENTO POSSIBILE (caselle destinazione libere)
            If (_SpostamentoRichiesto) Then
                ' IMPOSTAZIONE GENERALE DELLE CASELLE CHE VERRANNO OCCUPATE DAL PULSANTE
                Dim pMin As New Pen(Color.DarkGreen, 1)
                ' Lime when _SpostamentoPossibile says all target cells are free, red otherwise;
                ' the hatch beneath is the same either way.
                Dim pMed As New Pen(CType(IIf(_SpostamentoPossibile, Color.Lime, Color.Red), Color), 1)
                ' Top-left pixel of the target cell; the dragged button's shape code then sets how
                ' many cells wide and high the preview is, with the same spans as Me_Resize.
                Dim X As Integer = Me.WMIN * (_PosXRichiesta - 1)
                Dim Y As Integer = Me.HMIN * (_PosYRichiesta - 1)

                Select Case _ControlloRichiedente.FORMA()
                    Case 0 'max 1x1
                        Me.PAINT_Strigliatura(e, pMin, X, Y, Me.WMIN - 1, Me.HMIN - 1)
                        e.Graphics.DrawRectangle(pMed, X, Y, Me.WMIN - 1, Me.HMIN - 1)
                    Case 1 'max 2x1
                        Me.PAINT_Strigliatura(e, pMin, X, Y, (Me.WMIN * 2) - 1, Me.HMIN - 1)
                        e.Graphics.DrawRectangle(pMed, X, Y, (Me.WMIN * 2) - 1, Me.HMIN - 1)
                    Case 2 'max 1x2
                        Me.PAINT_Strigliatura(e, pMin, X, Y, Me.WMIN - 1, (Me.HMIN * 2) - 1)
                        e.Graphics.DrawRectangle(pMed, X, Y, Me.WMIN - 1, (Me.HMIN * 2) - 1)
                    Case 3 'max 2x2
                        Me.PAINT_Strigliatura(e, pMin, X, Y, (Me.WMIN * 2) - 1, (Me.HMIN * 2) - 1)
                        e.Graphics.DrawRectangle(pMed, X, Y, (Me.WMIN * 2) - 1, (Me.HMIN * 2) - 1)
                    Case 4 'max 3x1
                        Me.PAINT_Strigliatura(e, pMin, X, Y, (Me.WMIN * 3) - 1, Me.HMIN - 1)
                        e.Graphics.DrawRectangle(pMed, X, Y, (Me.WMIN * 3) - 1, Me.HMIN - 1)
                    Case 5 'max 3x2
                        Me.PAINT_Strigliatura(e, pMin, X, Y, (Me.WMIN * 3) - 1, (Me.HMIN * 2) - 1)
                        e.Graphics.DrawRectangle(pMed, X, Y, (Me.WMIN * 3) - 1, (Me.HMIN * 2) - 1)
                    Case 6 'max 1x3
                        Me.PAINT_Strigliatura(e, pMin, X, Y, Me.WMIN - 1, (Me.HMIN * 3) - 1)
                        e.Graphics.DrawRectangle(pMed, X, Y, Me.WMIN - 1, (Me.HMIN * 3) - 1)
                    Case 7 'max 2x3
                        Me.PAINT_Strigliatura(e, pMin, X, Y, (Me.WMIN * 2) - 1, (Me.HMIN * 3) - 1)
                        e.Graphics.DrawRectangle(pMed, X, Y, (Me.WMIN * 2) - 1, (Me.HMIN * 3) - 1)
                    Case 8 ' max 3x3
                        Me.PAINT_Strigliatura(e, pMin, X, Y, (Me.WMIN * 3) - 1, (Me.HMIN * 3) - 1)
                        e.Graphics.DrawRectangle(pMed, X, Y, (Me.WMIN * 3) - 1, (Me.HMIN * 3) - 1)
                End Select
                pMin.Dispose()
                pMed.Dispose()
            End If

            ' CONTROLLO (solo in programmazione) 
            ' SE DEVO CAMBIARE DI COLORE LA CASELLA PUNTATA COL MOUSE
            If _PANEL_MOUSEISIN And _modalitaProgrammazione Then
                ' Only empty panel area updates the hovered cell, since mouse moves over a button
                ' go to the button rather than to the panel.
                Dim X As Integer = Me.WMIN * (_PANEL_CASELLAX - 1)
                Dim Y As Integer = Me.HMIN * (_PANEL_CASELLAY - 1)

                PAINT_Strigliatura(e, Pens.Pink, X, Y, Me.WMIN - 1, Me.HMIN - 1)
                e.Graphics.DrawRectangle(Pens.Orange, X, Y, Me.WMIN - 1, Me.HMIN - 1)
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Hatches a rectangle with diagonal stripes: clipped to it, a black line from (X, Y+S) to
    ''' (X+S, Y) and a white one a pixel further are drawn for S = 0, 4, 8 up to twice the longer
    ''' side, enough to cover the area. A 49x44 cell gives Step1 = 98 and 25 pairs of lines.
    ''' </summary>
    Private Sub PAINT_Strigliatura(ByRef e As PaintEventArgs, ByVal P As Pen, ByVal X As Integer, ByVal Y As Integer, ByVal W As Integer, ByVal H As Integer)
        Try
            Dim cella As New Rectangle(X, Y, W, H)
            e.Graphics.SetClip(cella)
            Dim pBlack As Pen = Pens.Black
            Dim pWhite As Pen = Pens.White
            Dim Step1 As Integer = IIf(W >= H, W * 2, H * 2)
            For S As Integer = 0 To Step1 Step 4
                e.Graphics.DrawLine(pBlack, X, (Y + S), (X + S), Y)
                e.Graphics.DrawLine(pWhite, X, (Y + S + 1), (X + S + 1), Y)
            Next
            ' Resetting leaves the Graphics without any clip for the layers drawn after this one.
            e.Graphics.ResetClip()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''Paragrafo di inserimento di visualizzazione del pulsante
    Public Sub PULSANTI_ADD(ByVal pulsToAdd As PULSANTE)
        ' Builds a button from the description: shared state images and data fields first, then
        ' pixel bounds from the 1-based cell and shape code, then its background slice, and
        ' finally the caption, whose setter repaints it. Position and overlap are taken as given.
        Dim Pic As PictureTouch = Nothing

        Try
            Pic = New PictureTouch()
            With Pic
                .NormalImage = _TouchNormalImage
                .MouseHoverImage = _TouchMouseHoverImage
                .MouseClickImage = _TouchMouseClickImage
                .DisableImage = _TouchDisableImage

                .CODICE = pulsToAdd.codice
                .IDENTITA = pulsToAdd.identita
                .ICONPATH = pulsToAdd.pathImmagine
                .ICON = pulsToAdd.immagine
                .FORMA = pulsToAdd.forma
                .XINGRID = pulsToAdd.posX
                .YINGRID = pulsToAdd.posY
                .FONT_Name = pulsToAdd.FONT_Name
                .FONT_Size = pulsToAdd.FONT_Size
                .FONT_Centrato = pulsToAdd.FONT_Centrato

                ' Cell (1,1) maps to pixel (0,0); posX 3 with 50-pixel cells gives Left = 100.
                .Left = Me.WMIN * (pulsToAdd.posX - 1)
                .Top = Me.HMIN * (pulsToAdd.posY - 1)
                ' Codes above 8 match no case and keep the PictureBox default size.
                Select Case pulsToAdd.forma
                    Case 0 'max 1x1
                        .Width = Me.WMIN
                        .Height = Me.HMIN
                    Case 1 'max 2x1
                        .Width = Me.WMIN * 2
                        .Height = Me.HMIN
                    Case 2 'max 1x2
                        .Width = Me.WMIN
                        .Height = Me.HMIN * 2
                    Case 3 'max 2x2
                        .Width = Me.WMIN * 2
                        .Height = Me.HMIN * 2
                    Case 4 'max 3x1
                        .Width = Me.WMIN * 3
                        .Height = Me.HMIN
                    Case 5 'max 3x2
                        .Width = Me.WMIN * 3
                        .Height = Me.HMIN * 2
                    Case 6 'max 1x3
                        .Width = Me.WMIN
                        .Height = Me.HMIN * 3
                    Case 7 'max 2x3
                        .Width = Me.WMIN * 2
                        .Height = Me.HMIN * 3
                    Case 8 ' max 3x3
                        .Width = Me.WMIN * 3
                        .Height = Me.HMIN * 3
                End Select
                .BackColor = Me.BackColor
                ' Cut after the bounds are final so the slice lines up with the panel background
                ' under the button.
                .SfondoContainer = CopyBitmap(CType(_sfondoTouchResize, Bitmap), New Rectangle(.Left, .Top, .Width, .Height))

                .TESTO = pulsToAdd.testo
            End With
            ' Handlers are attached after the button joins the panel: Click and DoubleClick share
            ' GESTIONECLICK, MousePressMove drives a drag, and MouseUp ends it.
            Me.Controls.Add(Pic)
            AddHandler Pic.Click, AddressOf Me.GESTIONECLICK
            AddHandler Pic.DoubleClick, AddressOf Me.GESTIONECLICK
            AddHandler Pic.MousePressMove, AddressOf Me.GESTIONEMOUSEPRESSMOVE
            AddHandler Pic.MouseUp, AddressOf Me.GESTIONEMOUSEUP
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''Paragrafo di pulizia dei pulsanti visualizzati nel pannello
    Public Sub PULSANTI_CLEAR()
        ' Snapshots the children first because Clear empties the collection; then only buttons are
        ' disposed, each freeing its own slice, while other children are removed but not disposed.
        ' An empty panel gives a zero-length array and nothing happens.
        Try
            Dim rimossi(Me.Controls.Count - 1) As Control
            Me.Controls.CopyTo(rimossi, 0)
            Me.Controls.Clear()
            For Each Cont As Control In rimossi
                If TypeOf Cont Is PictureTouch Then Cont.Dispose()
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Turns a tap on a button into a PULSANTE copied from it, with identita left Nothing, and
    ''' raises INSERISCI_MODIFICA_PULSANTE or PULSANTE_CLICK depending on the mode.
    ''' </summary>
    Private Sub GESTIONECLICK(ByVal sender As Object, ByVal e As EventArgs)
        Dim p As PULSANTE
        Dim Pic As PictureTouch = Nothing
        Try
            ' SE ALL'INTERNO DI QUESTO PANEL NON E' EFFETTUATO UNO SPOSTAMENTO ALLORA VADO BENE, ALTRIMENTI 
            ' ESCO SUBITO PERCHE' VUOL DIRE CHE L'UTENTE STA CERCANDO DI MUOVERE UN PULSANTE ED USCIRE SU UN ALTRO PANEL
            ' SPETTA AL PANEL CHE RICEVE IL PRESS-MOVE GESTIRE IL RE-INSERIMENTO IN BASE AI CRITERI DELL'UTENTE
            If _SpostamentoRichiesto Then Exit Sub

            ' SE SONO IN MODALITA PROGRAMMAZIONE DISP NORMALI
            If _modalitaProgrammazione Then
                Pic = CType(sender, PictureTouch)
                With p
                    .posX = Pic.XINGRID
                    .posY = Pic.YINGRID
                    .forma = Pic.FORMA
                    .testo = Pic.TESTO
                    .pathImmagine = Pic.ICONPATH
                    .immagine = Pic.ICON
                    .codice = Pic.CODICE
                    .FONT_Name = Pic.FONT_Name : .FONT_Size = Pic.FONT_Size : .FONT_Centrato = Pic.FONT_Centrato
                    .identita = Nothing
                End With
                With Me
                    ' The tapped button is left out of the occupancy, so each flag says whether
                    ' that shape would fit at the same top-left cell in its place; a 1x1 button at
                    ' (12,1) gets False for every shape wider than one column.
                    .CARICA_MATRICE_CASELLE_OCCUPATE(Pic.XINGRID, Pic.YINGRID)

                    Dim LIBERO_01 As Boolean = .CONTROLLO_SPAZIO_LIBERO(Pic.XINGRID, Pic.YINGRID, 0)
                    Dim LIBERO_02 As Boolean = .CONTROLLO_SPAZIO_LIBERO(Pic.XINGRID, Pic.YINGRID, 1)
                    Dim LIBERO_03 As Boolean = .CONTROLLO_SPAZIO_LIBERO(Pic.XINGRID, Pic.YINGRID, 2)
                    Dim LIBERO_04 As Boolean = .CONTROLLO_SPAZIO_LIBERO(Pic.XINGRID, Pic.YINGRID, 3)
                    Dim LIBERO_05 As Boolean = .CONTROLLO_SPAZIO_LIBERO(Pic.XINGRID, Pic.YINGRID, 4)
                    Dim LIBERO_06 As Boolean = .CONTROLLO_SPAZIO_LIBERO(Pic.XINGRID, Pic.YINGRID, 5)
                    Dim LIBERO_07 As Boolean = .CONTROLLO_SPAZIO_LIBERO(Pic.XINGRID, Pic.YINGRID, 6)
                    Dim LIBERO_08 As Boolean = .CONTROLLO_SPAZIO_LIBERO(Pic.XINGRID, Pic.YINGRID, 7)
                    Dim LIBERO_09 As Boolean = .CONTROLLO_SPAZIO_LIBERO(Pic.XINGRID, Pic.YINGRID, 8)

                    ' True marks an existing button; the nine flags follow shape codes 0 to 8 in
                    ' order.
                    RaiseEvent INSERISCI_MODIFICA_PULSANTE(True, p, LIBERO_01, LIBERO_02, LIBERO_03, LIBERO_04, LIBERO_05, LIBERO_06, LIBERO_07, LIBERO_08, LIBERO_09)
                End With
            Else ' SE SONO IN MODALITA FUNZIONAMENTO
                Pic = CType(sender, PictureTouch)
                With p
                    .posX = Pic.XINGRID
                    .posY = Pic.YINGRID
                    .forma = Pic.FORMA
                    .testo = Pic.TESTO
                    .pathImmagine = Pic.ICONPATH
                    .immagine = Pic.ICON
                    .codice = Pic.CODICE
                    .FONT_Name = Pic.FONT_Name : .FONT_Size = Pic.FONT_Size : .FONT_Centrato = Pic.FONT_Centrato
                    .identita = Nothing
                End With
                ' Reports the tap alone; no occupancy is computed in this mode.
                RaiseEvent PULSANTE_CLICK(p)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Tracks a drag in programming mode: the first report captures the dragged button, the grab
    ''' offset and the occupancy without that button. Each report then turns the pointer into a
    ''' target cell, clamps it so the whole shape stays on the grid, and only when that cell changes
    ''' rechecks free space and repaints.
    ''' </summary>
    Private Sub GESTIONEMOUSEPRESSMOVE(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs, ByVal startX As Integer, ByVal startY As Integer)
        ' Static, so the offset taken on the first report of a drag survives between calls until
        ' the next drag overwrites it.
        Static SottraiPosSpostamentoX As Integer = 0
        Static SottraiPosSpostamentoY As Integer = 0

        Try
            'SOLO IN PROGRAMMAZIONE
            If _modalitaProgrammazione Then
                'CONTROLLA SE C'E GIA UN SPOSTAMENTO PREVISTO PER UN ALTRO COMPONENTE SE SI NON MI METTERE IN MEZZO !! (vedi sotto)
                Dim Pic As PictureTouch = CType(sender, PictureTouch)

                If Not _SpostamentoRichiesto Then
                    _ControlloRichiedente = Pic
                    ' Offset snapped to whole cells: with 50-pixel cells a press at startX 120
                    ' lies in the button's third column, giving -100, so the pointer keeps pulling
                    ' the button by that column.
                    SottraiPosSpostamentoX = -Me.WMIN * (startX \ Me.WMIN)
                    SottraiPosSpostamentoY = -Me.HMIN * (startY \ Me.HMIN)

                    _SpostamentoRichiesto = True
                    'OCCORRE RIEMPIRE LA MATRICE _caselleOccupate
                    Me.CARICA_MATRICE_CASELLE_OCCUPATE(Pic.XINGRID, Pic.YINGRID)
                End If

                'SPOSTAMENTO IN CORSO NE TROVO UNA POSSIBILE X E Y
                Dim PosX As Integer = Fix((Pic.Left + e.X + SottraiPosSpostamentoX) / Me.WMIN) + 1
                ' The button's Location does not change during the drag, so Left + e.X is the
                ' pointer in panel pixels; with Left 200 and the pointer 60 pixels right of the
                ' press (e.X 180), (200 + 180 - 100) / 50 = 5.6, Fix gives 5, and the target
                ' column is 6.
                Dim PosY As Integer = Fix((Pic.Top + e.Y + SottraiPosSpostamentoY) / Me.HMIN) + 1
                ' CONTROLLO CONTINUO SULL'INGRESSO NEI LIMITI DELLA GRIGLIA (TASTI ENTRANTI DESTRA E SINISTRA)
                If PosX < 1 Then PosX = 1
                ' Fix truncates toward zero, so a pointer less than one cell left of the edge
                ' still yields 1, and anything further is clamped to 1.
                If PosY < 1 Then PosY = 1
                ' Last allowed top-left cell is the grid size minus the span plus one; a 3x2
                ' button stops at column 10 and row 9.
                Select Case Pic.FORMA
                    Case 0 'max 1x1
                        If PosX > XPulsanti Then PosX = XPulsanti
                        If PosY > YPulsanti Then PosY = YPulsanti
                    Case 1 'max 2x1
                        If PosX > XPulsanti - 1 Then PosX = XPulsanti - 1
                        If PosY > YPulsanti Then PosY = YPulsanti
                    Case 2 'max 1x2
                        If PosX > XPulsanti Then PosX = XPulsanti
                        If PosY > YPulsanti - 1 Then PosY = YPulsanti - 1
                    Case 3 'max 2x2
                        If PosX > XPulsanti - 1 Then PosX = XPulsanti - 1
                        If PosY > YPulsanti - 1 Then PosY = YPulsanti - 1
                    Case 4 'max 3x1
                        If PosX > XPulsanti - 2 Then PosX = XPulsanti - 2
                        If PosY > YPulsanti Then PosY = YPulsanti
                    Case 5 'max 3x2
                        If PosX > XPulsanti - 2 Then PosX = XPulsanti - 2
                        If PosY > YPulsanti - 1 Then PosY = YPulsanti - 1
                    Case 6 'max 1x3
                        If PosX > XPulsanti Then PosX = XPulsanti
                        If PosY > YPulsanti - 2 Then PosY = YPulsanti - 2
                    Case 7 'max 2x3
                        If PosX > XPulsanti - 1 Then PosX = XPulsanti - 1
                        If PosY > YPulsanti - 2 Then PosY = YPulsanti - 2
                    Case 8 ' max 3x3
                        If PosX > XPulsanti - 2 Then PosX = XPulsanti - 2
                        If PosY > YPulsanti - 2 Then PosY = YPulsanti - 2
                End Select

                ' The first report always passes because the target starts at 0; moves inside one
                ' cell then cost nothing.
                If _PosXRichiesta <> PosX Or _PosYRichiesta <> PosY Then
                    'NUOVA POSIZIONE VERIFICA SE LIBERA
                    _SpostamentoPossibile = Me.CONTROLLO_SPAZIO_LIBERO(PosX, PosY, Pic.FORMA)
                    _PosXRichiesta = PosX
                    _PosYRichiesta = PosY
                    Me.Refresh()
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Ends a drag in programming mode: if the last target was free, the button takes the new cell,
    ''' moves there, gets a new slice and PULSANTE_SPOSTATO reports it with the old cell. Either way
    ''' the drag state is cleared and the preview erased, so a red target leaves the button where it
    ''' was.
    ''' </summary>
    Private Sub GESTIONEMOUSEUP(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The Integer grid values narrow into Byte implicitly; grid cells go up to 12 x 10.
        Dim oldX As Byte
        Dim oldY As Byte
        Dim p As PULSANTE
        Try
            'SOLO IN PROGRAMMAZIONE
            If _modalitaProgrammazione Then
                ' A plain tap with no drag also arrives here with both flags False and only resets
                ' the state.
                If _SpostamentoRichiesto And _SpostamentoPossibile Then
                    ' salvo la posizione precedente della cella
                    oldX = _ControlloRichiedente.XINGRID
                    oldY = _ControlloRichiedente.YINGRID

                    With _ControlloRichiedente
                        ' setto la nuova posizione della cella
                        .XINGRID = _PosXRichiesta
                        .YINGRID = _PosYRichiesta
                        .Location = New Point(Me.WMIN * (_PosXRichiesta - 1), Me.HMIN * (_PosYRichiesta - 1))
                        ' SETTO IL NUOVO SFONDO
                        .SfondoContainer = CopyBitmap(CType(_sfondoTouchResize, Bitmap), New Rectangle(.Left, .Top, .Width, .Height))
                        With p
                            .posX = _ControlloRichiedente.XINGRID
                            .posY = _ControlloRichiedente.YINGRID
                            .forma = _ControlloRichiedente.FORMA
                            .testo = _ControlloRichiedente.TESTO
                            .pathImmagine = _ControlloRichiedente.ICONPATH
                            .immagine = _ControlloRichiedente.ICON
                            .codice = _ControlloRichiedente.CODICE
                            .FONT_Name = _ControlloRichiedente.FONT_Name : .FONT_Size = _ControlloRichiedente.FONT_Size : .FONT_Centrato = _ControlloRichiedente.FONT_Centrato
                            .identita = Nothing
                        End With
                        ' Raised after the button already sits at its new cell; oldX/oldY give the
                        ' cell it left.
                        RaiseEvent PULSANTE_SPOSTATO(p, oldX, oldY)
                    End With
                End If

                _SpostamentoRichiesto = False
                _SpostamentoPossibile = False
                _ControlloRichiedente = Nothing
                _PosXRichiesta = 0
                _PosYRichiesta = 0

                Me.Refresh()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''Procedura che carica la matrice delle caselle occupate dai pulsanti presenti nel pannello,
    ''escludendo il pulsante che si trova nella casella indicata
    Private Sub CARICA_MATRICE_CASELLE_OCCUPATE(ByVal exceptX As Integer, ByVal exceptY As Integer)
        Try


            ' The whole matrix, index 0 included, is cleared first so no cell stays marked from an
            ' earlier call.
            For X As Integer = 0 To XPulsanti
                For Y As Integer = 0 To YPulsanti
                    _caselleOccupate(X, Y) = False
                Next
            Next

            For Each Cont As Control In Me.Controls
                ' Children are recognised by type name; other controls never mark cells.
                If Cont.GetType().Name = "PictureTouch" Then
                    Dim Cnt As PictureTouch = CType(Cont, PictureTouch)
                    ' The button whose top-left cell is (exceptX, exceptY) is skipped; callers
                    ' pass the button being moved or tapped, or (0,0) so every button at a 1-based
                    ' cell counts.
                    If Cnt.XINGRID = exceptX And Cnt.YINGRID = exceptY Then
                        Continue For
                    End If
                    ' Marks every cell the shape covers from its top-left cell; shape 3 at (4,2)
                    ' marks (4,2), (5,2), (4,3) and (5,3). Codes above 8 mark nothing.
                    Select Case Cnt.FORMA
                        Case 0 'max 1x1
                            _caselleOccupate(Cnt.XINGRID, Cnt.YINGRID) = True
                        Case 1 'max 2x1
                            _caselleOccupate(Cnt.XINGRID, Cnt.YINGRID) = True
                            _caselleOccupate(Cnt.XINGRID + 1, Cnt.YINGRID) = True
                        Case 2 'max 1x2
                            _caselleOccupate(Cnt.XINGRID, Cnt.YINGRID) = True
                            _caselleOccupate(Cnt.XINGRID, Cnt.YINGRID + 1) = True
                        Case 3 'max 2x2
                            _caselleOccupate(Cnt.XINGRID, Cnt.YINGRID) = True
                            _caselleOccupate(Cnt.XINGRID + 1, Cnt.YINGRID) = True
                            _caselleOccupate(Cnt.XINGRID, Cnt.YINGRID + 1) = True
                            _caselleOccupate(Cnt.XINGRID + 1, Cnt.YINGRID + 1) = True
                        Case 4 'max 3x1
                            _caselleOccupate(Cnt.XINGRID, Cnt.YINGRID) = True
                            _caselleOccupate(Cnt.XINGRID + 1, Cnt.YINGRID) = True
                            _caselleOccupate(Cnt.XINGRID + 2, Cnt.YINGRID) = True
                        Case 5 'max 3x2
                            _caselleOccupate(Cnt.XINGRID, Cnt.YINGRID) = True
                            _caselleOccupate(Cnt.XINGRID + 1, Cnt.YINGRID) = True
                            _caselleOccupate(Cnt.XINGRID + 2, Cnt.YINGRID) = True
                            _caselleOccupate(Cnt.XINGRID, Cnt.YINGRID + 1) = True
                            _caselleOccupate(Cnt.XINGRID + 1, Cnt.YINGRID + 1) = True
                            _caselleOccupate(Cnt.XINGRID + 2, Cnt.YINGRID + 1) = True
                        Case 6 'max 1x3
                            _caselleOccupate(Cnt.XINGRID, Cnt.YINGRID) = True
                            _caselleOccupate(Cnt.XINGRID, Cnt.YINGRID + 1) = True
                            _caselleOccupate(Cnt.XINGRID, Cnt.YINGRID + 2) = True

                        Case 7 'max 2x3
                            _caselleOccupate(Cnt.XINGRID, Cnt.YINGRID) = True
                            _caselleOccupate(Cnt.XINGRID, Cnt.YINGRID + 1) = True
                            _caselleOccupate(Cnt.XINGRID, Cnt.YINGRID + 2) = True
                            _caselleOccupate(Cnt.XINGRID + 1, Cnt.YINGRID) = True
                            _caselleOccupate(Cnt.XINGRID + 1, Cnt.YINGRID + 1) = True
                            _caselleOccupate(Cnt.XINGRID + 1, Cnt.YINGRID + 2) = True

                        Case 8 ' max 3x3

                            _caselleOccupate(Cnt.XINGRID, Cnt.YINGRID) = True
                            _caselleOccupate(Cnt.XINGRID, Cnt.YINGRID + 1) = True
                            _caselleOccupate(Cnt.XINGRID, Cnt.YINGRID + 2) = True
                            _caselleOccupate(Cnt.XINGRID + 1, Cnt.YINGRID) = True
                            _caselleOccupate(Cnt.XINGRID + 1, Cnt.YINGRID + 1) = True
                            _caselleOccupate(Cnt.XINGRID + 1, Cnt.YINGRID + 2) = True
                            _caselleOccupate(Cnt.XINGRID + 2, Cnt.YINGRID) = True
                            _caselleOccupate(Cnt.XINGRID + 2, Cnt.YINGRID + 1) = True
                            _caselleOccupate(Cnt.XINGRID + 2, Cnt.YINGRID + 2) = True
                    End Select
                End If
            Next

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''Funzione di controllo di una casella, o posto libero x controllo prima dello spostamento al suo interno.
    ''Chiamata ad ogni piccolo spostamento del puntatore del mouse all'interno della griglia
    Private Function CONTROLLO_SPAZIO_LIBERO(ByVal newX As Integer, ByVal newY As Integer, ByVal newForma As Byte) As Boolean
        ' Inverted logic: the result starts True, becomes the Or of the covered cells' occupancy
        ' when the shape fits inside the grid, and is negated at the end. It is True only when the
        ' shape fits and no covered cell is marked; a position below 1, a shape past the last row
        ' or column, or an unknown code gives False. The matrix must have been filled by
        ' CARICA_MATRICE_CASELLE_OCCUPATE first.
        CONTROLLO_SPAZIO_LIBERO = True

        Try
            If newX > 0 And newY > 0 Then
                Select Case newForma
                    Case 0 'max 1x1
                        ' Exit Select keeps the result True, which the final negation turns into
                        ' not free; shape 4 at column 11 exceeds 12 - 2 and returns False this
                        ' way.
                        If newX > XPulsanti Or newY > YPulsanti Then Exit Select
                        CONTROLLO_SPAZIO_LIBERO = _caselleOccupate(newX, newY)
                    Case 1 'max 2x1
                        If newX > XPulsanti - 1 Or newY > YPulsanti Then Exit Select
                        CONTROLLO_SPAZIO_LIBERO = _caselleOccupate(newX, newY) Or
                        _caselleOccupate(newX + 1, newY)
                    Case 2 'max 1x2
                        If newX > XPulsanti Or newY > YPulsanti - 1 Then Exit Select
                        CONTROLLO_SPAZIO_LIBERO = _caselleOccupate(newX, newY) Or
                        _caselleOccupate(newX, newY + 1)
                    Case 3 'max 2x2
                        If newX > XPulsanti - 1 Or newY > YPulsanti - 1 Then Exit Select
                        CONTROLLO_SPAZIO_LIBERO = _caselleOccupate(newX, newY) Or
                        _caselleOccupate(newX + 1, newY) Or
                        _caselleOccupate(newX, newY + 1) Or
                        _caselleOccupate(newX + 1, newY + 1)
                    Case 4 'max 3x1
                        If newX > XPulsanti - 2 Or newY > YPulsanti Then Exit Select
                        CONTROLLO_SPAZIO_LIBERO = _caselleOccupate(newX, newY) Or
                        _caselleOccupate(newX + 1, newY) Or
                        _caselleOccupate(newX + 2, newY)
                    Case 5 'max 3x2
                        If newX > XPulsanti - 2 Or newY > YPulsanti - 1 Then Exit Select
                        CONTROLLO_SPAZIO_LIBERO = _caselleOccupate(newX, newY) Or
                        _caselleOccupate(newX + 1, newY) Or
                        _caselleOccupate(newX + 2, newY) Or
                        _caselleOccupate(newX, newY + 1) Or
                        _caselleOccupate(newX + 1, newY + 1) Or
                        _caselleOccupate(newX + 2, newY + 1)
                    Case 6 'max 1x3
                        If newX > XPulsanti Or newY > YPulsanti - 2 Then Exit Select
                        CONTROLLO_SPAZIO_LIBERO = _caselleOccupate(newX, newY) Or
                        _caselleOccupate(newX, newY + 1) Or
                        _caselleOccupate(newX, newY + 2)
                    Case 7 'max 2x3
                        If newX > XPulsanti - 1 Or newY > YPulsanti - 2 Then Exit Select
                        CONTROLLO_SPAZIO_LIBERO = _caselleOccupate(newX, newY) Or
                        _caselleOccupate(newX, newY + 1) Or
                        _caselleOccupate(newX, newY + 2) Or
                        _caselleOccupate(newX + 1, newY) Or
                        _caselleOccupate(newX + 1, newY + 1) Or
                        _caselleOccupate(newX + 1, newY + 2)
                    Case 8 ' max 3x3
                        If newX > XPulsanti - 2 Or newY > YPulsanti - 2 Then Exit Select
                        CONTROLLO_SPAZIO_LIBERO = _caselleOccupate(newX, newY) Or
                        _caselleOccupate(newX, newY + 1) Or
                        _caselleOccupate(newX, newY + 2) Or
                        _caselleOccupate(newX + 1, newY) Or
                        _caselleOccupate(newX + 1, newY + 1) Or
                        _caselleOccupate(newX + 1, newY + 2) Or
                        _caselleOccupate(newX + 2, newY) Or
                        _caselleOccupate(newX + 2, newY + 1) Or
                        _caselleOccupate(newX + 2, newY + 2)
                End Select
            End If

            CONTROLLO_SPAZIO_LIBERO = Not CONTROLLO_SPAZIO_LIBERO
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' A tap on empty panel area in programming mode offers a new button at the hovered cell: a
    ''' blank 1x1 PULSANTE plus the nine fit flags.
    ''' </summary>
    Private Sub PANEL_GESTIONECLICK(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Click
        Dim p As PULSANTE
        Try
            ' SE ALL'INTERNO DI QUESTO PANEL NON E' EFFETTUATO UNO SPOSTAMENTO ALLORA VADO BENE, ALTRIMENTI 
            ' ESCO SUBITO PERCHE' VUOL DIRE CHE L'UTENTE STA CERCANDO DI MUOVERE UN PULSANTE ED USCIRE SU UN ALTRO PANEL
            ' SPETTA AL PANEL CHE RICEVE IL PRESS-MOVE GESTIRE IL RE-INSERIMENTO IN BASE AI CRITERI DELL'UTENTE
            If _PANEL_SpostamentoRichiesto Then Exit Sub

            ' SE SONO IN MODALITA PROGRAMMAZIONE DISP NORMALI
            If _modalitaProgrammazione Then
                ' The spare margin beyond the last whole cell yields column 13 or row 11 and is
                ' ignored; a 605-pixel panel has 50-pixel cells and x = 602 gives Fix(12.04) + 1 =
                ' 13.
                If (_PANEL_CASELLAX > XPulsanti Or _PANEL_CASELLAY > YPulsanti) Then Exit Sub
                With p
                    .posX = _PANEL_CASELLAX
                    .posY = _PANEL_CASELLAY
                    .forma = 0
                    .testo = ""
                    .pathImmagine = ""
                    .immagine = Nothing
                    .codice = ""
                    .identita = Nothing
                End With

                With Me
                    ' (0,0) matches no button at a 1-based cell, so every existing button counts
                    ' as occupied.
                    .CARICA_MATRICE_CASELLE_OCCUPATE(0, 0)

                    Dim LIBERO_01 As Boolean = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 0)
                    Dim LIBERO_02 As Boolean = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 1)
                    Dim LIBERO_03 As Boolean = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 2)
                    Dim LIBERO_04 As Boolean = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 3)
                    Dim LIBERO_05 As Boolean = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 4)
                    Dim LIBERO_06 As Boolean = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 5)
                    Dim LIBERO_07 As Boolean = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 6)
                    Dim LIBERO_08 As Boolean = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 7)
                    Dim LIBERO_09 As Boolean = .CONTROLLO_SPAZIO_LIBERO(._PANEL_CASELLAX, ._PANEL_CASELLAY, 8)

                    ' False tells the host this is a new button at an empty cell.
                    RaiseEvent INSERISCI_MODIFICA_PULSANTE(False, p, LIBERO_01, LIBERO_02, LIBERO_03, LIBERO_04, LIBERO_05, LIBERO_06, LIBERO_07, LIBERO_08, LIBERO_09)
                End With
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''' GESTIONE GRAFICA DEL MOUSE '''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub PanelTouch_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseEnter
        ' No repaint here; the highlight appears with the next MouseMove, which repaints anyway.
        _PANEL_MOUSEISIN = True
    End Sub

    Private Sub PanelTouch_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseLeave
        _PANEL_MOUSEISIN = False
        ' Repainting removes the hovered-cell highlight.
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' A new press forgets any earlier swipe; its start point comes from the first move, not from
    ''' here.
    ''' </summary>
    Private Sub PANEL_GESTIONEMOUSEDOWN(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Try
            _PANEL_MOUSEISDOWN = True
            _PANEL_SpostamentoRichiesto = False
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Records the swipe and tracks the hovered cell, repainting the whole panel on every move.
    ''' </summary>
    Private Sub PANEL_GESTIONEMOUSEMOVE(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        Try
            ' ASSOCIO A UNA VARIABILE LA POSIZIONE INIZIALE DEL CLICK DENTRO IL PANEL
            If _PANEL_MOUSEISDOWN Then
                'Ogni volta che il mouse e' premuto ricopia la sua ultima posizione:
                'la posizione iniziale va in mouse start, l'ultima in mouse end
                If Not _PANEL_SpostamentoRichiesto Then
                    ' The first move of a press, however small, marks a swipe and fixes its start;
                    ' while it is marked, PANEL_GESTIONECLICK ignores taps.
                    _PANEL_SpostamentoRichiesto = True
                    _PANEL_MOUSESTART_X = e.X
                    _PANEL_MOUSESTART_Y = e.Y
                End If
                _PANEL_MOUSEEND_X = e.X
                _PANEL_MOUSEEND_Y = e.Y
            End If

            ' VERIFICO LO SPOSTAMENTO DEL MOUSE
            Dim posX As Integer = Fix(e.X / Me.WMIN) + 1
            ' 1-based hovered cell: with 50x45 cells a pointer at (120, 100) gives column Fix(2.4)
            ' + 1 = 3 and row Fix(2.22) + 1 = 3.
            Dim posY As Integer = Fix(e.Y / Me.HMIN) + 1

            _PANEL_CASELLAX = posX
            _PANEL_CASELLAY = posY
            Me.Refresh()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' In operating mode turns a finished swipe into one MAGIC_SCROLL direction; in either mode it
    ''' then resets the press and swipe state.
    ''' </summary>
    Private Sub PANEL_GESTIONEMOUSEUP(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        Dim directionX As Integer
        Dim directionY As Integer
        Try
            If _PANEL_SpostamentoRichiesto And Not (_modalitaProgrammazione) Then
                'CALCOLO IL MOVIMENTO TRA IL PUNTO DI PRESS E QUELLO DI RELEASE
                'SE VICINO (MINORE DI UNA UNITÀ DI CASELLA) REPUTO ERRORE D'INTENTO DELL'UTENTE E NON FACCIO NIENTE
                'ALTRIMENTI LA DIREZIONE X HA PRECEDENZA SULLA DIREZIONE Y

                ' VALUTO IL MOVIMENTO IN X
                directionX = Fix((_PANEL_MOUSEEND_X - _PANEL_MOUSESTART_X) / Me.WMIN)
                ' VALUTO IL MOVIMENTO IN Y
                directionY = Fix((_PANEL_MOUSEEND_Y - _PANEL_MOUSESTART_Y) / Me.HMIN)

                ' Distances count in whole cells truncated toward zero, so under one cell on both
                ' axes raises nothing, and horizontal wins whenever it reaches a cell. With
                ' 50-pixel cells, start x 300 and end x 180 give -120 / 50 = -2.4, Fix -2, so
                ' direction 0 is raised.
                If (directionX <= -1) Then
                    RaiseEvent MAGIC_SCROLL(0) 'PREV CLASS
                ElseIf (directionX >= 1) Then
                    RaiseEvent MAGIC_SCROLL(1) 'NEXT CLASS

                ElseIf (directionY <= -1) Then
                    RaiseEvent MAGIC_SCROLL(2) 'PREV CLASS
                ElseIf (directionY >= 1) Then
                    RaiseEvent MAGIC_SCROLL(3) 'NEXT CLASS
                End If
            End If

            With Me
                ._PANEL_MOUSEISDOWN = False
                ._PANEL_SpostamentoRichiesto = False
                ._PANEL_MOUSESTART_X = 0
                ._PANEL_MOUSESTART_Y = 0
                ._PANEL_MOUSEEND_X = 0
                ._PANEL_MOUSEEND_Y = 0
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region " eventi pubblici gestiti dal UC  "
    'questo evento viene scatenato quando viene spostato un pulsante, restituisce il pulsante con la nuova posizione e la posizione precedente
    Public Delegate Sub PULSANTE_SPOSTATOEventHandler(ByVal pulsanteNew As PULSANTE, ByVal oldX As Byte, ByVal oldY As Byte)
    ''' <summary>
    ''' Raised by GESTIONEMOUSEUP after a successful drop; pulsanteNew holds the new 1-based cell
    ''' with identita Nothing.
    ''' </summary>
    Public Shadows Event PULSANTE_SPOSTATO As PULSANTE_SPOSTATOEventHandler
    ''Evento di Magic Scroll delle classi, serve a comunicare al layout superiore come spostare
    ''la visualizzazione delle classi raggruppate nelle condizioni specifiche di visualizzazione
    Public Delegate Sub MAGIC_SCROLLEventHandler(ByVal direzione As Byte)
    ''' <summary>
    ''' direzione is 0 to 3 for a swipe left, right, up or down over the bare panel in operating
    ''' mode.
    ''' </summary>
    Public Shadows Event MAGIC_SCROLL As MAGIC_SCROLLEventHandler
    ''Evento di Richiesta dello stato della casella da parte di un layout superiore
    Public Delegate Sub INSERISCI_MODIFICA_PULSANTEEventHandler(ByVal inAggiornamento As Boolean, ByVal pulsante As PULSANTE, ByVal forma_00_OK As Boolean, ByVal forma_01_OK As Boolean, ByVal forma_02_OK As Boolean, ByVal forma_03_OK As Boolean, _
                                                                ByVal forma_04_OK As Boolean, ByVal forma_05_OK As Boolean, ByVal forma_06_OK As Boolean, ByVal forma_07_OK As Boolean, ByVal forma_08_OK As Boolean)
    ''' <summary>
    ''' inAggiornamento is True for a tap on an existing button and False for an empty cell; the
    ''' nine flags follow shape codes 0 to 8, each True only when that shape fits there without
    ''' overlapping another button.
    ''' </summary>
    Public Shadows Event INSERISCI_MODIFICA_PULSANTE As INSERISCI_MODIFICA_PULSANTEEventHandler
    'questo evento viene scatenato quando dal pannello viene cliccato su un un pulsante, restituisce il pulsante che è stato cliccato
    Public Delegate Sub PULSANTE_CLICKEventHandler(ByVal pulsante As PULSANTE)
    ''' <summary>
    ''' Raised by GESTIONECLICK in operating mode with a copy of the tapped button's fields and
    ''' identita Nothing.
    ''' </summary>
    Public Shadows Event PULSANTE_CLICK As PULSANTE_CLICKEventHandler
#End Region

End Class
