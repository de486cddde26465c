' Renders a zoomable, scrollable 2D canvas inside a PictureBox with Managed DirectX Direct3D: a
' background image, a fixed overlay image, an array of sprites with bitmap-font labels, and a
' rubber-band selection box. INIZIALIZZA must run first. It builds the device with a back buffer
' the size of the canvas and creates the textures it draws. After that, sprites are added with
' ADD_SpritePlus and the rendering timer calls RENDER to draw and present each frame. Picking
' works by drawing each sprite's white mask tinted with a colour that encodes its array index,
' then reading pixels back from the lockable back buffer. The nested BitmapFont prerenders glyphs
' with GDI+ and turns them into Direct3D textures, while SpritePlus holds one sprite's position,
' shared textures and texts. A sprite's index in _MIEISPRITES is its pick ID and also indexes
' _SPRITES_SELEZIONATI, so that array must cover every sprite index.
Imports Microsoft.DirectX
Imports Microsoft.DirectX.Direct3D

Partial Public Class PictureBox_TortavioGraphicsEngine
    Inherits PictureBox

#Region "BitmapFont"
    ''' <summary>
    ''' Prerenders one outlined glyph bitmap per code 0 to 255 with GDI+. When a filled background
    ''' is requested, it also builds one solid box per code in slots 256 to 511 with the same
    ''' metrics. CreateTextureCharMatrix copies these into Direct3D textures for the current device,
    ''' and TextureTextDrawer lays a string out from them, boxes first and glyphs on top.
    ''' BitmapTextComposer builds a single GDI+ bitmap of a string instead.
    ''' </summary>
    Private Class BitmapFont
        ''' <summary>
        ''' Glyph table with 512 slots: index c holds the outlined glyph for character code c, and
        ''' index c + 256 holds the filled box for the same code, whose width and height match the
        ''' glyph so each box sits under its glyph.
        ''' </summary>
        Private BCM(511) As bitmapChar
        ''' <summary>
        ''' Advance used for the space character when above 0; with 0 or less the measured width of
        ''' a space is used.
        ''' </summary>
        Private _spaceWidth As Integer = 0
        Private _filledBackgroud As Boolean = False
        Private _filledBackgroundColor As Color = Color.Yellow
        Private _withBorder As Boolean = True
        Private _borderColor As Color = Color.Black
        Private _charsColor As Color = Color.White
        Private _antiAlias As Boolean = False

        ''' <summary>
        ''' Direct3D twin of BCM with the same 512-slot layout; it is filled by
        ''' CreateTextureCharMatrix and read by TextureTextDrawer, so it stays empty until a device
        ''' exists.
        ''' </summary>
        Private TCM(511) As textureChar

        ''' <summary>
        ''' Stores the style options before building any glyph, because GetBitmapByTesto reads
        ''' _antiAlias, _withBorder, _borderColor and _charsColor while it draws. All glyphs are
        ''' built here with GDI+ alone, so construction does not need the Direct3D device; any GDI+
        ''' failure propagates to the caller.
        ''' </summary>
        Public Sub New(ByVal fontToTransform As System.Drawing.Font, ByVal spaceWidth As Integer, ByVal filledBackground As Boolean, ByVal filledBackgroundColor As Color, ByVal withBorder As Boolean, ByVal borderColor As Color, ByVal charsColor As Color, ByVal antiAlias As Boolean)
            Try
                With Me
                    ._spaceWidth = spaceWidth
                    ._filledBackgroud = filledBackground
                    ._filledBackgroundColor = filledBackgroundColor
                    ._withBorder = withBorder
                    ._borderColor = borderColor
                    ._charsColor = charsColor
                    ._antiAlias = antiAlias
                End With

                Dim w As Integer = 0
                Dim h As Integer = 0
                Dim ascii As Integer = 0
                ' Do...Loop While runs the body before testing, so codes 0 through 255 are each
                ' built into one BCM slot, with Chr giving the character for the code in the
                ' system code page.
                Do
                    w = 0
                    h = 0
                    With BCM(ascii)
                        ._bitmap = GetBitmapByTesto(fontToTransform, Chr(ascii), w, h)
                        ._height = h
                        ' Line feed gets width 0, which makes it non-printable. Carriage return
                        ' keeps the default width 0 as well, but its height becomes the full font
                        ' height, because layout advances a line by BCM(13)._height plus the line
                        ' spacing; with a 14-pixel font and spacing 0 the second line starts at y
                        ' 14.
                        Select Case ascii
                            Case 10 'CAPO
                                ._width = 0
                            Case 13 'CAPO
                                ._height = fontToTransform.Height
                            Case 32 'SPAZIO
                                If _spaceWidth > 0 Then
                                    ._width = _spaceWidth
                                Else
                                    ._width = w
                                End If
                            Case Else
                                ._width = w
                        End Select
                        ' Only glyphs wider than 1 pixel are drawn or advance the pen; narrower
                        ' ones, line feed and carriage return among them, are skipped entirely
                        ' during layout.
                        ._printable = ._width > 1
                    End With
                    ascii += 1
                Loop While ascii <= 255
                ' The box layer exists only with a filled background; without it slots 256 to 511
                ' stay empty, and CreateTextureCharMatrix and TextureTextDrawer skip them because
                ' they test the same flag.
                If _filledBackgroud Then
                    ascii = 256
                    Do
                        w = 0
                        h = 0
                        With BCM(ascii)
                            ' Slot ascii holds the box for code ascii - 256, measured from the
                            ' same character so its size equals that glyph's; the same line-feed,
                            ' carriage-return and space rules are applied to the shifted code.
                            ._bitmap = GetBitmapByTestoFilled(fontToTransform, Chr(ascii - 256), w, h)
                            ._height = h
                            Select Case ascii - 256
                                Case 10 'CAPO
                                    ._width = 0
                                Case 13 'CAPO
                                    ._height = fontToTransform.Height
                                Case 32 'SPAZIO
                                    If _spaceWidth > 0 Then
                                        ._width = _spaceWidth
                                    Else
                                        ._width = w
                                    End If
                                Case Else
                                    ._width = w
                            End Select
                            ._printable = ._width > 1
                        End With
                        ascii += 1
                    Loop While ascii <= 511
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        ''' <summary>
        ''' Measures txt with fnt, returns the size through the ByRef outputs, and draws the
        ''' character into a bitmap of that size. When borders are on, it first draws eight 1-pixel
        ''' shifted copies in the border colour, then the character itself in the character colour
        ''' at the origin. Pixels left unpainted stay transparent, since a new GDI+ Bitmap starts
        ''' fully transparent.
        ''' </summary>
        Private Function GetBitmapByTesto(ByVal fnt As System.Drawing.Font, ByVal txt As String, ByRef widthOutput As Integer, ByRef heightOutput As Integer) As System.Drawing.Bitmap
            Dim TEXTURE As Bitmap = Nothing
            widthOutput = 0
            heightOutput = 0
            Try
                Dim PuntoDiPartenza As New Point(0, 0)
                ' A throwaway 1 by 1 bitmap only supplies a Graphics to measure with, since the
                ' real size is not known yet.
                TEXTURE = New Bitmap(1, 1)
                Dim _charSize As Size
                Using g As Graphics = graphics.FromImage(TEXTURE)
                    _charSize = g.MeasureString(txt, fnt).ToSize
                    widthOutput = _charSize.Width
                    heightOutput = _charSize.Height
                    ' Math.Max keeps each side at least 1 pixel because Bitmap rejects a zero
                    ' size; the outputs still report the true measurement, so a 0-wide result
                    ' stays non-printable in the caller.
                    TEXTURE = New Bitmap(Math.Max(_charSize.Width, 1), Math.Max(_charSize.Height, 1))
                End Using
                Dim tRect As New Rectangle(PuntoDiPartenza, _charSize)
                Using G As Graphics = graphics.FromImage(TEXTURE)
                    ' Anti-aliasing is applied only when requested; otherwise the default hint is
                    ' kept.
                    If _antiAlias Then G.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
                    Dim x As Integer = 0
                    Dim y As Integer = 0
                    Dim i As Integer = 1
                    Dim ForeColor As Color = _borderColor 'colore del bordo

                    ' With i = 1 the eight offsets cover the four sides and four corners, which
                    ' leaves a 1-pixel outline once the main colour is drawn on top; parts of the
                    ' shifted copies that fall outside the measured box are clipped at the bitmap
                    ' edges.
                    If _withBorder Then
                        G.DrawString(txt, fnt, New SolidBrush(ForeColor), x - i, y)
                        G.DrawString(txt, fnt, New SolidBrush(ForeColor), x + i, y)
                        G.DrawString(txt, fnt, New SolidBrush(ForeColor), x, y - i)
                        G.DrawString(txt, fnt, New SolidBrush(ForeColor), x, y + i)

                        G.DrawString(txt, fnt, New SolidBrush(ForeColor), x - i, y - i)
                        G.DrawString(txt, fnt, New SolidBrush(ForeColor), x + i, y + i)
                        G.DrawString(txt, fnt, New SolidBrush(ForeColor), x - i, y + i)
                        G.DrawString(txt, fnt, New SolidBrush(ForeColor), x + i, y - i)
                    End If

                    ' Drawn last so the character colour covers the centre of the outline.
                    G.DrawString(txt, fnt, New SolidBrush(_charsColor), 0, 0)
                End Using
            Catch ex As Exception
                Throw ex
            End Try
            Return TEXTURE
        End Function
        ''' <summary>
        ''' Produces a bitmap the same size as the glyph for txt, filled with the background colour.
        ''' The character itself is not drawn, so TextureTextDrawer can lay this box underneath the
        ''' separately drawn glyph.
        ''' </summary>
        Private Function GetBitmapByTestoFilled(ByVal fnt As System.Drawing.Font, ByVal txt As String, ByRef widthOutput As Integer, ByRef heightOutput As Integer) As System.Drawing.Bitmap
            Dim TEXTURE As Bitmap = Nothing
            widthOutput = 0
            heightOutput = 0
            Try
                Dim PuntoDiPartenza As New Point(0, 0)
                TEXTURE = New Bitmap(1, 1)
                Dim _charSize As Size
                Using g As Graphics = graphics.FromImage(TEXTURE)
                    _charSize = g.MeasureString(txt, fnt).ToSize
                    widthOutput = _charSize.Width
                    heightOutput = _charSize.Height
                    TEXTURE = New Bitmap(Math.Max(_charSize.Width, 1), Math.Max(_charSize.Height, 1))
                End Using
                Dim tRect As New Rectangle(PuntoDiPartenza, _charSize)
                Using G As Graphics = graphics.FromImage(TEXTURE)
                    G.FillRectangle(New SolidBrush(_filledBackgroundColor), tRect)
                End Using
            Catch ex As Exception
                Throw ex
            End Try
            Return TEXTURE
        End Function
        ''' <summary>
        ''' Lays text out with BCM into one GDI+ bitmap in two passes: the first measures the widest
        ''' line and tallest glyph, the second draws. interspazio follows every printable glyph,
        ''' interlinea separates lines, and carriage return starts a new line. Example: "AB", CR,
        ''' "C" with widths 7, 8, 6, glyph and font height 14, interspazio 1 and interlinea 2 gives
        ''' a 16 by 30 bitmap. A lands at x 0, B at x 8, and C at (0, 16).
        ''' </summary>
        Public Function BitmapTextComposer(ByVal testo As String, ByVal interspazio As Integer, ByVal interlinea As Integer) As System.Drawing.Bitmap
            Dim BITMAP As System.Drawing.Bitmap = Nothing
            Try

                ' An empty string returns Nothing, because Exit Function leaves the implicit
                ' return value unset; callers must check for it.
                If testo.Length < 1 Then Exit Function
                Dim altezzaMassima As Integer = 0
                Dim larghezzaMedia As Integer = 0
                Dim larghezzaMassima As Integer = 0
                Dim numeroDiRighe As Integer = 1
                Dim carattereReale As Integer = 0
                ' Asc maps each character back to a code in the system code page, which then
                ' indexes BCM directly.
                For index As Integer = 1 To testo.Length
                    carattereReale = Asc(Mid(testo, index, 1))
                    ' On a line break the trailing interspazio of the finished line is removed
                    ' before comparing it with the widest line so far.
                    If carattereReale = 13 Then ' A CAPO
                        larghezzaMedia -= interspazio
                        If larghezzaMassima < larghezzaMedia Then larghezzaMassima = larghezzaMedia
                        numeroDiRighe += 1
                        larghezzaMedia = 0
                    End If
                    ' Only printable glyphs add width and raise the tallest-glyph height; carriage
                    ' return and line feed add neither.
                    If BCM(carattereReale)._printable Then
                        larghezzaMedia += BCM(carattereReale)._width + interspazio
                        If BCM(carattereReale)._height > altezzaMassima Then altezzaMassima = BCM(carattereReale)._height
                    End If
                Next
                ' Closes the last line the same way a carriage return closes the others.
                larghezzaMedia -= interspazio
                If larghezzaMassima < larghezzaMedia Then larghezzaMassima = larghezzaMedia
                ' Every line gets the tallest glyph height of the whole string, plus interlinea
                ' only between lines: 2 lines at height 14 with interlinea 2 give 14 * 2 + 2 = 30.
                altezzaMassima = (altezzaMassima * numeroDiRighe) + (interlinea * (numeroDiRighe - 1))
                BITMAP = New System.Drawing.Bitmap(larghezzaMassima, altezzaMassima)
                Using G As Graphics = graphics.FromImage(BITMAP)
                    ' Opaque white fill, so the result has no transparent pixels and glyph bitmaps
                    ' are composited onto white.
                    G.FillRectangle(New SolidBrush(Color.White), New Rectangle(0, 0, larghezzaMassima, altezzaMassima))
                    Dim currentX As Integer = 0
                    Dim currentY As Integer = 0
                    ' The drawing pass repeats the layout of the measuring pass so positions match
                    ' the bitmap size; a change to one pass has to be mirrored in the other.
                    For index As Integer = 1 To testo.Length
                        carattereReale = Asc(Mid(testo, index, 1))
                        If carattereReale = 13 Then ' A CAPO
                            currentX = 0
                            ' A new line advances by the carriage-return height set in the
                            ' constructor, which is the font height, not the tallest glyph used
                            ' for the bitmap size.
                            currentY += BCM(carattereReale)._height + interlinea
                        End If
                        If BCM(carattereReale)._printable Then
                            G.DrawImage(BCM(carattereReale)._bitmap, currentX, currentY)
                            currentX += BCM(carattereReale)._width + interspazio
                        End If
                    Next
                End Using
            Catch ex As Exception
                Throw ex
            End Try
            Return BITMAP
        End Function
        ''' <summary>
        ''' Creates one Direct3D texture per printable glyph from BCM in the managed pool of dev,
        ''' and copies widths, heights and printable flags into TCM. It has to run after the device
        ''' is created and again whenever the device is recreated, which INIZIALIZZA does. Entries
        ''' that are not printable get no texture here.
        ''' </summary>
        Public Sub CreateTextureCharMatrix(ByRef dev As Microsoft.DirectX.Direct3D.Device)
            Dim i As Integer
            Try
                i = 0
                Do
                    With TCM(i)
                        ._width = BCM(i)._width
                        ._height = BCM(i)._height
                        ._printable = BCM(i)._printable
                        ' Gated on the flag, so every printable entry has a texture when
                        ' TextureTextDrawer, which checks _printable, draws it.
                        If ._printable Then
                            ._texture = Direct3D.Texture.FromBitmap(dev, BCM(i)._bitmap, 0, Pool.Managed)
                        End If
                    End With
                    i += 1
                Loop While i <= 255
                ' Box entries take their metrics from the glyph slot i - 256, so a box is
                ' printable exactly when its glyph is.
                If _filledBackgroud Then
                    i = 256
                    Do
                        With TCM(i)
                            ._width = BCM(i - 256)._width
                            ._height = BCM(i - 256)._height
                            ._printable = BCM(i - 256)._printable
                            ' Carriage return gets no box texture; the other codes do, even
                            ' non-printable ones, which are then not drawn because their flag is
                            ' false.
                            If i - 256 <> 13 Then
                                ._texture = Direct3D.Texture.FromBitmap(dev, BCM(i)._bitmap, 0, Pool.Managed)
                            End If
                        End With
                        i += 1
                    Loop While i <= 511
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        ''' <summary>
        ''' Draws testo through the sprite batch Livello, starting at (posX, posY) snapped down to
        ''' multiples of _INCAS_X and _INCAS_Y; with a step of 8, posX 21 becomes 16. With a filled
        ''' background, the whole string is first drawn as boxes from TCM slots c + 256, then drawn
        ''' again as glyphs from slots c with identical advances, so each glyph lands on its own
        ''' box. Livello must be between Begin and End.
        ''' </summary>
        Public Sub TextureTextDrawer(ByVal testo As String, ByVal interspazio As Integer, ByVal interlinea As Integer, ByVal Livello As Direct3D.Sprite, ByVal posX As Integer, ByVal posY As Integer)
            Try
                If testo.Length < 1 Then Exit Sub
                Dim currentX As Integer = 0
                Dim currentY As Integer = 0
                Dim carattereReale As Integer = 0
                If _filledBackgroud Then
                    Dim i As Integer = 1
                    Dim l As Integer = testo.Length
                    While i <= l
                        ' Adding 256 selects the box slot; the carriage-return test subtracts it
                        ' again to compare against code 13.
                        carattereReale = Asc(Mid(testo, i, 1)) + 256
                        If carattereReale - 256 = 13 Then ' A CAPO
                            currentX = 0
                            ' BCM(13 + 256) carries the font height as well, because the
                            ' constructor set it for the shifted carriage return.
                            currentY += BCM(carattereReale)._height + interlinea
                        End If
                        If TCM(carattereReale)._printable Then
                            ' Tinted with white, so the texture's own colours are drawn unchanged;
                            ' the source rectangle is the glyph's measured size.
                            Livello.Draw(TCM(carattereReale)._texture, New Rectangle(0, 0, TCM(carattereReale)._width, TCM(carattereReale)._height), New Vector3(0, 0, 0), New Vector3(posX - posX Mod _INCAS_X + currentX, posY - posY Mod _INCAS_Y + currentY, 0), Color.White)
                            currentX += TCM(carattereReale)._width + interspazio
                        End If
                        i += 1
                    End While
                End If
                ' The pen restarts at the origin for the glyph pass, so glyphs retrace the box
                ' layout exactly.
                currentX = 0
                currentY = 0
                For index As Integer = 1 To testo.Length
                    carattereReale = Asc(Mid(testo, index, 1))
                    If carattereReale = 13 Then ' A CAPO
                        currentX = 0
                        currentY += BCM(carattereReale)._height + interlinea
                    End If
                    If TCM(carattereReale)._printable Then
                        Livello.Draw(TCM(carattereReale)._texture, New Rectangle(0, 0, TCM(carattereReale)._width, TCM(carattereReale)._height), New Vector3(0, 0, 0), New Vector3(posX - posX Mod _INCAS_X + currentX, posY - posY Mod _INCAS_Y + currentY, 0), Color.White)
                        currentX += TCM(carattereReale)._width + interspazio
                    End If
                Next
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        ''' <summary>
        ''' GDI+ form of one table entry: the rendered bitmap plus its measured width, its height,
        ''' and whether layout draws it.
        ''' </summary>
        Public Structure bitmapChar
            Dim _bitmap As System.Drawing.Bitmap
            Dim _width As Integer
            Dim _height As Integer
            Dim _printable As Boolean
        End Structure
        ''' <summary>
        ''' Direct3D form of one entry, mirrored from bitmapChar for a specific device.
        ''' </summary>
        Public Structure textureChar
            Dim _texture As Direct3D.Texture
            Dim _width As Integer
            Dim _height As Integer
            Dim _printable As Boolean
        End Structure
    End Class
