' Generates the lines of a supplier order by running four stored procedures in a fixed order on
' one SQL connection: base tables, composite products, reorder quantities, and insertion into the
' order. The operator picks a sales-analysis date range, a calculation type, and coverage and
' delivery days. These are entered through paired minus/plus buttons and text boxes whose handlers
' keep private fields within bounds, and those fields plus control values become the procedure
' parameters. An interactive run goes through a BackgroundWorker that reports each stage to the UI
' and checks for cancellation between stages. Setting the write-only _esegui_ property instead
' runs the same sequence synchronously with no progress or cancellation. The form refuses to close
' until _chiudi is set, which happens only when the operator closes it while idle or after a
' successful interactive run.
Imports System.Data.SqlClient
Imports System.ComponentModel

Public Class A195_New_Ordini_GenerazioneAutomatica

    ''' <summary>
    ''' Created in the constructor from the form and its 539x662 design size on a 1024x768
    ''' reference, then disposed and set to Nothing in Me_FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "A195_New_Ordini_GenerazioneAutomatica"
    Private Const MSGPREFX As String = "0045" 'da appendere agli ID dei messaggi x costruirne a formare l'ID univoco.
    ''' <summary>
    ''' MDI container passed by the caller; when it is Nothing the form has no MdiParent and both
    ''' offsets are forced to 0 before they are added to the rescaler's title and border sizes.
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    ''' <summary>
    ''' Order and supplier codes are set only by the constructor and sent as NChar(16) parameters to
    ''' the procedures that take them.
    ''' </summary>
    Private _codOrdine As String = ""
    Private _codFornitore As String = ""
    Private _giorniChiusuraPeriodoConsiderato As Integer = 0
    ''' <summary>
    ''' Number of analysis days minus one, recomputed by both date handlers; for example 1 to 10
    ''' March gives 10 days and a maximum of 9 closing days.
    ''' </summary>
    Private _numMaxGiorniChiusuraPossibili As Integer = 0
    Private _giorniPerMediaVenduto As Integer = 1   'NUMERO DI GIORNI PER CALCOLO MEDIA
    Private _numMaxGiorniPerMediaVenduto As Integer = 365 'NUMERO MASSIMO DI GIORNI CONSIDERATI (UN ANNO INTERO)
    ''' <summary>
    ''' True while the day-count switch is checked; generaOrdine then takes coverage and supply days
    ''' from the numeric fields instead of the two date pickers.
    ''' </summary>
    Private _modalitaInserimentoGiorni As Boolean = False
    Private _tipoCalcolo As Integer = 1
    Private _DataInizio As DateTime = Nothing
    Private _DataFine As DateTime = Nothing
    ''' <summary>
    ''' These four values come from the constructor unchanged and are sent to the base-table and
    ''' insertion procedures as statistics days, price decimals, statistics-day type and the numeric
    ''' supplier-code check.
    ''' </summary>
    Private _ggVenditaStatistica As Integer = 0
    Private _decimaliPrz As Integer = 0
    Private _tipoGgVenditaStatistica As Boolean = False
    Private _codiciTabacchiSoloNumerici As Boolean = False

    ''' <summary>
    ''' Public flag set to True only by RunWorkerCompleted when the run ended cancelled, so the
    ''' caller can see that the operator aborted.
    ''' </summary>
    Public _abortfromOperatore As Boolean = False
    ''' <summary>
    ''' Gate read by FormClosing; any close request made while it is False is cancelled.
    ''' </summary>
    Private _chiudi As Boolean = False


    'NUOVI CAMPI 03/07/2013
    Private _giorniCoperturaOrdine As Integer = 0
    Private _giorniConsegnatoIl As Integer = 0
    ''' <summary>
    ''' Predicted closing days subtracted from coverage in date mode, bounded by
    ''' _maxGiorniChiusuraPrevista, which _DtpDurataOrdine_ValueChanged recomputes along with
    ''' resetting this field to 0.
    ''' </summary>
    Private _giorniChiusuraPrevista As Integer = 0
    Private _maxGiorniChiusuraPrevista As Integer = 1

    ''' <summary>
    ''' Set only to True, in DoWork, after the operator accepts the multi-company question; the
    ''' silent run always sends False instead.
    ''' </summary>
    Private _includiVenditeMultiAz As Boolean = False

    ''' <summary>
    ''' Set when generaOrdine had to switch the attach state on, so RunWorkerCompleted knows to
    ''' switch it back.
    ''' </summary>
    Private _attivazioneEffettuata As Boolean = False

    Private _generaDaLista As Boolean = False 'GENERA DA LISTA AUTOMATICA
    ''' <summary>
    ''' Read only by the silent run; the interactive run sends the _chkConsideraOrdiniInRicezione
    ''' checkbox instead.
    ''' </summary>
    Private _includiQtaProdottiInRicezione As Boolean = False
    Public WriteOnly Property _generaDaLista_ As Boolean
        Set(value As Boolean)
            _generaDaLista = value
        End Set
    End Property

    Public WriteOnly Property _tipoCalcolo_ As Integer
        Set(value As Integer)
            _tipoCalcolo = value
        End Set
    End Property

    Public WriteOnly Property _includiQtaProdottiInRicezione_ As Boolean
        Set(value As Boolean)
            _includiQtaProdottiInRicezione = value
        End Set
    End Property

    ''' <summary>
    ''' Setting True runs the whole generation synchronously on the caller's thread, so the other
    ''' write-only properties must be set before this one; setting False does nothing.
    ''' </summary>
    Public WriteOnly Property _esegui_ As Boolean
        Set(value As Boolean)
            If value Then
                'ESEGUI LA GENERAZIONE SILENTE PER AUTOMATISMI
                generaOrdineSilente()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Steps run in this order: controls are created, then size and position are set, then the
    ''' rescaler is built from those offsets, then passed values are stored and the status
    ''' indicators hidden. Any exception is reported, and the form stays half-initialised.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal codOrdine As String, ByVal codfornitore As String, _
                   ByVal ggVenditaStatistica As Integer, ByVal decimaliPrz As Integer, ByVal tipoGgVenditaStatistica As Boolean, ByVal aumentoOrdinePerc As Decimal, ByVal codiciTabacchiSoloNumerici As Boolean)
        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            Me.InitializeComponent()

            _chiamante = chiamante

            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                .Width = 539
                .Height = 662
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
            End With

            With Me
                .Location = New System.Drawing.Point(250, 45)
                ' With no MDI container the offsets are zeroed so the rescaler below adds nothing
                ' to the title height and border width.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            With Me
                ._CLSrescaleForm = New RidimensionamentoForm(Me, 1024D, 768D,
                                                          (Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + ._offsetMDIY), (Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + ._offsetMDIX),
                                                          Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, Libreria_Impostazioni._VG_SCALING_offsetFonts, Libreria_Impostazioni._VG_SCALING_antisbordo, _
                                                          539D, 662D)
            End With

            '-------------------------------------------------------
            'ricarica eventuali immagini di risorsa
            '-------------------------------------------------------
            'CARICAMENTO DELLE IMMAGINI
            CaricaImmagini()
            'CARICAMENTO DEI TESTI
            CaricaTesti()

            'Proporzionatura modalita avanzata
            If Libreria_Impostazioni._VG_errMode = 144 Then
                Me.Width = 980
            End If

            '---------------------------------------------------------------------------------

            ''''' CARICA VARIABILI PASSATE

            _codOrdine = codOrdine
            _codFornitore = codfornitore
            _ggVenditaStatistica = ggVenditaStatistica
            _decimaliPrz = decimaliPrz
            _tipoGgVenditaStatistica = tipoGgVenditaStatistica
            ' Shown with two decimals in the current culture; generaOrdine later reads it back
            ' with CDec and sends it as @aumentoPerc.
            Me._txtPLUS_AumentoPerc.Text = String.Format("{0:F2}", aumentoOrdinePerc)
            ' The spending limit starts at zero formatted the same way and is sent as
            ' @spesaMassima.
            Me._txtPLUS_Fido.Text = String.Format("{0:F2}", 0)
            _codiciTabacchiSoloNumerici = codiciTabacchiSoloNumerici

            '''''' SETTINGS
            startControls()

        Catch ex As Exception
            '' GESTIONE ERRORE ''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        End Try
    End Sub

    ''' <summary>
    ''' CARICAMENTO IMMAGINI
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            '' GESTIONE ERRORE ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        End Try
    End Sub

    ''' <summary>
    ''' RICARICA I TESTI DA DIZIONARIO
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaTesti()
        Try
        Catch ex As Exception
            '' GESTIONE ERRORE ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        End Try

    End Sub

    Private Sub Me_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try

            '' closing della form tramite l'oggetto _CLSrescaleForm
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' A False result from the cleanup call is turned into an exception so the catch below
            ' reports it.
            If Not F_Application.Clean_GC() Then Throw New Exception("Error on cleaning GC.")

        Catch ex As Exception
            '' GESTIONE ERRORE ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        End Try
    End Sub

    Private Sub bnAnnulla_Click(sender As System.Object, e As System.EventArgs) Handles _bnAnnulla.Click
        Try


            'SE STA FACENDO BACKGROUND
            If (DirectCast(sender, Button).Text = "ANNULLA") Then
                ' Cancellation is only requested if the worker allows it; while busy the button is
                ' disabled so CancelAsync is not sent twice, and the outcome appears later in
                ' RunWorkerCompleted.
                If (_bgwGeneraOrdine.WorkerSupportsCancellation = True) Then
                    'SI PUO' CANCELLARE CONTROLLO SE E' BUSY
                    If _bgwGeneraOrdine.IsBusy Then
                        'SI STA ANNULLANDO IL PROCESSO
                        _lbl_Msg.Visible = True
                        _bnAnnulla.Enabled = False

                        'Richiede la cancellazione al thread in BGW
                        _bgwGeneraOrdine.CancelAsync()
                    Else
                        ' When nothing is running the cancel turns into a close button and Esegui
                        ' is disabled, so no new run can start from this state.
                        _bnAnnulla.Enabled = True
                        _bnAnnulla.Text = "CHIUDI"
                        _bnEsegui.Enabled = False
                    End If
                End If
            Else
                ' Closing is refused while a run is in progress; _chiudi must be set before Close
                ' or FormClosing cancels it.
                If Not _bgwGeneraOrdine.IsBusy Then
                    _chiudi = True
                    Me.Close()
                End If
            End If

        Catch ex As Exception
            '' GESTIONE ERRORE ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        End Try

    End Sub

    Private Sub A195_New_Ordini_GenerazioneAutomatica_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This also blocks the title-bar close button, so the form can only be closed through
        ' _bnAnnulla or automatically after a successful run.
        If Not _chiudi Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Hides every stage indicator and label so that ProgressChanged can reveal them one stage at a
    ''' time.
    ''' </summary>
    Private Sub startControls()
        Try

            '########################################################
            '###### NASCONDO LE BARRE COLORATE PER LO STATO
            '########################################################
            _pct_Comp.Visible = False
            _pct_Ins.Visible = False
            _pcb_Stat.Visible = False
            _pct_Qta.Visible = False
            _pct_ok_comp.Visible = False
            _pct_ok_ins.Visible = False
            _pct_ok_Stat.Visible = False
            _pct_ok_qta.Visible = False
            _lbl_Msg.Visible = False
            Label1.Visible = False
            Label2.Visible = False
            Label3.Visible = False
            Label4.Visible = False

        Catch ex As Exception
            '' GESTIONE ERRORE ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        End Try
    End Sub

