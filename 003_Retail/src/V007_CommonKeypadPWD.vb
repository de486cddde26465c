' A numeric keypad form that builds a masked password of bounded length from on-screen digit
' buttons or the keyboard, and reports it through events. Input flows through AggiungiCifra,
' RimuoviCarattere and Resetta into the PWD property, whose setter raises valoreCambiato once the
' constructor has finished. _btnInvio raises valoreConfermato and closes the form. Any other close
' raises annullamento from FormClosed. Three timers share the reveal flags and cursor: the refresh
' timer redraws the label from that state, the last-char timer switches reveal off, and the cursor
' timer toggles the blinking cursor character.
Partial Public Class V007_CommonKeypadPWD

    'RIDIMENSIONAMENTO RELATIVO DEL FORM ALLO SCHERMO
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "V007_CommonKeypadPWD"
    Private Const MSGPREFX As String = "????"

    'VARIABILI RELATIVE AL MDI
    Private _contenitoreMDI As Form = Nothing   'Form Contenitore del form chiamante
    Private _chiamante As Object = Nothing      'Form chiamante
    Private _offsetMDIX As Decimal = Nothing    'Quanto si sposta in X il mdi figlio per risultare incollato all'angolo in basso a dx
    Private _offsetMDIY As Decimal = Nothing    'Quanto si sposta in Y il mdi figlio per risultare incollato all'angolo in basso a dx

    ''' <summary>
    ''' Raised only from _btnInvio_Click, with the final PWD value.
    ''' </summary>
    Public Event valoreConfermato(ByVal password As String)
    ''' <summary>
    ''' Raised by the PWD setter on every assignment after construction, even when the value is
    ''' unchanged.
    ''' </summary>
    Public Event valoreCambiato(ByVal password As String)
    ''' <summary>
    ''' Raised from FormClosed when the form closes without a confirmation.
    ''' </summary>
    Public Event annullamento()

    ''' <summary>
    ''' Backing store for PWD. The edit methods write it directly, then assign it back through PWD
    ''' so that the setter is the single place that raises valoreCambiato.
    ''' </summary>
    Private _stringaPWD As String = ""
    ''' <summary>
    ''' Stays False while the constructor loads the initial value, so that assignment raises no
    ''' valoreCambiato. It is switched on as the constructor's last step.
    ''' </summary>
    Private _notificaCambioValore As Boolean = False
    Private _valoreConfermato As Boolean = False
    ''' <summary>
    ''' While True, the first digit pressed clears the preloaded value, so typing replaces it
    ''' instead of appending. Reset and C only disarm it.
    ''' </summary>
    Private _cleanAtFirstClick As Boolean = True

    ''' <summary>
    ''' Byte, so the limit is at most 255 characters.
    ''' </summary>
    Private _lunghezzaMassima As Byte = 10


    ''' <summary>
    ''' Reveal flags set by _btnNegativo (whole text) and AggiungiCifra (last digit), and cleared
    ''' together by _timerLASTCHAR.
    ''' </summary>
    Private _vediTutto As Boolean = False
    Private _vediUltimaCifra As Boolean = False
    ''' <summary>
    ''' Alternates between " " and "_" on each _timerCURSORE tick to make the cursor blink.
    ''' </summary>
    Private _cursore As String = " "
    Public Property PWD() As String
        Get
            Return _stringaPWD
        End Get
        Set(ByVal value As String)
            _stringaPWD = value
            If _notificaCambioValore Then RaiseEvent valoreCambiato(_stringaPWD)
        End Set
    End Property


    ''' <summary>
    ''' Rebuilds the display text from scratch on every tick, so state changes elsewhere show up
    ''' only on the next tick.
    ''' </summary>
    Private Sub _timerREFRESH_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _timerREFRESH.Tick


        Try
            Dim cursoreMostrato As String
            Dim spaces As String = "           "
            cursoreMostrato = ""
            ' The cursor is drawn only while there is room for another digit. With a limit of 10
            ' and 10 digits entered, cursoreMostrato stays empty.
            If Len(_stringaPWD) < _lunghezzaMassima Then cursoreMostrato = _cursore
            ' Each reveal mode needs both its local flag and the matching global switch. Otherwise
            ' it falls through to the fully masked branch.
            If _vediTutto And _VG_TASTIERINOPWD_SeeAll Then
                _lblDisplay.Text = spaces & _stringaPWD & cursoreMostrato
            ElseIf _vediUltimaCifra And _VG_TASTIERINOPWD_LastChar Then
                If Len(_stringaPWD) > 0 Then
                    ' Masks all but the last character, e.g. "1234" renders as the padding, then
                    ' "***4", then the cursor.
                    _lblDisplay.Text = spaces & New String("*"c, Len(_stringaPWD) - 1) & Mid(_stringaPWD, Len(_stringaPWD), 1) & cursoreMostrato
                Else
                    _lblDisplay.Text = spaces & "" & cursoreMostrato
                End If
            Else
                _lblDisplay.Text = spaces & New String("*"c, Len(_stringaPWD)) & cursoreMostrato
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Acts as a one-shot: it clears both reveal flags and disables itself, so a reveal lasts one
    ''' timer interval.
    ''' </summary>
    Private Sub _timerLASTCHAR_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _timerLASTCHAR.Tick
        Try
            _vediTutto = False
            _vediUltimaCifra = False
            _timerLASTCHAR.Enabled = False
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _timerCURSORE_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _timerCURSORE.Tick
        Try
            Select Case _cursore
                Case "_"
                    _cursore = " "
                Case " "
                    _cursore = "_"
            End Select

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Sets up the form with a fixed design size and screen rescaling, then loads the description,
    ''' length limit and initial value. Notifications are enabled last.
    ''' </summary>
    Public Sub New(ByVal caller As Form, ByVal descrizione As String, ByVal valoreIniziale As String, ByVal lunghezzaMassima As Byte, ByVal cleanAtFirstClick As Boolean)
        MyBase.New()

        Try
            Me.InitializeComponent()

            'RIDIMENSIONAMENTO RELATIVO DEL FORM ALLO SCHERMO 
            _chiamante = caller                    'Inizializza la form chiamante con il primo argomento passato
            _contenitoreMDI = Nothing   'Predispone il contenitore MDI
            _offsetMDIX = 0             'Inizializza l'offset X sull'MDI a 0
            _offsetMDIY = 0             'Inizializza l'offset Y sull'MDI a 0

            With Me

                ' These design dimensions match the 374x362 passed to RidimensionamentoForm below,
                ' with a 1024x768 reference resolution.
                .Width = 374
                .Height = 362
                .Font = New Font(.Font.FontFamily, 8.25, .Font.Style)
                .Location = New System.Drawing.Point(325, 203)

                'Se è già presente un form MDI parente, lo imposta come contenitore
                If Not IsNothing(._contenitoreMDI) Then

                    .MdiParent = ._contenitoreMDI

                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            With Me
                'RIDIMENSIONAMENTO RELATIVO DEL FORM ALLO SCHERMO 
                'inizializzazione dell'ingombro con altezza e larghezza incrementate delle barre nella modalità MDI

                Me._CLSrescaleForm = New RidimensionamentoForm(Me,
                                                             1024, 768,
                                                             _VG_SCALING_titoloHeightFTW + Me._offsetMDIY,
                                                             _VG_SCALING_bordoWidthFTW + Me._offsetMDIX,
                                                             _VG_SCALING_bordoHeightFTW,
                                                             _VG_SCALING_offsetFonts,
                                                             _VG_SCALING_antisbordo,
                                                             374, 362)

                If _VG_errMode = enErrorMode.eM_Debug Then


                End If

            End With

            _lblDescrizioneOperazione.Text = descrizione
            ' With no description, the display is vertically centred. Otherwise it sits at the
            ' bottom, below the description label.
            If descrizione = "" Then _lblDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft Else _lblDisplay.TextAlign = System.Drawing.ContentAlignment.BottomLeft

            _lunghezzaMassima = lunghezzaMassima
            ' The initial value is truncated to the limit, e.g. "123456789012" with a limit of 10
            ' becomes "1234567890".
            PWD = Mid(valoreIniziale, 1, _lunghezzaMassima)
            _cleanAtFirstClick = cleanAtFirstClick

            _notificaCambioValore = True

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    ''' <summary>
    ''' Any close that did not pass through _btnInvio counts as cancellation, including _btnCancella
    ''' and the window's own close.
    ''' </summary>
    Private Sub TastierinoNumerico_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            If Not _valoreConfermato Then RaiseEvent annullamento()

            ' A False result from Clean_GC is turned into an exception so it is reported through
            ' Msg.Err like the other errors.
            If Not F_Application.Clean_GC Then Throw New Exception("Error on cleaning GC.")
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    ''' <summary>
    ''' Shared handler for all ten digit buttons, also called by GestionePressioneTasti with the
    ''' button as sender.
    ''' </summary>
    Private Sub _btnNUMERO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btn1.Click, _btn2.Click, _btn3.Click, _btn4.Click, _btn5.Click, _btn6.Click, _btn7.Click, _btn8.Click, _btn9.Click, _btn0.Click
        Try
            If _cleanAtFirstClick Then
                Resetta()
                _cleanAtFirstClick = False
            End If
            If Not IsNothing(sender) Then
                Dim cifraPremuta As String = CType(sender, Control).Name
                If cifraPremuta <> "" Then
                    ' The digit is taken from the fifth character of the control name, e.g.
                    ' "_btn7" gives "7". Renaming the buttons would change what gets typed.
                    AggiungiCifra(Mid(cifraPremuta, 5, 1))
                End If
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    Private Sub _btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnReset.Click
        Try
            If _cleanAtFirstClick Then
                _cleanAtFirstClick = False
            End If

            Resetta()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnC.Click
        Try
            If _cleanAtFirstClick Then
                _cleanAtFirstClick = False
            End If

            RimuoviCarattere()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    ''' <summary>
    ''' Reveals the whole password. Disabling and then re-enabling _timerLASTCHAR restarts its
    ''' countdown, so repeated presses extend the reveal.
    ''' </summary>
    Private Sub _btnNegativo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnNegativo.Click
        Try
            _vediTutto = True
            _timerLASTCHAR.Enabled = False
            _timerLASTCHAR.Enabled = True
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub


    ''' <summary>
    ''' The event is raised before _valoreConfermato is set and the form is closed, so FormClosed
    ''' sees True and skips annullamento. If a handler throws, the flag stays False and the form
    ''' remains open.
    ''' </summary>
    Private Sub _btnInvio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnInvio.Click
        Try
            RaiseEvent valoreConfermato(PWD)
            _valoreConfermato = True
            Me.Close()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnCancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCancella.Click
        Try
            Me.Close()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub AggiungiCifra(ByVal cifra As String)
        Try
            ' At the length limit, extra digits are silently ignored and nothing is revealed.
            If Len(_stringaPWD) < _lunghezzaMassima Then
                _vediUltimaCifra = True
                _timerLASTCHAR.Enabled = False
                ' Restarting the timer gives each new digit a full reveal interval.
                _timerLASTCHAR.Enabled = True
                _stringaPWD = _stringaPWD & cifra
                PWD = _stringaPWD
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub RimuoviCarattere()
        Try
            ' Deleting the only character goes through Resetta. An already empty string falls
            ' through both branches, so no event is raised.
            If Len(_stringaPWD) = 1 Then
                Resetta()
            ElseIf Len(_stringaPWD) > 1 Then
                _stringaPWD = Mid(_stringaPWD, 1, Len(_stringaPWD) - 1)
                PWD = _stringaPWD
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the password and raises valoreCambiato with an empty string.
    ''' </summary>
    Private Sub Resetta()
        Try
            _stringaPWD = ""
            PWD = _stringaPWD

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Maps both top-row and numpad digits to the digit buttons. Backspace maps to C, Delete to
    ''' Reset, numpad minus to reveal, and Enter to confirm. Period, Decimal, PageUp, PageDown and
    ''' all other keys do nothing.
    ''' </summary>
    Private Sub GestionePressioneTasti(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _btn0.KeyDown, _btn1.KeyDown, _btn2.KeyDown, _btn3.KeyDown, _btn4.KeyDown, _btn5.KeyDown, _btn6.KeyDown, _btn7.KeyDown, _btn8.KeyDown, _btn9.KeyDown, _btnInvio.KeyDown, _btnC.KeyDown, _btnReset.KeyDown, _btnNegativo.KeyDown, _btnCancella.KeyDown, Me.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.NumPad0, Keys.D0
                    _btnNUMERO_Click(_btn0, Nothing)
                Case Keys.NumPad1, Keys.D1
                    _btnNUMERO_Click(_btn1, Nothing)
                Case Keys.NumPad2, Keys.D2
                    _btnNUMERO_Click(_btn2, Nothing)
                Case Keys.NumPad3, Keys.D3
                    _btnNUMERO_Click(_btn3, Nothing)
                Case Keys.NumPad4, Keys.D4
                    _btnNUMERO_Click(_btn4, Nothing)
                Case Keys.NumPad5, Keys.D5
                    _btnNUMERO_Click(_btn5, Nothing)
                Case Keys.NumPad6, Keys.D6
                    _btnNUMERO_Click(_btn6, Nothing)
                Case Keys.NumPad7, Keys.D7
                    _btnNUMERO_Click(_btn7, Nothing)
                Case Keys.NumPad8, Keys.D8
                    _btnNUMERO_Click(_btn8, Nothing)
                Case Keys.NumPad9, Keys.D9
                    _btnNUMERO_Click(_btn9, Nothing)
                Case Keys.OemPeriod, Keys.Decimal
                Case Keys.Back : _btnC_Click(Nothing, Nothing)
                Case Keys.Delete : _btnReset_Click(Nothing, Nothing)

                Case Keys.Subtract : _btnNegativo_Click(Nothing, Nothing)
                Case Keys.PageUp
                Case Keys.PageDown

                Case Keys.Enter : _btnInvio_Click(Nothing, Nothing)

                Case Else


            End Select

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Whenever any button or the form gains focus, focus is moved to _btnInvio. That keeps the
    ''' focused control fixed, and every one of these controls routes KeyDown to
    ''' GestionePressioneTasti.
    ''' </summary>
    Private Sub FocusOnInvio(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnInvio.GotFocus, _btn0.GotFocus, _btn1.GotFocus, _btn2.GotFocus, _btn3.GotFocus, _btn4.GotFocus, _btn5.GotFocus, _btn6.GotFocus, _btn7.GotFocus, _btn8.GotFocus, _btn9.GotFocus, _btnCancella.GotFocus, _btnReset.GotFocus, _btnNegativo.GotFocus, _btnC.GotFocus, Me.GotFocus
        Try
            Me._btnInvio.Focus()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

End Class