#End Region

    ''' <summary>
    ''' Font used in RENDER for each sprite's first label; it must be constructed before
    ''' INIZIALIZZA, which builds its textures on the new device.
    ''' </summary>
    Private _BFClass As BitmapFont
    ''' <summary>
    ''' Second font, used in RENDER for each sprite's Testo_4 label, with the same construction
    ''' requirement as _BFClass.
    ''' </summary>
    Private _BFClass2 As BitmapFont

#Region "Dichiarazioni varie"
    Public Const _EGE_VERSION As String = "2.0.00 Aprile 2015"


    ''' <summary>
    ''' Each Tick calls RENDER; RENDERING_STATE starts or stops it.
    ''' </summary>
    Private WithEvents _TIMER_RENDERING As Timer
    Private Const _TIMER_RENDERING_TIME As Integer = 15
    ''' <summary>
    ''' When True, an exception inside RENDER rebuilds the device and its resources with INIZIALIZZA
    ''' instead of propagating, which also discards the sprites.
    ''' </summary>
    Public _REINIZIALIZZA_SU_ERRORI_RENDER As Boolean
    ''' <summary>
    ''' Created by INIZIALIZZA_DEVICE. Textures and sprite batches are made on this device, so
    ''' INIZIALIZZA recreates them whenever it replaces the device.
    ''' </summary>
    Private WithEvents _DEVICE As Microsoft.DirectX.Direct3D.Device
    ''' <summary>
    ''' Direct3D font that SpecialDrawText3D mode 4 uses to measure text.
    ''' </summary>
    Private _FONT_GRAFICO As Direct3D.Font


    Private _TEXTURE_SFONDO_TESTI_SPRITES_COLORE As Color
    Private _TEXTURE_SFONDO_TESTI_SPRITES_COLORE_BORDO As Color
    ''' <summary>
    ''' Backing texture drawn behind unselected text by SpecialDrawText3D mode 4.
    ''' </summary>
    Private _TEXTURE_SFONDO_TESTI_SPRITES As Direct3D.Texture
    Private _TEXTURE_SFONDO_TESTI_SPRITES_BORDO As Direct3D.Texture


    ''' <summary>
    ''' Degrees-to-radians factor, pi / 180: RENDER multiplies ROTATION by it, so 90 becomes about
    ''' 1.5708.
    ''' </summary>
    Public Const rad As Double = 0.017453292519943295 '1 R = 180 / PG
    Public _V3_0 As New Microsoft.DirectX.Vector3(0, 0, 0)
    ''' <summary>
    ''' Source for GetRandomColor; it must be assigned before that is called.
    ''' </summary>
    Private _MyRnd As Random
#End Region

#Region "SPRITE_PLUS"
    ''' <summary>
    ''' State for one sprite: position in canvas pixels, the texture drawn normally, a white mask
    ''' for picking, an optional texture for the selected state, the image size, and up to five
    ''' texts. The image textures are references to ones held by the control, so Dispose releases
    ''' only _TestoTexture.
    ''' </summary>
    Public Class SpritePlus
        ''' <summary>
        ''' Shared by all SpritePlus objects; INIZIALIZZA assigns the device and the two 1 by 1
        ''' selection textures, so DRAW needs INIZIALIZZA to have run.
        ''' </summary>
        Public Shared _V3_0 As New Microsoft.DirectX.Vector3(0, 0, 0)
        Public Shared _TextureSelezioneBox As Direct3D.Texture
        Public Shared _TextureSelezioneBoxBordo As Direct3D.Texture
        Public Shared _Device As Microsoft.DirectX.Direct3D.Device
        Public _Posizione As Point
        ''' <summary>
        ''' Texture drawn in the normal state, taken from _TEXTUREBOX or a highlight texture and
        ''' shared with other sprites.
        ''' </summary>
        Public _Texture As Direct3D.Texture
        ''' <summary>
        ''' Mask drawn by DRAW_IDMASK: white where the image is opaque, and tinted at draw time with
        ''' the colour that encodes the sprite's index.
        ''' </summary>
        Public _WhiteTexture As Direct3D.Texture
        Public _SelectedTexture As Direct3D.Texture
        ''' <summary>
        ''' Size of the source image; DRAW, DRAW_IDMASK and the selection overlay use it as the
        ''' drawn rectangle.
        ''' </summary>
        Public _OriginalSize As Size
        Public _Visibile As Boolean = True
        Public _ID_OBJ As String = ""
        ''' <summary>
        ''' Type code. A type -1 sprite draws no image in the normal state but still picks and shows
        ''' the selection overlay. Types -1001 to -1005 use the highlight textures, and the
        ''' selection modes in RENDER filter on this value.
        ''' </summary>
        Public _ID_OBJ_TYPE As Short = 0
        Public _ID_OBJ_TEXTURE As Short = 0
        ''' <summary>
        ''' Stored only; RENDER draws in array order with _SPRITE_ON_TOP last and does not read this
        ''' value.
        ''' </summary>
        Public _Z_ORDER As Short = 0
        Public _Testo_1 As String = ""
        Public _Testo_2 As String = ""
        Public _Testo_3 As String = ""
        Public _Testo_4 As String = ""
        Public _Testo_5 As String = ""
        Public _TestoACT As String = ""
        ''' <summary>
        ''' Measured label size, written by GetBitmapByTesto and used by DRAW_TEXT as the source
        ''' rectangle for _TestoTexture.
        ''' </summary>
        Public _TestoSize As New Size
        Public _TestoTexture As Direct3D.Texture

        ''' <summary>
        ''' Copies the arguments; the texture arguments are stored as references, and the sprite
        ''' starts visible.
        ''' </summary>
        Public Sub New(ByVal posizione As Point, ByRef texture As Direct3D.Texture, ByRef whiteTexture As Direct3D.Texture, ByRef selectedTexture As Direct3D.Texture, ByVal originalSize As Size, _
        ByVal id_obj As String, ByVal id_obj_type As Short, ByVal id_obj_texture As Short, ByVal z_order As Short, ByVal testo_1 As String, ByVal testo_2 As String, ByVal testo_3 As String, ByVal testo_4 As String, ByVal testo_5 As String)
            Try
                With Me
                    ._Posizione = posizione
                    ._Texture = texture
                    ._WhiteTexture = whiteTexture
                    ._SelectedTexture = selectedTexture
                    ._OriginalSize = originalSize
                    ._Visibile = True
                    ._ID_OBJ = id_obj
                    ._ID_OBJ_TYPE = id_obj_type
                    ._ID_OBJ_TEXTURE = id_obj_texture
                    ._Z_ORDER = z_order
                    ._Testo_1 = testo_1
                    ._Testo_2 = testo_2
                    ._Testo_3 = testo_3
                    ._Testo_4 = testo_4
                    ._Testo_5 = testo_5
                End With
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        ''' <summary>
        ''' Measures testo with an 8-point font, records the result in _TestoSize, and draws the
        ''' text in black with anti-aliasing onto a transparent bitmap of that size.
        ''' </summary>
        Private Function GetBitmapByTesto(ByVal testo As String) As System.Drawing.Bitmap
            Dim TEXTURE As Bitmap = Nothing
            Try
                Dim FONT_TESTO As New System.Drawing.Font("ArialNarrow", 8, FontStyle.Regular)
                Dim PuntoDiPartenza As New Point(0, 0)
                TEXTURE = New Bitmap(1, 1)
                Using g As Graphics = graphics.FromImage(TEXTURE)
                    _TestoSize = g.MeasureString(testo, FONT_TESTO).ToSize
                    TEXTURE = New Bitmap(_TestoSize.Width, _TestoSize.Height)
                End Using
                Dim tRect As New Rectangle(PuntoDiPartenza, _TestoSize)
                Using G As Graphics = graphics.FromImage(TEXTURE)
                    G.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                    Dim ForeColor As Color = Color.Black 'colore del bordo

                    G.DrawString(testo, FONT_TESTO, New SolidBrush(ForeColor), 0, 0)
                End Using
            Catch ex As Exception
                Throw ex
            End Try
            Return TEXTURE
        End Function
        ''' <summary>
        ''' Draws the white mask tinted with GetColorFromID(ID), so each opaque mask pixel takes the
        ''' exact colour of that ID on the white-cleared back buffer that RENDER reads. Hidden
        ''' sprites and sprites without a mask leave the background white, so they cannot be picked.
        ''' </summary>
        Public Sub DRAW_IDMASK(ByVal Livello As Microsoft.DirectX.Direct3D.Sprite, ByVal ID As Integer)
            Try
                With Me
                    If ._Visibile Then
                        If Not IsNothing(._WhiteTexture) Then
                            ' The position is snapped down to multiples of _INCAS_X and _INCAS_Y,
                            ' the same snapping DRAW uses, so the mask covers the drawn image.
                            Livello.Draw(._WhiteTexture, New Rectangle(0, 0, _OriginalSize.Width, _OriginalSize.Height), New Microsoft.DirectX.Vector3(0, 0, 0), New Microsoft.DirectX.Vector3(._Posizione.X - ._Posizione.X Mod _INCAS_X, ._Posizione.Y - ._Posizione.Y Mod _INCAS_Y, 0), PictureBox_TortavioGraphicsEngine.GetColorFromID(ID))
                        End If
                    End If
                End With
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        ''' <summary>
        ''' Draws the sprite for the main pass. A selected sprite shows _SelectedTexture when it has
        ''' one. Otherwise it shows its normal texture (skipped for type -1), then a box in the
        ''' selection colour and a 1-pixel border, both made from the shared 1 by 1 selection
        ''' textures.
        ''' </summary>
        Public Sub DRAW(ByVal Livello As Microsoft.DirectX.Direct3D.Sprite, ByVal Selezionato As Boolean)
            Try
                With Me
                    If ._Visibile Then
                        If Selezionato Then
                            If Not IsNothing(._SelectedTexture) Then
                                Livello.Draw(._SelectedTexture, New Rectangle(0, 0, _OriginalSize.Width, _OriginalSize.Height), New Microsoft.DirectX.Vector3(0, 0, 0), New Microsoft.DirectX.Vector3(._Posizione.X - ._Posizione.X Mod _INCAS_X, ._Posizione.Y - ._Posizione.Y Mod _INCAS_Y, 0), Color.White)
                            Else
                                ' Type -1 draws no image here, so such a sprite is visible only
                                ' through its overlay and labels.
                                Select Case ._ID_OBJ_TYPE
                                    Case -1
                                    Case Else
                                        Livello.Draw(._Texture, New Rectangle(0, 0, _OriginalSize.Width, _OriginalSize.Height), New Microsoft.DirectX.Vector3(0, 0, 0), New Microsoft.DirectX.Vector3(._Posizione.X - ._Posizione.X Mod _INCAS_X, ._Posizione.Y - ._Posizione.Y Mod _INCAS_Y, 0), Color.White)
                                End Select
                                Dim x As Integer = ._Posizione.X
                                Dim y As Integer = ._Posizione.Y
                                Dim w As Integer = _OriginalSize.Width
                                Dim h As Integer = _OriginalSize.Height
                                ' Drawing a 1 by 1 texture with a w by h source rectangle spreads
                                ' its single colour over a w by h area. This call fills the box,
                                ' and the next four calls draw the top, left, right and bottom
                                ' edges 1 pixel thick, all at the unsnapped position x, y.
                                Livello.Draw(_TextureSelezioneBox, New Rectangle(0, 0, w, h), _V3_0, New Microsoft.DirectX.Vector3(x, y, 0), Color.White)
                                Livello.Draw(_TextureSelezioneBoxBordo, New Rectangle(0, 0, w, 1), _V3_0, New Microsoft.DirectX.Vector3(x, y, 0), Color.White)
                                Livello.Draw(_TextureSelezioneBoxBordo, New Rectangle(0, 0, 1, h), _V3_0, New Microsoft.DirectX.Vector3(x, y, 0), Color.White)
                                Livello.Draw(_TextureSelezioneBoxBordo, New Rectangle(0, 0, 1, h), _V3_0, New Microsoft.DirectX.Vector3(x + w - 1, y, 0), Color.White)
                                Livello.Draw(_TextureSelezioneBoxBordo, New Rectangle(0, 0, w, 1), _V3_0, New Microsoft.DirectX.Vector3(x, y + h - 1, 0), Color.White)
                            End If
                        Else
                            ' An unselected sprite draws only its normal texture, and only when
                            ' one is set.
                            Select Case ._ID_OBJ_TYPE
                                Case -1
                                Case Else
                                    If Not IsNothing(._Texture) Then
                                        Livello.Draw(._Texture, New Rectangle(0, 0, _OriginalSize.Width, _OriginalSize.Height), New Microsoft.DirectX.Vector3(0, 0, 0), New Microsoft.DirectX.Vector3(._Posizione.X - ._Posizione.X Mod _INCAS_X, ._Posizione.Y - ._Posizione.Y Mod _INCAS_Y, 0), Color.White)
                                    End If
                            End Select
                        End If
                    End If
                End With
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        ''' <summary>
        ''' Draws the prerendered label texture at the snapped sprite position, sized by _TestoSize;
        ''' nothing is drawn while _TestoTexture is Nothing.
        ''' </summary>
        Public Sub DRAW_TEXT(ByVal Livello As Microsoft.DirectX.Direct3D.Sprite, ByVal Selezionato As Boolean)
            Try
                With Me
                    If ._Visibile Then
                        If Selezionato Then
                            If Not IsNothing(._TestoTexture) Then
                                Livello.Draw(._TestoTexture, New Rectangle(0, 0, ._TestoSize.Width, ._TestoSize.Height), New Microsoft.DirectX.Vector3(0, 0, 0), New Microsoft.DirectX.Vector3(._Posizione.X - ._Posizione.X Mod _INCAS_X, ._Posizione.Y - ._Posizione.Y Mod _INCAS_Y, 0), Color.White)
                            End If
                        Else
                            'MODO PER OCCHIELLO E POI TESTO'
                            If Not IsNothing(._TestoTexture) Then
                                Livello.Draw(._TestoTexture, New Rectangle(0, 0, ._TestoSize.Width, ._TestoSize.Height), New Microsoft.DirectX.Vector3(0, 0, 0), New Microsoft.DirectX.Vector3(._Posizione.X - ._Posizione.X Mod _INCAS_X, ._Posizione.Y - ._Posizione.Y Mod _INCAS_Y, 0), Color.White)
                            End If
                        End If
                    End If
                End With
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        ''' <summary>
        ''' Disposes a texture and clears the caller's variable through ByRef, so a repeated call
        ''' does nothing.
        ''' </summary>
        Private Sub DestroyTexture(ByRef obj As Direct3D.Texture)
            Try
                If Not IsNothing(obj) Then
                    obj.Dispose()
                    obj = Nothing
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        ''' <summary>
        ''' Releases only the label texture; the image and mask textures belong to the control,
        ''' which disposes them in INIZIALIZZA.
        ''' </summary>
        Public Sub Dispose()
            Try
                DestroyTexture(_TestoTexture)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
    End Class
    ''' <summary>
    ''' All sprites. An element's index is its pick ID, the value returned by ADD_SpritePlus and
    ''' IDENTIFICA_SpritePlus, and the index into _SPRITES_SELEZIONATI; RENDER skips elements that
    ''' are Nothing.
    ''' </summary>
    Public _MIEISPRITES() As SpritePlus
    ''' <summary>
    ''' Index drawn after all others in each pass, so it stays uppermost both on screen and for
    ''' picking; -1 means none. Any other value must be a valid index while _MIEISPRITES is set.
    ''' </summary>
    Public _SPRITE_ON_TOP As Integer
    ''' <summary>
    ''' Image paths loaded by INIZIALIZZA; a path's position in this list is the id_obj_texture
    ''' passed to ADD_SpritePlus.
    ''' </summary>
    Public _TEXTURE_LIST() As String

    ''' <summary>
    ''' One loaded image: its normal texture, its white picking mask, and the bitmap's original
    ''' size.
    ''' </summary>
    Private Structure TEXTURESIZE
        Dim texture As Direct3D.Texture
        Dim whiteTexture As Direct3D.Texture
        Dim initialSize As System.Drawing.Size
    End Structure
    ''' <summary>
    ''' Filled by INIZIALIZZA in _TEXTURE_LIST order; each call disposes and rebuilds it.
    ''' </summary>
    Private _TEXTUREBOX() As TEXTURESIZE