#Region "CONTROLLO DATA E ANALISI DI CHIUSURA ATTIVITA"

    ''' <summary>
    ''' Recomputes the closing-day limit whenever the end date changes; the chosen closing days drop
    ''' to 0 so they cannot exceed the new limit.
    ''' </summary>
    Private Sub _dtpDataFine_ValueChanged(sender As Object, e As EventArgs) Handles _dtpDataFine.ValueChanged

        _giorniChiusuraPeriodoConsiderato = 0
        _txtGiorniChiusuraPeriodoConsiderato.Text = "0"

        Dim DataPartenza As DateTime = Me._dtpDataInizio.Value
        ' The comparison uses the full date-and-time text, so only identical values take this
        ' branch; the same day with different times goes to the else branch and gives 1 day with a
        ' limit of 0.
        If DataPartenza.ToString() = Me._dtpDataFine.Value.ToString() Then
            _numMaxGiorniChiusuraPossibili = 0
            _lblGiorniVendite.Text = "gg 1"
        Else
            ' Both dates are cut to midnight so the time of day does not change the count.
            Dim DataInizioAnalisi As Date = New Date(Year(Me._dtpDataInizio.Value), Month(Me._dtpDataInizio.Value), DateAndTime.Day(Me._dtpDataInizio.Value), 0, 0, 0)
            Dim DataFineAnalisi As Date = New Date(Year(Me._dtpDataFine.Value), Month(Me._dtpDataFine.Value), DateAndTime.Day(Me._dtpDataFine.Value), 0, 0, 0)

            ' Inclusive day count: 1 March to 10 March gives a DateDiff of 9 plus 1, so 10 days
            ' and a limit of 9. An end date before the start gives 0 or less and the else branch.
            Dim numeroGiorni As Integer = CInt(DateDiff(DateInterval.Day, DataInizioAnalisi, DataFineAnalisi, vbSunday, vbFirstJan1)) + 1
            If numeroGiorni > 0 Then
                _numMaxGiorniChiusuraPossibili = numeroGiorni - 1
                _lblGiorniVendite.Text = "gg " & numeroGiorni.ToString
            Else
                _numMaxGiorniChiusuraPossibili = 0
                _lblGiorniVendite.Text = "gg " & 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the end-date handler line for line, so both handlers must be changed together to
    ''' keep the limit consistent.
    ''' </summary>
    Private Sub _dtpDataInizio_ValueChanged(sender As Object, e As EventArgs) Handles _dtpDataInizio.ValueChanged

        _giorniChiusuraPeriodoConsiderato = 0
        _txtGiorniChiusuraPeriodoConsiderato.Text = "0"

        Dim DataPartenza As DateTime = Me._dtpDataInizio.Value
        If DataPartenza.ToString() = Me._dtpDataFine.Value.ToString() Then
            _numMaxGiorniChiusuraPossibili = 0
            _lblGiorniVendite.Text = "gg 1"
        Else
            Dim DataInizioAnalisi As Date = New Date(Year(Me._dtpDataInizio.Value), Month(Me._dtpDataInizio.Value), DateAndTime.Day(Me._dtpDataInizio.Value), 0, 0, 0)
            Dim DataFineAnalisi As Date = New Date(Year(Me._dtpDataFine.Value), Month(Me._dtpDataFine.Value), DateAndTime.Day(Me._dtpDataFine.Value), 0, 0, 0)

            Dim numeroGiorni As Integer = CInt(DateDiff(DateInterval.Day, DataInizioAnalisi, DataFineAnalisi, vbSunday, vbFirstJan1)) + 1
            If numeroGiorni > 0 Then
                _numMaxGiorniChiusuraPossibili = numeroGiorni - 1
                _lblGiorniVendite.Text = "gg " & numeroGiorni.ToString()
            Else
                _numMaxGiorniChiusuraPossibili = 0
                _lblGiorniVendite.Text = "gg " & 0
            End If
        End If
    End Sub

    Private Sub _bnMeno_Click(sender As Object, e As EventArgs) Handles _bnMeno.Click
        ' Lower bound is 0; the upper bound is enforced by the plus button and the lost-focus
        ' handler.
        If _giorniChiusuraPeriodoConsiderato > 0 Then
            _giorniChiusuraPeriodoConsiderato -= 1
            _txtGiorniChiusuraPeriodoConsiderato.Text = _giorniChiusuraPeriodoConsiderato.ToString
        End If
    End Sub

    Private Sub _bnPiu_Click(sender As Object, e As EventArgs) Handles _bnPiu.Click
        ' Cannot exceed the analysis days minus one, so at least one day of the period always
        ' remains.
        If _giorniChiusuraPeriodoConsiderato < _numMaxGiorniChiusuraPossibili Then
            _giorniChiusuraPeriodoConsiderato += 1
            _txtGiorniChiusuraPeriodoConsiderato.Text = _giorniChiusuraPeriodoConsiderato.ToString
        End If
    End Sub

    Private Sub _txtGiorniChiusuraPeriodoConsiderato_LostFocus(sender As Object, e As EventArgs) Handles _txtGiorniChiusuraPeriodoConsiderato.LostFocus
        Try
            ' Non-numeric text throws here and is swallowed; values outside 0 to the limit are
            ' ignored. In both cases the Finally rewrites the box with the last accepted value, so
            ' invalid input reverts.
            Dim giorni As Integer = Integer.Parse(_txtGiorniChiusuraPeriodoConsiderato.Text)

            If (giorni >= 0) And (giorni <= _numMaxGiorniChiusuraPossibili) Then
                _giorniChiusuraPeriodoConsiderato = giorni
            End If
        Catch ex As Exception

        Finally
            _txtGiorniChiusuraPeriodoConsiderato.Text = _giorniChiusuraPeriodoConsiderato.ToString
        End Try
    End Sub

