' An on-screen text entry form: the hosted `_keyboard` control raises `KeyClick` and
' `SpecialKeyClick`, and their handlers build up the text in `_lblDisplay`. After most key presses
' that text is also copied into an optional TextBox, Label or ComboBox given by the caller. Until
' the first key press of either kind, the display may show a message instead of the value; that
' first press puts the initial value back into the display. ENTER raises `INVIO` with the current
' text and enables `_ritardoChiusuraForm`, whose `Tick` closes the form, while ESC clears the text
' and closes at once. `FormClosed` disposes the keyboard and the rescaling object and then calls
' `Clean_GC`.
Imports System.Windows.Forms

Public Class V014_CommonKeyboard

    ''' <summary>
    ''' Funzioni e pramatri generici della Form
    ''' </summary>
    ''' <remarks></remarks>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "V014_CommonKeyboard"
    Private Const MSGPREFX As String = "????"
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' The two offsets are added to the title height and border width passed to
    ''' `RidimensionamentoForm`, and they are forced to 0 when there is no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing
    ''' <summary>
    ''' Stays True until either key handler runs for the first time, and decides both what `BUFFER`
    ''' returns and whether the display is first reset to `_initialValue`.
    ''' </summary>
    Private _firstClick As Boolean = True
    Private _initialValue As String = ""
    Private _controlloSincronizzato As Control = Nothing

    ''' <summary>
    ''' A value of 0 means no length limit, because the key handler appends when `_maxLenght = 0` or
    ''' when the text is still shorter than the limit.
    ''' </summary>
    Private _maxLenght As Integer = Nothing
    ''' <summary>
    ''' When True, the append rules change for texts of length 10 and 11 (see `_keyboard_KeyClick`).
    ''' </summary>
    Private _specialModePIVANumericControl As Boolean = False
    ''' <summary>
    ''' When True, ENTER leaves the handler before the text is copied into the synchronized control.
    ''' </summary>
    Private _specialModeExitWithoutSync As Boolean = False

    ''' <summary>
    '''Delegati e Triggers
    ''' </summary>
    ''' <remarks></remarks>

    Public Event INVIO(ByVal valoreConfermato As String)
    ''' <summary>
    ''' Before any key press this returns the initial value even if the display shows the message.
    ''' For example, with initial "123" and message "Enter code", `BUFFER` is "123"; after one "4"
    ''' key it is "1234".
    ''' </summary>
    Public ReadOnly Property BUFFER() As String
        Get
            If _firstClick Then
                Return _initialValue
            Else
                Return _lblDisplay.Text
            End If
        End Get
    End Property
    Public Property specialModePIVANumericControl() As Boolean
        Get
            Return _specialModePIVANumericControl
        End Get
        Set(ByVal value As Boolean)
            _specialModePIVANumericControl = value
        End Set
    End Property
    Public Property specialModeExitWithoutSync() As Boolean
        Get
            Return _specialModeExitWithoutSync
        End Get
        Set(ByVal value As Boolean)
            _specialModeExitWithoutSync = value
        End Set
    End Property

    ''' <summary>
    ''' `massimaLunghezza` defaults to 0, meaning unlimited; `ctrlSincronizzato` is only stored and
    ''' may be Nothing, which turns off syncing.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal valoreIniziale As String, ByVal message As String, ByRef ctrlSincronizzato As Control, Optional ByVal massimaLunghezza As Integer = 0)
        Dim fontSize As Decimal
        Try
            'funzione di inizializzazioni del form
            InitializeComponent()
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            Me.Width = 739
            Me.Height = 298

            fontSize = 8.25
            Me.Font = New Drawing.Font(Me.Font.FontFamily, fontSize, Me.Font.Style)

            Me.Location = New System.Drawing.Point(142, 360)

            ' With a container the form becomes its MDI child; without one the offsets are zeroed
            ' so the rescaler receives only the global scaling values.
            If Not IsNothing(Me._contenitoreMDI) Then
                Me.MdiParent = Me._contenitoreMDI
            Else
                Me._offsetMDIX = 0
                Me._offsetMDIY = 0
            End If

            '***************************************************************************************************************
            '** gestione della proporzioni del form
            '** this è l'istanza corrente della form; qualsiasi click su controlli verrà gestito dai rispettivi comandi
            '***************************************************************************************************************


            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 739, 298)

            '**************...Fine gestione proporzioni dei bordi....*************************************************************
            '**************************************************************************************************************


            'carica le immagini: bottoni e form
            CaricaImmagini()

            'carica i testi: bottoni e label
            CaricaTesti()

            If _VG_errMode = enErrorMode.eM_Debug Then
            End If

            '** Memorizzo massimaLunghezza possibile dell'input text
            _maxLenght = massimaLunghezza

            '** metto il valoreIniziale nel displayer
            _initialValue = valoreIniziale
            ' The message replaces the value only in the display; `_initialValue` is kept for
            ' `BUFFER` and for the first key press.
            If message <> "" Then
                _lblDisplay.Text = message
            Else
                _lblDisplay.Text = _initialValue
            End If

            '***
            _controlloSincronizzato = ctrlSincronizzato

        Catch ex As Exception
            ' Errors are reported through `Msg.Err` and not rethrown, so the caller still gets the
            ' form object even if a step failed.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' References are dropped and the keyboard is disposed here, so no key events reach
            ' this form after it closes. A False from `Clean_GC` raises an exception that the same
            ' Catch reports.
            _controlloSincronizzato = Nothing

            _keyboard.Dispose()
            _keyboard = Nothing

            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            If Not Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _keyboard_KeyClick(ByVal stringa As String) Handles _keyboard.KeyClick
        'Memorizza il tasto premuto su L.B.
        Try
            ' The first press of any key restores the initial value in place of a displayed
            ' message, so typing continues the initial value rather than the message.
            If _firstClick Then
                _lblDisplay.Text = _initialValue
                _firstClick = False
            End If
            ' When the limit is reached the key is ignored, but the sync below still runs. For
            ' example, with a limit of 5 and "12345" shown, pressing "6" leaves "12345".
            If _maxLenght = 0 OrElse _lblDisplay.Text.Length < _maxLenght Then
                ' In the special mode: at 11 characters an all-digit text accepts no more keys,
                ' while a text with other characters keeps growing. At 10 characters the key is
                ' appended and, if the result passes `SoloNumeri`, `ControlloPIVAValida` is
                ' checked. For example, "1234567890" plus "1" gives "12345678901", which is
                ' checked; a failed check only shows an info message and keeps the text.
                If _specialModePIVANumericControl = False Then
                    _lblDisplay.Text = _lblDisplay.Text + stringa
                ElseIf _lblDisplay.Text.Length = 11 Then
                    If SoloNumeri(_lblDisplay.Text) Then
                        'do nothing
                    Else
                        _lblDisplay.Text = _lblDisplay.Text + stringa
                    End If
                ElseIf _lblDisplay.Text.Length = 10 Then
                    _lblDisplay.Text = _lblDisplay.Text + stringa
                    If SoloNumeri(_lblDisplay.Text) Then
                        If Not ControlloPIVAValida(_lblDisplay.Text) Then
                            Msg.Info("Partita IVA non coerente", True, 0)
                        End If
                    End If
                Else
                    _lblDisplay.Text = _lblDisplay.Text + stringa
                End If

            End If
            'SE TRUE SINCRONIZZA L.B CON V009 (label text)
            If Not IsNothing(_controlloSincronizzato) Then
                ' The match is on the exact full type name, so a control of a class derived from
                ' TextBox, Label or ComboBox is not updated.
                If _controlloSincronizzato.GetType().ToString().Equals("System.Windows.Forms.TextBox") Then
                    CType(_controlloSincronizzato, TextBox).Text = _lblDisplay.Text
                ElseIf _controlloSincronizzato.GetType().ToString().Equals("System.Windows.Forms.Label") Then
                    CType(_controlloSincronizzato, Label).Text = _lblDisplay.Text
                ElseIf _controlloSincronizzato.GetType().ToString().Equals("System.Windows.Forms.ComboBox") Then
                    CType(_controlloSincronizzato, ComboBox).Text = _lblDisplay.Text
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try


    End Sub
    Private Sub _keyboard_SpecialKeyClick(ByVal tasto As Retail.V013_CTRL_Keyboard.SPECIAL_KEYS) Handles _keyboard.SpecialKeyClick
        'Memorizza i tasti speciali
        Try
            If _firstClick Then
                _lblDisplay.Text = _initialValue
                _firstClick = False
            End If
            ' The special keys edit the displayed text: BACKSPACE removes the last character, CANC
            ' clears everything, ESC clears and closes, and ENTER confirms.
            Select Case tasto
                Case V013_CTRL_Keyboard.SPECIAL_KEYS.BACKSPACE
                    ' On an empty text BACKSPACE does nothing, because `Mid` with length 0 is
                    ' never called.
                    If Len(_lblDisplay.Text) > 0 Then
                        _lblDisplay.Text = Mid(_lblDisplay.Text, 1, Len(_lblDisplay.Text) - 1)
                    End If
                Case V013_CTRL_Keyboard.SPECIAL_KEYS.CANC
                    _lblDisplay.Text = ""
                Case V013_CTRL_Keyboard.SPECIAL_KEYS.ESC
                    _lblDisplay.Text = ""
                    Me.Close()
                ' Handlers of `INVIO` run before the form closes, since the close only happens on
                ' the timer's later `Tick`. Unless `specialModeExitWithoutSync` is set, the
                ' synchronized control also receives the confirmed text.
                Case V013_CTRL_Keyboard.SPECIAL_KEYS.ENTER
                    RaiseEvent INVIO(_lblDisplay.Text)
                    _ritardoChiusuraForm.Enabled = True
                    If specialModeExitWithoutSync Then
                        Exit Sub
                    End If
            End Select

            'SE TRUE SINCRONIZZA L.B CON V009 (label text)
            If Not IsNothing(_controlloSincronizzato) Then
                If _controlloSincronizzato.GetType().ToString().Equals("System.Windows.Forms.TextBox") Then
                    CType(_controlloSincronizzato, TextBox).Text = _lblDisplay.Text
                ElseIf _controlloSincronizzato.GetType().ToString().Equals("System.Windows.Forms.Label") Then
                    CType(_controlloSincronizzato, Label).Text = _lblDisplay.Text
                ElseIf _controlloSincronizzato.GetType().ToString().Equals("System.Windows.Forms.ComboBox") Then
                    CType(_controlloSincronizzato, ComboBox).Text = _lblDisplay.Text
                End If
            End If

        Catch ex As Exception
            Throw ex

        End Try


    End Sub

    ''' <summary>
    ''' Closing here rather than inside the ENTER handler lets `INVIO` handlers and the sync step
    ''' finish while the form is still open.
    ''' </summary>
    Private Sub _ritardoChiusuraForm_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ritardoChiusuraForm.Tick
        Try
            Me.Close()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
