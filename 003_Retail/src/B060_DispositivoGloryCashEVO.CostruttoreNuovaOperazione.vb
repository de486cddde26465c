' Drives a Glory cash device form that talks to the device web service through two service
' instances and shows operation panels according to the operating mode and the user's permissions.
' The constructor sizes and places the form, calls RidimensionamentoForm to fit the screen, picks
' which buttons to show for the configured cash module type, and then starts the controller timer
' from state 0. NUOVA_OPERAZIONE reuses the same form for a later operation by applying the mode
' and permission rules again. Closing the form only hides it, and cleanup runs in FormClosed.
' Service output is kept in public fields so other parts of the class can read it.
Imports Retail.com.glory.fcc.service
Imports System.Windows.Forms
Imports Msg = Retail.Msg
Imports GestioneErrori = Retail.GestioneErrori
Imports System.Drawing
Imports System.Threading

Partial Public Class B060_DispositivoGloryCashEVO
    Inherits System.Windows.Forms.Form


#Region " ================== [ M E M B E R S ] "

    ''' <summary>
    ''' Two service objects point at the same web service URL, which the constructor sets. Both are
    ''' declared WithEvents, so their completion events can be handled separately.
    ''' </summary>
    Public WithEvents clsBrueBoxService As New com.glory.fcc.service.BrueBoxService
    Public WithEvents clsBrueBoxServiceAUX As New com.glory.fcc.service.BrueBoxService
    Dim _cambioAnnullato As Boolean = False

    ''' <summary>
    ''' Starts at -1 so no controller state applies until the constructor sets state 0 just before
    ''' it enables the timer.
    ''' </summary>
    Dim _statoCONTROLLER As Integer = -1 'con -1 rischierebbe il parallelismo entrambi i timer attivi perche all'avvio i flag è a 0
    '0 = libero, 1 = setup, 2 = attesa connessione, 3 = attesa transazione, (4= transazione, 7=sogliaSuperata) 5 = stato errore, 6 = riavvio  
    Dim _triggerInterrompiThread As Object = False
    ''' <summary>
    ''' These triggers are Boolean values stored in Object fields.
    ''' </summary>
    Dim _triggerRichiestaStampaInventario As Object = False
    Dim _triggerRefreshInventarioONIDLE As Object = False

    'OUTPUT DA WS
    Public _deposito As Decimal = 0
    Public _guidance As String = ""
    Public _statoDeviceNote As String = "" '"Installed, "NotInstalled, "InOperative, "PowerOff, "Absent"
    Public _statoDeviceCoin As String = "" '"Installed, "NotInstalled, "InOperative, "PowerOff, "Absent"
    Public _cassettoBanconoteRimosso As Boolean = False
    Public _cassettoMoneteRimosso As Boolean = False
    Public _errCode As String = ""
    Public _errURL As String = "" 'procedura consigliata
    Public _STATO_DI_ERRORE_GESTITO As Boolean = False '"interrompere le operazioni"
    Public _heartBeat As String = ""

    Dim _CHIUSURA_FAST_APPLICATA As Boolean = False
    Dim importoDepositato As Integer = 0

    Public _CAMBIO_Importo As Integer = 0
    Public _CAMBIO_Confermato As Boolean = False
    Public _CAMBIO_00001 As Integer = 0
    Public _CAMBIO_00002 As Integer = 0
    Public _CAMBIO_00005 As Integer = 0
    Public _CAMBIO_00010 As Integer = 0
    Public _CAMBIO_00020 As Integer = 0
    Public _CAMBIO_00050 As Integer = 0
    Public _CAMBIO_00100 As Integer = 0
    Public _CAMBIO_00200 As Integer = 0
    Public _CAMBIO_00500 As Integer = 0
    Public _CAMBIO_01000 As Integer = 0
    Public _CAMBIO_02000 As Integer = 0
    Public _CAMBIO_05000 As Integer = 0
    Public _CAMBIO_10000 As Integer = 0
    Public _CAMBIO_20000 As Integer = 0
    Public _CAMBIO_50000 As Integer = 0

    Dim _destinazioneStartCashinOperationCompletedDIVERSA As Boolean = False
    Dim _differentialArchive As New com.glory.fcc.service.CashType
    Dim _StampaRapportoTrigger As Boolean = False
    Dim _differenzialeCassetto As Integer = 0
    Dim _StampaCassettoTrigger As Boolean = False
    Dim _triggerArchiviazioneVerifica As Boolean = False
    ''' <summary>
    ''' Starts empty and is created with the form, so it is never Nothing.
    ''' </summary>
    Dim _listaFIFO As New List(Of String)

