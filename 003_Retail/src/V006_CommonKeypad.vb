''' <summary>
''' A numeric keypad form that lets the user build a decimal value with on-screen buttons or
''' keyboard keys, and reports that value through events. All editing goes through the text buffer
''' _stringaNumero. The digit, comma, sign, backspace and reset routines change that buffer and then
''' parse it into the valore property, whose setter redraws the display and, once construction has
''' finished, raises valoreCambiato. There are two entry modes: normal mode appends typed digits,
''' while the fixed two-decimal mode shifts each digit in from the right. Confirming raises
''' valoreConfermato before closing, and any other close raises annullamento.
''' </summary>
Public Class V006_CommonKeypad

#Region "Dichiarazioni oggetti per RidimensionamentoForm"
    ''' <summary>
    ''' Created in the constructor with the reference size 374x362, the same size the form itself is
    ''' given just before.
    ''' </summary>
    Dim _CLSrescaleForm As RidimensionamentoForm = Nothing
#End Region

#Region "Dichiarazioni di base"
    Private Const NOMEFORM As String = "V006_CommonKeypad" 'da evidenziare
    Private Const MSGPREFX As String = "????" 'da evidenziare
    Private Const INTESTAZIONE_MESSAGGI As String = "Informazione..." 'da evidenziare
    Private Const RICHIESTA_MESSAGGI As String = "Richiesta..." 'da evidenziare

    'Form contenitore (menu classico=Nessun controllo nella mask)
    Dim _contenitoreMDI As Form = Nothing
    Dim _chiamante As Object = Nothing
#End Region

#Region "Offset Mask MDI"
    ''' <summary>
    ''' Added to the title height and border width passed to RidimensionamentoForm; the constructor
    ''' sets both offsets to 0 on every path.
    ''' </summary>
    Dim _offsetMDIX As Decimal = Nothing
    Dim _offsetMDIY As Decimal = Nothing
#End Region

#Region "Eventi"
    ''' <summary>
    ''' Raised once, from the confirm button or the Enter key, with the final value and the
    ''' percentage and single/total flags, before the form closes.
    ''' </summary>
    Public Event valoreConfermato(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean)
    ''' <summary>
    ''' Raised by the valore setter on every assignment after the constructor has finished,
    ''' including self-assignments used only to announce a flag change.
    ''' </summary>
    Public Event valoreCambiato(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean)
    ''' <summary>
    ''' Raised from FormClosed only when the value was not confirmed, so the cancel button, the
    ''' window close box and any other close all end here.
    ''' </summary>
    Public Event annullamento()
#End Region

#Region "Proprietà"
    ''' <summary>
    ''' Numeric form of _stringaNumero; every edit path rewrites the text first and then assigns
    ''' Decimal.Parse of it here.
    ''' </summary>
    Private _valore As Decimal = Nothing

    ''' <summary>
    ''' The display is rebuilt from _stringaNumero, not from the decimal, so it shows exactly what
    ''' was typed, such as a trailing comma or "-0", which the number itself would lose.
    ''' </summary>
    Public Property valore As Decimal
        Get
            Return _valore
        End Get
        Set(ByVal value As Decimal)
            _valore = value
            ' Password mode shows one asterisk per character of the buffer, so "-12,5" shows as
            ' five asterisks.
            If _passwordMode Then
                Dim testoNascosto As String = ""
                For i As Integer = 1 To Len(_stringaNumero)
                    testoNascosto += "*"
                Next
                _lblDisplay.Text = testoNascosto
            ElseIf _flagInPercentuale Then
                ' The "%" is added only to the display; the value is not divided by 100, and the
                ' flag travels with the events instead.
                _lblDisplay.Text = _stringaNumero & "%"
            Else
                _lblDisplay.Text = _stringaNumero
            End If
            ' Stays False until the last step of the constructor, so the initial assignments made
            ' there do not raise valoreCambiato.
            If _notificaCambioValore Then
                RaiseEvent valoreCambiato(_valore, _flagInPercentuale, _flagSuSingolo)
            End If
        End Set
    End Property
#End Region

#Region "Variabili private"
    ''' <summary>
    ''' Editing buffer and source of truth for the entered number, using "," as the decimal
    ''' separator and "-" as a leading sign.
    ''' </summary>
    Private _stringaNumero As String = "0"
    Private _notificaCambioValore As Boolean = False
    Private _consentiNegativi As Boolean = False
    Private _consentiVirgola As Boolean = False
    Private _consentiPercentuale As Boolean = False
    ''' <summary>
    ''' Default decimal limit, kept when the constructor receives a value outside 1 to 5.
    ''' </summary>
    Private _maxDecimaliConsentiti As Integer = 5
    ''' <summary>
    ''' Set only by the confirm button and read by FormClosed to choose between confirmation and
    ''' annullamento.
    ''' </summary>
    Private _valoreConfermato As Boolean = False
    ''' <summary>
    ''' When True, the first digit or comma press clears the preset value so that typing replaces it
    ''' instead of appending. The digit, comma, reset, sign, backspace and percent buttons each turn
    ''' it off on their first use.
    ''' </summary>
    Private _cleanAtFirstClick As Boolean = True
    ''' <summary>
    ''' Makes Resetta produce "-0" or "-0,00", and the constructor applies it to the initial value.
    ''' </summary>
    Private _flagNumeroNegativo As Boolean = False
    Private _flagInPercentuale As Boolean = False
    ''' <summary>
    ''' True when the operation applies to a single item rather than to the total. It is set by
    ''' variazioneMode and by the two function buttons, and is sent with both value events.
    ''' </summary>
    Private _flagSuSingolo As Boolean = False
    Private _passwordMode As Boolean = False
    ''' <summary>
    ''' Fixed two-decimal entry where digits shift in from the right; see AggiungiCifra and
    ''' RimuoviCarattere.
    ''' </summary>
    Private _virgolaMobile As Boolean = False