#End Region

#Region "CONTROLLO TIPO CALCOLO RIORDINO"

    ''' <summary>
    ''' CheckedChanged fires on both the radio that gains the check and the one that loses it; the
    ''' else branch restores the dark background on the one just deselected.
    ''' </summary>
    Private Sub _rdbVenduto_CheckedChanged(sender As Object, e As EventArgs) Handles _rdbVenduto.CheckedChanged
        Dim coloreSeleziona As Color = Color.FromArgb(255, 255, 128, 128)
        If _rdbVenduto.Checked Then
            _rdbVenduto.BackColor = coloreSeleziona
            _lblDescrizioneCalcolo.Text = Localizzazione._DG("00450507")
            _bnMenoGiorniVenduto.Enabled = False
            _bnPiuGiorniVenduto.Enabled = False
            ' Selecting sold mode fixes the average days at 1 and locks the day controls and the
            ' requirement group, then sends type 1.
            _txtGiorniVenduto.Text = CStr(1)
            _giorniPerMediaVenduto = 1
            _txtGiorniVenduto.Enabled = False
            _tipoCalcolo = 1
            _gbFabbisogno.Enabled = False

            _txtPLUS_AumentoPerc.Enabled = True

        Else
            _rdbVenduto.BackColor = SystemColors.ControlDarkDark
        End If
    End Sub

    ''' <summary>
    ''' Average-sold mode is the only one that enables the day buttons and text box, starting from 1
    ''' day and sending type 2.
    ''' </summary>
    Private Sub _rdbVendutoMedio_CheckedChanged(sender As Object, e As EventArgs) Handles _rdbVendutoMedio.CheckedChanged
        Dim coloreSeleziona As Color = Color.FromArgb(255, 255, 128, 128)
        If _rdbVendutoMedio.Checked Then
            _rdbVendutoMedio.BackColor = coloreSeleziona
            _lblDescrizioneCalcolo.Text = Localizzazione._DG("00450508")
            _bnMenoGiorniVenduto.Enabled = True
            _bnPiuGiorniVenduto.Enabled = True
            _txtGiorniVenduto.Text = CStr(1)
            _giorniPerMediaVenduto = 1
            _txtGiorniVenduto.Enabled = True
            _tipoCalcolo = 2
            _gbFabbisogno.Enabled = False

            _txtPLUS_AumentoPerc.Enabled = True
        Else
            _rdbVendutoMedio.BackColor = SystemColors.ControlDarkDark
        End If
    End Sub

    ''' <summary>
    ''' The optimised mode sends type 0 and is the only mode that enables the _gbFabbisogno group.
    ''' </summary>
    Private Sub _rdbOttimizzato_CheckedChanged(sender As Object, e As EventArgs) Handles _rdbOttimizzato.CheckedChanged
        Dim coloreSeleziona As Color = Color.FromArgb(255, 255, 128, 128)
        If _rdbOttimizzato.Checked Then
            _rdbOttimizzato.BackColor = coloreSeleziona
            Me._lblDescrizioneCalcolo.Text = Localizzazione._DG("00450509") & vbCrLf & Localizzazione._DG("00450510")
            _bnMenoGiorniVenduto.Enabled = False
            _bnPiuGiorniVenduto.Enabled = False
            _txtGiorniVenduto.Text = CStr(1)
            _giorniPerMediaVenduto = 1
            _txtGiorniVenduto.Enabled = False
            _tipoCalcolo = 0

            _gbFabbisogno.Enabled = True
        Else
            _rdbOttimizzato.BackColor = SystemColors.ControlDarkDark
        End If
    End Sub

    Private Sub _bnMenoGiorniVenduto_Click(sender As Object, e As EventArgs) Handles _bnMenoGiorniVenduto.Click
        ' Buttons keep the average days between 1 and _numMaxGiorniPerMediaVenduto (365).
        If _giorniPerMediaVenduto > 1 Then
            _giorniPerMediaVenduto -= 1
            _txtGiorniVenduto.Text = _giorniPerMediaVenduto.ToString
        End If
    End Sub

    Private Sub _bnPiuGiorniVenduto_Click(sender As Object, e As EventArgs) Handles _bnPiuGiorniVenduto.Click
        If _giorniPerMediaVenduto < _numMaxGiorniPerMediaVenduto Then
            _giorniPerMediaVenduto += 1
            _txtGiorniVenduto.Text = _giorniPerMediaVenduto.ToString
        End If
    End Sub

    Private Sub _txtGiorniVenduto_LostFocus(sender As Object, e As EventArgs) Handles _txtGiorniVenduto.LostFocus
        Try
            ' Typed values from 0 up to the maximum are accepted; anything else, including
            ' non-numeric text, reverts in the Finally to the last accepted value.
            Dim giorni As Integer = Integer.Parse(_txtGiorniVenduto.Text)

            If giorni >= 0 And giorni <= _numMaxGiorniPerMediaVenduto Then
                _giorniPerMediaVenduto = giorni
            End If
        Catch ex As Exception

        Finally
            _txtGiorniVenduto.Text = _giorniPerMediaVenduto.ToString
        End Try
    End Sub

#End Region

#Region "CALCOLO PARAMETRICO"

    ''' <summary>
    ''' Switches between day-count entry, which shows the numeric coverage and delivery controls,
    ''' and date entry, which shows the two date pickers and the predicted-closing controls.
    ''' </summary>
    Private Sub _chkSwitchModeGiorni_CheckedChanged(sender As Object, e As EventArgs) Handles _chkSwitchModeGiorni.CheckedChanged
        If _chkSwitchModeGiorni.Checked Then
            _modalitaInserimentoGiorni = True
            _bnMenoCoperturaOrdine.Visible = True
            _bnPiuCoperturaOrdine.Visible = True
            _txtGiorniCoperturaOrdine.Visible = True

            _bnMenoConsegnatoIl.Visible = True
            _bnPiuConsegnatoIl.Visible = True
            _txtGiorniConsegnatoIl.Visible = True

            _DtpDurataOrdine.Visible = False
            _DtpConsegnaOrdine.Visible = False
            _lblDataOrdinatoFinoa.Text = Localizzazione._DG("00450511")
            _lblDescOrdinatoFinoa.Visible = False
            _lblDataConsegnaOrdine.Text = Localizzazione._DG("00450512")
            _lblDescDataConsegnaOrdine.Visible = False

            _lblGiorniCopertura.Visible = False
            _lblGiorniConsegna.Visible = False

            ' Predicted closing days are only adjustable in date mode, because day-count mode
            ' takes coverage directly and never subtracts them.
            AbilitaGroupBoxGiorniApertura(False)
        Else
            _modalitaInserimentoGiorni = False
            _bnMenoCoperturaOrdine.Visible = False
            _bnPiuCoperturaOrdine.Visible = False
            _txtGiorniCoperturaOrdine.Visible = False

            _bnMenoConsegnatoIl.Visible = False
            _bnPiuConsegnatoIl.Visible = False
            _txtGiorniConsegnatoIl.Visible = False

            _DtpDurataOrdine.Visible = True
            _DtpConsegnaOrdine.Visible = True
            _lblDataOrdinatoFinoa.Text = Localizzazione._DG("00450513")
            _lblDescOrdinatoFinoa.Visible = True
            _lblDataConsegnaOrdine.Text = Localizzazione._DG("00450514")
            _lblDescDataConsegnaOrdine.Visible = True

            _lblGiorniCopertura.Visible = True
            _lblGiorniConsegna.Visible = True

            AbilitaGroupBoxGiorniApertura(True)
        End If
    End Sub

    Private Sub _DtpDurataOrdine_ValueChanged(sender As Object, e As EventArgs) Handles _DtpDurataOrdine.ValueChanged
        Try
            ' Changing the coverage end date resets the predicted closing days so they cannot
            ' exceed the new maximum.
            _txtChiusuraPrevista.Text = "0"
            _giorniChiusuraPrevista = 0
            _maxGiorniChiusuraPrevista = 1

            ' Inclusive count from today: with today on the 10th and the picker on the 15th,
            ' DateDiff gives 5 plus 1, so 6 days and a closing maximum of 6. A past date gives 0
            ' or less and a maximum of 0.
            Dim numeroGiorni As Integer = CInt(DateDiff(DateInterval.Day, Today, Me._DtpDurataOrdine.Value.Date, vbSunday, vbFirstJan1) + 1)
            If numeroGiorni > 0 Then
                _lblGiorniCopertura.Text = Localizzazione._DG("00450515") & numeroGiorni.ToString
                _maxGiorniChiusuraPrevista = numeroGiorni
            Else
                _lblGiorniCopertura.Text = Localizzazione._DG("00450516")
                _maxGiorniChiusuraPrevista = 0
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _DtpConsegnaOrdine_ValueChanged(sender As Object, e As EventArgs) Handles _DtpConsegnaOrdine.ValueChanged
        Try
            ' Unlike coverage, delivery is not inclusive: today gives 0 and the second label,
            ' tomorrow gives 1.
            Dim numeroGiorni As Integer = CInt(DateDiff(DateInterval.Day, Today, Me._DtpConsegnaOrdine.Value.Date, vbSunday, vbFirstJan1))
            If numeroGiorni > 0 Then
                _lblGiorniConsegna.Text = Localizzazione._DG("00450517") & numeroGiorni.ToString
            Else
                _lblGiorniConsegna.Text = Localizzazione._DG("00450518")
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnMenoCoperturaOrdine_Click(sender As Object, e As EventArgs) Handles _bnMenoCoperturaOrdine.Click
        ' Coverage days floor at 0; the plus button has no upper limit.
        If _giorniCoperturaOrdine > 0 Then
            _giorniCoperturaOrdine -= 1
            _txtGiorniCoperturaOrdine.Text = _giorniCoperturaOrdine.ToString
        End If
    End Sub

    Private Sub _bnPiuCoperturaOrdine_Click(sender As Object, e As EventArgs) Handles _bnPiuCoperturaOrdine.Click
        _giorniCoperturaOrdine += 1
        _txtGiorniCoperturaOrdine.Text = _giorniCoperturaOrdine.ToString
    End Sub

    Private Sub _txtGiorniCoperturaOrdine_LostFocus(sender As Object, e As EventArgs) Handles _txtGiorniCoperturaOrdine.LostFocus
        Try
            ' Any non-negative integer is accepted; negative or non-numeric text reverts to the
            ' last accepted value in the Finally.
            Dim giorni As Integer = Integer.Parse(_txtGiorniCoperturaOrdine.Text)

            If giorni >= 0 Then
                _giorniCoperturaOrdine = giorni
            End If
        Catch ex As Exception

        Finally
            _txtGiorniCoperturaOrdine.Text = _giorniCoperturaOrdine.ToString
        End Try
    End Sub

    Private Sub _bnMenoConsegnatoIl_Click(sender As Object, e As EventArgs) Handles _bnMenoConsegnatoIl.Click
        ' Same bounds as coverage: floor at 0, no upper limit.
        If _giorniConsegnatoIl > 0 Then
            _giorniConsegnatoIl -= 1
            _txtGiorniConsegnatoIl.Text = _giorniConsegnatoIl.ToString
        End If
    End Sub

    Private Sub _bnPiuConsegnatoIl_Click(sender As Object, e As EventArgs) Handles _bnPiuConsegnatoIl.Click
        _giorniConsegnatoIl += 1
        _txtGiorniConsegnatoIl.Text = _giorniConsegnatoIl.ToString
    End Sub

    Private Sub _txtGiorniConsegnatoIl_LostFocus(sender As Object, e As EventArgs) Handles _txtGiorniConsegnatoIl.LostFocus
        Try
            ' Negative or non-numeric input reverts in the Finally to the stored delivery days.
            Dim giorni As Integer = Integer.Parse(_txtGiorniConsegnatoIl.Text)

            If giorni >= 0 Then
                _giorniConsegnatoIl = giorni
            End If
        Catch ex As Exception

        Finally
            _txtGiorniConsegnatoIl.Text = _giorniConsegnatoIl.ToString
        End Try
    End Sub

    Private Sub _bnMenoChiusuraPrevista_Click(sender As Object, e As EventArgs) Handles _bnMenoChiusuraPrevista.Click
        ' Bounded between 0 and _maxGiorniChiusuraPrevista, which the coverage date picker sets.
        If _giorniChiusuraPrevista > 0 Then
            _giorniChiusuraPrevista -= 1
            _txtChiusuraPrevista.Text = _giorniChiusuraPrevista.ToString
        End If
    End Sub

    Private Sub _bnPiuChiusuraPrevista_Click(sender As Object, e As EventArgs) Handles _bnPiuChiusuraPrevista.Click
        If _giorniChiusuraPrevista < _maxGiorniChiusuraPrevista Then
            _giorniChiusuraPrevista += 1
            _txtChiusuraPrevista.Text = _giorniChiusuraPrevista.ToString
        End If
    End Sub

    Private Sub _txtChiusuraPrevista_LostFocus(sender As Object, e As EventArgs) Handles _txtChiusuraPrevista.LostFocus
        Try
            ' Accepted only within 0 to the current maximum; otherwise the Finally restores the
            ' previous value.
            Dim giorni As Integer = Integer.Parse(_txtChiusuraPrevista.Text)

            If (giorni >= 0) And (giorni <= _maxGiorniChiusuraPrevista) Then
                _giorniChiusuraPrevista = giorni
            End If
        Catch ex As Exception

        Finally
            _txtChiusuraPrevista.Text = _giorniChiusuraPrevista.ToString
        End Try
    End Sub

    ''' <summary>
    ''' Shows or hides the four predicted-closing controls together; called with False in day-count
    ''' mode and True in date mode.
    ''' </summary>
    Private Sub AbilitaGroupBoxGiorniApertura(abilita As Boolean)
        If abilita Then
            _lblChiusuraPrevista.Visible = True
            _bnPiuChiusuraPrevista.Visible = True
            _bnMenoChiusuraPrevista.Visible = True
            _txtChiusuraPrevista.Visible = True
        Else
            _lblChiusuraPrevista.Visible = False
            _bnPiuChiusuraPrevista.Visible = False
            _bnMenoChiusuraPrevista.Visible = False
            _txtChiusuraPrevista.Visible = False
        End If
    End Sub

#End Region

    Private Sub _txtPLUS_Fido_LostFocus(sender As Object, e As EventArgs) Handles _txtPLUS_Fido.LostFocus
        Try
            ' A blank field becomes "0" so the CDec conversion during generation receives a
            ' number.
            If Trim(Me._txtPLUS_Fido.Text) = "" Then
                Me._txtPLUS_Fido.Text = "0"
            End If

        Catch ex As Exception
            '' GESTIONE ERRORE ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        End Try
    End Sub

    Private Sub _txtPLUS_AumentoPerc_LostFocus(sender As Object, e As EventArgs) Handles _txtPLUS_AumentoPerc.LostFocus
        Try
            ' Same blank-to-zero rule as the spending limit, for the percentage increase.
            If Trim(Me._txtPLUS_AumentoPerc.Text) = "" Then
                Me._txtPLUS_AumentoPerc.Text = "0"
            End If
        Catch ex As Exception
            '' GESTIONE ERRORE ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        End Try
    End Sub

#Region "GENERAZIONE ORDINE GenerazioneOrdineAutomatica"

    Private Sub _bnEsegui_Click(sender As System.Object, e As System.EventArgs) Handles _bnEsegui.Click
        Try

            ' RunWorkerAsync throws if the worker is already busy, so the check also ignores
            ' repeated clicks during a run.
            If Not _bgwGeneraOrdine.IsBusy Then
                _bgwGeneraOrdine.RunWorkerAsync()

                _bnEsegui.Enabled = False
                _bnAnnulla.Text = "ANNULLA"
            End If


        Catch ex As Exception
            '' GESTIONE ERRORE ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        End Try
    End Sub

    Private Sub _bgwGeneraOrdine_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles _bgwGeneraOrdine.DoWork
        Try

            ' Runs on the worker thread before any database stage; on the multi-company central
            ' station the operator chooses whether peripheral sales are included.
            If isCentraleForMultiAz() Then
                'SE SONO NELLA POS CENTRALE CHIEDO SE VOGLIONO INCLUDERE LE VENDITE DELLE AZ.PERIFERICHE 
                If Msg.Question("Essendo la postazione centrale del circuito MultiAzienda, si desidera includere nel calcolo Automatico anche le vendite delle Az. Periferiche ?", True) Then
                    _includiVenditeMultiAz = True
                End If
            End If

            'ATTIVO LA THREAD PER L'INSERT IN BACKGROUND...
            Dim worker As BackgroundWorker = TryCast(sender, BackgroundWorker)
            ' The worker is passed along so generaOrdine can check CancellationPending and report
            ' stages; e.Cancel is set there and read in RunWorkerCompleted as e.Cancelled.
            generaOrdine(worker, e)

        Catch ex As Exception
            '' GESTIONE ERRORE ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        End Try
    End Sub

    Private Sub generaOrdine(ByVal worker As BackgroundWorker, ByVal e As DoWorkEventArgs)
        Dim _ATTACH_era_Attached As Boolean = False
        Dim cn As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Try

            ' If the station is already attached nothing changes; otherwise the switch is
            ' attempted and _attivazioneEffettuata records that RunWorkerCompleted must switch it
            ' back.
            If DBG_COMMON.INFOSEC_GetAttachState(AppParameters.Postazione) Then
                _ATTACH_era_Attached = True
            ElseIf DBG_COMMON.INFOSEC_SwitchAttachDetach(AppParameters.Postazione) Then
                _attivazioneEffettuata = True
            End If

            ' If the station is still not attached the method returns before opening the
            ' connection; the Finally still runs KillConn on the unopened connection.
            If Not DBG_COMMON.INFOSEC_GetAttachState(AppParameters.Postazione) Then Exit Sub 'deve uscire senza errori .. 

            'CALCOLO DI GG DI COPERTURA x ORDINI E GG APPROVIGIONAMENTO
            Dim giorniCopertura As Integer = 0
            Dim ggApprovigionamento As Integer = 0


            ' Day-count mode uses the numeric fields as they are; date mode derives both values
            ' from the pickers.
            If _modalitaInserimentoGiorni Then
                giorniCopertura = Me._giorniCoperturaOrdine
                ggApprovigionamento = Me._giorniConsegnatoIl
            Else
                ' Coverage is inclusive days to the coverage date minus predicted closing days:
                ' today the 10th, picker the 15th and 2 closing days give 5 minus 2 plus 1, so 4.
                giorniCopertura = CInt(DateDiff(DateInterval.Day, Today, Me._DtpDurataOrdine.Value.Date, vbSunday, vbFirstJan1) - Me._giorniChiusuraPrevista + 1)
                ' Supply days are not inclusive: a delivery date two days from today gives 2.
                ggApprovigionamento = CInt(DateDiff(DateInterval.Day, Today, Me._DtpConsegnaOrdine.Value.Date, vbSunday, vbFirstJan1))
            End If

            ' One connection is opened for all four stages, and the Finally releases it whatever
            ' the outcome.
            cn.ConnectionString = GestioneDB.CNS()
            cn.Open()

            '############################################################################################
            '########### CREO LE TABELLE DI APPOGGIO NECESSARIE IN FUNZIONE AI PARAMETRI IMMESSI ########
            '############################################################################################
            Dim par_A(0 To 9) As SqlParameter

            par_A(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            par_A(1) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            ' Picker values are sent with their time part; SmallDateTime keeps minute precision
            ' and limits dates to its own range.
            par_A(2) = GestioneDB.GetPar__IN("@datainizio", Me._dtpDataInizio.Value, SqlDbType.SmallDateTime)
            par_A(3) = GestioneDB.GetPar__IN("@datafine", Me._dtpDataFine.Value, SqlDbType.SmallDateTime)
            par_A(4) = GestioneDB.GetPar__IN("@codfornitore", _codFornitore, SqlDbType.NChar, 16)
            par_A(5) = GestioneDB.GetPar__IN("@ggStatistica", _ggVenditaStatistica, SqlDbType.Int)

            par_A(6) = GestioneDB.GetPar__IN("@riordinaTutti", _chk_RiordinaTutti.Checked, SqlDbType.Bit)

            par_A(7) = GestioneDB.GetPar__IN("@generaDaLista", _generaDaLista, SqlDbType.Bit)

            par_A(8) = GestioneDB.GetPar__IN("@keyAz", AppParameters.Azienda, SqlDbType.NChar, 3)
            ' Sends whatever the operator answered in DoWork, or False when the station is not
            ' central or the answer was no.
            par_A(9) = GestioneDB.GetPar__IN("@includiVenditeMultiAz", _includiVenditeMultiAz, SqlDbType.Bit)

            ' CancellationPending stays True once CancelAsync is called, so after a cancel this
            ' check and each one below skips its stage and marks e.Cancel.
            If worker.CancellationPending Then
                e.Cancel = True
            Else
                ' ReportProgress requires WorkerReportsProgress on the worker; the stage number 0
                ' to 3 is used as a code, not a percentage, and ProgressChanged maps it to the
                ' indicators.
                worker.ReportProgress(0)
                System.Threading.Thread.Sleep(10)

                ' Each stage runs to completion on the worker thread; a cancel request only takes
                ' effect at the next check.
                GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_NEW_ORDINI_GENERAZIONE_CREAZIONE_TABELLE_BASI", par_A)
            End If


            '############################################################################################
            '########### GESTISCO I PRODOTTI COMPOSTI ###################################################
            '############################################################################################
            Dim par_B(0 To 1) As SqlParameter

            par_B(0) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            par_B(1) = GestioneDB.GetPar__IN("@codfornitore", _codFornitore, SqlDbType.NChar, 16)

            If worker.CancellationPending Then
                e.Cancel = True
            Else
                worker.ReportProgress(1)
                System.Threading.Thread.Sleep(10)

                GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_NEW_ORDINI_GENERAZIONE_GESTIONE_COMPOSTI", par_B)
            End If


            '############################################################################################
            '########### CALCOLA LA QUANTITA DA RIORDINARE ##############################################
            '############################################################################################
            Dim par_C(0 To 13) As SqlParameter

            par_C(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            par_C(1) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            par_C(2) = GestioneDB.GetPar__IN("@datainizio", Me._dtpDataInizio.Value, SqlDbType.SmallDateTime)
            par_C(3) = GestioneDB.GetPar__IN("@datafine", Me._dtpDataFine.Value, SqlDbType.SmallDateTime)
            par_C(4) = GestioneDB.GetPar__IN("@codfornitore", _codFornitore, SqlDbType.NChar, 16)
            par_C(5) = GestioneDB.GetPar__IN("@giornichiusuraperiodo", _giorniChiusuraPeriodoConsiderato, SqlDbType.Int)
            par_C(6) = GestioneDB.GetPar__IN("@vendutoMediaParametrico", _tipoCalcolo, SqlDbType.TinyInt)

            ' CDec parses the field in the current culture; text that does not convert throws and
            ' skips the remaining stages through the catch below.
            par_C(7) = GestioneDB.GetParDecimal__IN("@spesaMassima", CDec(Me._txtPLUS_Fido.Text), 18, 9)
            par_C(8) = GestioneDB.GetPar__IN("@giorniPerMediaVenduto", _giorniPerMediaVenduto, SqlDbType.Int)
            par_C(9) = GestioneDB.GetPar__IN("@ggApprovigionamento", ggApprovigionamento, SqlDbType.Int)

            par_C(10) = GestioneDB.GetPar__IN("@noScortaSicurezza", _chkByPassScortaSicurezza.Checked, SqlDbType.Bit)
            ' Coverage is computed as an integer but declared as a Float parameter.
            par_C(11) = GestioneDB.GetPar__IN("@ggFabbisogno", giorniCopertura, SqlDbType.Float)
            par_C(12) = GestioneDB.GetParDecimal__IN("@aumentoPerc", CDec(Me._txtPLUS_AumentoPerc.Text), 18, 9)

            ' The interactive run takes this flag from the checkbox rather than from
            ' _includiQtaProdottiInRicezione.
            par_C(13) = GestioneDB.GetPar__IN("@includiQtaInRicezione", _chkConsideraOrdiniInRicezione.Checked, SqlDbType.Bit)

            If worker.CancellationPending Then
                e.Cancel = True
            Else
                worker.ReportProgress(2)
                System.Threading.Thread.Sleep(10)

                GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_NEW_ORDINI_GENERAZIONE_CALCOLA_QTA_RIORDINO", par_C)
            End If


            '############################################################################################
            '########### INSERISCE IN ORDINE ############################################################
            '############################################################################################
            Dim par_D(0 To 8) As SqlParameter

            par_D(0) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda, SqlDbType.NChar, 3)
            par_D(1) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            par_D(2) = GestioneDB.GetPar__IN("@codfornitore", _codFornitore, SqlDbType.NChar, 16)
            par_D(3) = GestioneDB.GetPar__IN("@codOperatore", Operatore._codice, SqlDbType.NChar, 16)
            par_D(4) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)

            par_D(5) = GestioneDB.GetPar__IN("@ggStatistica", _ggVenditaStatistica, SqlDbType.Int)
            par_D(6) = GestioneDB.GetPar__IN("@decimali", _decimaliPrz, SqlDbType.Int)
            par_D(7) = GestioneDB.GetPar__IN("@tipoGgStatistica", _tipoGgVenditaStatistica, SqlDbType.Bit)

            par_D(8) = GestioneDB.GetPar__IN("@controlloCodiceFornitoreNumerico", _codiciTabacchiSoloNumerici, SqlDbType.Bit)


            ' After a cancel the last stage exits directly; the Finally still releases the
            ' connection.
            If worker.CancellationPending Then
                e.Cancel = True
                Exit Sub
            Else
                worker.ReportProgress(3)
                System.Threading.Thread.Sleep(10)

                GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_NEW_ORDINI_GENERAZIONE_INSERT_PRODOTTI_IN_ORDINE", par_D)
            End If

        Catch ex As Exception
            '' GESTIONE ERRORE ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Finally
            ' Runs on every path, including the early exits, so the connection is never left open
            ' by this method.
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Raised on the UI thread. Each stage code shows the indicators of the stage about to start
    ''' and marks the previous one done: 0 base tables, 1 composites, 2 quantities, 3 insertion.
    ''' </summary>
    Private Sub _bgwGeneraOrdine_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles _bgwGeneraOrdine.ProgressChanged
        Try

            If e.ProgressPercentage = 0 Then
                _pcb_Stat.Visible = True
                Label1.Visible = True
            Else
                If e.ProgressPercentage = 1 Then
                    _pct_ok_Stat.Visible = True
                    _pcb_Stat.Visible = False
                    Label2.Visible = True
                Else
                    If e.ProgressPercentage = 2 Then
                        _pct_ok_comp.Visible = True
                        _pct_Comp.Visible = False
                        _pct_Qta.Visible = True
                        Label3.Visible = True
                    Else
                        If e.ProgressPercentage = 3 Then
                            _pct_Qta.Visible = False
                            _pct_ok_qta.Visible = True
                            _pct_Ins.Visible = True
                            Label4.Visible = True
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Raised on the UI thread after DoWork returns. It restores the attach state first, then takes
    ''' one of three branches: cancelled, error, or success.
    ''' </summary>
    Private Sub _bgwGeneraOrdine_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles _bgwGeneraOrdine.RunWorkerCompleted
        Try


            'DISATTIVO L'ATTACH SE ERA DETACHED ....
            If _attivazioneEffettuata Then
                Dim esitoSwitch As Boolean = DBG_COMMON.INFOSEC_SwitchAttachDetach(AppParameters.Postazione)
            End If

            ' e.Cancelled is True only if generaOrdine set e.Cancel, meaning at least one stage
            ' was skipped after a cancel request.
            If e.Cancelled Then
                _abortfromOperatore = True
                'se è cancellato esco ... 
                _pct_Comp.Visible = False
                _pct_Ins.Visible = False
                _pcb_Stat.Visible = False
                _pct_Qta.Visible = False

                _bnAnnulla.Text = "CHIUDI"
                _bnAnnulla.Enabled = True

                _lbl_Msg.ForeColor = Color.Red
                _lbl_Msg.Text = "GENERAZIONE ANNULLATA"
            Else
                'se è lanciato un errore esco
                If Not (e.Error Is Nothing) Then
                    '' GESTIONE ERRORE ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    Msg.Err(GestioneErrori.TraceErr(e.Error, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
                    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                Else
                    ''altrimenti tutto ok ..
                    _pct_Qta.Visible = False
                    ' On success all stage indicators end in their done state and the button
                    ' becomes a close button before the form closes itself.
                    _pct_ok_ins.Visible = True
                    _pct_Ins.Visible = False
                    _bnAnnulla.Enabled = True
                    _bnAnnulla.Text = "CHIUDI"

                    _lbl_Msg.Visible = True
                    _lbl_Msg.ForeColor = Color.GreenYellow
                    _lbl_Msg.Text = "GENERAZIONE ORDINE CONCLUSA"

                    ' _chiudi must be set before Close, otherwise FormClosing would cancel this
                    ' automatic close.
                    If Not _bgwGeneraOrdine.IsBusy Then
                        _chiudi = True
                        Me.Close()
                    End If
                End If
            End If


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same four procedures on the calling thread with no attach check, no progress
    ''' reports and no cancellation checks. Control values are read as they currently stand on the
    ''' form.
    ''' </summary>
    Private Sub generaOrdineSilente()
        Dim cn As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Try

            Dim giorniCopertura As Integer = 0
            Dim ggApprovigionamento As Integer = 0

            cn.ConnectionString = GestioneDB.CNS()
            cn.Open()

            '############################################################################################
            '########### CREO LE TABELLE DI APPOGGIO NECESSARIE IN FUNZIONE AI PARAMETRI IMMESSI ########
            '############################################################################################
            Dim par_A(0 To 9) As SqlParameter

            par_A(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            par_A(1) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            par_A(2) = GestioneDB.GetPar__IN("@datainizio", Me._dtpDataInizio.Value, SqlDbType.SmallDateTime)
            par_A(3) = GestioneDB.GetPar__IN("@datafine", Me._dtpDataFine.Value, SqlDbType.SmallDateTime)
            par_A(4) = GestioneDB.GetPar__IN("@codfornitore", _codFornitore, SqlDbType.NChar, 16)
            par_A(5) = GestioneDB.GetPar__IN("@ggStatistica", _ggVenditaStatistica, SqlDbType.Int)

            par_A(6) = GestioneDB.GetPar__IN("@riordinaTutti", _chk_RiordinaTutti.Checked, SqlDbType.Bit)

            par_A(7) = GestioneDB.GetPar__IN("@generaDaLista", _generaDaLista, SqlDbType.Bit)

            par_A(8) = GestioneDB.GetPar__IN("@keyAz", AppParameters.Azienda, SqlDbType.NChar, 3)
            ' Peripheral sales are never included in a silent run, since the question is only
            ' asked interactively.
            par_A(9) = GestioneDB.GetPar__IN("@includiVenditeMultiAz", False, SqlDbType.Bit)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_NEW_ORDINI_GENERAZIONE_CREAZIONE_TABELLE_BASI", par_A)

            '############################################################################################
            '########### GESTISCO I PRODOTTI COMPOSTI ###################################################
            '############################################################################################
            Dim par_B(0 To 1) As SqlParameter

            par_B(0) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            par_B(1) = GestioneDB.GetPar__IN("@codfornitore", _codFornitore, SqlDbType.NChar, 16)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_NEW_ORDINI_GENERAZIONE_GESTIONE_COMPOSTI", par_B)

            '############################################################################################
            '########### CALCOLA LA QUANTITA DA RIORDINARE ##############################################
            '############################################################################################
            Dim par_C(0 To 13) As SqlParameter

            par_C(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            par_C(1) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            par_C(2) = GestioneDB.GetPar__IN("@datainizio", Me._dtpDataInizio.Value, SqlDbType.SmallDateTime)
            par_C(3) = GestioneDB.GetPar__IN("@datafine", Me._dtpDataFine.Value, SqlDbType.SmallDateTime)
            par_C(4) = GestioneDB.GetPar__IN("@codfornitore", _codFornitore, SqlDbType.NChar, 16)
            par_C(5) = GestioneDB.GetPar__IN("@giornichiusuraperiodo", _giorniChiusuraPeriodoConsiderato, SqlDbType.Int)
            par_C(6) = GestioneDB.GetPar__IN("@vendutoMediaParametrico", _tipoCalcolo, SqlDbType.TinyInt)

            par_C(7) = GestioneDB.GetParDecimal__IN("@spesaMassima", CDec(Me._txtPLUS_Fido.Text), 18, 9)
            par_C(8) = GestioneDB.GetPar__IN("@giorniPerMediaVenduto", _giorniPerMediaVenduto, SqlDbType.Int)
            ' giorniCopertura and ggApprovigionamento keep their initial 0 here, so both
            ' parameters are sent as zero in a silent run.
            par_C(9) = GestioneDB.GetPar__IN("@ggApprovigionamento", ggApprovigionamento, SqlDbType.Int)

            par_C(10) = GestioneDB.GetPar__IN("@noScortaSicurezza", _chkByPassScortaSicurezza.Checked, SqlDbType.Bit)
            par_C(11) = GestioneDB.GetPar__IN("@ggFabbisogno", giorniCopertura, SqlDbType.Float)
            par_C(12) = GestioneDB.GetParDecimal__IN("@aumentoPerc", CDec(Me._txtPLUS_AumentoPerc.Text), 18, 9)

            ' Uses the value set through _includiQtaProdottiInRicezione_, not the checkbox.
            par_C(13) = GestioneDB.GetPar__IN("@includiQtaInRicezione", _includiQtaProdottiInRicezione, SqlDbType.Bit)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_NEW_ORDINI_GENERAZIONE_CALCOLA_QTA_RIORDINO", par_C)


            '############################################################################################
            '########### INSERISCE IN ORDINE ############################################################
            '############################################################################################
            Dim par_D(0 To 8) As SqlParameter

            par_D(0) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda, SqlDbType.NChar, 3)
            par_D(1) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            par_D(2) = GestioneDB.GetPar__IN("@codfornitore", _codFornitore, SqlDbType.NChar, 16)
            par_D(3) = GestioneDB.GetPar__IN("@codOperatore", Operatore._codice, SqlDbType.NChar, 16)
            par_D(4) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)

            par_D(5) = GestioneDB.GetPar__IN("@ggStatistica", _ggVenditaStatistica, SqlDbType.Int)
            par_D(6) = GestioneDB.GetPar__IN("@decimali", _decimaliPrz, SqlDbType.Int)
            par_D(7) = GestioneDB.GetPar__IN("@tipoGgStatistica", _tipoGgVenditaStatistica, SqlDbType.Bit)

            par_D(8) = GestioneDB.GetPar__IN("@controlloCodiceFornitoreNumerico", _codiciTabacchiSoloNumerici, SqlDbType.Bit)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_NEW_ORDINI_GENERAZIONE_INSERT_PRODOTTI_IN_ORDINE", par_D)

        Catch ex As Exception
            '' GESTIONE ERRORE ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Asks SP_MULTIAZ_READ_SETTINGS whether this station is the multi-company central one, on its
    ''' own connection separate from the generation connection.
    ''' </summary>
    Private Function isCentraleForMultiAz() As Boolean
        Dim ok As Boolean = False
        Try

            Using cn As New SqlConnection(GestioneDB.CNS)
                cn.Open()

                Dim par(0 To 0) As SqlParameter
                ' Output-only bit; the procedure's value is read back from the parameter after the
                ' call.
                par(0) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit)

                GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_MULTIAZ_READ_SETTINGS", par)
                ' CBool throws if the output comes back as DBNull; the catch reports it and the
                ' function returns False.
                ok = CBool(par(0).Value)

            End Using

        Catch ex As Exception
            '' GESTIONE ERRORE ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        End Try
        ' Returns False whenever the settings could not be read, so DoWork then skips the
        ' multi-company question.
        Return ok
    End Function

#End Region

End Class
