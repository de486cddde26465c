' Drives a cash-handling device held in the shared field _ClassCashKeeper, either collecting or
' paying out a receipt amount (mode 0) or offering management commands (mode 1). The constructor
' sizes and places the form, builds the rescaler, wires the button handlers and stores mode and
' amount before calling INIZIALIZZA. INIZIALIZZA subscribes to the device's StateChange and
' RemoveNote events, records the device state, refreshes controls and levels and, in mode 0,
' starts Totalize or Pay at once. Closing the form stops the timer and detaches those handlers but
' leaves the device connected; the shared STARTUP_DEVICE and TERMINATE_DEVICE connect and
' disconnect it. Errors are caught in each method and traced, and the instance methods also show
' them through Msg.Err.
Partial Public Class B064_DispositivoCustomCashKeeper
    Inherits System.Windows.Forms.Form

#Region "Funzioni Base"

    '   modalita: 0 pagamento da scontrino (importo in centesimi, negativo = erogazione), 1 gestione
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal modalita As Integer, ByVal importoPagamentoErogazione As Integer)

        Try

            'This call is required by the Windows Form Designer.
            InitializeComponent()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

#Region "PARAMETRI DA PERSONALIZZARE"

            ' Design size in pixels, passed to the rescaler together with a 1024x768 reference
            ' screen.
            Dim WIDTH_FORM As Integer = 904
            Dim HEIGHT_FORM As Integer = 610