#End Region

    ''' <summary>
    ''' Short form: no forced sign, no percentage, variation mode 0, no password and normal entry.
    ''' </summary>
    Public Sub New(ByVal caller As Form, ByVal descrizione As String, ByVal valoreIniziale As Decimal,
                   ByVal consentiNegativi As Boolean, ByVal consentiVirgola As Boolean,
                   ByVal consentiPercentuale As Boolean, ByVal maxDecimaliConsentiti As Integer, Optional ByVal cleanAtFirstClick As Boolean = True)
        Me.New(caller, descrizione, valoreIniziale, consentiNegativi, consentiVirgola, consentiPercentuale, maxDecimaliConsentiti, False, False, 0, False, cleanAtFirstClick, False)
    End Sub

    Public Sub New(ByVal caller As Form, ByVal descrizione As String, ByVal valoreIniziale As Decimal,
                   ByVal consentiNegativi As Boolean, ByVal consentiVirgola As Boolean,
                   ByVal consentiPercentuale As Boolean, ByVal maxDecimaliConsentiti As Integer,
                   ByVal flagNumeroNegativo As Boolean, ByVal flagInPercentuale As Boolean,
                   Optional ByVal variazioneMode As Integer = 0,
                   Optional ByVal passwordMode As Boolean = False, Optional ByVal cleanAtFirstClick As Boolean = True, Optional ByVal virgolaMobile As Boolean = False)
        Try

            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            'Init perequazione con Treeview
            _chiamante = caller

            'Init perequazione con MDI
            _contenitoreMDI = Nothing
            _offsetMDIX = 0
            _offsetMDIY = 0


            With Me
                ' Same size as the 374x362 reference passed to RidimensionamentoForm below.
                .Width = 374
                .Height = 362

                'Perequazione font con MDI
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                'Posizionamento
                .Location = New Point(325, 203)

                'Form steso su MDI
                If Not (IsNothing(._contenitoreMDI)) Then
                    .MdiParent = ._contenitoreMDI
                Else  'perequazione con Treeview
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If


            End With

            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 374, 362)
            If _VG_errMode = enErrorMode.eM_Debug Then
            End If


            ' Fixed two-decimal mode overrides the caller's options: no comma key, exactly 2
            ' decimals, no password masking, and the preset value is cleared by the first key.
            If virgolaMobile Then
                _virgolaMobile = True
                consentiVirgola = False
                maxDecimaliConsentiti = 2
                passwordMode = False
                cleanAtFirstClick = True
            End If

            _flagNumeroNegativo = flagNumeroNegativo
            _flagInPercentuale = flagInPercentuale

            ' Mode 0 hides the single/total switch, mode 1 shows it starting on total, and mode 2
            ' starts on single. Any other number matches no case, so the controls keep their
            ' designer visibility and _flagSuSingolo stays False.
            Select Case variazioneMode
                Case 0
                    _btnFunzione01.Visible = False
                    _btnFunzione02.Visible = False
                    _lblSingolo.Visible = False
                    _lblTotale.Visible = False
                    _flagSuSingolo = False

                Case 1
                    _btnFunzione01.Visible = True
                    _btnFunzione02.Visible = True
                    _lblSingolo.Visible = False
                    _lblTotale.Visible = True
                    _flagSuSingolo = False

                Case 2
                    _btnFunzione01.Visible = True
                    _btnFunzione02.Visible = True
                    _lblSingolo.Visible = True
                    _lblTotale.Visible = False
                    _flagSuSingolo = True
            End Select

            ' Set before the first valore assignment so the initial display is already masked; the
            ' percent flag is set earlier for the same reason.
            _passwordMode = passwordMode
            _lblDescrizioneOperazione.Text = descrizione
            ' With no description the display text is centered vertically; otherwise it sits at
            ' the bottom, under the description label.
            If descrizione = "" Then
                _lblDisplay.TextAlign = ContentAlignment.MiddleCenter
            Else
                _lblDisplay.TextAlign = ContentAlignment.BottomCenter
            End If
            ' Fixed mode always shows two decimals, so 5 becomes "5,00". Otherwise trailing zeros
            ' are dropped and up to nine decimals are kept, so 12.50 becomes "12,5" and 3 becomes
            ' "3".
            If virgolaMobile Then
                _stringaNumero = Format(valoreIniziale, "0.00")
            Else
                _stringaNumero = valoreIniziale.ToString("0.#########")
            End If
            ' Parsing the formatted text back keeps valore equal to what is displayed.
            valore = Decimal.Parse(_stringaNumero)
            _consentiNegativi = consentiNegativi
            _consentiVirgola = consentiVirgola
            _consentiPercentuale = consentiPercentuale

            ' Values outside 1 to 5 are ignored and the default of 5 stays, so 0 does not disable
            ' decimals; consentiVirgola does that.
            If maxDecimaliConsentiti > 0 And maxDecimaliConsentiti < 6 Then
                _maxDecimaliConsentiti = maxDecimaliConsentiti
            End If
            ' A forced negative gets its minus sign only when it is missing: 5 becomes "-5" and -5
            ' stays "-5", while 0 becomes "-0", whose value is still 0.
            If _flagNumeroNegativo Then
                If Not _stringaNumero.Contains("-") Then
                    _stringaNumero = "-" & _stringaNumero
                    valore = Decimal.Parse(_stringaNumero)

                End If
            End If
            _cleanAtFirstClick = cleanAtFirstClick
            ' Enabled last so that only changes made after construction raise valoreCambiato.
            _notificaCambioValore = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Runs for every way the form closes, whether by confirm, cancel or the window itself.
    ''' </summary>
    Private Sub TastierinoNumerico_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' The confirm button sets _valoreConfermato before calling Close, so a confirmed close
            ' skips annullamento and every other close raises it.
            If Not _valoreConfermato Then
                RaiseEvent annullamento()
            End If
            ' A False result from F_Application.Clean_GC is turned into an exception so it is
            ' reported by the catch below like any other error.
            If Not (F_Application.Clean_GC()) Then
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch ex As Exception
            Retail.Msg.Err(Retail.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#Region "Eventi cliccati pulsanti"
    ''' <summary>
    ''' The ten digit handlers share one pattern. On the first press after opening, when cleaning is
    ''' on, the preset value is reset so the digit replaces it: opening on 25 and pressing 7 gives
    ''' 7, not 257.
    ''' </summary>
    Private Sub _btn0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btn0.Click
        Try
            If _cleanAtFirstClick Then
                Resetta()
                _cleanAtFirstClick = False
            End If
            AggiungiCifra("0")
        Catch ex As Exception
            Retail.Msg.Err(Retail.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btn1.Click
        Try
            If _cleanAtFirstClick Then
                Resetta()
                _cleanAtFirstClick = False
            End If
            AggiungiCifra("1")
        Catch ex As Exception
            Retail.Msg.Err(Retail.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btn2.Click
        Try
            If _cleanAtFirstClick Then
                Resetta()
                _cleanAtFirstClick = False
            End If
            AggiungiCifra("2")
        Catch ex As Exception
            Retail.Msg.Err(Retail.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btn3.Click
        Try
            If _cleanAtFirstClick Then
                Resetta()
                _cleanAtFirstClick = False
            End If
            AggiungiCifra("3")
        Catch ex As Exception
            Retail.Msg.Err(Retail.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btn4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btn4.Click
        Try
            If _cleanAtFirstClick Then
                Resetta()
                _cleanAtFirstClick = False
            End If
            AggiungiCifra("4")
        Catch ex As Exception
            Retail.Msg.Err(Retail.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btn5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btn5.Click
        Try
            If _cleanAtFirstClick Then
                Resetta()
                _cleanAtFirstClick = False
            End If
            AggiungiCifra("5")
        Catch ex As Exception
            Retail.Msg.Err(Retail.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btn6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btn6.Click
        Try
            If _cleanAtFirstClick Then
                Resetta()
                _cleanAtFirstClick = False
            End If
            AggiungiCifra("6")
        Catch ex As Exception
            Retail.Msg.Err(Retail.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btn7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btn7.Click
        Try
            If _cleanAtFirstClick Then
                Resetta()
                _cleanAtFirstClick = False
            End If
            AggiungiCifra("7")
        Catch ex As Exception
            Retail.Msg.Err(Retail.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btn8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btn8.Click
        Try
            If _cleanAtFirstClick Then
                Resetta()
                _cleanAtFirstClick = False
            End If
            AggiungiCifra("8")
        Catch ex As Exception
            Retail.Msg.Err(Retail.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btn9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btn9.Click
        Try
            If _cleanAtFirstClick Then
                Resetta()
                _cleanAtFirstClick = False
            End If
            AggiungiCifra("9")
        Catch ex As Exception
            Retail.Msg.Err(Retail.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The comma also clears the preset value on its first press, so opening on 25 and pressing it
    ''' gives "0,". When commas are not allowed the reset still happens and only "0" remains.
    ''' </summary>
    Private Sub _btnPunto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnPunto.Click
        Try
            If _cleanAtFirstClick Then
                Resetta()
                _cleanAtFirstClick = False
            End If
            AggiungiVirgola()
        Catch ex As Exception
            Retail.Msg.Err(Retail.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Reset turns off first-press cleaning, so later digits append to the new zero, whose lone 0
    ''' AggiungiCifra then replaces.
    ''' </summary>
    Private Sub _btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnReset.Click
        Try
            If _cleanAtFirstClick Then
                _cleanAtFirstClick = False
            End If
            Resetta()
        Catch ex As Exception
            Retail.Msg.Err(Retail.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The sign key keeps the preset value. Because first-press cleaning is switched off here,
    ''' opening on 25 and pressing the sign and then 3 gives -253.
    ''' </summary>
    Private Sub _btnNegativo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnNegativo.Click
        Try
            If _cleanAtFirstClick Then
                _cleanAtFirstClick = False
            End If
            PositivoNegativo()
        Catch ex As Exception
            Retail.Msg.Err(Retail.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Backspace edits the preset value instead of clearing it, so 25 becomes 2.
    ''' </summary>
    Private Sub _btnC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnC.Click
        Try
            If _cleanAtFirstClick Then
                _cleanAtFirstClick = False
            End If
            RimuoviCarattere()
        Catch ex As Exception
            Retail.Msg.Err(Retail.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The cleaning flag is cleared even when percentages are not allowed, so this key still makes
    ''' later digits append to the preset value.
    ''' </summary>
    Private Sub _btnPercentuale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnPercentuale.Click
        Try
            If _cleanAtFirstClick Then
                _cleanAtFirstClick = False
            End If
            If Not _consentiPercentuale Then
                Exit Sub
            End If

            ' Toggles the percentage flag; assigning valore to itself redraws the "%" suffix and
            ' raises valoreCambiato with the new flag.
            _flagInPercentuale = Not _flagInPercentuale
            Me.valore = Me.valore
        Catch ex As Exception
            Retail.Msg.Err(Retail.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Switches to single-item mode and uses the self-assignment to raise valoreCambiato, so the
    ''' caller sees the flag change; the first-press flag is not touched.
    ''' </summary>
    Private Sub _btnFunzione01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnFunzione01.Click
        Try
            _lblSingolo.Visible = True
            _lblTotale.Visible = False
            _flagSuSingolo = True
            Me.valore = Me.valore
        Catch ex As Exception
            Retail.Msg.Err(Retail.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Switches back to total mode, with the same refresh as the single-item button.
    ''' </summary>
    Private Sub _btnFunzione02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnFunzione02.Click
        Try
            _lblSingolo.Visible = False
            _lblTotale.Visible = True
            _flagSuSingolo = False
            Me.valore = Me.valore
        Catch ex As Exception
            Retail.Msg.Err(Retail.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The event is raised while the form is still open, so its handlers receive the value before
    ''' Close runs.
    ''' </summary>
    Private Sub _btnInvio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnInvio.Click
        Try
            RaiseEvent valoreConfermato(Me.valore, _flagInPercentuale, _flagSuSingolo)
            ' Must come before Close, because FormClosed reads this flag and would otherwise also
            ' raise annullamento.
            _valoreConfermato = True
            Me.Close()
        Catch ex As Exception
            Retail.Msg.Err(Retail.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Closes without confirming, so FormClosed raises annullamento.
    ''' </summary>
    Private Sub _btnCancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCancella.Click
        Try
            Me.Close()
        Catch ex As Exception
            Retail.Msg.Err(Retail.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region "Manipolazione del valore"
    ''' <summary>
    ''' Appends one digit while keeping the length and decimal limits; a digit beyond a limit is
    ''' ignored without any message.
    ''' </summary>
    Private Sub AggiungiCifra(ByVal cifra As String)
        Try
            ' True when the buffer currently holds a minus sign; it selects the sign-aware
            ' branches below.
            Dim consentiNegativo As Boolean = _stringaNumero.Contains("-")
            ' Fixed mode shifts the value left one place and adds the digit as hundredths: 1,23
            ' then 4 gives 1.23*10 + 0.04 = 12.34.
            If _virgolaMobile Then
                ' The negative branch works on the absolute value and adds the sign back. It
                ' allows one extra character for the sign, so the limit is 13 characters positive
                ' ("1234567890,12") and 14 negative.
                If consentiNegativo Then
                    If Len(_stringaNumero) < 14 Then
                        _stringaNumero = "-" & Format((Math.Abs(Me.valore) * 10) + (CDec(cifra) / 100), "0.00")
                        Me.valore = Decimal.Parse(_stringaNumero)
                    End If
                Else
                    If Len(_stringaNumero) < 13 Then
                        _stringaNumero = Format((Me.valore * 10) + (CDec(cifra) / 100), "0.00")
                        Me.valore = Decimal.Parse(_stringaNumero)
                    End If
                End If
            Else
                ' With a comma present only the decimal count is limited. Mid starts at
                ' IndexOf(",")+2, just after the comma, since IndexOf is 0-based and Mid 1-based;
                ' for "12,3" n is 1, so a limit of 2 accepts one more digit.
                If _stringaNumero.Contains(",") Then
                    Dim n As Integer = Len(Mid(_stringaNumero, _stringaNumero.IndexOf(",") + 2))
                    If n < _maxDecimaliConsentiti Then
                        _stringaNumero += cifra
                        Me.valore = Decimal.Parse(_stringaNumero)
                    End If
                Else
                    ' Without a comma, n counts integer digits, excluding the sign.
                    Dim n As Integer = Len(_stringaNumero)
                    If consentiNegativo Then n -= 1
                    ' A lone 0 is dropped before appending, so "0" then 7 gives "7" and "-0" then
                    ' 7 gives "-7" instead of "07"; pressing 0 on "0" leaves "0".
                    If n = 1 Then
                        If consentiNegativo Then
                            If Mid(_stringaNumero, 2, 1) = "0" Then
                                _stringaNumero = Mid(_stringaNumero, 1, Len(_stringaNumero) - 1)
                            End If
                        Else
                            If Mid(_stringaNumero, 1, 1) = "0" Then
                                _stringaNumero = Mid(_stringaNumero, 1, Len(_stringaNumero) - 1)
                            End If
                        End If
                    End If
                    ' At most 10 integer digits are accepted, so an eleventh digit is ignored.
                    If n < 10 Then
                        _stringaNumero += cifra
                        Me.valore = Decimal.Parse(_stringaNumero)
                    End If
                End If
            End If
        Catch ex As Exception
            Retail.Msg.Err(Retail.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the last entered digit; at the shortest length it falls back to Resetta instead of
    ''' leaving an empty buffer.
    ''' </summary>
    Private Sub RimuoviCarattere()
        Try
            Dim consentiNegativo As Boolean = _stringaNumero.Contains("-")
            If _virgolaMobile Then
                ' At zero the entry goes back to the reset text "0,00" ("-0,00" with a negative
                ' start).
                If Me.valore = 0 Then
                    Resetta()
                Else
                    ' Fixed mode drops the last digit by shifting right: 12,34 gives
                    ' Truncate(123.4)/100 = 1.23.
                    _stringaNumero = Format(Math.Truncate(Me.valore * 10) / 100, "0.00")
                    Me.valore = Decimal.Parse(_stringaNumero)
                End If
            Else
                ' With a sign, the shortest buffer is two characters, such as "-5". Resetta then
                ' restores "0", or "-0" when the sign is forced.
                If consentiNegativo Then
                    If Len(_stringaNumero) = 2 Then
                        Resetta()
                    ElseIf Len(_stringaNumero) > 2 Then
                        ' Dropping the last character can leave a trailing comma: "12,5" becomes
                        ' "12," and the next press gives "12".
                        _stringaNumero = Mid(_stringaNumero, 1, Len(_stringaNumero) - 1)
                        Me.valore = Decimal.Parse(_stringaNumero)
                    End If
                Else
                    If Len(_stringaNumero) = 1 Then
                        Resetta()
                    ElseIf Len(_stringaNumero) > 1 Then
                        _stringaNumero = Mid(_stringaNumero, 1, Len(_stringaNumero) - 1)
                        Me.valore = Decimal.Parse(_stringaNumero)
                    End If
                End If
            End If
        Catch ex As Exception
            Retail.Msg.Err(Retail.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the decimal comma once and only when it is allowed; a second press is ignored.
    ''' </summary>
    Private Sub AggiungiVirgola()
        Try
            If Not _consentiVirgola Then
                Exit Sub
            End If
            Dim virgolaPresente As Boolean = _stringaNumero.Contains(",")
            If Not virgolaPresente Then
                _stringaNumero += ","
                ' The comma is stripped before parsing, so "12," yields 12 while the display still
                ' shows "12,".
                Me.valore = Decimal.Parse(Replace(_stringaNumero, ",", ""))
            End If
        Catch ex As Exception
            Retail.Msg.Err(Retail.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Puts the buffer back to zero in the current format, "0" or "0,00", with a leading minus when
    ''' a negative number is forced.
    ''' </summary>
    Private Sub Resetta()
        Try
            If _virgolaMobile Then
                If _flagNumeroNegativo Then
                    _stringaNumero = "-" & Format(0, "0.00")
                    Me.valore = Decimal.Parse(_stringaNumero)
                Else
                    _stringaNumero = Format(0, "0.00")
                    Me.valore = Decimal.Parse(_stringaNumero)
                End If
            Else
                If _flagNumeroNegativo Then
                    _stringaNumero = "-0"
                    Me.valore = Decimal.Parse(_stringaNumero)
                Else
                    _stringaNumero = "0"
                    Me.valore = Decimal.Parse(_stringaNumero)
                End If
            End If
        Catch ex As Exception
            Retail.Msg.Err(Retail.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the sign by adding or removing "-" in the text, so zero can become "-0" while the
    ''' value stays 0. Nothing happens when negatives are not allowed.
    ''' </summary>
    Private Sub PositivoNegativo()
        Try
            If Not _consentiNegativi Then
                Exit Sub
            End If

            Dim negativo As Boolean = _stringaNumero.Contains("-")
            If negativo Then
                _stringaNumero = Replace(_stringaNumero, "-", "")
            Else
                _stringaNumero = "-" & _stringaNumero
            End If
            Me.valore = Decimal.Parse(_stringaNumero)
        Catch ex As Exception
            Retail.Msg.Err(Retail.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Maps keyboard keys to the same handlers as the buttons. It is attached to the form and to
    ''' every button so a key is caught whichever of them has focus, and the handlers it calls never
    ''' read their Nothing arguments.
    ''' </summary>
    Private Sub GestionePressioneTasti(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown, _btn0.KeyDown, _btn1.KeyDown, _btn2.KeyDown, _btn3.KeyDown, _btn4.KeyDown, _btn5.KeyDown, _btn6.KeyDown, _btn7.KeyDown, _btn8.KeyDown, _btn9.KeyDown, _btnPunto.KeyDown, _btnC.KeyDown, _btnReset.KeyDown, _btnNegativo.KeyDown, _btnPercentuale.KeyDown, _btnFunzione01.KeyDown, _btnFunzione02.KeyDown, _btnInvio.KeyDown, _btnCancella.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.NumPad0, Keys.D0
                    _btn0_Click(Nothing, Nothing)
                Case Keys.NumPad1, Keys.D1
                    _btn1_Click(Nothing, Nothing)
                Case Keys.NumPad2, Keys.D2
                    _btn2_Click(Nothing, Nothing)
                Case Keys.NumPad3, Keys.D3
                    _btn3_Click(Nothing, Nothing)
                Case Keys.NumPad4, Keys.D4
                    _btn4_Click(Nothing, Nothing)
                Case Keys.NumPad5, Keys.D5
                    _btn5_Click(Nothing, Nothing)
                Case Keys.NumPad6, Keys.D6
                    _btn6_Click(Nothing, Nothing)
                Case Keys.NumPad7, Keys.D7
                    _btn7_Click(Nothing, Nothing)
                Case Keys.NumPad8, Keys.D8
                    _btn8_Click(Nothing, Nothing)
                Case Keys.NumPad9, Keys.D9
                    _btn9_Click(Nothing, Nothing)
                ' The period keys, on the main keyboard and on the keypad, both enter the decimal
                ' comma.
                Case Keys.OemPeriod, Keys.Decimal
                    _btnPunto_Click(Nothing, Nothing)
                ' Backspace removes one digit, Delete resets the value and the keypad minus
                ' toggles the sign.
                Case Keys.Back
                    _btnC_Click(Nothing, Nothing)
                Case Keys.Delete
                    _btnReset_Click(Nothing, Nothing)
                Case Keys.Subtract
                    _btnNegativo_Click(Nothing, Nothing)
                ' Page Down and Page Up are matched but do nothing, and no key is mapped to the
                ' percentage or single/total buttons.
                Case Keys.PageDown
                Case Keys.PageUp
                ' Enter confirms the value and closes the form, the same as the confirm button.
                Case Keys.Enter
                    _btnInvio_Click(Nothing, Nothing)
                Case Else

            End Select
        Catch ex As Exception
            Retail.Msg.Err(Retail.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Any focus on the form or a button is sent back to the confirm button, so keyboard input
    ''' keeps arriving at GestionePressioneTasti through that button's KeyDown.
    ''' </summary>
    Private Sub FocusOnInvio(sender As Object, e As EventArgs) Handles Me.GotFocus, _btn0.GotFocus, _btn1.GotFocus, _btn2.GotFocus, _btn3.GotFocus, _btn4.GotFocus, _btn5.GotFocus, _btn6.GotFocus, _btn7.GotFocus, _btn8.GotFocus, _btn9.GotFocus, _btnPunto.GotFocus, _btnC.GotFocus, _btnReset.GotFocus, _btnNegativo.GotFocus, _btnPercentuale.GotFocus, _btnFunzione01.GotFocus, _btnFunzione02.GotFocus, _btnInvio.GotFocus, _btnCancella.GotFocus
        Try
            _btnInvio.Focus()
        Catch ex As Exception
            Retail.Msg.Err(Retail.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region
End Class
