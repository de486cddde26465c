' Shows a small waiting window that takes one card payment through a VeriFone terminal driven by
' the native IAE17.dll, and hands the outcome back to the calling receipt form. The constructor
' sizes and places the form, stores the amount in cents and calls AVVIO, which starts a worker
' thread running metodoThread. That thread calls the nested VeriFone.RichiestaPagamento, which
' opens a serial or Ethernet link, marshals fixed-size byte buffers to the DLL and decodes the
' reply. A timer on the UI thread polls the shared _threadAperti counter and, once it reaches
' zero, reads _esito and _stringaTicket, writes them to the caller and closes the form, whose
' closing is refused while the counter is above zero.
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Threading

Public Class B080_VeriFone

#Region " New "

    ''' <summary>
    ''' Rescaler built in the constructor from the design size and released in Me_FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "B080_VeriFone"
    Private Const MSGPREFX As String = "????"

    ''' <summary>
    ''' When set, the form becomes an MDI child placed at (0,0); when Nothing the form is centred in
    ''' a 1024x768 area instead.
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing       'FORM CHIAMANTE

    ''' <summary>
    ''' Added to the rescaler's title height and border width; both offsets are forced to 0 when
    ''' there is no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing     'Scostamento per eventuale form aperto in MDIparent
    Private _offsetMDIY As Decimal = Nothing     'Scostamento per eventuale form aperto in MDIparent

    ''' <summary>
    ''' Amount in cents, e.g. 1250 for 12.50; AVVIO shows it on the label and the worker thread
    ''' sends it as decimal digits to the terminal.
    ''' </summary>
    Private _importoPagamentoErogazione As Integer = 0
    ''' <summary>
    ''' Receipt text filled ByRef by the worker thread; the timer reads it only after _threadAperti
    ''' has dropped to zero.
    ''' </summary>
    Private _stringaTicket As String = ""
    ''' <summary>
    ''' Outcome from RichiestaPagamento: "OK" or an error text; it stays "" if the worker thread
    ''' throws, and the timer treats "" as a cancelled transaction.
    ''' </summary>
    Private _esito As String = ""
    ''' <summary>
    ''' When True, a cancelled transaction also shows an info box; the trace message is written
    ''' either way.
    ''' </summary>
    Private _visualizzaMessaggi As Boolean = False

    ''' <summary>
    ''' Number of payment threads still running: raised on the UI thread before Start and lowered in
    ''' the worker's Finally. Me_Closing and _tmrThread_Tick both wait for it to be zero.
    ''' </summary>
    Private _threadAperti As Integer = 0

    ''' <summary>
    ''' Worker that runs metodoThread; it is never joined, so the form learns that it has finished
    ''' only through _threadAperti.
    ''' </summary>
    Private _mioThread As Thread

    ''' <summary>
    ''' Order matters here: the size and font are set before the rescaler is built, and the amount
    ''' and message flag are stored before AVVIO, because AVVIO shows the amount and the worker
    ''' thread sends it. Any exception is reported through Msg.Err, and the form remains
    ''' constructed.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal importoPagamentoErogazione As Integer, ByVal visualizzaMessaggi As Boolean)

        Try

            ' Chiamata richiesta dalla finestra di progettazione.
            InitializeComponent()

            ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
            _chiamante = chiamante

            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            '******************
            'MDI MANAGER
            '******************

            'NUOVA GESTIONE FORM IN ALTA RISOLUZIONE

            'Windows Form: MSP_B080 
            Dim _IDContainerW As Integer = 600
            Dim _IDContainerH As Integer = 332
            ' Centres the 600x332 design size in the 1024x768 reference area: X = (1024-600)/2 =
            ' 212, Y = (768-332)/2 = 218. These coordinates are used only when there is no MDI
            ' container.
            Dim _IDContainerX As Integer = (1024 - _IDContainerW) / 2
            Dim _IDContainerY As Integer = (768 - _IDContainerH) / 2

            'Windows Form: MSP_B080 
            With Me
                'CHIAMATA PER FARLO RESTARE DELLE DIMENSIONI DI DEFAULT PER POTER POI ESEGUIRE IL RESCALE:
                .Width = _IDContainerW
                .Height = _IDContainerH

                ' The font is fixed at the design size of 8.25 so that the rescaler starts from
                ' the same base every time the form is opened.
                Dim _size As Decimal = 8.25D
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(_size), .Font.Style)

                'SE NON C'E' IL CONTENITORE ALLORA METTO IL FORM DI DEFAULT IN POSIZIONE CENTRALE
                If (Not IsNothing(_contenitoreMDI)) Then
                    'Gestione MDI Form
                    .Location = New System.Drawing.Point(0, 0)
                Else
                    'Gestione MDI Form
                    .Location = New System.Drawing.Point(_IDContainerX, _IDContainerY)
                End If

                '************************************
                'Setto campi per gestione MDI MANAGER
                '************************************
                If (Not IsNothing(._contenitoreMDI)) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    'QUANDO NON SI UTILIZZA MDI MANAGER
                    'AZZERAMENTO PER SICUREZZA LA VARIABILE, VISTO CHE SI E' UTILIZZATO LO STESSO FORM PER TUTTI I POS:
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            'FORM LOAD RESIZING
            _CLSrescaleForm = New RidimensionamentoForm(Me,
                                                        1024,
                                                        768,
                                                        _VG_SCALING_titoloHeightFTW + _offsetMDIY,
                                                        _VG_SCALING_bordoWidthFTW + _offsetMDIX,
                                                        _VG_SCALING_bordoHeightFTW,
                                                        _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, _IDContainerW, _IDContainerH)

            '******************
            'MDI MANAGER
            '******************

            'GESTIONE CARICAMENTO IMMAGINI NEI PIACERI E NEI PULSANTI E SUL FORM
            CaricaImmagini()

            'GESTIONE TRADUZIONE DEI TESTI NEI LABELS PRESENTI SUL FORM
            CaricaTesti()

            'GESTIONE SCRITTURA LOG
            If (_VG_errMode = 144) Then

            End If

            _importoPagamentoErogazione = importoPagamentoErogazione
            _visualizzaMessaggi = visualizzaMessaggi

            ' The payment starts as soon as the form is constructed, before it is shown.
            AVVIO()

        Catch ex As Exception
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
    Private Sub _btnChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub Me_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        Try
            'SE IL FORM VIENE DISATTIVATO...

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Closing is refused while the payment thread is running, so the Annulla button and the
    ''' window's close box have no effect until RichiestaPagamento returns; the timer then closes
    ''' the form itself.
    ''' </summary>
    Private Sub Me_Closing(sender As Object, e As ComponentModel.CancelEventArgs) Handles Me.Closing
        Try


            'Rimando la chiusura del form:
            If _threadAperti > 0 Then e.Cancel = True

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub Me_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        ' Releases the rescaler and then asks Clean_GC to collect; a False result is turned into
        ' an exception so that it reaches Msg.Err like any other error.
        Try

            'RIMOZIONE FORM LOAD RESIZING
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            If (Not Clean_GC()) Then
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region " Main "

    ''' <summary>
    ''' Resets the previous result and launches the worker thread; the timer picks up the outcome.
    ''' </summary>
    Private Sub AVVIO()

        Try
            ' Shows the cents as units with two decimals: 1250 / 100 = 12.50, formatted as
            ' "12.50".
            Me._lblTotaleDaPagareErogare.Text = Format(CDec(_importoPagamentoErogazione) / 100, "0.00")

            _stringaTicket = ""
            _esito = ""

            ' The counter is raised before Start so the timer never sees zero between creating the
            ' thread and the thread's first step.
            _threadAperti += 1
            _mioThread = New Thread(AddressOf metodoThread)
            _mioThread.Start()

        Catch ex As System.Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Only requests closing; while a payment is pending Me_Closing cancels the request, so this
    ''' cannot interrupt the terminal call.
    ''' </summary>
    Public Sub _btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAnnulla.Click

        Try
            Me.Close()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Runs on the worker thread and blocks inside the DLL until the terminal answers or the
    ''' timeout passes, storing the result and the ticket in the shared fields. On an exception,
    ''' _esito keeps the "" that AVVIO set.
    ''' </summary>
    Private Sub metodoThread()
        Try

            _esito = VeriFone.RichiestaPagamento(_VG_VeriFone_SecondiTimeout,
                                                 _VG_VeriFone_ConnessioneSeriale,
                                                 _VG_VeriFone_ConnessioneSeriale_Porta,
                                                 _VG_VeriFone_ConnessioneSeriale_OtherPars,
                                                 _VG_VeriFone_ConnessioneEthernet_IP,
                                                 _VG_VeriFone_ConnessioneEthernet_Porta,
                                                 _VG_VeriFone_TerminalId,
                                                 _VG_VeriFone_Ticket2Ecr,
                                                 _importoPagamentoErogazione,
                                                 _stringaTicket)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Lowered in Finally so the counter reaches zero even when the payment call throws;
            ' the timer and Me_Closing both depend on that.
            _threadAperti -= 1
        End Try
    End Sub

    ''' <summary>
    ''' Polls the payment thread from the UI thread. While the thread runs, the wait label and
    ''' picture stay visible. Once the counter is zero the timer is disabled, so each outcome is
    ''' handled only once.
    ''' </summary>
    Private Sub _tmrThread_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _tmrThread.Tick
        Try

            If _threadAperti > 0 Then
                Me._lblAttesaPagamento.Visible = True
                Me._picWait.Visible = True
                Return
            Else
                Me._lblAttesaPagamento.Visible = False
                Me._picWait.Visible = False
                Me._tmrThread.Enabled = False
            End If

            ' Only the exact "OK" from RichiestaPagamento is passed on together with the ticket;
            ' any other value, including "" from a failed thread, clears the caller's result
            ' fields.
            If _esito = "OK" Then
                ' The caller given to the constructor must be an A012_Scontrino, or DirectCast
                ' throws and the catch below still closes the form.
                DirectCast(_chiamante, A012_Scontrino)._trigger_TransazioneVeriFoneEsito = _esito
                DirectCast(_chiamante, A012_Scontrino)._trigger_TransazioneVeriFoneTicket = _stringaTicket
                DirectCast(_chiamante, A012_Scontrino)._trigger_TransazioneVeriFoneAperta = False
            Else
                DirectCast(_chiamante, A012_Scontrino)._trigger_TransazioneVeriFoneEsito = ""
                DirectCast(_chiamante, A012_Scontrino)._trigger_TransazioneVeriFoneTicket = ""
                If _visualizzaMessaggi Then
                    Msg.Info("TRANSAZIONE ANNULLATA", True, 0)
                End If
                ' The full _esito text goes to the trace, i.e. "ERROR: " followed by the DLL
                ' return code and the terminal's KO description.
                TraceMsg(_VG_errRoot, "TRANSAZIONE VeriFone ANNULLATA" & vbCrLf & _esito, "", False)
            End If

            ' The counter is zero at this point, so Me_Closing lets the close go through.
            Me.Close()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

            Me.Close()
        End Try
    End Sub

#End Region

#Region "VeriFone"
    ''' <summary>
    ''' Wraps the IAE17.dll entry points and the fixed-layout records they exchange;
    ''' RichiestaPagamento is its only public member, and everything else serves it.
    ''' </summary>
    Private NotInheritable Class VeriFone
#Region "VeriFone class"
        ''' <summary>
        ''' Members are numbered from 0 in declaration order; RichiestaPagamento writes these codes
        ''' into TCOMParameters as literal byte values.
        ''' </summary>
        Private Enum parity
            IAE_ptNONE = 0
            IAE_ptODD
            IAE_ptEVEN
        End Enum

        ''' <summary>
        ''' Counted by position, IAE_br9600 is 4, which is the value used for serial links.
        ''' </summary>
        Private Enum baudrate
            IAE_br300 = 0
            IAE_br1200
            IAE_br2400
            IAE_br4800
            IAE_br9600
            IAE_br19200
        End Enum

        Private Enum databits
            IAE_db7BITS = 0
            IAE_db8BITS
        End Enum

        Private Enum stopbits
            IAE_sb1BITS = 0
            IAE_sb2BITS
        End Enum

        ''' <summary>
        ''' Return codes of the DLL calls. RichiestaPagamento compares only against IAE_OK (0); any
        ''' other code is copied as a number into the error text.
        ''' </summary>
        Private Enum transactionresult
            IAE_OK = 0
            IAE_COM_ERROR
            IAE_PROTOCOL_ERROR
            IAE_TIMEOUT
            IAE_NOT_SUPPORTED
            IAE_TIMEOUT_ACK
            IAE_NAK
            IAE_TICKET_ERROR
            IAE_EXTRATAGS_ERROR
        End Enum

        ''' <summary>
        ''' Sequential layout with Pack 1 leaves no gaps between fields, and each ByValArray is
        ''' marshalled inline as SizeConst bytes: 6 port bytes followed by four single-byte
        ''' settings, 10 bytes in all.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential, pack:=1)> _
        Private Structure TCOMParameters
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=6)> _
            Public COMPort As Byte()
            <MarshalAs(UnmanagedType.U1)> _
            Public BaudRate As Byte
            <MarshalAs(UnmanagedType.U1)> _
            Public DataBits As Byte
            <MarshalAs(UnmanagedType.U1)> _
            Public Parity As Byte
            <MarshalAs(UnmanagedType.U1)> _
            Public Stopbits As Byte
        End Structure
        ''' <summary>
        ''' The IP address is carried as up to 16 text bytes, followed directly by a 4-byte Integer
        ''' port with no padding in between because of Pack 1.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential, pack:=1)> _
        Private Structure TETHParameters
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=16)> _
            Public IPAddress As Byte()
            Public Port As Integer
        End Structure

        ''' <summary>
        ''' Request record sent to the terminal. resetECRData gives every array its declared size
        ''' before any field is set; RichiestaPagamento then fills Amount, PaymentType, TerminalId
        ''' and Ticket2Ecr.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential, pack:=1)> _
        Private Structure TECRData
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=9)> _
            Public Amount As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=9)> _
            Public ECRId As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> _
            Public PaymentType As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=9)> _
            Public TerminalId As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=129)> _
            Public Contract As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=10)> _
            Public PreauthorizationCode As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=7)> _
            Public STAN As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> _
            Public Ticket2Ecr As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> _
            Public DatiAgg As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> _
            Public TypeReprint As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> _
            Public TipoStornoR As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=6)> _
            Public PANABI As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=12)> _
            Public IdAcquirer As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=11)> _
            Public DataStornoR As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=7)> _
            Public AuthorizationCode As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> _
            Public DllType As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)> _
            Public DatiAggiuntiviIsoRisposta As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=9)> _
            Public DatiAggiuntiviTagRisposta As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=5)> _
            Public DatiAggiuntiviNumeroTag As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=101)> _
            Public DatiAggiuntiviTag1 As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=101)> _
            Public DatiAggiuntiviTag2 As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=101)> _
            Public DatiAggiuntiviTag3 As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=101)> _
            Public DatiAggiuntiviTag4 As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> _
            Public ExtendedPaymentType As Byte()

        End Structure

        ''' <summary>
        ''' Reply record filled by the DLL; of its fields, RichiestaPagamento reads back only Ticket
        ''' (4097 bytes) and KODescription (25 bytes).
        ''' </summary>
        <StructLayout(LayoutKind.Sequential, pack:=1)> _
        Private Structure TPOSData
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=9)> _
            Public TerminalId As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=12)> _
            Public AcquirerId As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> _
            Public TransactionType As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)> _
            Public TransactionResult As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=25)> _
            Public KODescription As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> _
            Public CardType As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=7)> _
            Public STAN As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=17)> _
            Public POSBalance As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=17)> _
            Public BankBalance As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=20)> _
            Public PAN As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=7)> _
            Public AuthorizationCode As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=7)> _
            Public OperationNumber As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=9)> _
            Public AmountAuth As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=10)> _
            Public PreauthorizationCode As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> _
            Public ActionCode As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)> _
            Public DataTrs As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=9)> _
            Public AmountEcho As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4097)> _
            Public Ticket As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> _
            Public EsitoLetturaTrk2 As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=41)> _
            Public Trk2 As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> _
            Public EsitoLetturaTrk1 As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=255)> _
            Public Trk1 As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> _
            Public StatoPos As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=65)> _
            Public InfoRelease As Byte()
            <MarshalAs(UnmanagedType.ByValArray, SizeConst:=256)> _
            Public DatiAggiuntiviTagDaGt As Byte()
        End Structure

        ''' <summary>
        ''' These use Declare without a charset, so String parameters are marshalled as ANSI. The
        ''' payment path calls SetTimeout, then InitRS232 or InitEth, then Payment and finally Free.
        ''' </summary>
        Private Declare Sub _IAE17_GetVersion Lib "IAE17.dll" (ByVal Version As String)
        Private Declare Sub _IAE17_GetLastStatusMessage Lib "IAE17.dll" (ByVal Message As String)
        Private Declare Sub _IAE17_SetDebugPath Lib "IAE17.dll" (ByRef Path As String)
        Private Declare Sub _IAE17_InitEth Lib "IAE17.dll" (ByRef ETHParameters As TETHParameters)
        Private Declare Sub _IAE17_InitRS232 Lib "IAE17.dll" (ByRef COMParameters As TCOMParameters)
        Private Declare Sub _IAE17_Free Lib "IAE17.dll" ()
        Private Declare Function _IAE17_SetTimeout Lib "IAE17.dll" (ByVal timeout As Integer) As Integer
        ''' <summary>
        ''' Payment takes both records ByRef so the DLL can write its reply into the caller's
        ''' POSDATA.
        ''' </summary>
        Private Declare Function _IAE17_Payment Lib "IAE17.dll" (ByRef ECRData As TECRData, ByRef POSData As TPOSData) As Integer
        Private Declare Function _IAE17_Refund Lib "IAE17.dll" (ByVal ECRData As TECRData, ByVal POSData As TPOSData) As Integer
        Private Declare Function _IAE17_VerificaCarta Lib "IAE17.dll" (ByVal ECRData As TECRData, ByVal POSData As TPOSData) As Integer
        Private Declare Function _IAE17_Reprint Lib "IAE17.dll" (ByVal ECRData As TECRData, ByVal POSData As TPOSData) As Integer
        Private Declare Function _IAE17_Closure Lib "IAE17.dll" (ByVal ECRData As TECRData, ByVal POSData As TPOSData) As Integer
        Private Declare Function _IAE17_TerminalBalance Lib "IAE17.dll" (ByVal ECRData As TECRData, ByVal POSData As TPOSData) As Integer
        Private Declare Function _IAE17_Void Lib "IAE17.dll" (ByVal ECRData As TECRData, ByVal POSData As TPOSData) As Integer
        Private Declare Function _IAE17_Preauthorization Lib "IAE17.dll" (ByVal ECRData As TECRData, ByVal POSData As TPOSData) As Integer
        Private Declare Function _IAE17_PreauthorizationInt Lib "IAE17.dll" (ByVal ECRData As TECRData, ByVal POSData As TPOSData) As Integer
        Private Declare Function _IAE17_PreauthorizationClose Lib "IAE17.dll" (ByVal ECRData As TECRData, ByVal POSData As TPOSData) As Integer
        Private Declare Function _IAE17_PaymentExt Lib "IAE17.dll" (ByVal ECRData As TECRData, ByVal POSData As TPOSData) As Integer
        Private Declare Function _IAE17_Status Lib "IAE17.dll" (ByVal ECRData As TECRData, ByVal POSData As TPOSData) As Integer
        Private Declare Function _IAE17_Dll Lib "IAE17.dll" (ByVal ECRData As TECRData, ByVal POSData As TPOSData) As Integer
        Private Declare Function _IAE17_StatoPos Lib "IAE17.dll" (ByVal ECRData As TECRData, ByVal POSData As TPOSData) As Integer
        Private Declare Function _IAE17_LastResult Lib "IAE17.dll" (ByVal ECRData As TECRData, ByVal POSData As TPOSData) As Integer
        Private Declare Function _IAE17_VoidR Lib "IAE17.dll" (ByVal ECRData As TECRData, ByVal POSData As TPOSData) As Integer
        Private Declare Function _IAE17_LetturaCarta Lib "IAE17.dll" (ByVal ECRData As TECRData, ByVal POSData As TPOSData) As Integer
        Private Declare Function _IAE17_PaymentContractData Lib "IAE17.dll" (ByVal ECRData As TECRData, ByVal POSData As TPOSData) As Integer
#End Region

        ''' <summary>
        ''' Runs one synchronous payment: sets the timeout, opens the link chosen by
        ''' connessioneSeriale, builds the request from the amount and terminal data, calls Payment
        ''' and frees the connection. Returns "OK" with the decoded ticket in stringaTicket only
        ''' when the DLL returns IAE_OK and the KO description has no printable text; otherwise
        ''' returns "ERROR: &lt;code&gt; &lt;description&gt;" with an empty ticket. Exceptions are
        ''' rethrown to metodoThread.
        ''' </summary>
        Public Shared Function RichiestaPagamento(ByVal secondiTimeout As Integer,
                                                  ByVal connessioneSeriale As Boolean,
                                                  ByVal connessioneSeriale_Porta As String,
                                                  ByVal connessioneSeriale_OtherPars As String,
                                                  ByVal connessioneEthernet_IP As String,
                                                  ByVal connessioneEthernet_Porta As Integer,
                                                  ByVal terminalId As String,
                                                  ByVal ticket2Ecr As Integer,
                                                  ByVal importoInCentesimi As Integer,
                                                  ByRef stringaTicket As String) As String

            RichiestaPagamento = "ERROR..."

            ' The ByRef ticket is cleared first, so a failed call never leaves behind text from an
            ' earlier payment.
            stringaTicket = ""

            Dim Ret As Integer

            Try
                ' The timeout is set before the link is opened; secondiTimeout is passed through
                ' unchanged.
                Ret = _IAE17_SetTimeout(secondiTimeout)

                '*******************
                'OPEN COMMUNICATION
                '*******************
                If (connessioneSeriale) Then
                    Dim comParam As TCOMParameters
                    comParam.COMPort = New Byte(5) {}               'InizializzoArray
                    ' The port name is written as UTF-8 into a 6-byte zero-filled buffer; a name
                    ' longer than 6 bytes throws.
                    comParam.COMPort = SerializeUnmanagedByteArray(6, connessioneSeriale_Porta)
                    ' Fixed serial settings, coded by position in the enums above: baud 4, data
                    ' bits 1, parity 0, stop bits 1.
                    comParam.BaudRate = 4               ' IAE_br9600
                    comParam.DataBits = 1               ' IAE_db8BITS
                    comParam.Parity = 0                 ' IAE_ptNONE
                    comParam.Stopbits = 1               ' IAE_sb2BITS
                    _IAE17_InitRS232(comParam)
                Else
                    Dim ethParam As TETHParameters
                    ethParam.IPAddress = New Byte(15) {}            'InizializzoArray
                    ' The IP is sent as dotted text in a 16-byte field, so even a 15-character
                    ' address keeps one zero byte after it.
                    ethParam.IPAddress = SerializeUnmanagedByteArray(16, connessioneEthernet_IP)
                    ethParam.Port = connessioneEthernet_Porta
                    _IAE17_InitEth(ethParam)
                End If

                '***************
                'PAYMENT REQUEST
                '***************
                Dim ECRDATA As New TECRData
                ' Sizes every request array to its SizeConst and zero-fills it before the fields
                ' below are set.
                resetECRData(ECRDATA)  'Azzero campi:
                ' The amount travels as the decimal digits of the cents value: 1250 becomes the
                ' bytes of "1250" followed by five zero bytes in the 9-byte field.
                ECRDATA.Amount = SerializeUnmanagedByteArray(9, importoInCentesimi.ToString)
                ECRDATA.PaymentType = SerializeUnmanagedByteArray(2, "0")
                ECRDATA.TerminalId = SerializeUnmanagedByteArray(9, terminalId)
                ECRDATA.Ticket2Ecr = New Byte(1) {}          'InizializzoArray
                ' Values 0, 1 and 2 are sent as the matching digit; any other value falls back to
                ' "0".
                Select Case ticket2Ecr
                    Case 0
                        ECRDATA.Ticket2Ecr = SerializeUnmanagedByteArray(2, "0")
                    Case 1
                        ECRDATA.Ticket2Ecr = SerializeUnmanagedByteArray(2, "1")
                    Case 2
                        ECRDATA.Ticket2Ecr = SerializeUnmanagedByteArray(2, "2")
                    Case Else
                        ECRDATA.Ticket2Ecr = SerializeUnmanagedByteArray(2, "0")
                End Select


                Dim POSDATA As New TPOSData
                ' The reply buffer is also sized and zeroed, so KODescription reads as empty
                ' unless the DLL writes into it.
                resetPOSData(POSDATA)  'Azzero campi:

                'effettua payment prima azzerare ResetPOSDATA e la risposta
                Ret = _IAE17_Payment(ECRDATA, POSDATA)
                ' Success needs both the IAE_OK return code and a KO description that has no
                ' printable characters once trimmed.
                If (Ret = transactionresult.IAE_OK And GetStringaKODescription(POSDATA.KODescription).Trim() = "") Then
                    stringaTicket = GetStringaTicket(POSDATA.Ticket)
                    RichiestaPagamento = "OK"
                Else
                    stringaTicket = ""
                    ' The raw KODescription bytes are decoded as ASCII here, so the trailing zero
                    ' bytes of the 25-byte field remain in the text.
                    RichiestaPagamento = "ERROR: " & CStr(Ret) & " " & Encoding.ASCII.GetString(POSDATA.KODescription)
                End If

                '********************
                'CHIUDO COMUNICAZIONE
                '********************
                _IAE17_Free()

            Catch ex As Exception
                ' Rethrown to metodoThread, which reports the error and leaves _esito empty.
                Throw ex
            End Try

        End Function
        ''' <summary>
        ''' Gives every reply field a zero-filled array of its declared SizeConst length; passing
        ''' Nothing means SerializeUnmanagedByteArray copies no text.
        ''' </summary>
        Private Shared Sub resetPOSData(ByRef POSDATA As TPOSData)
            Try
                ' aree di tipo stringa del pos data
                POSDATA.TerminalId = SerializeUnmanagedByteArray(9, vbNullString)
                POSDATA.AcquirerId = SerializeUnmanagedByteArray(12, vbNullString)
                POSDATA.TransactionType = SerializeUnmanagedByteArray(4, vbNullString)
                POSDATA.TransactionResult = SerializeUnmanagedByteArray(3, vbNullString)
                POSDATA.KODescription = SerializeUnmanagedByteArray(25, vbNullString)
                POSDATA.CardType = SerializeUnmanagedByteArray(2, vbNullString)
                POSDATA.STAN = SerializeUnmanagedByteArray(7, vbNullString)
                POSDATA.POSBalance = SerializeUnmanagedByteArray(17, vbNullString)
                POSDATA.BankBalance = SerializeUnmanagedByteArray(17, vbNullString)
                POSDATA.PAN = SerializeUnmanagedByteArray(20, vbNullString)
                POSDATA.AuthorizationCode = SerializeUnmanagedByteArray(7, vbNullString)
                POSDATA.OperationNumber = SerializeUnmanagedByteArray(7, vbNullString)
                POSDATA.AmountAuth = SerializeUnmanagedByteArray(9, vbNullString)
                POSDATA.PreauthorizationCode = SerializeUnmanagedByteArray(10, vbNullString)
                POSDATA.ActionCode = SerializeUnmanagedByteArray(4, vbNullString)
                POSDATA.DataTrs = SerializeUnmanagedByteArray(8, vbNullString)
                POSDATA.AmountEcho = SerializeUnmanagedByteArray(9, vbNullString)
                POSDATA.Ticket = SerializeUnmanagedByteArray(4097, vbNullString)
                POSDATA.EsitoLetturaTrk2 = SerializeUnmanagedByteArray(4, vbNullString)
                POSDATA.Trk2 = SerializeUnmanagedByteArray(41, vbNullString)
                POSDATA.EsitoLetturaTrk1 = SerializeUnmanagedByteArray(4, vbNullString)
                POSDATA.Trk1 = SerializeUnmanagedByteArray(255, vbNullString)
                POSDATA.StatoPos = SerializeUnmanagedByteArray(2, vbNullString)
                POSDATA.InfoRelease = SerializeUnmanagedByteArray(65, vbNullString)
                POSDATA.DatiAggiuntiviTagDaGt = SerializeUnmanagedByteArray(256, vbNullString)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        ''' <summary>
        ''' Same as resetPOSData but for the request record; the sizes here must match the SizeConst
        ''' values declared in TECRData.
        ''' </summary>
        Private Shared Sub resetECRData(ByRef ECRData As TECRData)
            Try
                ' aree di tipo stringa dell'ecr data
                ECRData.Amount = SerializeUnmanagedByteArray(9, vbNullString)
                ECRData.ECRId = SerializeUnmanagedByteArray(9, vbNullString)
                ECRData.PaymentType = SerializeUnmanagedByteArray(2, vbNullString)
                ECRData.TerminalId = SerializeUnmanagedByteArray(9, vbNullString)
                ECRData.Contract = SerializeUnmanagedByteArray(129, vbNullString)
                ECRData.PreauthorizationCode = SerializeUnmanagedByteArray(10, vbNullString)
                ECRData.STAN = SerializeUnmanagedByteArray(7, vbNullString)
                ECRData.Ticket2Ecr = SerializeUnmanagedByteArray(2, vbNullString)
                ECRData.DatiAgg = SerializeUnmanagedByteArray(2, vbNullString)
                ECRData.TypeReprint = SerializeUnmanagedByteArray(2, vbNullString)
                ECRData.TipoStornoR = SerializeUnmanagedByteArray(2, vbNullString)
                ECRData.PANABI = SerializeUnmanagedByteArray(6, vbNullString)
                ECRData.IdAcquirer = SerializeUnmanagedByteArray(12, vbNullString)
                ECRData.DataStornoR = SerializeUnmanagedByteArray(11, vbNullString)
                ECRData.AuthorizationCode = SerializeUnmanagedByteArray(7, vbNullString)
                ECRData.DllType = SerializeUnmanagedByteArray(2, vbNullString)
                ECRData.DatiAggiuntiviIsoRisposta = SerializeUnmanagedByteArray(3, vbNullString)
                ECRData.DatiAggiuntiviTagRisposta = SerializeUnmanagedByteArray(9, vbNullString)
                ECRData.DatiAggiuntiviNumeroTag = SerializeUnmanagedByteArray(5, vbNullString)
                ECRData.DatiAggiuntiviTag1 = SerializeUnmanagedByteArray(101, vbNullString)
                ECRData.DatiAggiuntiviTag2 = SerializeUnmanagedByteArray(101, vbNullString)
                ECRData.DatiAggiuntiviTag3 = SerializeUnmanagedByteArray(101, vbNullString)
                ECRData.DatiAggiuntiviTag4 = SerializeUnmanagedByteArray(101, vbNullString)
                ECRData.ExtendedPaymentType = SerializeUnmanagedByteArray(2, vbNullString)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        ''' <summary>
        ''' Allocates size zero bytes and copies the UTF-8 bytes of Value from index 0. A shorter
        ''' value leaves trailing zeros, e.g. size 2 with "1" gives {49, 0}, and Nothing gives all
        ''' zeros. A value whose UTF-8 form is longer than size throws IndexOutOfRangeException,
        ''' which is rethrown.
        ''' </summary>
        Private Shared Function SerializeUnmanagedByteArray(ByVal size As Integer, ByVal Value As String) As Byte()
            Dim Ret As Byte()
            Dim idx As Integer

            Try
                Ret = New Byte(size - 1) {}

                If (Value IsNot Nothing) Then
                    Dim bytesValore As Byte() = Encoding.UTF8.GetBytes(Value)

                    For idx = 0 To bytesValore.Length - 1
                        Ret(idx) = bytesValore(idx)
                    Next
                End If
            Catch ex As Exception
                Throw ex
            End Try

            Return Ret
        End Function

        ''' <summary>
        ''' Turns the ticket buffer into printable lines. Zero bytes and bytes outside 32-126 are
        ''' dropped, and '}' marks a line end. Lines longer than 24 characters are split, runs of
        ''' '}' are collapsed so empty lines disappear, every '}' becomes CRLF, and the result is
        ''' framed by two lines of 24 asterisks.
        ''' </summary>
        Private Shared Function GetStringaTicket(ByVal bytes As Byte()) As String
            Dim ret As String = ""
            Dim _counter As Integer
            Dim idx As Integer

            Try
                _counter = 0
                For idx = 0 To bytes.Length - 1
                    Select Case bytes(idx)
                        Case 0
                            'NULL - CONTINUO A METTERE LE ALTRE STRINGE
                        Case 32 To 126
                            ret = ret & _
                                    Chr(bytes(idx))
                            ' A '}' ends a line, so the character count starts again from zero.
                            If bytes(idx) = Asc("}") Then
                                _counter = 0
                            Else
                                _counter += 1
                                ' Example: for 25 printable characters with no '}', ret becomes 24
                                ' characters, then '}', then the 25th character, and _counter is 1
                                ' because that last character opens the new line.
                                If _counter > 24 Then
                                    ret = ret.Insert(ret.Length - 1, "}")
                                    _counter = 1
                                End If
                            End If
                    End Select
                Next idx
                ' Loops until no "}}" remains, because a single Replace pass turns "}}}" into
                ' "}}".
                While ret.Contains("}}")
                    ret = Replace(ret, "}}", "}")
                End While
                ret = Replace(ret, "}", vbCrLf)
                ' A Nothing result yields ""; any other text is wrapped between two lines of 24
                ' asterisks.
                If Not IsNothing(ret) Then
                    ret = New String("*"c, 24) & vbCrLf &
                        ret &
                        New String("*"c, 24) & vbCrLf
                Else
                    ret = ""
                End If

            Catch ex As Exception
                Throw ex
            End Try

            Return ret
        End Function

        ''' <summary>
        ''' Keeps only the printable ASCII bytes (32-126) of the KO description and skips zeros and
        ''' control bytes, so an all-zero buffer gives "" and the payment counts as accepted when
        ''' the code is IAE_OK.
        ''' </summary>
        Private Shared Function GetStringaKODescription(ByVal bytes As Byte()) As String
            Dim ret As String = ""
            Dim idx As Integer

            Try
                For idx = 0 To bytes.Length - 1
                    Select Case bytes(idx)
                        Case 0
                            'NULL - CONTINUO A METTERE LE ALTRE STRINGE
                        Case 32 To 126
                            ret = ret & Chr(bytes(idx))
                    End Select
                Next idx
            Catch ex As Exception
                Throw ex
            End Try

            Return ret
        End Function
    End Class
#End Region

End Class