#End Region

            ' *** CORREZIONE POSIZIONE FORM AL CENTRO ***
            Dim POSIZIONE_X As Integer = ((1024 - WIDTH_FORM) / 2)
            ' Centring on the reference screen: (1024 - 904) / 2 = 60 and (768 - 610) / 2 = 79.
            Dim POSIZIONE_Y As Integer = ((768 - HEIGHT_FORM) / 2)

            With Me

                .Width = WIDTH_FORM
                .Height = HEIGHT_FORM

                .Font = New Font(.Font.FontFamily, 8.25, .Font.Style)
                ' Inside an MDI container the form sits at the origin; without one it takes the
                ' centred position.
                If Not IsNothing(_contenitoreMDI) Then
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(POSIZIONE_X, POSIZIONE_Y)
                End If

                ' Without a container the MDI offsets are zeroed, so the rescaler below adds
                ' nothing to title height or border width.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' *** POSIZIONAMENTO FORM ***
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If

            End With

            ' The MDI offsets are added to the title-height and border-width arguments, so they
            ' must already be set or zeroed here.
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW _
                                                        , _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, WIDTH_FORM, HEIGHT_FORM)

            ' *****************************************************************************************
            ' CARICAMENTO PALETTE COLORI 
            ' *****************************************************************************************
            CaricaImmagini()
            CaricaTesti()

            ' I comandi senza Handles nel codice del form
            AddHandler _btnSvuotamentoCompleto.Click, AddressOf _btnSvuotamentoCompleto_Click
            ' These buttons get their handlers here because their Click methods carry no Handles
            ' clause.
            AddHandler _btnSvuotamentoControllato.Click, AddressOf _btnSvuotamentoControllato_Click
            AddHandler _btnSvuotamentoCashBox.Click, AddressOf _btnSvuotamentoCashBox_Click
            AddHandler _btnEmettiDettagliato.Click, AddressOf _btnEmettiDettagliato_Click
            AddHandler _btnConferma.Click, AddressOf _btnConferma_Click

            ' Mode and amount are stored before INIZIALIZZA, which reads both.
            _modalita = modalita
            _importoPagamentoErogazione = importoPagamentoErogazione

            Me.Refresh()

            ' Runs last, once controls, handlers and mode are in place.
            INIZIALIZZA()

        Catch ex As Exception
            ' A failure is reported, and the form is still created.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub CaricaImmagini()
        Try

            With Me

            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try

            With Me

            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' The timer is stopped first so its ticks cannot run while the form is being torn
            ' down.
            _tmrCONTROLLER.Enabled = False

            ' Il dispositivo resta aperto per tutta la sessione: si staccano solo gli eventi di questo form
            If Not IsNothing(_ClassCashKeeper) Then
                RemoveHandler _ClassCashKeeper.StateChange, AddressOf CK_STATE_CHANGE
                RemoveHandler _ClassCashKeeper.RemoveNote, AddressOf CK_REMOVE_NOTE
            End If

            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' A False from Clean_GC is turned into an exception so it goes through the same error
            ' report.
            If Not F_Application.Clean_GC Then
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub INIZIALIZZA()
        Try
            ' Without a device object the form stays open, but no events are attached and no
            ' operation starts.
            If IsNothing(_ClassCashKeeper) Then
                Msg.Info("CashKeeper non attivo.", True, 0)
                Exit Sub
            End If

            AddHandler _ClassCashKeeper.StateChange, AddressOf CK_STATE_CHANGE
            AddHandler _ClassCashKeeper.RemoveNote, AddressOf CK_REMOVE_NOTE

            ' The device state enum is kept as an integer and logged.
            STATODISPOSITIVO = CInt(_ClassCashKeeper.State)
            AgglsbEventi("STATO: " & STATODISPOSITIVO.ToString)

            ' Zero means no guided operation, so in mode 1 the management commands are shown.
            _operazioneInCorso = 0
            REFRESH_MODALITA_OPERATIVA_DINAMICA()

            ' Le soglie prima dei livelli: i colori dei livelli leggono le label MIN e MAX
            ControlloMinimiMassimiStato()
            ControlloAggiornamentoLivelli()

            ' In modalita pagamento l'operazione parte subito con l'importo dello scontrino
            If _modalita = 0 Then
                If _ClassCashKeeper.State <> CKeeperLibV2._CKeeper_States.Ready Then
                    Msg.Info("CashKeeper non pronto.", True, 0)
                    Exit Sub
                End If
                ' The amount is in cents, so 999999 is 9999.99; both signs are checked, and
                ' -1000000 is rejected.
                If Math.Abs(_importoPagamentoErogazione) > 999999 Then
                    Msg.Info("Importo superiore al massimo consentito.", True, 0)
                    Exit Sub
                End If
                ' A zero amount matches neither case, so the device gets no call, but auto-close
                ' is still armed.
                Select Case _importoPagamentoErogazione
                    Case Is > 0
                        RES = _ClassCashKeeper.Totalize(_importoPagamentoErogazione, False)
                        ' The log shows currency units: 1250 cents is logged as 12.5.
                        AgglsbEventi("ESITO INCASSO VALORE " & (_importoPagamentoErogazione / 100).ToString & ": " & RES.ToString)
                        If RES = False Then
                            Msg.Info("Incasso non riuscito.", True, 0)
                            Exit Sub
                        End If
                    Case Is < 0
                        ' The device takes a positive amount, so -500 becomes Pay(500).
                        RES = _ClassCashKeeper.Pay(0 - _importoPagamentoErogazione, False)
                        AgglsbEventi("ESITO EMISSIONE VALORE " & ((0 - _importoPagamentoErogazione) / 100).ToString & ": " & RES.ToString)
                        If RES = False Then
                            Msg.Info("Emissione non riuscita.", True, 0)
                            Exit Sub
                        End If
                End Select
                ' Tornato il dispositivo in attesa, il timer chiude il form e chiude la transazione dello scontrino
                _AUTOCLOSE_ON_SUCCESS = True
                ' Levels are read again after the operation has been started.
                ControlloAggiornamentoLivelli()
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region " METODI GRAFICA "

    ' _modalita 0: solo visualizzazione; 1: comandi di gestione. _operazioneInCorso 10 (emissione dettagliata)
    ' e 20 (svuotamento controllato) mostrano le quantita da inserire per taglio e Conferma.
    Private Sub REFRESH_MODALITA_OPERATIVA_DINAMICA()
        Try
            ' Commands appear only outside mode 0 and with no guided operation; for example, mode
            ' 1 with operation 10 hides them and shows the input labels instead.
            Dim comandi As Boolean = (_modalita <> 0 And _operazioneInCorso = 0)

            _btnIncassa.Visible = comandi
            _btnEmetti.Visible = comandi
            _btnEmettiDettagliato.Visible = comandi
            _btnSvuotamentoCompleto.Visible = comandi
            _btnSvuotamentoControllato.Visible = comandi
            _btnSvuotamentoCashBox.Visible = comandi
            _rdbTUTTO.Visible = comandi
            _rdbMONETE.Visible = comandi
            _rdbBANCONOTE.Visible = comandi

            ' Labels are reset before they are enabled so quantities from a previous operation do
            ' not carry over.
            If _modalita <> 0 And (_operazioneInCorso = 10 Or _operazioneInCorso = 20) Then
                RESET_VALORE_INPUT_LABELS()
                SET_STATO_INPUT_LABELS(True)
            Else
                SET_STATO_INPUT_LABELS(False)
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region " METODI LIBRERIA ESTERNA "

    ''' <summary>
    ''' Apre la connessione con il CashKeeper (porta BackOffice o FrontOffice secondo le impostazioni).
    ''' False se la classe non e stata creata o la connessione non riesce.
    ''' </summary>
    Public Shared Function STARTUP_DEVICE() As Boolean
        Dim RITORNO As Boolean = False
        Try
            ' Without a device object no connection is attempted and False is returned.
            If IsNothing(_ClassCashKeeper) Then Return False

            ' The BackOffice port is chosen when that connection type is set, otherwise HostPort;
            ' the IIf result is an Object converted to Integer.
            Dim porta As Integer = IIf(_VG_CashKeeper_ConnectionTypeBackOffice, _VG_CashKeeper_BackOfficePort, _VG_CashKeeper_HostPort)
            RITORNO = _ClassCashKeeper.Connect(_VG_CashKeeper_HostIP, porta, _VG_CashKeeper_SecuritySeed)
        Catch ex As Exception
            Call GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            RITORNO = False
        End Try
        Return RITORNO
    End Function

    Public Shared Function TERMINATE_DEVICE() As Boolean
        Dim RITORNO As Boolean = False
        Try
            ' A missing device object counts as success here, unlike in STARTUP_DEVICE.
            If IsNothing(_ClassCashKeeper) Then Return True
            RITORNO = _ClassCashKeeper.Disconnect()
        Catch ex As Exception
            ' The shared methods only trace the error, with no message box, and report False.
            Call GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            RITORNO = False
        End Try
        Return RITORNO
    End Function

#End Region

End Class
