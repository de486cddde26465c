''' <summary>
''' A checkable picture box that paints a centred caption, with its own text, text colour and
''' outline colour for the checked and unchecked states chosen by the base Checked flag, and adds
''' long-press click detection. Each appearance setter stores its value and calls Refresh, so the
''' control repaints at once. OnPaint picks the caption, may shrink the font until the wrapped text
''' fits, draws a two-pixel mark on the left edge, then draws the outlined text. The long-press path
''' runs from OnMouseDown to the timer tick, then to OnMouseUp and OnClick.
''' </summary>
Public Class PictureBoxPlusCheckedTextTimer
    Inherits PictureBoxPlusChecked

#Region " Dichiarazioni variabili locali "
    Private _testo As String = ""
    Private _testoCHECKED As String = ""
    ''' <summary>
    ''' The control keeps this font: paint code never disposes it, only the smaller copies made from
    ''' it.
    ''' </summary>
    Private _font As Font = New System.Drawing.Font("Arial", 14, System.Drawing.FontStyle.Regular)
    Private _autoSizeFont As Boolean = True
    Private _fontColor As SolidBrush = Brushes.White
    Private _fontColorCHECKED As SolidBrush = Brushes.Lime
    Private _bordoTesto As Boolean = True
    Private _bordoColor As SolidBrush = Brushes.White
    Private _bordoColorCHECKED As SolidBrush = Brushes.Black

    Private _markColor As New System.Drawing.Color

    Friend WithEvents _temporizzatore As New Timer
    Private _tempoTemporizzatore As Long = 1000
    ''' <summary>
    ''' Same protocol as the other long-click controls: 2 while the tick fires a long click, 1 to
    ''' drop the next Click, 0 for a plain click.
    ''' </summary>
    Private _triggerLongClick As Byte = 0

#End Region

    Public Property A8_TESTO() As String
        Get
            Return _testo
        End Get
        Set(ByVal value As String)
            _testo = value
            Me.Refresh()
        End Set
    End Property

#Region " SetUp terze CheckBox Control "
    Public Property A9_TESTOCHECKED() As String
        Get
            Return _testoCHECKED
        End Get
        Set(ByVal value As String)
            _testoCHECKED = value
            Me.Refresh()
        End Set
    End Property

    Public Property T1_FONT() As Font
        Get
            Return _font
        End Get
        Set(ByVal value As Font)
            _font = value
            Me.Refresh()
        End Set
    End Property

    Public Property T2_FONTAUTOSIZE() As Boolean
        Get
            Return _autoSizeFont
        End Get
        Set(ByVal value As Boolean)
            _autoSizeFont = value
            Me.Refresh()
        End Set
    End Property

    Public Property T3_FONTCOLOR() As System.Drawing.Color
        Get
            Return _fontColor.Color
        End Get
        Set(ByVal Value As System.Drawing.Color)
            Try
                _fontColor = New SolidBrush(Value)
                Me.Refresh()
            Catch ex As Exception
                Throw ex
            End Try
        End Set
    End Property

    Public Property T4_FONTCOLORCHECKED() As System.Drawing.Color
        Get
            Return _fontColorCHECKED.Color
        End Get
        Set(ByVal Value As System.Drawing.Color)
            Try
                _fontColorCHECKED = New SolidBrush(Value)
                Me.Refresh()
            Catch ex As Exception
                Throw ex
            End Try
        End Set
    End Property

    Public Property T5_BORDOTESTO() As Boolean
        Get
            Return _bordoTesto
        End Get
        Set(ByVal value As Boolean)
            _bordoTesto = value
            Me.Refresh()
        End Set
    End Property

    Public Property T6_BORDOCOLOR() As System.Drawing.Color
        Get
            Return _bordoColor.Color
        End Get
        Set(ByVal Value As System.Drawing.Color)
            Try
                _bordoColor = New SolidBrush(Value)
                Me.Refresh()
            Catch ex As Exception
                Throw ex
            End Try
        End Set
    End Property

    Public Property T7_BORDOCOLORCHECKED() As System.Drawing.Color
        Get
            Return _bordoColorCHECKED.Color
        End Get
        Set(ByVal Value As System.Drawing.Color)
            Try
                _bordoColorCHECKED = New SolidBrush(Value)
                Me.Refresh()
            Catch ex As Exception
                Throw ex
            End Try
        End Set
    End Property