#End Region

    ''' <summary>
    ''' When True, RENDER skips the main pass, so the frame presented is the last pick or selection
    ''' mask drawn instead of the scene.
    ''' </summary>
    Public DEBUG_GHOST As Boolean

    ''' <summary>
    ''' Values of 1000 or more replace the computed row padding of the back-buffer readback with
    ''' value - 1000 bytes per row; the result must fit a Byte, so valid values run from 1000 to
    ''' 1255.
    ''' </summary>
    Public _offsetAdjustCompatibility As Integer

#Region "PROPRIETA PUBBLICHE"
#Region " Dichiarazioni varie TEXTURING "
    ''' <summary>
    ''' Pick request shared between IDENTIFICA_SpritePlus and RENDER: the point in control pixels,
    ''' the flag that enables the pick pass, and the ID the pass found.
    ''' </summary>
    Private _POSIZIONE_IDENTIFICAZIONE_SPRITE As Point
    Private _TRIGGER_IDENTIFICA_SPRITE As Boolean
    Private _BUFFER_ID_SPRITE_IDENTIFICATO As Integer

    ''' <summary>
    ''' Colours of the selection fill and border; INIZIALIZZA turns each into a 1 by 1 texture, both
    ''' for the rubber band and for the SpritePlus selection overlay.
    ''' </summary>
    Private _TEXTURE_SELEZIONE_COLORE As Color
    Private _TEXTURE_SELEZIONE_COLORE_BORDO As Color
    Private _TEXTURE_SELEZIONE As Direct3D.Texture
    Private _TEXTURE_SELEZIONE_BORDO As Direct3D.Texture

    ''' <summary>
    ''' Colour and 1 by 1 texture pairs used as the image of highlight types -1001 to -1005; the
    ''' colours must be set before INIZIALIZZA builds the textures.
    ''' </summary>
    Private _TEXTURE_EVIDENZIA_1_COLORE As Color
    Private _TEXTURE_EVIDENZIA_1 As Direct3D.Texture
    Private _TEXTURE_EVIDENZIA_2_COLORE As Color
    Private _TEXTURE_EVIDENZIA_2 As Direct3D.Texture
    Private _TEXTURE_EVIDENZIA_3_COLORE As Color
    Private _TEXTURE_EVIDENZIA_3 As Direct3D.Texture
    Private _TEXTURE_EVIDENZIA_4_COLORE As Color
    Private _TEXTURE_EVIDENZIA_4 As Direct3D.Texture
    Private _TEXTURE_EVIDENZIA_5_COLORE As Color
    Private _TEXTURE_EVIDENZIA_5 As Direct3D.Texture

    ''' <summary>
    ''' Opaque white 1 by 1 texture used as the picking mask for type -1 and highlight sprites, so
    ''' their whole rectangle picks.
    ''' </summary>
    Private _TEXTURE_EVIDENZIA_WHITE As Direct3D.Texture

    Public Property RENDERING_STATE() As Boolean
        Get
            Return _TIMER_RENDERING.Enabled
        End Get
        Set(ByVal value As Boolean)
            _TIMER_RENDERING.Enabled = value
        End Set
    End Property
    ''' <summary>
    ''' Background path and its texture scaled to the canvas, then the fixed overlay as bitmap and
    ''' texture, then the texture of sprite index labels built by GetFixedTextureTesti.
    ''' </summary>
    Private _TEXTURE_FONDALE_PATH As String
    Private _TEXTURE_FONDALE As Direct3D.Texture
    Private _TEXTURE_FISSO_BITMAP As System.Drawing.Bitmap
    Private _TEXTURE_FISSO As Direct3D.Texture
    Private _TEXTURE_TESTI_FISSI As Direct3D.Texture


    ''' <summary>
    ''' Canvas size in pixels. INIZIALIZZA sizes the back buffer to it, and RENDER converts control
    ''' pixels to canvas pixels with _TELA_W / Width and _TELA_H / Height.
    ''' </summary>
    Public _TELA_W As Decimal
    Public _TELA_H As Decimal
    ''' <summary>
    ''' Scroll offset in control pixels; RENDER scales it to canvas pixels before translating.
    ''' </summary>
    Private _SCROLL_X As Decimal
    Private _SCROLL_Y As Decimal
    ''' <summary>
    ''' Uniform scale about the canvas centre; 1 leaves the scene unscaled.
    ''' </summary>
    Private _ZOOM As Decimal
    ''' <summary>
    ''' Rotation in degrees about the canvas centre.
    ''' </summary>
    Private _ROTATION As Decimal
    ''' <summary>
    ''' Setting a new path disposes the previous texture and loads the file resized to the canvas. A
    ''' blank path just leaves the layer without a texture. Any failure clears both the texture and
    ''' the path, and the error is not raised to the caller.
    ''' </summary>
    Public Property TEXTURE_FONDALE() As String
        Get
            Return _TEXTURE_FONDALE_PATH
        End Get
        Set(ByVal value As String)
            Try
                ' VB string comparison treats Nothing and an empty string as equal, so assigning
                ' an empty string while the path is still Nothing exits here. That leaves the
                ' field Nothing, but INIZIALIZZA calls Trim on it and needs a non-Nothing path.
                If value = _TEXTURE_FONDALE_PATH Then Exit Property
                _TEXTURE_FONDALE_PATH = value
                DestroyTexture(_TEXTURE_FONDALE)
                If value.Trim <> "" Then
                    ' Passing the canvas width and height makes the loader resample the image to
                    ' fill the canvas exactly, with one mip level and linear filtering, into the
                    ' managed pool of the current device.
                    _TEXTURE_FONDALE = Direct3D.TextureLoader.FromFile(_DEVICE, value, _TELA_W, _TELA_H, 1, Usage.None, Format.Unknown, Pool.Managed, Direct3D.Filter.Linear, Direct3D.Filter.Linear, 0)
                End If
                ' Forces a collection so objects left over from the previous texture are reclaimed
                ' right away.
                CleanGC()
            Catch ex As Exception
                DestroyTexture(_TEXTURE_FONDALE)
                _TEXTURE_FONDALE_PATH = ""
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Assigning a bitmap hands it to the control: the previously held bitmap is disposed, and a
    ''' texture is built from the new one on the current device. Assigning Nothing disposes the held
    ''' bitmap but keeps the existing texture, so the layer keeps drawing the old image.
    ''' </summary>
    Public Property TEXTURE_FISSO_BITMAP() As System.Drawing.Bitmap
        Get
            Return _TEXTURE_FISSO_BITMAP
        End Get
        Set(ByVal value As System.Drawing.Bitmap)
            Try
                DestroyBitmap(_TEXTURE_FISSO_BITMAP)
                _TEXTURE_FISSO_BITMAP = value
                If Not IsNothing(_TEXTURE_FISSO_BITMAP) Then
                    DestroyTexture(_TEXTURE_FISSO)
                    _TEXTURE_FISSO = Direct3D.Texture.FromBitmap(_DEVICE, _TEXTURE_FISSO_BITMAP, Usage.None, Pool.Managed)
                End If
            Catch ex As Exception
                ' On failure, both the texture and the bitmap just assigned are disposed, and the
                ' error is not raised.
                DestroyTexture(_TEXTURE_FISSO)
                DestroyBitmap(_TEXTURE_FISSO_BITMAP)
            End Try
        End Set
    End Property

    Public Property SCROLL_X() As Decimal
        Get
            Return _SCROLL_X
        End Get
        Set(ByVal value As Decimal)
            _SCROLL_X = value
        End Set
    End Property
    Public Property SCROLL_Y() As Decimal
        Get
            Return _SCROLL_Y
        End Get
        Set(ByVal value As Decimal)
            _SCROLL_Y = value
        End Set
    End Property
    Public Property ZOOM() As Decimal
        Get
            Return _ZOOM
        End Get
        Set(ByVal value As Decimal)
            _ZOOM = value
        End Set
    End Property
    Public Property ROTATION() As Decimal
        Get
            Return _ROTATION
        End Get
        Set(ByVal value As Decimal)
            _ROTATION = value
        End Set
    End Property

    ''' <summary>
    ''' Per-layer switches checked by RENDER's main pass: background, fixed overlay, sprites, sprite
    ''' labels and fixed index labels. _livelloTestiFissiOffOn also decides whether INIZIALIZZA
    ''' builds the label texture.
    ''' </summary>
    Public _livelloFondaleOffOn As Boolean
    Public _livelloFissoOffOn As Boolean
    Public _livelloSpritesOffOn As Boolean
    Public _livelloTestiSpritesOffOn As Boolean
    Public _livelloTestiFissiOffOn As Boolean
    ''' <summary>
    ''' Sprite batch used by all three RENDER passes; INIZIALIZZA recreates it on each new device.
    ''' </summary>
    Private _LIVELLO_SPRITES As Direct3D.Sprite

    ''' <summary>
    ''' Rubber-band selection: when on, RENDER runs the selection pass and draws the band; its start
    ''' and size are in control pixels.
    ''' </summary>
    Private _TEXTURE_SELEZIONE_offOn As Boolean
    Private _TEXTURE_SELEZIONE_START As Point
    Private _TEXTURE_SELEZIONE_SIZE As Size
    ''' <summary>
    ''' Separate sprite batch for the band, with its own transform from control pixels to canvas
    ''' pixels.
    ''' </summary>
    Private _TEXTURE_SELEZIONE_LIVELLO As Direct3D.Sprite

    Public Property TEXTURE_SELEZIONE_offOn() As Boolean
        Get
            Return _TEXTURE_SELEZIONE_offOn
        End Get
        Set(ByVal value As Boolean)
            _TEXTURE_SELEZIONE_offOn = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the band as one rectangle in control pixels.
    ''' </summary>
    Public Property TEXTURE_SELEZIONE_RECT() As System.Drawing.Rectangle
        Get
            Return New Rectangle(_TEXTURE_SELEZIONE_START.X, _TEXTURE_SELEZIONE_START.Y, _TEXTURE_SELEZIONE_SIZE.Width, _TEXTURE_SELEZIONE_SIZE.Height)
        End Get
        Set(ByVal value As System.Drawing.Rectangle)
            _TEXTURE_SELEZIONE_START.X = value.X
            _TEXTURE_SELEZIONE_START.Y = value.Y
            _TEXTURE_SELEZIONE_SIZE.Width = value.Width
            _TEXTURE_SELEZIONE_SIZE.Height = value.Height
        End Set
    End Property

    ''' <summary>
    ''' Sampling step for the selection pass: above 0, only every n-th pixel in each direction is
    ''' read. Values above 0 also make picking masks fully opaque, a setting captured when
    ''' INIZIALIZZA loads the images.
    ''' </summary>
    Public _FAST_SELECTION As Integer
    ''' <summary>
    ''' When False, the selection pass clears all flags first, so the band replaces the selection
    ''' instead of adding to it.
    ''' </summary>
    Public _ADDITIVE_SELECTION As Boolean
    ''' <summary>
    ''' Filter for the selection pass: 0 selects every sprite hit, -1 only types above 0, and -2
    ''' only types from -499 to -1, subject to the chessboard rule; any other value selects nothing.
    ''' </summary>
    Public _SPRITES_SELEZIONE_MODE As Short
    ''' <summary>
    ''' With mode -2, skips sprites whose grid column plus row, from ABS_X and ABS_Y, is odd.
    ''' </summary>
    Public _SPRITES_SELEZIONE_CHESSBOARD As Boolean
    ''' <summary>
    ''' Selected flag per sprite, indexed like _MIEISPRITES. RENDER reads it for each sprite, so it
    ''' must be at least as long as _MIEISPRITES, and ADD_SpritePlus does not grow it.
    ''' </summary>
    Public _SPRITES_SELEZIONATI() As Boolean

    ''' <summary>
    ''' Grid origin and cell size used by ABS_X and ABS_Y to turn canvas pixels into a column and
    ''' row; the cell width and height are divisors there.
    ''' </summary>
    Public _GRID_FUNC_OFS_X As Integer
    Public _GRID_FUNC_OFS_Y As Integer
    Public _GRID_FUNC_CAS_X As Integer
    Public _GRID_FUNC_CAS_Y As Integer
    Public _GRID_FUNC_CAS_W As Integer
    Public _GRID_FUNC_CAS_H As Integer

    ''' <summary>
    ''' Snap step for sprite and label positions, shared by all instances: a position is rounded
    ''' down to a multiple, so 21 with step 8 becomes 16, and the default 1 leaves positions
    ''' unchanged.
    ''' </summary>
    Private Shared _INCAS_X As Integer = 1
    Private Shared _INCAS_Y As Integer = 1

