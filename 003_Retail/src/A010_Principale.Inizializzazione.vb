' Builds the main retail window for a fixed 1024x768 design surface, then starts the optional
' peripherals (fingerprint reader, card readers, cash-handling devices) that the global
' configuration flags switch on. It then composes the title bar, picks the starting dynamic panel
' from the operator's permissions and runs KICKSTART to open a preset module. The whole
' constructor body sits in one Try, so any exception reaches a single catch that traces and shows
' the error and ends the program. Failures of mandatory cash devices use that path on purpose.
' KICKSTART runs after the panel is set, so a module it opens starts from that panel state.
Imports System.Configuration
Imports System.Data.SqlClient

Partial Public Class A010_Principale
    Inherits System.Windows.Forms.Form

#Region "Variabili"
    ''' <summary>
    ''' Filled once in the constructor with the caption, version and edition. It is then reused with
    ''' the current date and time appended.
    ''' </summary>
    Private _stringaTitolo As String = ""
    ''' <summary>
    ''' Starts as DISATTIVO; the constructor moves it to VENDITA or ANAGRAFICHE through
    ''' ImpostaPannelloDinamico.
    ''' </summary>
    Public _statoPannelloDinamico As StatiPanDin = StatiPanDin.DISATTIVO

    ''' <summary>
    ''' VB array bounds are inclusive, so this is a 30 by 14 grid, and every cell starts False.
    ''' </summary>
    Private _statoPulsanti(29, 13) As Boolean

    ''' <summary>
    ''' Field initializers run right after MyBase.New and before the constructor's Try. They read
    ''' the global scan and port values current at that moment, and an exception here is not caught
    ''' by the constructor's catch.
    ''' </summary>
    Private WithEvents MifareForMeClass As DISPOSITIVO_MifareForMe = New DISPOSITIVO_MifareForMe(_VG_MIFAREFORMECARDREADER_TIMESCAN, _VG_MIFAREFORMECARDREADER_PORTA)
    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class bind to this reader's events. The
    ''' second argument is the configured active flag.
    ''' </summary>
    Private WithEvents HIDClass As DISPOSITIVO_HIDCardsReader = New DISPOSITIVO_HIDCardsReader(_VG_HIDCARDREADER_TIMESCAN, _VG_HIDCARDREADER_ATTIVO)

    Public IDCONTOTOSPLIT_RISTO As Long = 1
    Private _tempoRimanente As Long = 0
    Private lastInputInf As LASTINPUTINFO = New LASTINPUTINFO()

    Private _inizioVisualizzazioneMessaggioTemporaneo As DateTime = Now
    Private _durataVisualizzazioneMessaggioTemporaneo As Integer = 3

    Private _ricercaMODE As Integer = 0
    Private _IDMenuFromRicerca As String = ""

    '---- WEBUPDATE
    Public _WEBUPDATE_Separatore As String = "§"
    ''' <summary>
    ''' All WEBUPDATE settings start empty; only the separator has a preset value.
    ''' </summary>
    Public _WEBUPDATE_IDENTIFICATIVO_CHIAMANTE As String = ""
    Public _WEBUPDATE_pathFileAggiornamenti As String = ""
    Public _WEBUPDATE_extFileAggiornamenti As String = ""
    Public _WEBUPDATE_prefxFileINSERT As String = ""
    Public _WEBUPDATE_prefxFileUPDATE As String = ""
    Public _WEBUPDATE_prefxFileSCRIPT As String = ""
    Public _WEBUPDATE_codiceOperatoreDB As String = ""
    Public _WEBUPDATE_FTP_HOST As String = ""
    Public _WEBUPDATE_FTP_HOST_DIR As String = ""
    Public _WEBUPDATE_FTP_UID As String = ""
    Public _WEBUPDATE_FTP_PWD As String = ""
    Public _WEBUPDATE_FTP_DownloadPath As String = ""
    Private _WEBUPDATE_FirstTime As Boolean = True

#End Region

#Region "Funzioni Inizializzazione"
    '---------------------------------------------------------------------------------------------------------
    ' INIZIALIZZAZIONE CLASSE
    '---------------------------------------------------------------------------------------------------------
    Public Sub New()
        ' Field initializers, including the two readers above, execute as part of this call
        ' sequence, before InitializeComponent.
        MyBase.New()

        Try
            'Questa chiamata è richiesta dalla finestra di progettazione.
            InitializeComponent()

            ' The font is reset to 8.25 points, keeping its family and style, before any control
            ' is positioned.
            Dim dimensioneFont As Decimal = 8.25D
            Me.Font = New System.Drawing.Font(Me.Font.FontFamily, CSng(dimensioneFont), Me.Font.Style)

            ' Coordinates assume the 1024x768 surface given to RidimensionamentoForm. Two 512-wide
            ' halves fill 1024, and 108+580=688, which is exactly where the bottom console strip
            ' starts (768-80).
            A013_Touch1.Location = New Point(0, 108)
            A013_Touch1.Width = 512
            A013_Touch1.Height = 580

            A012_Scontrino1.Location = New Point(512, 108)
            A012_Scontrino1.Width = 512
            A012_Scontrino1.Height = 580

            ' Shares the right-hand receipt slot with A012_Scontrino1, so only one of them can be
            ' meant to show at a time.
            A016_EdicolaBoundleTouch1.Location = New Point(512, 108)
            A016_EdicolaBoundleTouch1.Width = 512
            A016_EdicolaBoundleTouch1.Height = 580

            ' This and the next two controls reuse the left-hand touch slot at (0,108).
            A017_VenditaLibera1.Location = New Point(0, 108)
            A017_VenditaLibera1.Width = 512
            A017_VenditaLibera1.Height = 580

            A018_SplitScontrino1.Location = New Point(0, 108)
            A018_SplitScontrino1.Width = 512
            A018_SplitScontrino1.Height = 580

            A025_ContoSuddiviso1.Location = New Point(0, 108)
            A025_ContoSuddiviso1.Width = 512
            A025_ContoSuddiviso1.Height = 580

            ' Full-screen panels start under the 28-pixel title area: 28+740=768.
            A180_MapTouch1.Location = New Point(0, 28)
            A180_MapTouch1.Width = 1024
            A180_MapTouch1.Height = 740

            A019_TouchTabacchi1.Location = New Point(0, 28)
            A019_TouchTabacchi1.Width = 1024
            A019_TouchTabacchi1.Height = 740

            ' Inset 2 pixels on each side of the full width: 2+1020+2=1024.
            PCB_EGE.Location = New Point(2, 30)
            PCB_EGE.Width = 1020
            PCB_EGE.Height = 656

            ' Bottom strip from y=688 to 768. It receives PCB_EGE so it can work on that picture
            ' box.
            _panSELRILIAConsole.Location = New Point(0, 768 - 80)
            _panSELRILIAConsole.Width = 1024
            _panSELRILIAConsole.Height = 80
            _panSELRILIAConsole._PE = PCB_EGE

            ' The two grids stack: 53+118=171, and the second starts at 174, leaving a 3-pixel gap
            ' and ending at 677.
            _dgvPlanningSELRILIA.Location = New Point(35, 53)
            _dgvPlanningSELRILIA.Width = 954
            _dgvPlanningSELRILIA.Height = 118

            _dgvPlanningGeneralSELRILIA.Location = New Point(35, 174)
            _dgvPlanningGeneralSELRILIA.Width = 954
            _dgvPlanningGeneralSELRILIA.Height = 503

            _panEXCELSIORConsole.Location = New Point(0, 28)
            _panEXCELSIORConsole.Width = 1024
            _panEXCELSIORConsole.Height = 740

            ' INIZIALIZZA LA CLASSE PER IL RIDIMENSIONAMENTO DELLA FORM
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, 0, 0, 0, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, -1, -1)

            'Recupero e carico Immagini
            CaricaImmagini()

            'NASCONDE IL PULSANTE UNLOCK
            If _VG_SELRILIA_NascondiPulsante = True Then _pbp_X02.Visible = False

            ' ATTIVA IL LETTORE DI IMPRONTE
            Select Case instanziaClasseImpronteBiometriche()
                ' Results -1 and 0 pass silently. Any other value is only traced, with False as
                ' the last argument, and startup carries on.
                Case -1
                Case 0
                Case Else
                    GestioneErrori.TraceMsg(_VG_errRoot, "Attivazione lettore impronte non riuscita", "", False)
            End Select

            ' CONNETTI AZZURRA READER
            If _VG_AZZURRAREADER_ATTIVO Then
                Dim portaAzzurra As Integer
                ' A port above zero means the reader was found. Otherwise any device object left
                ' from before is disposed and cleared.
                portaAzzurra = getIfDispositivoIsPresent(1)
                If portaAzzurra > 0 Then
                    Try
                        _AZZURRA_Device = New DISPOSITIVO_GQ8CardsReader(portaAzzurra, _VG_AZZURRAREADER_TIMESCAN, True)
                    Catch ex As Exception
                        ' A failed connection shows an error but does not stop startup.
                        Msg.Err("Connessione Azzurra Reader non riuscita.", True, 0)
                    End Try
                Else
                    If Not IsNothing(_AZZURRA_Device) Then
                        _AZZURRA_Device.Dispose()
                        _AZZURRA_Device = Nothing
                    End If
                End If
            End If

            ' CONNETTI CALLANIA
            If _VG_CALLANIA_State Then
                ' An CALLANIA failure only shows a notice; startup continues without the
                ' device.
                Try
                    _CALLANIA_Device = New DISPOSITIVO_CALLANIACardManager()
                    _CALLANIA_Device.Inizializza(_VG_CALLANIA_NomeProvider, _VG_CALLANIA_PelralinDBConnection)
                Catch ex As Exception
                    Msg.Info("Connessione PELRALIN non riuscita.", True, 0)
                End Try
            End If

            ' BARRA DEL TITOLO
            With Me
                Dim titolo As String = ""
                ' ConfigurationManager.AppSettings returns Nothing for a missing key, which the &
                ' operator concatenates as an empty string.
                titolo = ConfigurationManager.AppSettings("caption") & " Ver. [" & ConfigurationManager.AppSettings("versione") & "] "

                ' Stays "?" for Nessuna_Versione or any value not listed.
                Dim edizione As String = "?"
                Select Case Guardian._Versione
                    Case Guardian.Versioni.Standard
                        edizione = "Standard"
                    Case Guardian.Versioni.Professional
                        edizione = "Professional"
                    Case Guardian.Versioni.Enterprise
                        edizione = "Enterprise"
                    Case Guardian.Versioni.Demo
                        edizione = "Demo"
                    Case Guardian.Versioni.Not_For_Resale
                        edizione = "Not For Resale"
                    Case Guardian.Versioni.Nessuna_Versione
                End Select

                titolo = titolo & "Ed. " & edizione & "   Tel. 012.345.67.89"

                ._stringaTitolo = titolo
                ._lblBarraTitolo.Text = ._stringaTitolo
            End With

            ' Overwrites the text just set with the date and time appended. Hours are not padded,
            ' so 9:05 on the 3rd of March shows as "03/03/yyyy - 9:05". The shown value is fixed
            ' at construction.
            _lblBarraTitolo.Text = _stringaTitolo & "    | " & F_Data.GetNomeGiorno(CByte(Now.DayOfWeek), 0) & ", " & Format(Now.Day, "00") & "/" & Format(Now.Month, "00") & "/" & Now.Year & " - " & Now.Hour & ":" & Format(Now.Minute, "00")

            'COMMENTARE QUESTA RIGA PER SPEGNERE IL SAFEPAY
            If _VG_SafePay_state = True Then
                A012_Scontrino1.CTRLREMOTO_ATTIVA_timerSafePay()
            End If

            'CONNETTI CASHLOGY
            If _VG_CASHLOGY_state Then
                Try
                    ' The connector process handle is kept in a global so other code can reach it.
                    _VG_CASHLOGY_processo = System.Diagnostics.Process.Start(_VG_CASHLOGY_ConnectorPath)

                    If _VG_CASHLOGY_SocketAlwaysOn Then
                        _VG_CASHLOGY_SocketTCPClient = New Cls_SocketTCPClient(_VG_CASHLOGY_SocketTCPClient_TimeOutResponse)
                    End If

                    'INIZIALIZZAZIONE LO DEVE FARE DA SE IN AUTONOMIA
                    Dim rispostaOK_CASHLOGY As String

                    ' Both branches send the same "#I#" request; they differ only in whether a
                    ' pre-built client is used or a standalone one with a 5 passed as its last
                    ' argument.
                    If _VG_CASHLOGY_SocketAlwaysOn = False Then
                        ' VARIANTE CHE ISTANZIA UN CLIENT SOCKET ATIPICO
                        rispostaOK_CASHLOGY = Cls_SocketTCPClient.INVIA_Indipendente(_VG_CASHLOGY_serverIP, _VG_CASHLOGY_serverPort, "#I#", 5)
                    Else
                        ' VARIANTE CHE USA UN CLIENT SOCKET PRE-ISTANZIATO AL CARICAMENTO DI RETAIL
                        rispostaOK_CASHLOGY = _VG_CASHLOGY_SocketTCPClient.INVIA(_VG_CASHLOGY_serverIP, _VG_CASHLOGY_serverPort, "#I#")
                    End If
                    ' The reply is split on '#'. For example "#0#" gives {"", "0", ""}, so
                    ' tk(1)="0" means success. A reply with no '#' makes tk(1) out of range, which
                    ' the catch below handles like any other failure.
                    Dim tk() As String = rispostaOK_CASHLOGY.Split(CChar("#"))

                    Select Case tk(1)
                        Case "0"
                            ' OK
                        Case Else
                            Throw New Exception("Inizializzazione CASHLOGY non riuscita")
                    End Select

                Catch ex As Exception
                    ' The real cause is traced here. A generic exception is then rethrown, so the
                    ' outer catch ends the program.
                    GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                    Throw New Exception("Inizializzazione CASHLOGY non riuscita")
                End Try
            End If

            If _VG_CashKeeper_Enable = True Then
                If B064_DispositivoCustomCashKeeper.STARTUP_DEVICE() = False Then
                    ' Declining closes the program through the outer catch. Accepting turns
                    ' CashKeeper off for this session only.
                    If Msg.Question("Inizializzazione CashKeeper non riuscita, avviare comunque?", True, 0) = False Then
                        Throw New Exception("Inizializzazione CashKeeper non riuscita")
                    Else
                        _VG_CashKeeper_Enable = False
                    End If
                End If
            End If

            ' Unlike CashKeeper, a CashGuard failure offers no choice to continue and is fatal.
            If _VG_CashGuard_Enable Then
                If B066_DispositivoCashGuard.STARTUP_DEVICE() = False Then
                    Throw New Exception("Connessione CashGuard non riuscita, verificare parametri di connessione")
                End If
            End If

            ' Same fatal handling as CashGuard.
            If _VG_VNEAutomaticCash_Enable Then
                If B068_DispositivoVNEAutomaticCash.STARTUP_DEVICE() = False Then
                    Throw New Exception("Connessione VNE AutomaticCash non riuscita, verificare parametri del servizio")
                End If
            End If

            ' IMPOSTA GRAFICA DEL PANNELLO DINAMICO ALL'AVVIO (INIZIALIZZAZIONE DAL MENU VENDITA)
            If Operatore._permessi.MAIN_VENDITA Then
                ' Without MAIN_VENDITA permission the window opens on the registry panel instead.
                ImpostaPannelloDinamico(StatiPanDin.VENDITA)
            Else
                ImpostaPannelloDinamico(StatiPanDin.ANAGRAFICHE)
            End If

            ' QUESTA FUNZIONE RISPONDE SOLO ALLE OPZIONI PRE-INSTALLATE
            KICKSTART()

            ' RENDI VISIBILE IL TASTO DI TEST SOLO SE NON SEI IN MODALITA' IN PRODUZIONE
            _btnTEST.Visible = (_VG_errMode <> 0) And (_VG_errMode <> -100) And (_VG_errMode <> 100)

            ' ATTIVA IL TIMER PER IL LOGOUT AUTOMATICO CAUSA INATTIVITA'
            If _VG_LOGOUT_AUTOMATICO > 0 Then
                ' Ticks every second, and only when an automatic logout time above zero is
                ' configured.
                With _timerInattivita
                    .Interval = 1000
                    .Enabled = True
                End With
            End If
            ' WEBUPDATE_INIZIALIZZA
            If _VG_WEBUPDATE_Enabled = True Then
                ' When the update feature is off, its indicator is hidden.
                WEBUPDATE_INIZIALIZZA()
            Else
                _pcbWEBUPDATE.Visible = False
            End If

            ' When a forced closure is reported, CFAuto runs as the last step of startup.
            If OLD_FUNCTION.forza_Chiusura_RT() Then
                CFAuto()
            End If

        Catch ex As Exception
            ' Every startup failure ends here: the error is traced and shown, then the program
            ' closes. Exceptions thrown on purpose above (CASHLOGY, CashKeeper declined,
            ' CashGuard, VNE, KICKSTART) are therefore fatal by design.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            ' Application.Exit asks message loops to close. End then stops execution at once, so
            ' the half-built form never returns to its caller.
            Application.Exit()
            End
        End Try

    End Sub
#End Region

#Region "Kickstart"
    ''' <summary>
    ''' Only "RISTO" and "SELRILIA" act; any other mode does nothing. The click handlers get
    ''' Nothing for sender and arguments, so they must not use them.
    ''' </summary>
    Public Sub KICKSTART()
        Dim e As Exception
        Try
            ' Any value other than the two listed falls through without action.
            Select Case _VG_KICKSTART_MODE
                Case "RISTO"
                    ' FAI ATTIVARE IL PULSANTE PER IF MODULO == RISTORANTE
                    If Guardian._Mod_RISTORANTE Then
                        ' Runs the restaurant button's handler directly, as if clicked, only when
                        ' the restaurant module is on.
                        _pbp_T01_Click(Nothing, Nothing)
                    End If

                Case "SELRILIA"
                    ' SELRILIA starts only when the PLAYA module is on and the rest-ticket option
                    ' is off.
                    If Guardian._Mod_PLAYA And Not _VG_SCONTRINO_RESTTICKET_Attiva Then
                        _pbp_X02_ClickPlus(Nothing, Nothing, False)
                    End If

            End Select

        Catch ex As Exception
            e = ex
            ' When called from the constructor, this rethrow lands in its outer catch and closes
            ' the program.
            Throw e
        End Try
    End Sub
#End Region

End Class