#End Region

    Public Property T8_MARK_COLOR() As System.Drawing.Color
        Get
            Return _markColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            _markColor = Value
            Me.Refresh()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)

        Try
            ' The text is laid out over the whole client area and centred both ways; LineLimit
            ' keeps only lines that fit completely.
            Dim RettangoloStringaF As New RectangleF(0, 0, CSng(Me.Width), CSng(Me.Height))
            Dim FormatStringa As New StringFormat(StringFormatFlags.LineLimit)

            FormatStringa.Alignment = StringAlignment.Center
            FormatStringa.LineAlignment = StringAlignment.Center

            ' Each paint starts again from the configured font, so shrinking is recomputed from
            ' full size rather than building up across repaints.
            Dim fontStato As Font = _font
            Dim stringaDaScrivere As String = IIf(Me.Checked, _testoCHECKED, _testo)

            If _autoSizeFont Then
                ' fontStato is passed ByRef and may come back as a new, smaller Font.
                PaintAutoAdattamentoFont(pe, stringaDaScrivere, fontStato, RettangoloStringaF, FormatStringa)
            End If

            If Not IsNothing(_markColor) Then
                Using pennaMark As New Pen(_markColor)
                    ' Two adjacent vertical lines at x=0 and x=1, running from y=1 to Height-1,
                    ' form a two-pixel stripe on the left edge.
                    pe.Graphics.DrawLine(pennaMark, 0, 1, 0, Me.Height - 1)
                    pe.Graphics.DrawLine(pennaMark, 1, 1, 1, Me.Height - 1)
                End Using
            End If

            If Me.Checked Then
                PaintScriviStringa(pe, stringaDaScrivere, fontStato, _fontColorCHECKED, RettangoloStringaF, FormatStringa, _bordoTesto, _bordoColorCHECKED)
            Else
                PaintScriviStringa(pe, stringaDaScrivere, fontStato, _fontColor, RettangoloStringaF, FormatStringa, _bordoTesto, _bordoColor)
            End If

            ' Only a font created by the auto-size loop is disposed; _font stays alive for later
            ' paints.
            If fontStato IsNot _font Then
                fontStato.Dispose()
            End If
            FormatStringa.Dispose()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Returns how many times the font was shrunk; OnPaint ignores this count and uses only the
    ''' updated fontStringa.
    ''' </summary>
    Private Function PaintAutoAdattamentoFont(ByRef e As System.Windows.Forms.PaintEventArgs, ByVal stringa As String, ByRef fontStringa As Font, ByVal layoutRettangoloF As RectangleF, ByVal formatoTesto As StringFormat) As Integer
        Dim i As Integer = 0

        Try
            ' The width is fixed to the layout so the text wraps as it will when drawn. The height
            ' allows twice the control, so an overflowing measurement can exceed the available
            ' height and be caught.
            Dim sizeF As New SizeF(layoutRettangoloF.Width, CSng(Me.Height * 2))
            ' Example at 14 pt: 14 → 10.5 → 7.875 → 5.90625. Because the size is checked before
            ' shrinking, the last step can fall below 6 pt.
            Do While (e.Graphics.MeasureString(stringa, fontStringa, sizeF, formatoTesto).Height > layoutRettangoloF.Height AndAlso fontStringa.Size > 6)
                Dim nuovaDimensione As Single = CSng(fontStringa.Size * 0.75)
                Dim fontPrecedente As Font = fontStringa
                fontStringa = New Font(fontStringa.FontFamily, nuovaDimensione, fontStringa.Style)
                ' Each intermediate font is disposed as soon as it is replaced, except the
                ' control's own _font.
                If fontPrecedente IsNot _font Then
                    fontPrecedente.Dispose()
                End If
                i = i + 1
            Loop

        Catch ex As Exception
            Throw ex
        End Try

        Return i
    End Function

    Private Sub PaintScriviStringa(ByVal e As System.Windows.Forms.PaintEventArgs, ByVal stringa As String, ByVal fontStringa As Font, ByVal coloreTesto As SolidBrush, ByVal layoutRettangoloF As RectangleF, ByVal formatoTesto As StringFormat, ByVal withBordo As Boolean, ByVal coloreBordo As SolidBrush)
        Try
            ' The outline is the text drawn eight times in the border colour, offset one pixel in
            ' each straight and diagonal direction. The main text is drawn last, on top, so only a
            ' one-pixel halo shows.
            If withBordo Then
                Dim rettDx As New RectangleF(layoutRettangoloF.X + 1, layoutRettangoloF.Y, layoutRettangoloF.Width, layoutRettangoloF.Height)
                e.Graphics.DrawString(stringa, fontStringa, coloreBordo, rettDx, formatoTesto)
                Dim rettG As New RectangleF(layoutRettangoloF.X, layoutRettangoloF.Y + 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                e.Graphics.DrawString(stringa, fontStringa, coloreBordo, rettG, formatoTesto)
                Dim rettSx As New RectangleF(layoutRettangoloF.X - 1, layoutRettangoloF.Y, layoutRettangoloF.Width, layoutRettangoloF.Height)
                e.Graphics.DrawString(stringa, fontStringa, coloreBordo, rettSx, formatoTesto)
                Dim rettU As New RectangleF(layoutRettangoloF.X, layoutRettangoloF.Y - 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                e.Graphics.DrawString(stringa, fontStringa, coloreBordo, rettU, formatoTesto)

                Dim rettDxG As New RectangleF(layoutRettangoloF.X + 1, layoutRettangoloF.Y + 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                e.Graphics.DrawString(stringa, fontStringa, coloreBordo, rettDxG, formatoTesto)
                Dim rettDxU As New RectangleF(layoutRettangoloF.X + 1, layoutRettangoloF.Y - 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                e.Graphics.DrawString(stringa, fontStringa, coloreBordo, rettDxU, formatoTesto)
                Dim rettSxG As New RectangleF(layoutRettangoloF.X - 1, layoutRettangoloF.Y + 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                e.Graphics.DrawString(stringa, fontStringa, coloreBordo, rettSxG, formatoTesto)
                Dim rettSxU As New RectangleF(layoutRettangoloF.X - 1, layoutRettangoloF.Y - 1, layoutRettangoloF.Width, layoutRettangoloF.Height)
                e.Graphics.DrawString(stringa, fontStringa, coloreBordo, rettSxU, formatoTesto)
            End If

            e.Graphics.DrawString(stringa, fontStringa, coloreTesto, layoutRettangoloF, formatoTesto)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            If _tempoTemporizzatore > 0 Then
                _temporizzatore.Interval = _tempoTemporizzatore
                _temporizzatore.Enabled = True
            End If
            ' Each new press starts in the plain-click state, clearing a 1 left over when the last
            ' long press ended without a Click.
            _triggerLongClick = 0

            MyBase.OnMouseDown(e)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            _temporizzatore.Enabled = False
            MyBase.OnMouseUp(e)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
        Try
            MyBase.OnEnabledChanged(e)

            ' Disabling the control cancels a pending long press.
            If Not Me.Enabled And _tempoTemporizzatore > 0 Then
                _temporizzatore.Enabled = False
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Property LONGCLICK() As Long
        Get
            Return _tempoTemporizzatore
        End Get
        Set(ByVal value As Long)
            Try
                _tempoTemporizzatore = value
            Catch ex As Exception
                Throw ex
            End Try
        End Set
    End Property

    Private Sub Temporizzatore_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _temporizzatore.Tick
        Try
            _triggerLongClick = 2
            ' Unlike the button and label versions, the tick also runs OnMouseUp with Nothing.
            ' This stops the timer and passes a mouse-up with no args to the base before the long
            ' click is raised.
            OnMouseUp(Nothing)
            OnClick(Nothing)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#Region " Handle Click + e Double Click "
    ''' <summary>
    ''' Declared Shadows, so code that refers to ClickPlus through this type binds to this event,
    ''' which only the OnClick below raises.
    ''' </summary>
    Public Shadows Event ClickPlus(ByVal sender As Object, ByVal e As System.EventArgs, ByVal longClick As Boolean)

    Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
        Try
            _temporizzatore.Enabled = False
            ' Trace after a long press: the tick sets 2, ClickPlus fires with True and the counter
            ' drops to 1. The Click from the real release hits case 1 and only resets it to 0.
            Select Case _triggerLongClick
                Case 0
                    RaiseEvent ClickPlus(Me, e, False)
                    MyBase.OnClick(e)
                Case 1
                    _triggerLongClick -= 1
                Case 2
                    _triggerLongClick -= 1
                    RaiseEvent ClickPlus(Me, e, True)
                    MyBase.OnClick(e)
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Protected Overrides Sub OnDoubleClick(ByVal e As System.EventArgs)
        Try
            ' A double click also cancels the countdown, so it cannot turn into a long click.
            _temporizzatore.Enabled = False
            MyBase.OnDoubleClick(e)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

End Class