#End Region

#Region " ================== [ E V E N T I ] "

    ''' <summary>
    ''' Can be called from any thread. Off the UI thread, it calls itself again through Invoke and
    ''' blocks until the UI thread has added the line.
    ''' </summary>
    Sub AgglsbEventi(ByVal mess As String)
        Try
            If Me.InvokeRequired Then
                Dim d As New AgglsbEventiCallback(AddressOf AgglsbEventi)
                Me.Invoke(d, New Object() {mess})
            Else
                _lsbTEST.Items.Add(Format(mess, ""))
                ' Selecting the last item keeps the newest message in view.
                _lsbTEST.SelectedIndex = _lsbTEST.Items.Count - 1
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub


#End Region

#Region " ================== [ F O R M   M E T H O D S ] "

    ''' <summary>
    ''' The parameters chiamante and contenitoreMDI may be Nothing. When contenitoreMDI is Nothing,
    ''' the form is centred on a 1024x768 area and both offsets are set to zero before they are used
    ''' for scaling.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal modalita As Integer, ByVal importoPagamentoErogazione As Integer)

        Try


            InitializeComponent()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            Dim WFRM As Integer = 910
            Dim HFRM As Integer = 634

            ' centro la finestra 
            Dim t As Integer = (1024 - WFRM) / 2
            Dim l As Integer = (768 - HFRM) / 2
            With Me
                .Width = WFRM
                .Height = HFRM
                .Font = New Drawing.Font(.Font.FontFamily, 8.25, .Font.Style)
                If (Not IsNothing(_contenitoreMDI)) Then
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(t, l)
                End If
                ' This check must run before _CLSrescaleForm is created, because the scaling below
                ' adds _offsetMDIY to the title height and _offsetMDIX to the border width.
                ' Without an MDI container, both offsets become 0.
                If (Not IsNothing(._contenitoreMDI)) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' 1024x768 is the reference layout, and WFRM/HFRM is the form's design size. Both are
            ' passed so the rescaler can compute the scaling factors.
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, WFRM, HFRM)

            Call CaricaImmagini() '-- lasciarlo prima del calibra 
            Call CaricaTesti()

            If (_VG_errMode = 144) Then
            End If

            _modalita = modalita
            _importoPagamentoErogazione = importoPagamentoErogazione
            ' Mode 0 shows only the inventory panel, and only if the sale-inventory permission is
            ' granted. Any other mode shows each operation button or panel according to its own
            ' permission flag.
            If (modalita = 0) Then
                _panINVENTARIO.Visible = _permessi.GLORYCASHEVO_VENDITA_INVENTARIO
                _btnPrelievo.Visible = False
                _btnPrelievoDettagliato.Visible = False
                _btnDeposito.Visible = False
                _btnCambio.Visible = False
                _panCarico.Visible = False
                _panManutenzione.Visible = False
                _panArchiviazione.Visible = False
            Else
                ' e' il tasto in alto a destra della pagina
                _panINVENTARIO.Visible = _permessi.GLORYCASHEVO_INVENTARIO
                _btnPrelievo.Visible = _permessi.GLORYCASHEVO_PRELIEVO
                _btnPrelievoDettagliato.Visible = _permessi.GLORYCASHEVO_PRELIEVO
                _btnDeposito.Visible = _permessi.GLORYCASHEVO_DEPOSITO
                _btnCambio.Visible = _permessi.GLORYCASHEVO_CAMBIO
                _panCarico.Visible = _permessi.GLORYCASHEVO_MANUTENZIONE
                _panManutenzione.Visible = _permessi.GLORYCASHEVO_MANUTENZIONE
                _panArchiviazione.Visible = _permessi.GLORYCASHEVO_ARCHIVIAZIONE
            End If

            Me.Refresh()
            _panINVENTARIO.ResumeLayout(True)
            ' The URL must be set before the controller timer starts, since the timer's state
            ' handling is what calls the service.
            clsBrueBoxService.Url = _VG_GLORYCashEVO_WebServiceURL
            clsBrueBoxServiceAUX.Url = _VG_GLORYCashEVO_WebServiceURL
            _triggerInterrompiThread = False
            With Me
                ' The type description is compared in upper case, so the match ignores case. An
                ' unknown type falls to Case Else, which hides every module-specific control, the
                ' same as CI5.
                Select Case _VG_GLORYCashEVO_TypeDescription.ToUpper

                    '(sono i RecyclingModuleArrangement e non presentano pulsante 00)
                    '(e sono quelli sopra menzionati moduli a 10 cassetti banconote)
                    Case "CI5"
                        ._lblCSTIF.Visible = False
                        ._btnCaricaDaCassettoINIZIO.Visible = False
                        ._btnCaricaDaCassettoFINE.Visible = False
                        ._btnRBWSblocca.Visible = False
                        ._btnRBWBlocca.Visible = False 'non puo andare sotto 50
                        ._btnRCWSblocca.Visible = False
                        ._btnRCWBlocca.Visible = False

                    Case "CI10"
                        ._lblCSTIF.Visible = False
                        ._btnCaricaDaCassettoINIZIO.Visible = False
                        ._btnCaricaDaCassettoFINE.Visible = False
                        ._btnRBWSblocca.Visible = True
                        ._btnRBWBlocca.Visible = True
                        ._btnRCWSblocca.Visible = True
                        ._btnRCWBlocca.Visible = True

                    'tipi CI10IF e' un modulo che ne include uno di IF
                    Case "CI10IF"
                        ._lblCSTIF.Visible = True
                        ._btnCaricaDaCassettoINIZIO.Visible = True
                        ._btnCaricaDaCassettoFINE.Visible = True
                        ._btnRBWSblocca.Visible = True
                        ._btnRBWBlocca.Visible = True
                        ._btnRCWSblocca.Visible = True
                        ._btnRCWBlocca.Visible = True

                    'CI50 (e sono i moduli con 8 cassetti e indipendentemente che abbiano o no lo IF 
                    'vuolesolo note di piccolo taglio e monete quindi
                    Case "CI50"
                        ._lblCSTIF.Visible = False
                        ._btnCaricaDaCassettoINIZIO.Visible = False
                        ._btnCaricaDaCassettoFINE.Visible = False
                        ._btnRBWSblocca.Visible = False
                        ._btnRBWBlocca.Visible = False
                        ._btnRCWSblocca.Visible = True
                        ._btnRCWBlocca.Visible = True

                    Case Else
                        ._lblCSTIF.Visible = False
                        ._btnCaricaDaCassettoINIZIO.Visible = False
                        ._btnCaricaDaCassettoFINE.Visible = False
                        ._btnRBWSblocca.Visible = False
                        ._btnRBWBlocca.Visible = False
                        ._btnRCWSblocca.Visible = False
                        ._btnRCWBlocca.Visible = False

                End Select
            End With

            _btnDEBUG.Visible = _VG_GLORYCashEVO_debugMode
            _rtbTEST.Visible = False
            ' The controller state is set to 0 before the timer is enabled, so the first tick sees
            ' a defined state instead of -1.
            statoController = 0
            _tmrCONTROLLER.Enabled = True
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    Private Sub B060_DispositivoGloryCashEVO_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Try
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me
            End With

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub


    Private Sub CaricaTesti()
        Try
            With Me
            End With
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnChiudi_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Try
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Closing is cancelled on every branch. When _VG_GLORYCashEVO_InibisciChiusuraConInvio is
    ''' False, the form is hidden whatever statoController is. When it is True, the form stays
    ''' visible and cannot be closed this way.
    ''' </summary>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            If (_VG_GLORYCashEVO_InibisciChiusuraConInvio = False) Then
                Select Case statoController
                    Case Is <> 100
                        Me.Visible = False
                        e.Cancel = True
                        Exit Sub
                End Select
                Me.Visible = False
                e.Cancel = True
            Else
                e.Cancel = True
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try

            ' The rescaler is disposed and cleared before garbage collection runs, so the
            ' collection is not blocked by the reference held in the field.
            Call _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' A False result from Clean_GC becomes an exception. The Catch below reports it like
            ' any other error.
            If (Not F_Application.Clean_GC) Then
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region " == [ ROUTINES ] == "

    ''' <summary>
    ''' Called to reuse the already built form for a new operation. It hides the operation panels
    ''' first, then applies the same mode and permission rules as the constructor.
    ''' _btnPrelievoDettagliato is not in the first hide list, but both branches below set it.
    ''' </summary>
    Public Sub NUOVA_OPERAZIONE(ByVal modalita As Integer, ByVal importoPagamentoErogazione As Integer)
        Try
            _panINVENTARIO.Visible = False
            _btnPrelievo.Visible = False
            _btnDeposito.Visible = False
            _btnCambio.Visible = False
            _panCarico.Visible = False
            _panManutenzione.Visible = False
            _panArchiviazione.Visible = False

            _importoPagamentoErogazione = importoPagamentoErogazione
            _modalita = modalita
            If (modalita = 0) Then

                ' e' il tasto in alto a destra della pagina
                _panINVENTARIO.Visible = _permessi.GLORYCASHEVO_VENDITA_INVENTARIO 'PER DARE POSSIBILITA, PRIMA DI VENDERE, di controllare qualecosa
                _btnPrelievo.Visible = False
                _btnPrelievoDettagliato.Visible = False
                _btnDeposito.Visible = False
                _btnCambio.Visible = False
                _panCarico.Visible = False
                _panManutenzione.Visible = False
                _panArchiviazione.Visible = False
            Else

                ' e' il tasto in alto a destra della pagina
                _panINVENTARIO.Visible = _permessi.GLORYCASHEVO_INVENTARIO
                _btnPrelievo.Visible = _permessi.GLORYCASHEVO_PRELIEVO
                _btnPrelievoDettagliato.Visible = _permessi.GLORYCASHEVO_PRELIEVO
                _btnDeposito.Visible = _permessi.GLORYCASHEVO_DEPOSITO
                _btnCambio.Visible = _permessi.GLORYCASHEVO_CAMBIO
                _panCarico.Visible = _permessi.GLORYCASHEVO_MANUTENZIONE
                _panManutenzione.Visible = _permessi.GLORYCASHEVO_MANUTENZIONE
                _panArchiviazione.Visible = _permessi.GLORYCASHEVO_ARCHIVIAZIONE
            End If

            Me.Refresh()

            'su vendita non devo vederlo perque perdo il controllo della cassa
            If (_VG_GLORYCashEVO_InibisciAnnullaSuErogazione And importoPagamentoErogazione < 0 And modalita = 0) Then
                _btnAnnulla.Enabled = False
            ElseIf (_VG_GLORYCashEVO_InibisciAnnullaSempre And modalita = 0) Then
                _btnAnnulla.Enabled = False
            Else
                _btnAnnulla.Enabled = True
            End If

            _btnMASSA.Focus() 'per togliere focus da annulla che sembra aver acquisito il focus chissa perche e puo creare problemi
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#End Region

End Class