#End Region
#End Region

#Region "METODI PUBBLICI"
    ''' <summary>
    ''' Teardown with an event-handler signature: it stops the timer first so no Tick reaches RENDER
    ''' during disposal, then disposes the device; RENDER exits early once _DEVICE is Nothing.
    ''' </summary>
    Public Sub Destroy(ByVal sender As Object, ByVal e As EventArgs)
        Try
            _TIMER_RENDERING.Enabled = False
            If Not IsNothing(_DEVICE) Then
                _DEVICE.Dispose()
                _DEVICE = Nothing
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Builds or rebuilds everything that depends on the device: the device first, then font
    ''' textures, background and overlay, sprite batches, selection and highlight textures, the
    ''' image list and the label texture. Existing sprites are discarded because they refer to
    ''' textures being replaced, so sprites are added after it returns. _BFClass, _BFClass2 and a
    ''' non-Nothing background path are required.
    ''' </summary>
    Public Sub INIZIALIZZA()
        Try
            Dim widthSaved As Integer = Width
            Dim heightSaved As Integer = Height
            ' The control is resized to the canvas before its handle is used. The windowed
            ' device's back buffer takes the window's client size, so it becomes _TELA_W by
            ' _TELA_H, and RENDER's readback relies on that row length.
            Width = _TELA_W
            Height = _TELA_H

            INIZIALIZZA_DEVICE(Handle)
            ' Font textures are rebuilt on the new device, since the old ones belonged to the
            ' disposed one.
            _BFClass.CreateTextureCharMatrix(_DEVICE)
            _BFClass2.CreateTextureCharMatrix(_DEVICE)

            DestroyTexture(_TEXTURE_FONDALE)
            ' Reloads the background from the stored path; Trim needs the path not to be Nothing.
            If _TEXTURE_FONDALE_PATH.Trim <> "" Then
                _TEXTURE_FONDALE = Direct3D.TextureLoader.FromFile(_DEVICE, _TEXTURE_FONDALE_PATH, _TELA_W, _TELA_H, 1, Usage.None, Format.Unknown, Pool.Managed, Direct3D.Filter.Linear, Direct3D.Filter.Linear, 0)
            End If
            DestroyTexture(_TEXTURE_FISSO)
            ' A failure building the overlay texture is ignored, so the rest of initialisation
            ' still runs.
            Try
                If Not IsNothing(_TEXTURE_FISSO_BITMAP) Then
                    _TEXTURE_FISSO = Direct3D.Texture.FromBitmap(_DEVICE, _TEXTURE_FISSO_BITMAP, Usage.None, Pool.Managed)
                End If
            Catch ex As Exception

            End Try

            ' Sprites are dropped here because their textures are disposed further down; callers
            ' must add them again and keep _SPRITES_SELEZIONATI in step.
            RESET_SpritePlus()

            DestroySprite(_LIVELLO_SPRITES)
            _LIVELLO_SPRITES = New Direct3D.Sprite(_DEVICE)

            ' SpritePlus.DRAW reads these shared fields, so they are refreshed for each new
            ' device.
            SpritePlus._Device = _DEVICE
            DestroyTexture(SpritePlus._TextureSelezioneBox)
            SpritePlus._TextureSelezioneBox = Direct3D.Texture.FromBitmap(_DEVICE, GetFastBitmapNEW(1, 1, _TEXTURE_SELEZIONE_COLORE), 0, Pool.Managed)
            DestroyTexture(SpritePlus._TextureSelezioneBoxBordo)
            SpritePlus._TextureSelezioneBoxBordo = Direct3D.Texture.FromBitmap(_DEVICE, GetFastBitmapNEW(1, 1, _TEXTURE_SELEZIONE_COLORE_BORDO), 0, Pool.Managed)
            ' Textures of the previous image list are disposed before the list is reloaded.
            If Not IsNothing(_TEXTUREBOX) Then
                For index As Integer = 0 To UBound(_TEXTUREBOX)
                    DestroyTexture(_TEXTUREBOX(index).texture)
                    DestroyTexture(_TEXTUREBOX(index).whiteTexture)
                Next
            End If
            ' _TEXTUREBOX holds one slot per entry of _TEXTURE_LIST. Slots are filled by
            ' position, so id_obj_texture in ADD_SpritePlus indexes this list.
            If Not IsNothing(_TEXTURE_LIST) Then
                ReDim _TEXTUREBOX(UBound(_TEXTURE_LIST))
                For index As Integer = 0 To UBound(_TEXTURE_LIST)
                    ' GetTextureSizeFromFile bakes the current _FAST_SELECTION into each mask, so
                    ' changing that field takes effect only after the next INIZIALIZZA.
                    _TEXTUREBOX(index) = GetTextureSizeFromFile(_TEXTURE_LIST(index))
                Next
            End If
            If _livelloTestiFissiOffOn Then
                DestroyTexture(_TEXTURE_TESTI_FISSI)
                _TEXTURE_TESTI_FISSI = GetFixedTextureTesti(_TELA_W, _TELA_H)
            End If

            ' The band's fill and border textures are separate objects from the SpritePlus ones
            ' above, although made from the same two colours.
            DestroyTexture(_TEXTURE_SELEZIONE)
            _TEXTURE_SELEZIONE = Direct3D.Texture.FromBitmap(_DEVICE, GetFastBitmapNEW(1, 1, _TEXTURE_SELEZIONE_COLORE), 0, Pool.Managed)
            DestroyTexture(_TEXTURE_SELEZIONE_BORDO)
            _TEXTURE_SELEZIONE_BORDO = Direct3D.Texture.FromBitmap(_DEVICE, GetFastBitmapNEW(1, 1, _TEXTURE_SELEZIONE_COLORE_BORDO), 0, Pool.Managed)

            DestroyTexture(_TEXTURE_EVIDENZIA_1)
            _TEXTURE_EVIDENZIA_1 = Direct3D.Texture.FromBitmap(_DEVICE, GetFastBitmapNEW(1, 1, _TEXTURE_EVIDENZIA_1_COLORE), 0, Pool.Managed)

            DestroyTexture(_TEXTURE_EVIDENZIA_2)
            _TEXTURE_EVIDENZIA_2 = Direct3D.Texture.FromBitmap(_DEVICE, GetFastBitmapNEW(1, 1, _TEXTURE_EVIDENZIA_2_COLORE), 0, Pool.Managed)

            DestroyTexture(_TEXTURE_EVIDENZIA_3)
            _TEXTURE_EVIDENZIA_3 = Direct3D.Texture.FromBitmap(_DEVICE, GetFastBitmapNEW(1, 1, _TEXTURE_EVIDENZIA_3_COLORE), 0, Pool.Managed)

            DestroyTexture(_TEXTURE_EVIDENZIA_4)
            _TEXTURE_EVIDENZIA_4 = Direct3D.Texture.FromBitmap(_DEVICE, GetFastBitmapNEW(1, 1, _TEXTURE_EVIDENZIA_4_COLORE), 0, Pool.Managed)

            DestroyTexture(_TEXTURE_EVIDENZIA_5)
            _TEXTURE_EVIDENZIA_5 = Direct3D.Texture.FromBitmap(_DEVICE, GetFastBitmapNEW(1, 1, _TEXTURE_EVIDENZIA_5_COLORE), 0, Pool.Managed)

            DestroyTexture(_TEXTURE_EVIDENZIA_WHITE)
            ' Fully opaque white, so when used as a mask it tints to the exact ID colour over its
            ' whole rectangle.
            _TEXTURE_EVIDENZIA_WHITE = Direct3D.Texture.FromBitmap(_DEVICE, GetFastBitmapNEW(1, 1, Color.FromArgb(255, 255, 255, 255)), 0, Pool.Managed)

            DestroySprite(_TEXTURE_SELEZIONE_LIVELLO)
            _TEXTURE_SELEZIONE_LIVELLO = New Direct3D.Sprite(_DEVICE)

            ' Restoring the size after device creation keeps the back buffer at canvas size;
            ' Present then scales it to the control.
            Width = widthSaved
            Height = heightSaved

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Creates a hardware Direct3D device on adapter 0 for the given window: windowed, with a
    ''' discard swap chain and no multisampling. Any existing device is disposed first, which leaves
    ''' textures made on it unusable.
    ''' </summary>
    Private Sub INIZIALIZZA_DEVICE(ByVal handleDevice As System.IntPtr)
        Try
            Dim presentParameters As Direct3D.PresentParameters

            presentParameters = New Direct3D.PresentParameters()
            presentParameters.BackBufferCount = 1
            presentParameters.AutoDepthStencilFormat = Direct3D.DepthFormat.D24S8
            presentParameters.EnableAutoDepthStencil = True
            presentParameters.DeviceWindowHandle = handleDevice
            presentParameters.SwapEffect = Direct3D.SwapEffect.Discard
            presentParameters.Windowed = True
            presentParameters.MultiSampleQuality = 0
            presentParameters.MultiSample = Direct3D.MultiSampleType.None
            ' A lockable back buffer is required because RENDER locks it to read pick and
            ' selection colours.
            presentParameters.PresentFlag = presentParameters.PresentFlag Or Direct3D.PresentFlag.LockableBackBuffer

            If Not IsNothing(_DEVICE) Then
                _DEVICE.Dispose()
                _DEVICE = Nothing
            End If
            _DEVICE = New Direct3D.Device(0, Direct3D.DeviceType.Hardware, handleDevice, Direct3D.CreateFlags.HardwareVertexProcessing, presentParameters)

            With _DEVICE
                ' Depth test and lighting are off, since the scene is drawn as 2D sprites in call
                ' order.
                .RenderState.ZBufferEnable = False
                .RenderState.Lighting = False
                .RenderState.ShadeMode = Direct3D.ShadeMode.Gouraud
                .RenderState.CullMode = Direct3D.Cull.Clockwise
                .RenderState.FillMode = Direct3D.FillMode.Solid
                .RenderState.AntiAliasedLineEnable = False
                .RenderState.MultiSampleAntiAlias = False
                .RenderState.PatchEdgeStyle = Direct3D.PatchEdge.Discrete
                .RenderState.PointSpriteEnable = False
                .RenderState.SrgbWriteEnable = False

                ' Point sampling is the default; RENDER switches it per pass, using no filtering
                ' for the mask passes and linear filtering for the visible one.
                .SamplerState(0).MagFilter = Direct3D.TextureFilter.Point
                .SamplerState(0).MinFilter = Direct3D.TextureFilter.Point
                .SamplerState(0).MipFilter = Direct3D.TextureFilter.Point
                .SamplerState(0).SrgbTexture = False
            End With


        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Ratio of canvas width to control width; for example, 1600 over 800 gives 2. With a control
    ''' width of 0 the Decimal division throws, and 1 is returned instead.
    ''' </summary>
    Public Function GETRAPTRASX() As Decimal
        Dim retVal As Decimal = 1
        Try
            retVal = _TELA_W / Me.Width
        Catch ex As Exception
            retVal = 1
        End Try
        Return retVal
    End Function
    ''' <summary>
    ''' Vertical counterpart of GETRAPTRASX, with the same fallback of 1.
    ''' </summary>
    Public Function GETRAPTRASY() As Decimal
        Dim retVal As Decimal = 1
        Try
            retVal = _TELA_H / Me.Height
        Catch ex As Exception
            retVal = 1
        End Try
        Return retVal
    End Function
    ''' <summary>
    ''' Appends one sprite and returns its index, which is its pick ID. Type -1 and ordinary types
    ''' use image id_obj_texture from _TEXTUREBOX; types -1001 to -1005 use a highlight texture
    ''' spread over that image's size. Only ordinary types get the image's shaped mask; -1 and
    ''' highlight types pick anywhere in their rectangle through the white texture. id_obj_texture
    ''' must index _TEXTUREBOX for every type.
    ''' </summary>
    Public Function ADD_SpritePlus(ByVal posizione As System.Drawing.Point, ByVal id_obj As String, ByVal id_obj_type As Short, ByVal id_obj_texture As Short, ByVal z_order As Short, ByVal testo_1 As String, ByVal testo_2 As String, ByVal testo_3 As String, ByVal testo_4 As String, ByVal testo_5 As String) As Integer
        Try
            Dim id_in_matrix As Integer
            ' Grows the array by one slot and keeps existing elements, so the new index equals the
            ' old length.
            aggiungiElementoMatriceSpritePlus(_MIEISPRITES)
            id_in_matrix = UBound(_MIEISPRITES)
            Select Case id_obj_type
                Case -1 'MUTI NORMALI
                    _MIEISPRITES(id_in_matrix) = New SpritePlus(posizione, _TEXTUREBOX(id_obj_texture).texture, _TEXTURE_EVIDENZIA_WHITE, Nothing, _TEXTUREBOX(id_obj_texture).initialSize, _
                    id_obj, id_obj_type, id_obj_texture, z_order, testo_1, testo_2, testo_3, testo_4, testo_5)

                Case -1001 'EVIDENZIAZIONE ROSSA
                    _MIEISPRITES(id_in_matrix) = New SpritePlus(posizione, _TEXTURE_EVIDENZIA_1, _TEXTURE_EVIDENZIA_WHITE, Nothing, _TEXTUREBOX(id_obj_texture).initialSize, _
                    id_obj, id_obj_type, id_obj_texture, z_order, testo_1, testo_2, testo_3, testo_4, testo_5)
                Case -1002 'EVIDENZIAZIONE VERDE
                    _MIEISPRITES(id_in_matrix) = New SpritePlus(posizione, _TEXTURE_EVIDENZIA_2, _TEXTURE_EVIDENZIA_WHITE, Nothing, _TEXTUREBOX(id_obj_texture).initialSize, _
                    id_obj, id_obj_type, id_obj_texture, z_order, testo_1, testo_2, testo_3, testo_4, testo_5)
                Case -1003 'EVIDENZIAZIONE BLU
                    _MIEISPRITES(id_in_matrix) = New SpritePlus(posizione, _TEXTURE_EVIDENZIA_3, _TEXTURE_EVIDENZIA_WHITE, Nothing, _TEXTUREBOX(id_obj_texture).initialSize, _
                    id_obj, id_obj_type, id_obj_texture, z_order, testo_1, testo_2, testo_3, testo_4, testo_5)
                Case -1004 'EVIDENZIAZIONE GIALLA
                    _MIEISPRITES(id_in_matrix) = New SpritePlus(posizione, _TEXTURE_EVIDENZIA_4, _TEXTURE_EVIDENZIA_WHITE, Nothing, _TEXTUREBOX(id_obj_texture).initialSize, _
                    id_obj, id_obj_type, id_obj_texture, z_order, testo_1, testo_2, testo_3, testo_4, testo_5)
                Case -1005 'EVIDENZIAZIONE BIANCA
                    _MIEISPRITES(id_in_matrix) = New SpritePlus(posizione, _TEXTURE_EVIDENZIA_5, _TEXTURE_EVIDENZIA_WHITE, Nothing, _TEXTUREBOX(id_obj_texture).initialSize, _
                    id_obj, id_obj_type, id_obj_texture, z_order, testo_1, testo_2, testo_3, testo_4, testo_5)
                Case Else
                    _MIEISPRITES(id_in_matrix) = New SpritePlus(posizione, _TEXTUREBOX(id_obj_texture).texture, _TEXTUREBOX(id_obj_texture).whiteTexture, Nothing, _TEXTUREBOX(id_obj_texture).initialSize, _
                    id_obj, id_obj_type, id_obj_texture, z_order, testo_1, testo_2, testo_3, testo_4, testo_5)
            End Select

            ' _SPRITES_SELEZIONATI is not resized here; the caller must extend it before the next
            ' frame, since RENDER reads it for each index.
            Return id_in_matrix
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Disposes each sprite's label texture and clears the array; elements must not be Nothing,
    ''' because Dispose is called on each one.
    ''' </summary>
    Public Sub RESET_SpritePlus()
        Try
            Dim index As Integer
            If Not IsNothing(_MIEISPRITES) Then
                For index = 0 To UBound(_MIEISPRITES)
                    _MIEISPRITES(index).Dispose()
                Next
            End If
            _MIEISPRITES = Nothing
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub AGGIORNA_TESTI_FISSI()
        Try
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Toggles one flag. -1, which IDENTIFICA_SpritePlus returns for empty space, is ignored, so a
    ''' pick result can be passed straight in.
    ''' </summary>
    Public Sub SWITCH_SELEZIONE_SPRITE(ByVal indice As Integer)
        Try
            If indice > -1 Then _SPRITES_SELEZIONATI(indice) = Not _SPRITES_SELEZIONATI(indice)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Sets one flag; negative indexes are ignored, as in SWITCH_SELEZIONE_SPRITE.
    ''' </summary>
    Public Sub SELEZIONA_SPRITE(ByVal indice As Integer)
        Try
            If indice > -1 Then _SPRITES_SELEZIONATI(indice) = True
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Selects only the first sprite whose id_obj matches; later duplicates are left as they are.
    ''' </summary>
    Public Sub SELEZIONA_SPRITE_BY_ID(ByVal id_obj As String)
        Try
            If Not IsNothing(_MIEISPRITES) Then
                For i As Integer = 0 To UBound(_MIEISPRITES)
                    If Not IsNothing(_MIEISPRITES(i)) AndAlso _MIEISPRITES(i)._ID_OBJ = id_obj Then
                        _SPRITES_SELEZIONATI(i) = True
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Sets every flag; it does nothing while the array is Nothing.
    ''' </summary>
    Public Sub SELEZIONA_SPRITES()
        Try
            If Not IsNothing(_SPRITES_SELEZIONATI) Then
                For i As Integer = 0 To _SPRITES_SELEZIONATI.Length - 1
                    _SPRITES_SELEZIONATI(i) = True
                Next
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Clears one flag; -1 is ignored.
    ''' </summary>
    Public Sub DESELEZIONA_SPRITE(ByVal indice As Integer)
        Try
            If indice > -1 Then _SPRITES_SELEZIONATI(indice) = False
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Clears every flag; it reads the array's Length without a Nothing check, so the array must
    ''' exist.
    ''' </summary>
    Public Sub DESELEZIONA_SPRITES()
        Try
            Array.Clear(_SPRITES_SELEZIONATI, 0, _SPRITES_SELEZIONATI.Length)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "Eventi"
    ''' <summary>
    ''' Empty override: the base PictureBox painting and the Paint event are not run, so GDI+
    ''' painting does not overwrite the Direct3D output.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Try
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Timer entry point into RENDER; exceptions from RENDER are raised from the timer event.
    ''' </summary>
    Private Sub _TIMER_RENDERING_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            RENDER()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Draws one frame in up to three passes onto the same back buffer, then presents it. The pick
    ''' pass runs when IDENTIFICA_SpritePlus sets the trigger; it draws ID masks and reads one
    ''' pixel. The selection pass runs while the band is on; it draws the masks again and reads each
    ''' pixel under the band. The main pass, skipped under DEBUG_GHOST, clears to BackColor and
    ''' draws the visible layers, so normally only its image is presented.
    ''' </summary>
    Private Sub RENDER()
        ' With no device there is nothing to draw, and a pending pick then returns -1.
        If IsNothing(_DEVICE) Then Exit Sub
        Try

            Dim _trasformazione_stretch As New Matrix
            ' Scene transform: zoom and rotation both act about the canvas centre, then scrolling
            ' moves the result. With zoom 2 on a 1600 by 1200 canvas, point (900, 600) moves to
            ' (1000, 600).
            Dim _centro_trasformazioni_s As New Vector2(_TELA_W / 2, _TELA_H / 2)
            Dim _rotation_s As Single = 0
            Dim _scaling_s As New Vector2(_ZOOM, _ZOOM)
            Dim _scalingCenter_s As New Vector2(_TELA_W / 2, _TELA_H / 2)
            Dim _rotationCenter_s As New Vector2(_TELA_W / 2, _TELA_H / 2)
            ' Scroll is given in control pixels and converted to canvas pixels: scroll 10 with a
            ' 1600-pixel canvas in an 800-pixel control translates by 20.
            Dim _translation_s As New Vector2(_SCROLL_X * (_TELA_W / Width), _SCROLL_Y * (_TELA_H / Height))
            ' ROTATION is in degrees, hence the multiplication by rad.
            _trasformazione_stretch = Matrix.Transformation2D(_centro_trasformazioni_s, _rotation_s, _scaling_s, _scalingCenter_s, _ROTATION * rad, _translation_s)


            Dim scalingCenter As New Vector2(0, 0)
            Dim scaling As New Vector2(1.5, 1.5)
            Dim rotationCenter As New Vector2(_TELA_W / 2, _TELA_H / 2)
            Dim translation As New Vector2((Width / 2) * 0.5 * (_TELA_W / Width), (Height / 2) * 0.5 * (_TELA_H / Height))
            Dim _trasformazioni_TestiFissi As Matrix
            _trasformazioni_TestiFissi = Matrix.Transformation2D(New Vector2(0, 0), 0, scaling, rotationCenter, 0, translation)


            If _TRIGGER_IDENTIFICA_SPRITE Then
                _BUFFER_ID_SPRITE_IDENTIFICATO = -1
                _DEVICE.BeginScene()
                ' Clearing to white gives the background a red byte of 255, so it decodes to no
                ' sprite.
                _DEVICE.Clear(ClearFlags.Target, Color.White, 1, 0)
                _LIVELLO_SPRITES.Begin(SpriteFlags.AlphaBlend)
                ' No texture filtering, so mask pixels keep their exact ID colour instead of
                ' blending with neighbours.
                _DEVICE.SetSamplerState(0, SamplerStageStates.MagFilter, Direct3D.TextureFilter.None)
                _DEVICE.SetSamplerState(0, SamplerStageStates.MipFilter, Direct3D.TextureFilter.None)
                _DEVICE.SetSamplerState(0, SamplerStageStates.MinFilter, Direct3D.TextureFilter.None)
                _LIVELLO_SPRITES.Transform = _trasformazione_stretch
                If Not IsNothing(_MIEISPRITES) Then
                    For i As Integer = 0 To UBound(_MIEISPRITES)
                        ' All sprites except the top one are drawn first, then the top one, so it
                        ' covers the others exactly as it does on screen.
                        If Not IsNothing(_MIEISPRITES(i)) AndAlso i <> _SPRITE_ON_TOP Then
                            _MIEISPRITES(i).DRAW_IDMASK(_LIVELLO_SPRITES, i)
                        End If
                    Next
                    If _SPRITE_ON_TOP <> -1 AndAlso Not IsNothing(_MIEISPRITES(_SPRITE_ON_TOP)) Then
                        _MIEISPRITES(_SPRITE_ON_TOP).DRAW_IDMASK(_LIVELLO_SPRITES, _SPRITE_ON_TOP)
                    End If

                End If
                _LIVELLO_SPRITES.End()
                _DEVICE.EndScene()

                ' The back buffer is read after EndScene and before Present, while it still holds
                ' the masks just drawn; the main pass overwrites them later.
                Dim SURFACE As Direct3D.Surface = _DEVICE.GetBackBuffer(0, 0, BackBufferType.Mono)
                Try
                    Dim FACTOR_X As Decimal = _TELA_W / Width
                    Dim FACTOR_Y As Decimal = _TELA_H / Height
                    ' Converts the request point from control pixels to canvas pixels, which are
                    ' back-buffer pixels: x 100 in an 800-wide control over a 1600-wide canvas
                    ' reads x 200.
                    Dim X As Integer = _POSIZIONE_IDENTIFICAZIONE_SPRITE.X * FACTOR_X
                    Dim Y As Integer = _POSIZIONE_IDENTIFICAZIONE_SPRITE.Y * FACTOR_Y
                    Dim RECT As New System.Drawing.Rectangle(0, 0, _TELA_W, _TELA_H)

                    ' From here on, within this call, _trasformazione_stretch is a plain zoom
                    ' about the origin without scroll or rotation, and the selection and main
                    ' passes that follow draw with it.
                    _trasformazione_stretch = Matrix.Scaling(New Vector3(_ZOOM, _ZOOM, 1))
                    Dim COLORE(3) As Byte
                    Dim _Adjust As Byte = 0
                    ' Extra bytes per row when back-buffer rows are padded to a multiple of 32
                    ' pixels. Width 1000 leaves 8 over 32, so 24 pixels, or 96 bytes, are added,
                    ' and each row spans 4096 bytes.
                    If _TELA_W Mod 32 > 0 Then
                        _Adjust = 32 - (_TELA_W Mod 32)
                        _Adjust = _Adjust * 4
                    End If

                    ' Manual override of that padding; see _offsetAdjustCompatibility.
                    If _offsetAdjustCompatibility >= 1000 Then
                        _Adjust = _offsetAdjustCompatibility - 1000
                    End If

                    Using STR As GraphicsStream = SURFACE.LockRectangle(RECT, LockFlags.ReadOnly)
                        STR.Position = 0
                        ' Byte offset of pixel (X, Y) in 32-bit rows of _TELA_W pixels plus
                        ' padding: for (10, 2) on a 1000-wide canvas, (2 * 1000 + 10) * 4 + 2 * 96
                        ' = 8232.
                        STR.Position = ((Y * _TELA_W + X) * 4 + (Y * _Adjust))

                        STR.Read(COLORE, 0, 4)
                        ' Bytes arrive as blue, green, red, alpha, and only a red byte of 0
                        ' decodes, giving IDs 0 to 65535. Colour (R 0, G 1, B 44) decodes to 1 *
                        ' 256 + 44 = 300. The white background and IDs above 65535 leave the
                        ' result at -1.
                        If COLORE(2) = 0 Then '0- 65535
                            _BUFFER_ID_SPRITE_IDENTIFICATO = (COLORE(1) * 256) + COLORE(0)
                        End If

                        STR.Dispose()
                    End Using

                    SURFACE.UnlockRectangle()
                Finally
                    If Not SURFACE Is Nothing Then SURFACE.Dispose()
                End Try
                ' The trigger is cleared here so the next timer frame does not repeat the pick.
                _TRIGGER_IDENTIFICA_SPRITE = False
            End If

            ' Selection pass: the same mask drawing as the pick pass, followed by a scan of the
            ' band area.
            If _TEXTURE_SELEZIONE_offOn Then
                _DEVICE.BeginScene()
                ' Cleared to white as in the pick pass, so background pixels do not decode to a
                ' sprite.
                _DEVICE.Clear(ClearFlags.Target, Color.White, 1, 0)
                _LIVELLO_SPRITES.Begin(SpriteFlags.AlphaBlend)
                _DEVICE.SetSamplerState(0, SamplerStageStates.MagFilter, Direct3D.TextureFilter.None)
                _DEVICE.SetSamplerState(0, SamplerStageStates.MipFilter, Direct3D.TextureFilter.None)
                _DEVICE.SetSamplerState(0, SamplerStageStates.MinFilter, Direct3D.TextureFilter.None)
                _LIVELLO_SPRITES.Transform = _trasformazione_stretch
                If Not IsNothing(_MIEISPRITES) Then
                    For i As Integer = 0 To UBound(_MIEISPRITES)
                        If Not IsNothing(_MIEISPRITES(i)) AndAlso i <> _SPRITE_ON_TOP Then
                            _MIEISPRITES(i).DRAW_IDMASK(_LIVELLO_SPRITES, i)
                        End If
                    Next
                    If _SPRITE_ON_TOP <> -1 AndAlso Not IsNothing(_MIEISPRITES(_SPRITE_ON_TOP)) Then
                        _MIEISPRITES(_SPRITE_ON_TOP).DRAW_IDMASK(_LIVELLO_SPRITES, _SPRITE_ON_TOP)
                    End If
                End If
                _LIVELLO_SPRITES.End()
                _DEVICE.EndScene()
                Dim SURFACE As Direct3D.Surface = _DEVICE.GetBackBuffer(0, 0, BackBufferType.Mono)
                Try
                    Dim FACTOR_X As Decimal = _TELA_W / Width
                    Dim FACTOR_Y As Decimal = _TELA_H / Height


                    ' Band corners in canvas pixels, inclusive: start 50 and width 20 in control
                    ' pixels at factor 2 give 100 to 138. The lines below clamp them to the
                    ' canvas.
                    Dim START_X As Decimal = _TEXTURE_SELEZIONE_START.X * FACTOR_X
                    Dim END_X As Decimal = (_TEXTURE_SELEZIONE_START.X + _TEXTURE_SELEZIONE_SIZE.Width - 1) * FACTOR_X
                    Dim START_Y As Decimal = _TEXTURE_SELEZIONE_START.Y * FACTOR_Y
                    Dim END_Y As Decimal = (_TEXTURE_SELEZIONE_START.Y + _TEXTURE_SELEZIONE_SIZE.Height - 1) * FACTOR_Y
                    If START_X < 0 Then START_X = 0
                    If END_X > _TELA_W - 1 Then END_X = _TELA_W - 1
                    If START_Y < 0 Then START_Y = 0
                    If END_Y > _TELA_H - 1 Then END_Y = _TELA_H - 1

                    Dim RECT As New System.Drawing.Rectangle(0, 0, _TELA_W, _TELA_H)
                    ' The selection pass likewise leaves a plain zoom about the origin for the
                    ' main pass.
                    _trasformazione_stretch = Matrix.Scaling(New Vector3(_ZOOM, _ZOOM, 1))
                    Dim COLORE(3) As Byte
                    Dim _Adjust As Byte = 0

                    If _TELA_W Mod 32 > 0 Then
                        _Adjust = 32 - (_TELA_W Mod 32)
                        _Adjust = _Adjust * 4
                    End If

                    If _offsetAdjustCompatibility >= 1000 Then
                        _Adjust = _offsetAdjustCompatibility - 1000
                    End If

                    Using STR As GraphicsStream = SURFACE.LockRectangle(RECT, LockFlags.ReadOnly)
                        STR.Position = 0
                        ' Without additive mode the previous selection is cleared before hits are
                        ' marked.
                        If Not _ADDITIVE_SELECTION Then
                            Array.Clear(_SPRITES_SELEZIONATI, 0, _SPRITES_SELEZIONATI.Length)
                        End If

                        Dim increment_x As Integer = 1
                        Dim increment_y As Integer = 1
                        ' A step above 1 reads only every n-th column and row, so sprites narrower
                        ' than the step can be missed.
                        If _FAST_SELECTION > 0 Then increment_x = _FAST_SELECTION : increment_y = _FAST_SELECTION
                        For x As Integer = CType(START_X, Integer) To CType(END_X, Integer) Step increment_x
                            For y As Integer = CType(START_Y, Integer) To CType(END_Y, Integer) Step increment_y
                                ' Same offset formula as the pick pass, with x and y in canvas
                                ' pixels.
                                STR.Position = ((y * _TELA_W + x) * 4 + (y * _Adjust))
                                STR.Read(COLORE, 0, 4)
                                If COLORE(2) = 0 Then '0- 65535
                                    ' The decoded value indexes _MIEISPRITES and
                                    ' _SPRITES_SELEZIONATI directly, so each hit pixel marks the
                                    ' sprite whose index was encoded there; a sprite covering many
                                    ' pixels is simply set True repeatedly.
                                    Select Case _SPRITES_SELEZIONE_MODE
                                        Case -2 'SOLO MUTI
                                            ' A sprite is selected only when its type is between
                                            ' -499 and -1 and, with the chessboard rule on, its
                                            ' grid column plus row is even; for example, column 3
                                            ' and row 4 sum to 7 and are skipped.
                                            If _SPRITES_SELEZIONE_CHESSBOARD AndAlso (((ABS_X(_MIEISPRITES((COLORE(1) * 256) + COLORE(0))._Posizione.X)) + (ABS_Y(_MIEISPRITES((COLORE(1) * 256) + COLORE(0))._Posizione.Y))) Mod 2 <> 0) OrElse _MIEISPRITES((COLORE(1) * 256) + COLORE(0))._ID_OBJ_TYPE >= 0 OrElse _MIEISPRITES((COLORE(1) * 256) + COLORE(0))._ID_OBJ_TYPE <= -500 Then
                                            Else
                                                _SPRITES_SELEZIONATI((COLORE(1) * 256) + COLORE(0)) = True
                                            End If
                                        Case -1 'ESCLUDE NUMERABILI NON ATTIVI
                                            ' Only types above 0 are selected; type 0 and negative
                                            ' types are passed over.
                                            If _MIEISPRITES((COLORE(1) * 256) + COLORE(0))._ID_OBJ_TYPE > 0 Then
                                                _SPRITES_SELEZIONATI((COLORE(1) * 256) + COLORE(0)) = True
                                            End If
                                        Case 0 'TUTTI
                                            _SPRITES_SELEZIONATI((COLORE(1) * 256) + COLORE(0)) = True

                                    End Select
                                End If

                            Next
                        Next
                        STR.Dispose()
                    End Using
                    SURFACE.UnlockRectangle()

                Finally
                    If Not SURFACE Is Nothing Then SURFACE.Dispose()
                End Try
            End If

            ' Main, visible pass.
            If Not DEBUG_GHOST Then
                _DEVICE.BeginScene()
                ' Cleared with the control's BackColor, which shows wherever no layer draws.
                _DEVICE.Clear(ClearFlags.Target, BackColor, 1, 0)
                _LIVELLO_SPRITES.Begin(SpriteFlags.AlphaBlend)
                ' Linear filtering smooths zoomed and rotated images in the visible pass only.
                _DEVICE.SetSamplerState(0, SamplerStageStates.MagFilter, Direct3D.TextureFilter.Linear)
                _DEVICE.SetSamplerState(0, SamplerStageStates.MipFilter, Direct3D.TextureFilter.Linear)
                _DEVICE.SetSamplerState(0, SamplerStageStates.MinFilter, Direct3D.TextureFilter.Linear)
                _LIVELLO_SPRITES.Transform = _trasformazione_stretch

                ' Layers draw in painter's order: background, overlay, sprites, labels, fixed
                ' labels, then the top sprite and its labels; each layer needs both its switch and
                ' its texture.
                If _livelloFondaleOffOn AndAlso Not IsNothing(_TEXTURE_FONDALE) Then
                    _LIVELLO_SPRITES.Draw(_TEXTURE_FONDALE, New System.Drawing.Rectangle(0, 0, _TELA_W, _TELA_H), _V3_0, _V3_0, Color.White)
                End If
                If _livelloFissoOffOn AndAlso Not IsNothing(_TEXTURE_FISSO) Then
                    _LIVELLO_SPRITES.Draw(_TEXTURE_FISSO, New System.Drawing.Rectangle(0, 0, _TELA_W, _TELA_H), _V3_0, _V3_0, Color.White)
                End If
                ' The top sprite is skipped here and drawn after the other layers.
                If _livelloSpritesOffOn AndAlso Not IsNothing(_MIEISPRITES) Then
                    For i As Integer = 0 To UBound(_MIEISPRITES)
                        If Not IsNothing(_MIEISPRITES(i)) AndAlso i <> _SPRITE_ON_TOP Then
                            ' The selected flag of sprite i chooses between plain and selection
                            ' drawing, which is why _SPRITES_SELEZIONATI must cover every index.
                            _MIEISPRITES(i).DRAW(_LIVELLO_SPRITES, _SPRITES_SELEZIONATI(i))
                        End If
                    Next
                End If


                If _livelloTestiSpritesOffOn AndAlso Not IsNothing(_MIEISPRITES) Then
                    'MODO PER OCCHIELLO E POI TESTO'
                    For i As Integer = 0 To UBound(_MIEISPRITES)
                        If Not IsNothing(_MIEISPRITES(i)) AndAlso i <> _SPRITE_ON_TOP Then
                            ' The first label shows Testo_2, or Testo_1 when Testo_2 is empty or
                            ' only spaces.
                            Dim testo As String = IIf(_MIEISPRITES(i)._Testo_2.Trim = "", _MIEISPRITES(i)._Testo_1, _MIEISPRITES(i)._Testo_2)
                            ' Drawn with _BFClass with glyphs overlapping by 3 pixels (spacing
                            ' -3), 15 pixels below the sprite's top; that offset comes from
                            ' _TIMER_RENDERING_TIME.
                            _BFClass.TextureTextDrawer(testo, -3, 0, _LIVELLO_SPRITES, _MIEISPRITES(i)._Posizione.X, _MIEISPRITES(i)._Posizione.Y + _TIMER_RENDERING_TIME)

                            If _MIEISPRITES(i)._Testo_4.Trim <> "" Then
                                ' Testo_4, trimmed, is drawn with _BFClass2 at the sprite's own
                                ' position when it is not blank.
                                _BFClass2.TextureTextDrawer(_MIEISPRITES(i)._Testo_4.Trim, -3, 0, _LIVELLO_SPRITES, _MIEISPRITES(i)._Posizione.X, _MIEISPRITES(i)._Posizione.Y)
                            End If

                        End If
                    Next
                End If
                ' Fixed labels are one canvas-sized texture, drawn the same way as the background.
                If _livelloTestiFissiOffOn AndAlso Not IsNothing(_TEXTURE_TESTI_FISSI) Then
                    _LIVELLO_SPRITES.Draw(_TEXTURE_TESTI_FISSI, New System.Drawing.Rectangle(0, 0, _TELA_W, _TELA_H), _V3_0, _V3_0, Color.White)
                End If


                ' The top sprite is drawn last, so it covers the other sprites and labels, the
                ' fixed labels included.
                If _SPRITE_ON_TOP <> -1 AndAlso Not IsNothing(_MIEISPRITES) AndAlso Not IsNothing(_MIEISPRITES(_SPRITE_ON_TOP)) Then
                    If _livelloSpritesOffOn Then
                        _MIEISPRITES(_SPRITE_ON_TOP).DRAW(_LIVELLO_SPRITES, _SPRITES_SELEZIONATI(_SPRITE_ON_TOP))
                    End If
                    If _livelloTestiSpritesOffOn Then
                        'MODO PER OCCHIELLO E POI TESTO'
                        Dim testo As String = IIf(_MIEISPRITES(_SPRITE_ON_TOP)._Testo_2.Trim = "", _MIEISPRITES(_SPRITE_ON_TOP)._Testo_1, _MIEISPRITES(_SPRITE_ON_TOP)._Testo_2)
                        _BFClass.TextureTextDrawer(testo, -3, 0, _LIVELLO_SPRITES, _MIEISPRITES(_SPRITE_ON_TOP)._Posizione.X, _MIEISPRITES(_SPRITE_ON_TOP)._Posizione.Y + _TIMER_RENDERING_TIME)
                        If _MIEISPRITES(_SPRITE_ON_TOP)._Testo_4.Trim <> "" Then
                            _BFClass2.TextureTextDrawer(_MIEISPRITES(_SPRITE_ON_TOP)._Testo_4.Trim, -3, 0, _LIVELLO_SPRITES, _MIEISPRITES(_SPRITE_ON_TOP)._Posizione.X, _MIEISPRITES(_SPRITE_ON_TOP)._Posizione.Y)
                        End If

                    End If
                End If
                _LIVELLO_SPRITES.Transform = _trasformazioni_TestiFissi
                _LIVELLO_SPRITES.End()

                ' The band uses its own sprite batch because it is placed in control pixels, not
                ' in the zoomed scene.
                If _TEXTURE_SELEZIONE_offOn Then
                    _TEXTURE_SELEZIONE_LIVELLO.Begin(SpriteFlags.AlphaBlend)
                    _DEVICE.SetSamplerState(0, SamplerStageStates.MagFilter, Direct3D.TextureFilter.None)
                    _DEVICE.SetSamplerState(0, SamplerStageStates.MipFilter, Direct3D.TextureFilter.Linear)
                    Dim _centro_trasformazioni As New Vector2(Width / 2, Height / 2)
                    Dim _rotation As Single = 0
                    Dim _scaling As New Vector2(_TELA_W / Width, _TELA_H / Height)
                    Dim _scalingCenter As New Vector2(Width / 2, Height / 2)
                    Dim _rotationCenter As New Vector2(Width / 2, Height / 2)
                    ' Maps control pixels to canvas pixels: scaling by canvas over control size
                    ' about the control centre, then shifting by half the size difference, sends 0
                    ' to 0 and the control width to the canvas width. With an 800-wide control and
                    ' a 1600-wide canvas, control x 400 lands on 800.
                    Dim _translation As New Vector2((_TELA_W - Width) / 2, (_TELA_H - Height) / 2)
                    Dim _trasformazioni As Matrix
                    _trasformazioni = Matrix.Transformation2D(_centro_trasformazioni, _rotation, _scaling, _rotationCenter, _rotation, _translation)


                    Dim texture_int_pos_x As Integer
                    Dim texture_int_pos_y As Integer
                    Dim texture_int_width As Integer
                    Dim texture_int_height As Integer
                    _TEXTURE_SELEZIONE_LIVELLO.Transform = _trasformazioni
                    If _TEXTURE_SELEZIONE_offOn Then
                        texture_int_pos_x = _TEXTURE_SELEZIONE_START.X
                        texture_int_pos_y = _TEXTURE_SELEZIONE_START.Y
                        texture_int_width = _TEXTURE_SELEZIONE_SIZE.Width
                        texture_int_height = _TEXTURE_SELEZIONE_SIZE.Height
                        ' The fill and the four 1-pixel edges use the same 1 by 1 texture
                        ' stretching as the sprite overlay.
                        _TEXTURE_SELEZIONE_LIVELLO.Draw(_TEXTURE_SELEZIONE, New System.Drawing.Rectangle(0, 0, texture_int_width, texture_int_height), _V3_0, New Vector3(texture_int_pos_x, texture_int_pos_y, 0), Color.White)
                        _TEXTURE_SELEZIONE_LIVELLO.Draw(_TEXTURE_SELEZIONE_BORDO, New System.Drawing.Rectangle(0, 0, texture_int_width, 1), _V3_0, New Vector3(texture_int_pos_x, texture_int_pos_y, 0), Color.White)
                        _TEXTURE_SELEZIONE_LIVELLO.Draw(_TEXTURE_SELEZIONE_BORDO, New System.Drawing.Rectangle(0, 0, 1, texture_int_height), _V3_0, New Vector3(texture_int_pos_x, texture_int_pos_y, 0), Color.White)
                        _TEXTURE_SELEZIONE_LIVELLO.Draw(_TEXTURE_SELEZIONE_BORDO, New System.Drawing.Rectangle(0, 0, 1, texture_int_height), _V3_0, New Vector3(texture_int_pos_x + texture_int_width - 1, texture_int_pos_y, 0), Color.White)
                        _TEXTURE_SELEZIONE_LIVELLO.Draw(_TEXTURE_SELEZIONE_BORDO, New System.Drawing.Rectangle(0, 0, texture_int_width, 1), _V3_0, New Vector3(texture_int_pos_x, texture_int_pos_y + texture_int_height - 1, 0), Color.White)

                    End If

                    _TEXTURE_SELEZIONE_LIVELLO.End()

                End If
                _DEVICE.EndScene()
            End If
            ' Presents whatever the last pass left in the back buffer.
            _DEVICE.Present()


        Catch ex As Exception

            ' Recovery rebuilds the device and its resources, which clears _MIEISPRITES, so
            ' sprites must be added again afterwards.
            If _REINIZIALIZZA_SU_ERRORI_RENDER Then
                INIZIALIZZA()
            Else
                Throw ex
            End If

        End Try
    End Sub
#End Region
#Region "Funzioni Private"
    ''' <summary>
    ''' Turns TEXT2D, in place, into a selection mask and returns the same texture. Fully
    ''' transparent texels become transparent black and all others opaque white. With binary alpha,
    ''' mask edges cannot blend with the white clear and alter the ID colour. With FASTSELECTION
    ''' above 0 every texel turns opaque white, so the whole bounding box picks. Texels are taken as
    ''' 4 bytes in B, G, R, A order with no row padding.
    ''' </summary>
    ''' <summary>
    ''' Carica la texture da file con la sua copia bianca (maschera di selezione) e la dimensione
    ''' originale dell'immagine. La copia bianca e una seconda texture, perche la conversione
    ''' lavora sul posto.
    ''' </summary>
    Private Function GetTextureSizeFromFile(ByVal percorsoFile As String) As TEXTURESIZE
        ' Errors are raised to the caller, so a single failing image stops INIZIALIZZA partway
        ' through its list.
        Dim risultato As New TEXTURESIZE
        Try
            ' an image missing from the install is a blank placeholder
            Using immagine As Bitmap = CType(F_Media.GetImg(percorsoFile), Bitmap)
                ' Sprites draw exactly this size from their texture, so it has to stay the image's
                ' own size.
                risultato.initialSize = immagine.Size
                risultato.texture = Direct3D.Texture.FromBitmap(_DEVICE, immagine, 0, Pool.Managed)
                ' The bitmap is disposed at End Using, after both textures have been built from
                ' it.
                risultato.whiteTexture = Texture2DToWhiteTexture2D(Direct3D.Texture.FromBitmap(_DEVICE, immagine, 0, Pool.Managed), _FAST_SELECTION)
            End Using
        Catch ex As Exception
            Throw ex
        End Try
        Return risultato
    End Function

    ''' <summary>
    ''' Restituisce l'indice in _MIEISPRITES dello sprite sotto il punto (pixel del controllo), -1 se
    ''' sotto c'e lo sfondo o il dispositivo non e pronto. Il passaggio di identificazione di RENDER
    ''' viene eseguito subito, senza attendere il timer.
    ''' </summary>
    Public Function IDENTIFICA_SpritePlus(ByVal x As Integer, ByVal y As Integer) As Integer
        Try
            ' The point is kept in control pixels; RENDER converts it.
            _POSIZIONE_IDENTIFICAZIONE_SPRITE = New Point(x, y)
            _BUFFER_ID_SPRITE_IDENTIFICATO = -1
            _TRIGGER_IDENTIFICA_SPRITE = True
            RENDER()
            ' Cleared here as well, because RENDER returns before clearing it when there is no
            ' device.
            _TRIGGER_IDENTIFICA_SPRITE = False
        Catch ex As Exception
            Throw ex
        End Try
        Return _BUFFER_ID_SPRITE_IDENTIFICATO
    End Function

    ''' <summary>
    ''' Converts TEXT2D in place and returns the same object. For example, a texel with bytes (12,
    ''' 34, 56, 0) becomes (0, 0, 0, 0), and one with (12, 34, 56, 128) becomes (255, 255, 255,
    ''' 255). Partly transparent texels therefore count as opaque, so antialiased edges pick too.
    ''' </summary>
    Private Function Texture2DToWhiteTexture2D(ByVal TEXT2D As Direct3D.Texture, Optional ByVal FASTSELECTION As Integer = 0) As Direct3D.Texture
        Dim RETVAL As Direct3D.Texture = TEXT2D
        Try
            Dim CONT As Integer = 0
            ' Byte count of the top level, width times height times 4; a 64 by 32 texture gives
            ' 8192 bytes, and the lock returns an array of that length.
            Dim TextureLunghezza As Integer = RETVAL.GetLevelDescription(0).Width * RETVAL.GetLevelDescription(0).Height * 4
            Dim COLORE As Byte() = RETVAL.LockRectangle(GetType(System.Byte), 0, Direct3D.LockFlags.None, CONT, New Integer() {TextureLunghezza})
            For i As Integer = 0 To UBound(COLORE) Step 4
                If FASTSELECTION <= 0 AndAlso COLORE(i + 3) = 0 Then
                    COLORE(i) = 0 'peso sotto
                    COLORE(i + 1) = 0 'peso medio
                    COLORE(i + 2) = 0 'peso sopra
                Else
                    COLORE(i) = 255 'peso sotto
                    COLORE(i + 1) = 255 'peso medio
                    COLORE(i + 2) = 255 'peso sopra
                    COLORE(i + 3) = 255
                End If
            Next
            RETVAL.UnlockRectangle(0)

        Catch ex As Exception
            Throw ex
        End Try
        Return RETVAL
    End Function
    ''' <summary>
    ''' Replaces, in place, the RGB of each texel whose red, green and blue each lie within
    ''' tollerance of colorToReplace, keeping its alpha. With red 100 and tolerance 5, red values 95
    ''' to 105 match.
    ''' </summary>
    Private Function Texture2DToOneColorReplaceTexture2D(ByVal TEXT2D As Direct3D.Texture, ByVal colorToReplace As Color, ByVal colorNew As Color, ByVal tollerance As Byte) As Direct3D.Texture
        Dim RETVAL As Direct3D.Texture = TEXT2D
        Try
            Dim CONT As Integer = 0
            Dim TextureLunghezza As Integer = RETVAL.GetLevelDescription(0).Width * RETVAL.GetLevelDescription(0).Height * 4
            Dim COLORE As Byte() = RETVAL.LockRectangle(GetType(System.Byte), 0, Direct3D.LockFlags.None, CONT, New Integer() {TextureLunghezza})
            Dim R1 As Short = colorToReplace.R - tollerance
            Dim R2 As Short = colorToReplace.R + tollerance
            Dim G1 As Short = colorToReplace.G - tollerance
            Dim G2 As Short = colorToReplace.G + tollerance
            Dim B1 As Short = colorToReplace.B - tollerance
            Dim B2 As Short = colorToReplace.B + tollerance

            For i As Integer = 0 To UBound(COLORE) Step 4
                ' Texel bytes are blue, green, red, alpha, so offsets 2, 1 and 0 hold red, green
                ' and blue.
                If (R1 <= COLORE(i + 2) And COLORE(i + 2) <= R2) And (G1 <= COLORE(i + 1) And COLORE(i + 1) <= G2) And (B1 <= COLORE(i) And COLORE(i) <= B2) Then
                    COLORE(i + 2) = colorNew.R 'peso sopra
                    COLORE(i + 1) = colorNew.G 'peso medio
                    COLORE(i) = colorNew.B 'peso sotto
                End If
            Next
            RETVAL.UnlockRectangle(0)

        Catch ex As Exception
            Throw ex
        End Try
        Return RETVAL
    End Function

    ''' <summary>
    ''' Mirrors the top level in place, left to right when oriVer is True and top to bottom
    ''' otherwise, by swapping each texel with its mirror across the centre.
    ''' </summary>
    Private Function Texture2DFlip(ByRef TEXT2D As Direct3D.Texture, ByVal oriVer As Boolean) As Direct3D.Texture
        Dim RETVAL As Direct3D.Texture = TEXT2D
        Try
            Dim CONT As Integer = 0
            Dim WT, HT, TextureLunghezza As Integer
            WT = RETVAL.GetLevelDescription(0).Width
            HT = RETVAL.GetLevelDescription(0).Height
            TextureLunghezza = WT * HT * 4
            Dim COLORE As Byte() = RETVAL.LockRectangle(GetType(System.Byte), 0, Direct3D.LockFlags.None, CONT, New Integer() {TextureLunghezza})
            Dim POSX, POSY As Integer
            Dim o As Integer = -1
            Dim d As Integer = -1

            Dim _b_A As Byte
            Dim _b_R As Byte
            Dim _b_G As Byte
            Dim _b_B As Byte
            If oriVer Then

                ' Swaps columns 0 to Fix((WT - 1) / 2). Width 4 swaps 0 with 3 and 1 with 2; width
                ' 5 swaps 0 with 4 and 1 with 3, and swaps middle column 2 with itself.
                Dim wn As Integer = Fix((WT - 1) / 2) 'arrotondato in giù
                For X As Integer = 0 To wn
                    For Y As Integer = 0 To HT - 1
                        o = ((Y * WT) + X) * 4
                        d = ((Y * WT) + (WT - 1 - X)) * 4

                        _b_A = COLORE(o + 3)
                        _b_R = COLORE(o + 2)
                        _b_G = COLORE(o + 1)
                        _b_B = COLORE(o)

                        COLORE(o + 3) = COLORE(d + 3)
                        COLORE(o + 2) = COLORE(d + 2)
                        COLORE(o + 1) = COLORE(d + 1)
                        COLORE(o) = COLORE(d)

                        COLORE(d + 3) = _b_A
                        COLORE(d + 2) = _b_R
                        COLORE(d + 1) = _b_G
                        COLORE(d) = _b_B

                    Next
                Next
            Else
                ' Same scheme for rows: height 4 swaps rows 0 and 3, then rows 1 and 2.
                Dim hn As Integer = Fix((HT - 1) / 2) 'arrotondato in giù
                For X As Integer = 0 To WT - 1
                    For Y As Integer = 0 To hn
                        o = ((Y * WT) + X) * 4
                        d = (((HT - 1 - Y) * WT) + X) * 4

                        _b_A = COLORE(o + 3)
                        _b_R = COLORE(o + 2)
                        _b_G = COLORE(o + 1)
                        _b_B = COLORE(o)

                        COLORE(o + 3) = COLORE(d + 3)
                        COLORE(o + 2) = COLORE(d + 2)
                        COLORE(o + 1) = COLORE(d + 1)
                        COLORE(o) = COLORE(d)

                        COLORE(d + 3) = _b_A
                        COLORE(d + 2) = _b_R
                        COLORE(d + 1) = _b_G
                        COLORE(d) = _b_B

                    Next
                Next
            End If
            RETVAL.UnlockRectangle(0)
        Catch ex As Exception
            Throw ex
        End Try
        Return RETVAL
    End Function

    ''' <summary>
    ''' Encodes ID as an opaque colour with blue as the low byte, green the middle byte and red the
    ''' high byte: 300 gives (R 0, G 1, B 44), and 70000 gives (1, 17, 112). Outside 0 to 16777215
    ''' it returns fully transparent white, which leaves the white pick background unchanged.
    ''' </summary>
    Public Shared Function GetColorFromID(ByVal ID As Integer) As Color
        Dim RETVAL As Color = Color.FromArgb(0, 255, 255, 255)
        Try
            If ID < 0 Or ID > 16777215 Then Exit Try
            Dim Blue As Byte = ID Mod 256
            ' Subtracting the remainder first makes the division exact, so the Double result of /
            ' converts back to Integer without rounding.
            ID -= Blue
            ID = ID / 256
            Dim Green As Byte = ID Mod 256
            ID -= Green
            ID = ID / 256
            Dim Red As Byte = ID Mod 256
            RETVAL = Color.FromArgb(255, Red, Green, Blue)
        Catch ex As Exception
            Throw ex
        End Try
        Return RETVAL
    End Function
    ''' <summary>
    ''' Inverse of GetColorFromID, ignoring alpha: R * 65536 + G * 256 + B, so (0, 1, 44) gives 300.
    ''' Pure white, the pick background, maps to -1.
    ''' </summary>
    Public Shared Function GetIDFromColor(ByVal Colore As Color) As Integer
        Dim RETVAL As Integer = -1
        Try
            RETVAL = (Colore.R * 256 * 256) + (Colore.G * 256) + Colore.B
            If RETVAL = 16777215 Then RETVAL = -1
        Catch ex As Exception
            Throw ex
        End Try
        Return RETVAL
    End Function
    Private Function GetFixedTexture(ByVal W As Integer, ByVal H As Integer) As Direct3D.Texture

    End Function
    ''' <summary>
    ''' Draws each sprite's index number onto a transparent W by H bitmap and turns the bitmap into
    ''' a texture. Labels sit 20 pixels below the snapped sprite position, drawn in mode 4 as black
    ''' text on a white box. The top sprite's label is drawn last so it stays uppermost. Without
    ''' sprites it returns Nothing.
    ''' </summary>
    Private Function GetFixedTextureTesti(ByVal W As Integer, ByVal H As Integer) As Direct3D.Texture
        Dim RETVAL As Direct3D.Texture = Nothing
        Try
            If IsNothing(_MIEISPRITES) Then Exit Try
            Dim _Bitmap As New Bitmap(W, H)
            Dim g As Graphics = graphics.FromImage(_Bitmap)
            Dim FONT_SPRITES_textures As New System.Drawing.Font("ArialNarrow", 8, FontStyle.Regular)
            Dim FORECOLOR As Color = Color.White
            Dim BACKCOLOR As Color = Color.Black

            For index As Integer = 0 To UBound(_MIEISPRITES)
                If Not IsNothing(_MIEISPRITES(index)) AndAlso index <> _SPRITE_ON_TOP Then
                    Dim X As Integer = _MIEISPRITES(index)._Posizione.X - (_MIEISPRITES(index)._Posizione.X Mod _INCAS_X)
                    Dim Y As Integer = _MIEISPRITES(index)._Posizione.Y - (_MIEISPRITES(index)._Posizione.Y Mod _INCAS_Y) + 20
                    SpecialDrawText(g, FONT_SPRITES_textures, CStr(index), X, Y, BACKCOLOR, FORECOLOR, 4)
                End If
            Next
            If _SPRITE_ON_TOP <> -1 AndAlso Not IsNothing(_MIEISPRITES(_SPRITE_ON_TOP)) Then
                Dim X As Integer = _MIEISPRITES(_SPRITE_ON_TOP)._Posizione.X - (_MIEISPRITES(_SPRITE_ON_TOP)._Posizione.X Mod _INCAS_X)
                Dim Y As Integer = _MIEISPRITES(_SPRITE_ON_TOP)._Posizione.Y - (_MIEISPRITES(_SPRITE_ON_TOP)._Posizione.Y Mod _INCAS_Y) + 20
                SpecialDrawText(g, FONT_SPRITES_textures, CStr(_SPRITE_ON_TOP), X, Y, BACKCOLOR, FORECOLOR, 4)
            End If
            RETVAL = Direct3D.Texture.FromBitmap(_DEVICE, _Bitmap, Usage.None, Pool.Managed)
        Catch ex As Exception
            Throw ex
        End Try
        Return RETVAL

    End Function
    ''' <summary>
    ''' Draws testo in bold black on a white box of its measured size at the top-left of a fixed 50
    ''' by 50 bitmap, then makes a texture of it; text beyond 50 pixels is cut off, and the rest of
    ''' the bitmap stays transparent.
    ''' </summary>
    Private Function GetTextureByTesto(ByVal testo As String) As Direct3D.Texture
        Dim RETVAL As Direct3D.Texture = Nothing
        Try

            Dim _Bitmap As New Bitmap(50, 50)
            Dim g As Graphics = graphics.FromImage(_Bitmap)
            Dim FONT_SPRITES_ID As New System.Drawing.Font("ArialNarrow", 8, FontStyle.Bold)
            Dim PuntoDiPartenza As New Point(0, 0)
            Dim _TestoSize As Size = g.MeasureString(testo, FONT_SPRITES_ID).ToSize
            Dim spriteRect As New Rectangle(PuntoDiPartenza, _TestoSize)
            g.FillRectangle(New SolidBrush(Color.White), spriteRect)
            g.DrawString(testo, FONT_SPRITES_ID, New SolidBrush(Color.Black), 0, 0)
            RETVAL = Direct3D.Texture.FromBitmap(_DEVICE, _Bitmap, Usage.None, Pool.Managed)

        Catch ex As Exception
            Throw ex
        End Try
        Return RETVAL

    End Function
    ''' <summary>
    ''' Same bold black-on-white rendering, but the bitmap is exactly the measured size and is
    ''' returned as a GDI+ bitmap.
    ''' </summary>
    Private Function GetBitmapByTesto(ByVal testo As String) As System.Drawing.Bitmap
        Dim RETVAL As System.Drawing.Bitmap = Nothing
        Try
            Dim FONT_SPRITES_ID As New System.Drawing.Font("ArialNarrow", 8, FontStyle.Bold)
            Dim PuntoDiPartenza As New Point(0, 0)
            Dim _TestoSize As Size
            RETVAL = New Bitmap(1, 1)
            Using g As Graphics = graphics.FromImage(RETVAL)
                _TestoSize = g.MeasureString(testo, FONT_SPRITES_ID).ToSize
                RETVAL = New Bitmap(_TestoSize.Width, _TestoSize.Height)
            End Using
            Dim tRect As New Rectangle(PuntoDiPartenza, _TestoSize)
            Using G As Graphics = graphics.FromImage(RETVAL)
                G.FillRectangle(New SolidBrush(Color.White), tRect)
                G.DrawString(testo, FONT_SPRITES_ID, New SolidBrush(Color.Black), 0, 0)
            End Using

        Catch ex As Exception
            Throw ex
        End Try
        Return RETVAL
    End Function
    ''' <summary>
    ''' Random opaque colour; the upper bound of Random.Next is exclusive, so each channel is 0 to
    ''' 254.
    ''' </summary>
    Private Function GetRandomColor() As Color
        Dim RETVAL As Color = Color.White
        Try
            RETVAL = Color.FromArgb(255, _MyRnd.Next(0, 255), _MyRnd.Next(0, 255), _MyRnd.Next(0, 255))

        Catch ex As Exception
            Throw ex
        End Try
        Return RETVAL
    End Function
    ''' <summary>
    ''' Creates a W by H bitmap and paints colour C with FillRectangle from the origin over a W - 1
    ''' by H - 1 area; the caller receives the bitmap.
    ''' </summary>
    Private Function GetFastBitmap(ByVal W As Integer, ByVal H As Integer, ByVal C As Color) As System.Drawing.Bitmap
        Dim RETVAL As System.Drawing.Bitmap = Nothing
        Try
            Dim _EmptyBitmap As New Bitmap(W, H)
            Dim g As Graphics = graphics.FromImage(_EmptyBitmap)
            Dim SolidBrush As New SolidBrush(C)
            g.FillRectangle(SolidBrush, 0, 0, W - 1, H - 1)
            RETVAL = _EmptyBitmap

        Catch ex As Exception
            Throw ex
        End Try
        Return RETVAL
    End Function
    ''' <summary>
    ''' Fills a new 32-bit ARGB bitmap with C by writing bytes directly: it locks the pixels, copies
    ''' them into an array, writes blue, green, red and alpha for each pixel in sequence, copies the
    ''' array back and unlocks. Sequential writing relies on rows without padding, which holds for
    ''' 32-bit pixels. INIZIALIZZA uses it for 1 by 1 colour swatches.
    ''' </summary>
    Private Function GetFastBitmapNEW(ByVal W As Integer, ByVal H As Integer, ByVal C As Color) As System.Drawing.Bitmap
        Dim RETVAL As System.Drawing.Bitmap = Nothing
        Dim R1, R2, G1, G2, B1, B2, A1, A2 As Byte
        Try
            Dim _EmptyBitmap As New Bitmap(W, H, Imaging.PixelFormat.Format32bppArgb)
            Dim x As Integer = 0
            Dim y As Integer = 0
            Dim yaddresses As Integer = 0
            Dim myBitmapData As Imaging.BitmapData = _EmptyBitmap.LockBits(New Rectangle(0, 0, _EmptyBitmap.Width, _EmptyBitmap.Height), Imaging.ImageLockMode.ReadWrite, Imaging.PixelFormat.Format32bppArgb)
            Dim stride As Integer = myBitmapData.Stride
            Dim bytesCount As Integer = myBitmapData.Stride * myBitmapData.Height
            ' VB sizes arrays by their upper index, so this holds bytesCount + 1 bytes; only the
            ' first bytesCount are copied back.
            Dim sourceBytes(bytesCount) As Byte
            System.Runtime.InteropServices.Marshal.Copy(myBitmapData.Scan0, sourceBytes, 0, bytesCount)
            ' W and H become the last column and row index. A 1 by 1 bitmap gives 0 and 0, so the
            ' first loop writes the single pixel and the other loops do nothing.
            W = _EmptyBitmap.Width - 1
            H = _EmptyBitmap.Height - 1
            R1 = C.R
            G1 = C.G
            B1 = C.B
            A1 = C.A

            For x = 0 To W
                sourceBytes(y) = B1
                y += 1
                sourceBytes(y) = G1
                y += 1
                sourceBytes(y) = R1
                y += 1
                sourceBytes(y) = A1
                y += 1
            Next

            ' Middle rows; for a 2 by 2 bitmap this loop does not run, and the first and closing
            ' row loops write 2 pixels each, 16 bytes in all.
            For yaddresses = 1 To H - 1
                sourceBytes(y) = B1
                y += 1
                sourceBytes(y) = G1
                y += 1
                sourceBytes(y) = R1
                y += 1
                sourceBytes(y) = A1
                y += 1
                For x = 1 To W - 1
                    sourceBytes(y) = B1
                    y += 1
                    sourceBytes(y) = G1
                    y += 1
                    sourceBytes(y) = R1
                    y += 1
                    sourceBytes(y) = A1
                    y += 1
                Next
                sourceBytes(y) = B1
                y += 1
                sourceBytes(y) = G1
                y += 1
                sourceBytes(y) = R1
                y += 1
                sourceBytes(y) = A1
                y += 1
            Next

            ' The closing row is written only when the bitmap is wider than 1 pixel.
            If W > 0 Then
                For x = 0 To W
                    sourceBytes(y) = B1
                    y += 1
                    sourceBytes(y) = G1
                    y += 1
                    sourceBytes(y) = R1
                    y += 1
                    sourceBytes(y) = A1
                    y += 1
                Next
            End If

            ' Copying the buffer back before UnlockBits is what commits the colour to the bitmap.
            System.Runtime.InteropServices.Marshal.Copy(sourceBytes, 0, myBitmapData.Scan0, bytesCount)
            _EmptyBitmap.UnlockBits(myBitmapData)

            sourceBytes = Nothing
            myBitmapData = Nothing

            RETVAL = _EmptyBitmap

        Catch ex As Exception
            Throw ex
        End Try
        Return RETVAL
    End Function
    ''' <summary>
    ''' Direct3D counterpart of SpecialDrawText. Modes 1 to 3 draw the text offset by 1 pixel in
    ''' borderColor, on four sides, four diagonals, or all eight, before the main text in colore.
    ''' Mode 4 first draws a backing box sized by measuring the text, with the selection border
    ''' texture when selezionato is True and the text background texture otherwise. Other modes draw
    ''' only the main text.
    ''' </summary>
    Private Sub SpecialDrawText3D(ByRef fontGrafico As Direct3D.Font, ByRef sprite As Direct3D.Sprite, ByVal testo As String, ByVal x As Integer, ByVal y As Integer, ByVal colore As Color, ByVal borderColor As Color, ByVal mode As Integer, ByVal selezionato As Boolean)
        Try
            Dim spessoreBORDO As Integer = 1
            Select Case mode
                Case 1
                    fontGrafico.DrawText(sprite, testo, x - spessoreBORDO, y, borderColor)
                    fontGrafico.DrawText(sprite, testo, x + spessoreBORDO, y, borderColor)
                    fontGrafico.DrawText(sprite, testo, x, y - spessoreBORDO, borderColor)
                    fontGrafico.DrawText(sprite, testo, x, y + spessoreBORDO, borderColor)
                Case 2
                    fontGrafico.DrawText(sprite, testo, x - spessoreBORDO, y - spessoreBORDO, borderColor) ' DIAGONALE SINISTRA SOPRA
                    fontGrafico.DrawText(sprite, testo, x + spessoreBORDO, y + spessoreBORDO, borderColor) ' DIAGONALE DESTRA SOTTO
                    fontGrafico.DrawText(sprite, testo, x - spessoreBORDO, y + spessoreBORDO, borderColor) ' DIAGONALE SINISTRA SOTTO
                    fontGrafico.DrawText(sprite, testo, x + spessoreBORDO, y - spessoreBORDO, borderColor) ' DIAGONALE DESTRA SOPRA
                Case 3
                    fontGrafico.DrawText(sprite, testo, x - spessoreBORDO, y, borderColor)
                    fontGrafico.DrawText(sprite, testo, x + spessoreBORDO, y, borderColor)
                    fontGrafico.DrawText(sprite, testo, x, y - spessoreBORDO, borderColor)
                    fontGrafico.DrawText(sprite, testo, x, y + spessoreBORDO, borderColor)

                    fontGrafico.DrawText(sprite, testo, x - spessoreBORDO, y - spessoreBORDO, borderColor) ' DIAGONALE SINISTRA SOPRA
                    fontGrafico.DrawText(sprite, testo, x + spessoreBORDO, y + spessoreBORDO, borderColor) ' DIAGONALE DESTRA SOTTO
                    fontGrafico.DrawText(sprite, testo, x - spessoreBORDO, y + spessoreBORDO, borderColor) ' DIAGONALE SINISTRA SOTTO
                    fontGrafico.DrawText(sprite, testo, x + spessoreBORDO, y - spessoreBORDO, borderColor) ' DIAGONALE DESTRA SOPRA
                Case 4
                    ' Mode 4 measures and draws through the fields _FONT_GRAFICO and
                    ' _LIVELLO_SPRITES, not through the fontGrafico and sprite arguments.
                    Dim TestoSize As Rectangle = _FONT_GRAFICO.MeasureString(_LIVELLO_SPRITES, testo, Direct3D.DrawTextFormat.Center, ForeColor)
                    Dim posizione, _TestoSize As Size
                    posizione.Width = x
                    posizione.Height = y
                    _TestoSize.Width = TestoSize.Width
                    _TestoSize.Height = TestoSize.Height
                    With _LIVELLO_SPRITES
                        If selezionato Then
                            .Draw(_TEXTURE_SELEZIONE_BORDO, New System.Drawing.Rectangle(0, 0, _TestoSize.Width, _TestoSize.Height), _V3_0, New Vector3(posizione.Width, posizione.Height, 0), Color.White)
                        Else
                            .Draw(_TEXTURE_SFONDO_TESTI_SPRITES, New System.Drawing.Rectangle(0, 0, _TestoSize.Width, _TestoSize.Height), _V3_0, New Vector3(posizione.Width, posizione.Height, 0), Color.White)
                        End If
                    End With

            End Select
            fontGrafico.DrawText(sprite, testo, x, y, colore)


        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Draws testo at (x, y) on a GDI+ surface with an optional treatment. Modes 1 to 3 paint
    ''' 1-pixel offset copies in borderColor, and mode 4 fills the measured text rectangle with
    ''' borderColor. The text in colore is drawn last so it sits on top; other mode values draw
    ''' plain text.
    ''' </summary>
    Private Sub SpecialDrawText(ByRef G As System.Drawing.Graphics, ByRef font As System.Drawing.Font, ByVal testo As String, ByVal x As Integer, ByVal y As Integer, ByVal colore As Color, ByVal borderColor As Color, ByVal mode As Integer)
        Try
            Dim spessoreBORDO As Integer = 1
            Select Case mode
                Case 1
                    G.DrawString(testo, font, New SolidBrush(borderColor), x - spessoreBORDO, y)
                    G.DrawString(testo, font, New SolidBrush(borderColor), x + spessoreBORDO, y)
                    G.DrawString(testo, font, New SolidBrush(borderColor), x, y - spessoreBORDO)
                    G.DrawString(testo, font, New SolidBrush(borderColor), x, y + spessoreBORDO)
                Case 2
                    G.DrawString(testo, font, New SolidBrush(borderColor), x - spessoreBORDO, y - spessoreBORDO) ' DIAGONALE SINISTRA SOPRA
                    G.DrawString(testo, font, New SolidBrush(borderColor), x + spessoreBORDO, y + spessoreBORDO) ' DIAGONALE DESTRA SOTTO
                    G.DrawString(testo, font, New SolidBrush(borderColor), x - spessoreBORDO, y + spessoreBORDO) ' DIAGONALE SINISTRA SOTTO
                    G.DrawString(testo, font, New SolidBrush(borderColor), x + spessoreBORDO, y - spessoreBORDO) ' DIAGONALE DESTRA SOPRA
                Case 3
                    G.DrawString(testo, font, New SolidBrush(borderColor), x - spessoreBORDO, y)
                    G.DrawString(testo, font, New SolidBrush(borderColor), x + spessoreBORDO, y)
                    G.DrawString(testo, font, New SolidBrush(borderColor), x, y - spessoreBORDO)
                    G.DrawString(testo, font, New SolidBrush(borderColor), x, y + spessoreBORDO)

                    G.DrawString(testo, font, New SolidBrush(borderColor), x - spessoreBORDO, y - spessoreBORDO) ' DIAGONALE SINISTRA SOPRA
                    G.DrawString(testo, font, New SolidBrush(borderColor), x + spessoreBORDO, y + spessoreBORDO) ' DIAGONALE DESTRA SOTTO
                    G.DrawString(testo, font, New SolidBrush(borderColor), x - spessoreBORDO, y + spessoreBORDO) ' DIAGONALE SINISTRA SOTTO
                    G.DrawString(testo, font, New SolidBrush(borderColor), x + spessoreBORDO, y - spessoreBORDO) ' DIAGONALE DESTRA SOPRA
                Case 4
                    Dim PuntoDiPartenza As New Point(x, y)
                    Dim _TestoSize As Size
                    _TestoSize = G.MeasureString(testo, font).ToSize
                    Dim _RettangoloTesto As New Rectangle(PuntoDiPartenza, _TestoSize)
                    G.FillRectangle(New SolidBrush(borderColor), _RettangoloTesto)
            End Select
            G.DrawString(testo, font, New SolidBrush(colore), x, y)


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Converts canvas x to a grid column as (x - origin) / cell width. The / operator yields a
    ''' Double, and the Integer return rounds it half to even rather than truncating: 45 / 10 gives
    ''' 4, 55 / 10 gives 6, and 47 / 10 gives 5.
    ''' </summary>
    Private Function ABS_X(ByVal real_x As Integer) As Integer
        Try
            Return (real_x - _GRID_FUNC_OFS_X) / _GRID_FUNC_CAS_W
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Row counterpart of ABS_X, with the same rounding.
    ''' </summary>
    Private Function ABS_Y(ByVal real_y As Integer) As Integer
        Try
            Return (real_y - _GRID_FUNC_OFS_Y) / _GRID_FUNC_CAS_H
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Grows the array by one empty slot and preserves its contents; a Nothing array becomes a
    ''' 1-element array, and the caller then fills index UBound.
    ''' </summary>
    Private Sub aggiungiElementoMatriceSpritePlus(ByRef matriceOggetti() As SpritePlus)
        Dim oldBound As Integer = 0
        If Not IsNothing(matriceOggetti) Then
            oldBound = UBound(matriceOggetti) + 1
        End If
        ReDim Preserve matriceOggetti(oldBound)

    End Sub
    ''' <summary>
    ''' Disposes the element at indiceElemento, shifts later elements down by one and shrinks the
    ''' array; removing the only element sets the array to Nothing. Each later sprite's index, and
    ''' so its pick ID, drops by one, while _SPRITES_SELEZIONATI and _SPRITE_ON_TOP are not shifted
    ''' with it.
    ''' </summary>
    Private Sub rimuoviElementoMatriceSpritePlus(ByRef matriceOggetti() As SpritePlus, ByVal indiceElemento As Integer)
        matriceOggetti(indiceElemento).Dispose()
        If Not IsNothing(matriceOggetti) AndAlso indiceElemento > -1 And indiceElemento <= UBound(matriceOggetti) Then
            If UBound(matriceOggetti) > 0 Then
                For index As Integer = indiceElemento To UBound(matriceOggetti) - 1
                    matriceOggetti(index) = matriceOggetti(index + 1)
                Next
                ReDim Preserve matriceOggetti(UBound(matriceOggetti) - 1)
            Else
                matriceOggetti = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' Disposes the font and clears the caller's reference through ByRef; Nothing is ignored.
    ''' </summary>
    Public Sub DestroyFont(ByRef obj As Direct3D.Font)
        Try
            If Not IsNothing(obj) Then
                obj.Dispose()
                obj = Nothing
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Disposes the sprite batch and clears the caller's reference, so a second call does nothing.
    ''' </summary>
    Public Sub DestroySprite(ByRef obj As Direct3D.Sprite)
        Try
            If Not IsNothing(obj) Then
                obj.Dispose()
                obj = Nothing
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Disposes the bitmap and clears the caller's reference; Nothing is ignored.
    ''' </summary>
    Public Sub DestroyBitmap(ByRef obj As Bitmap)
        Try
            If Not IsNothing(obj) Then
                obj.Dispose()
                obj = Nothing
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Disposes the texture and clears the caller's reference through ByRef, so fields passed here
    ''' become Nothing and can be tested afterwards.
    ''' </summary>
    Public Sub DestroyTexture(ByRef obj As Direct3D.Texture)
        Try
            If Not IsNothing(obj) Then
                obj.Dispose()
                obj = Nothing
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Forces a full collection and waits for pending finalizers, so released objects are reclaimed
    ''' at once; it returns False only if that throws.
    ''' </summary>
    Public Function CleanGC() As Boolean
        Dim RETVAL As Boolean = True
        Try
            GC.Collect()
            GC.WaitForPendingFinalizers()
        Catch ex As Exception
            RETVAL = False
        End Try
        Return RETVAL
    End Function
#End Region

End Class
