Imports System.ComponentModel

''' <summary>
''' This form edits a reorder setup in place. Every change is written straight into the entity
''' passed by the caller. Annulla copies the opening snapshot back, and Conferma optionally saves to
''' the database.
''' </summary>
Public Class A036_ParametriOrdineArticolo

#Region "Variabili"

    ''' <summary>
    ''' Classe per gestione form responsive
    ''' </summary>
    ''' <remarks></remarks>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    Const NOMEFORM As String = "A036_ParametriOrdineArticolo"
    Const MSGPREFX As String = "0048"

    '''<summary> Riferimento al form contenitore per presentazione modale </summary>
    Private _contenitoreMDI As Form = Nothing


    '''<summary> Riferimenti a form invocanti </summary>
    '''<remarks> Da utilizzare quando la finestra non è lanciata come MDI </remarks>
    Private _chiamante As Form = Nothing

    '''<summary> Offset sui margini che devono essere mantenuti in presentazione </summary>
    Private _offsetMDIX As Decimal = Nothing
    ''' <summary>
    ''' Nothing on a Decimal is 0, so both offsets start at zero.
    ''' </summary>
    Private _offsetMDIY As Decimal = Nothing

#End Region

    ''' <summary>
    '''  Process instantiation (automatic).
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, _
                   ByVal contenitoreMDI As Form, _
                   ByVal offsetMDIX As Decimal, _
                   ByVal offsetMDIY As Decimal, _
                   ByRef entitaParametriArticolo As Entita_StrutturaRiordinoArticolo, _
                   Optional ByVal salvaInDBAllaConferma As Boolean = True)

        ' If any step fails, the error is reported and the form still exists, possibly without
        ' entity, clone or rescale object.
        Try

            ' Visualizzazione interfaccia
            InitializeComponent()

            ' Aggancio al padre
            _chiamante = chiamante
            ' This may be Nothing when the form is not shown inside an MDI container.
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                ' Impostazioni particolari per il Form
                .Width = 610
                .Height = 450
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                .Location = New Point(207, 144)

                ' Aggancio al padre
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without an MDI container the margins are zeroed, so the rescale below adds
                    ' only the title and border sizes.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' Initialization logic, if any, here.
            _CLSrescaleForm = New RidimensionamentoForm(Me, _
                                                        1024, _
                                                        768, _
                                                        _VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                                        _VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                                                        _VG_SCALING_bordoHeightFTW, _
                                                        _VG_SCALING_offsetFonts, _
                                                        _VG_SCALING_antisbordo, _
                                                        610, _
                                                        450)

            ' Reperimento immagini associate 
            CaricaImmagini()

            ' Impostazione testi lingua dipendenti 
            CaricaTesti()

            ' Impostazione visualizzazione informazioni debug
            If _VG_errMode = 144 Then
                ' This shows the raw _tipoCalcolo code, which the designer hides by default.
                _lblTipoRiordino.Visible = True
            End If

            ' Set dell'oggetto entità
            _entitaStrutturaRiordinoArticolo = entitaParametriArticolo

            ' Clone per poter ripristinare i dati soprascritti.
            _clonePerRipristino = New Entita_StrutturaRiordinoArticolo(_entitaStrutturaRiordinoArticolo)

            ' Riabilito la gestione degli eventi
            _nonGestireEvento = False

            ' This is set before the first display; it is read only when Conferma is pressed.
            _salvaInDBAllaConferma = salvaInDBAllaConferma

            ' Caricamento dati iniziali visualizzati
            VisualizzaDatiEntita()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Metodo di salvataggio delle immagini per le informazioni visualizzate
    ''' in tutto il form (immaginario)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaImmagini()

        Try
            With Me

            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Impostazione testi lingua dipendenti sulla form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaTesti()

        Try

            With Me

                ' Every key here carries the same 0048 prefix held in MSGPREFX.
                .Text = "   " & _DG("00480001")
                ._btnChiudi.Text = _DG("00480002")
                ._grbSelezioneParametri.Text = _DG("00480003")
                ._grbInformazioniArticolo.Text = _DG("00480004")
                ._btnConferma.Text = _DG("00480005")
                ._btnAnnulla.Text = _DG("00480006")
                ._lblDescDenominazione.Text = _DG("00480007")
                ._lblDescCodice.Text = _DG("00480008")
                ._lblScortaSicurezzaGiorni.Text = _DG("00480009")
                ._lblDescLottoMinimoFornitore.Text = _DG("00480010")
                ._lblScortaSicurezzaUnita.Text = _DG("00480011")
                ._rdbNessunRiordino.Text = _DG("00480012")
                ._rdbRiordinaSoloVenduto.Text = _DG("00480013")
                ._rdbRiordinaSottoSoglia.Text = _DG("00480014")
                ._lblDescRiordinaDi.Text = _DG("00480015")
                ._rdbRiordinoOttimizzato.Text = _DG("00480016")
                ._rdbMantieniGiacenza.Text = _DG("00480017")
                ._rdbRiordinaSempre.Text = _DG("00480018")

            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Aggancio all'evento FormClosed per distruggere classe ridimensionamento
    ''' </summary>
    ''' <param name="sender" type=""></param>
    ''' <param name="e" type="System.Windows.Forms.FormClosedEventArgs"></param>
    ''' <remarks></remarks>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Distruzione oggetto ridimensionamento
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' Giro GC per disallocare le risorse non usate
            If Not F_Application.Clean_GC Then
                ' The exception goes to the handler below and is only reported; closing is not
                ' stopped.
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Modifica della modalità di acquisizione dati caricando i valori correttamente
    ''' ad ogni cambio di stato
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub VisualizzaDatiEntita()

        Try
            ' Stoppo la gestione degli eventi che fanno ricaricare il display
            _nonGestireEvento = True

            ' Verifico sia caricata l'entità
            If Not IsNothing(_entitaStrutturaRiordinoArticolo) Then
                With _entitaStrutturaRiordinoArticolo
                    ' Impostazione dati visualizzati sui controlli 
                    Select Case ._tipoCalcolo
                        ' Codes 0 to 5 each check one radio and show only the value boxes that
                        ' mode uses.
                        Case 0
                            ' Nessun Riordino
                            _rdbNessunRiordino.Checked = True

                            ' Spegnimento informazioni non necessarie
                            _lblValoreRiordinaSempre.Visible = False
                            _lblValoreMantieniGiacenza.Visible = False
                            _lblValoreSogliaRiordino.Visible = False
                            _lblDescRiordinaDi.Visible = False
                            _lblValoreRiordinaDi.Visible = False
                            _lblScortaSicurezzaUnita.Visible = False
                            _lblValoreScortaSicurezzaUnita.Visible = False
                            _lblScortaSicurezzaGiorni.Visible = False
                            _lblValoreScortaSicurezzaGiorni.Visible = False

                        Case 1
                            ' Riordina solo il venduto
                            _rdbRiordinaSoloVenduto.Checked = True

                            ' Spegnimento informazioni non necessarie
                            _lblValoreRiordinaSempre.Visible = False
                            _lblValoreMantieniGiacenza.Visible = False
                            _lblValoreSogliaRiordino.Visible = False
                            _lblDescRiordinaDi.Visible = False
                            _lblValoreRiordinaDi.Visible = False
                            _lblScortaSicurezzaUnita.Visible = False
                            _lblValoreScortaSicurezzaUnita.Visible = False
                            _lblScortaSicurezzaGiorni.Visible = False
                            _lblValoreScortaSicurezzaGiorni.Visible = False

                        Case 2
                            ' Riordina sempre 
                            _rdbRiordinaSempre.Checked = True

                            ' Spegnimento informazioni non necessarie
                            _lblValoreRiordinaSempre.Visible = True
                            _lblValoreMantieniGiacenza.Visible = False
                            _lblValoreSogliaRiordino.Visible = False
                            _lblDescRiordinaDi.Visible = False
                            _lblValoreRiordinaDi.Visible = False
                            _lblScortaSicurezzaUnita.Visible = False
                            _lblValoreScortaSicurezzaUnita.Visible = False
                            _lblScortaSicurezzaGiorni.Visible = False
                            _lblValoreScortaSicurezzaGiorni.Visible = False

                        Case 3
                            ' Riordina sotto soglia 
                            _rdbRiordinaSottoSoglia.Checked = True

                            ' Spegnimento informazioni non necessarie
                            _lblValoreRiordinaSempre.Visible = False
                            _lblValoreMantieniGiacenza.Visible = False
                            _lblValoreSogliaRiordino.Visible = True
                            _lblDescRiordinaDi.Visible = True
                            _lblValoreRiordinaDi.Visible = True
                            _lblScortaSicurezzaUnita.Visible = False
                            _lblValoreScortaSicurezzaUnita.Visible = False
                            _lblScortaSicurezzaGiorni.Visible = False
                            _lblValoreScortaSicurezzaGiorni.Visible = False

                        ' Both safety fields are shown, but after the check below at most one of
                        ' them is nonzero.
                        Case 4
                            ' Riordino ottimizzato
                            _rdbRiordinoOttimizzato.Checked = True

                            ' Spegnimento informazioni non necessarie
                            _lblValoreRiordinaSempre.Visible = False
                            _lblValoreMantieniGiacenza.Visible = False
                            _lblValoreSogliaRiordino.Visible = False
                            _lblDescRiordinaDi.Visible = False
                            _lblValoreRiordinaDi.Visible = False
                            _lblScortaSicurezzaUnita.Visible = True
                            _lblValoreScortaSicurezzaUnita.Visible = True
                            _lblScortaSicurezzaGiorni.Visible = True
                            _lblValoreScortaSicurezzaGiorni.Visible = True

                        Case 5
                            ' Mantieni la giacenza
                            _rdbMantieniGiacenza.Checked = True

                            ' Spegnimento informazioni non necessarie
                            _lblValoreRiordinaSempre.Visible = False
                            _lblValoreMantieniGiacenza.Visible = True
                            _lblValoreSogliaRiordino.Visible = False
                            _lblDescRiordinaDi.Visible = False
                            _lblValoreRiordinaDi.Visible = False
                            _lblScortaSicurezzaUnita.Visible = False
                            _lblValoreScortaSicurezzaUnita.Visible = False
                            _lblScortaSicurezzaGiorni.Visible = False
                            _lblValoreScortaSicurezzaGiorni.Visible = False
                        ' An unknown code is shown as no reorder, but _tipoCalcolo keeps its value
                        ' until a radio is picked, so confirming saves the unknown code.
                        Case Else
                            ' Nessun Riordino
                            _rdbNessunRiordino.Checked = True

                            ' Spegnimento informazioni non necessarie
                            _lblValoreRiordinaSempre.Visible = False
                            _lblValoreMantieniGiacenza.Visible = False
                            _lblValoreSogliaRiordino.Visible = False
                            _lblDescRiordinaDi.Visible = False
                            _lblValoreRiordinaDi.Visible = False
                            _lblScortaSicurezzaUnita.Visible = False
                            _lblValoreScortaSicurezzaUnita.Visible = False
                            _lblScortaSicurezzaGiorni.Visible = False
                            _lblValoreScortaSicurezzaGiorni.Visible = False

                    End Select

                    ' Units and days of safety stock are alternatives. When units are set, days
                    ' are zeroed here, on the entity itself, at every refresh. For example, scorta
                    ' 5 and giorniScorta 3 become 5 and 0, and the days box shows 0.
                    If ._scorta <> 0 Then
                        ._giorniScorta = 0
                    End If

                    ' Impostazione dei valori dei controlli
                    _lblCodice.Text = ._codice
                    _lblDenominazione.Text = ._denominazione
                    _lblLottoMinimoFornitore.Text = ._lottoMinimo
                    _lblTipoRiordino.Text = ._tipoCalcolo
                    _lblValoreRiordinaSempre.Text = ._quantitaFissa
                    _lblValoreMantieniGiacenza.Text = ._livelloGiacenza
                    ' The threshold box and the keep-stock box both show and edit
                    ' _livelloGiacenza. A value entered in one mode carries over to the other.
                    _lblValoreSogliaRiordino.Text = ._livelloGiacenza
                    _lblValoreRiordinaDi.Text = ._quantitaFissaLivello
                    _lblValoreScortaSicurezzaUnita.Text = ._scorta
                    _lblValoreScortaSicurezzaGiorni.Text = ._giorniScorta

                End With
            End If

            ' Riabilito la gestione degli eventi
            _nonGestireEvento = False

        Catch ex As Exception
            ' Errors are passed to the caller, whose handler reports them.
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Istanza del tastierino numerico
    ''' richiamo evento su GESTIONE EVENTI TastNum solo se declarato WithEvents
    ''' </summary>
    ''' <remarks></remarks>
    Friend WithEvents _tastNum As V006_CommonKeypad

    ''' <summary>
    ''' This only stores the value. The click handler applies it after ShowDialog returns. The
    ''' percentage and single-item flags are not used here.
    ''' </summary>
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try
            ' Salvataggio dello stato
            _bufferTastierino = valore

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' This marks the entry as cancelled, so the click handler leaves the entity unchanged.
    ''' </summary>
    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            ' Salvataggio dello stato
            _bufferAnnulloTastierino = True

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#Region "Variabili"

    ''' <summary>
    ''' This holds the caller's own instance (received ByRef), not a copy.
    ''' </summary>
    Private _entitaStrutturaRiordinoArticolo As Entita_StrutturaRiordinoArticolo = Nothing

    ''' <summary>
    ''' Variabile di buffer del tastierino numerico usata come ritorno della funzione 
    ''' utilizzata per il <see cref="_tastNum"></see>
    ''' </summary>
    ''' <remarks></remarks>
    Private _bufferTastierino As Decimal

    ''' <summary>
    '''  Variabile di buffer per la gestione dell'annullamento tramite tastierino numerico
    ''' </summary>
    ''' <remarks></remarks>
    Private _bufferAnnulloTastierino As Boolean

    ''' <summary>
    ''' Varibile di buffer usata in caso di annullamento
    ''' per il controreset dell'oggetto 
    ''' </summary>
    ''' <remarks></remarks>
    Private _clonePerRipristino As Entita_StrutturaRiordinoArticolo = Nothing

    ''' <summary>
    ''' Flag utilizzato per bloccare la gestione degli eventi.
    ''' </summary>
    ''' <remarks></remarks>
    Private _nonGestireEvento As Boolean = True

    ''' <summary>
    ''' Flag utilizzato per bloccare il salvataggio delle entità sul DB
    ''' </summary>
    ''' <remarks></remarks>
    Private _salvaInDBAllaConferma As Boolean = True

#End Region

#Region "Gestione Eventi Form"

#Region "Gestione prezzi e quantità"

    ''' <summary>
    ''' Gestione cambio quantità riordino sempre
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub _lblValoreRiordinaSempre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                Handles _lblValoreRiordinaSempre.Click
        Try
            ' Impostazione campo buffer
            _bufferTastierino = Nothing
            _bufferAnnulloTastierino = False
            ' _bufferTastierino starts at 0 (Decimal Nothing). If the keypad closes without
            ' raising valoreConfermato or annullamento, 0 is written to the field.
            _tastNum = New V006_CommonKeypad(Me.ParentForm, _DG("00480502"), 0, False, False, False, 0, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            ' Clearing the WithEvents field detaches the keypad handlers.
            _tastNum = Nothing

            ' Verifica dello stato di caricamento
            If Not _bufferAnnulloTastierino Then
                ' Salvataggio Qta sull'oggetto
                _entitaStrutturaRiordinoArticolo._quantitaFissa = _bufferTastierino

                ' Refresh contenuto
                VisualizzaDatiEntita()
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Gestione cambio giacenza mantieni giacenza
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub _lblValoreMantieniGiacenza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                Handles _lblValoreMantieniGiacenza.Click
        Try
            ' Impostazione campo buffer
            _bufferTastierino = Nothing
            _bufferAnnulloTastierino = False
            _tastNum = New V006_CommonKeypad(Me.ParentForm, _DG("00480503"), 0, False, False, False, 0, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            ' Verifica dello stato di caricamento
            If Not _bufferAnnulloTastierino Then
                ' Salvataggio Qta sull'oggetto
                _entitaStrutturaRiordinoArticolo._livelloGiacenza = _bufferTastierino

                ' Refresh contenuto
                VisualizzaDatiEntita()

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Gestione cambio giacenza sotto soglia che attiva riordino
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub _lblValoreSogliaRiordino_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                              Handles _lblValoreSogliaRiordino.Click
        Try
            ' Impostazione campo buffer
            _bufferTastierino = Nothing
            _bufferAnnulloTastierino = False
            _tastNum = New V006_CommonKeypad(Me.ParentForm, _DG("00480504"), 0, False, False, False, 0, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            ' Verifica dello stato di caricamento
            If Not _bufferAnnulloTastierino Then
                ' Salvataggio Qta sull'oggetto
                _entitaStrutturaRiordinoArticolo._livelloGiacenza = _bufferTastierino

                ' Refresh contenuto
                VisualizzaDatiEntita()

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Gestione modifica della quantità da riordinare se giacenza sotto soglia
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub _lblValoreRiordinaDi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                             Handles _lblValoreRiordinaDi.Click
        Try
            ' Impostazione campo buffer
            _bufferTastierino = Nothing
            _bufferAnnulloTastierino = False
            _tastNum = New V006_CommonKeypad(Me.ParentForm, _DG("00480505"), 0, False, False, False, 0, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            ' Verifica dello stato di caricamento
            If Not _bufferAnnulloTastierino Then
                ' Salvataggio Qta sull'oggetto
                _entitaStrutturaRiordinoArticolo._quantitaFissaLivello = _bufferTastierino

                ' Refresh contenuto
                VisualizzaDatiEntita()

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Gestione cambio scorta di sicurezza in unità
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub _lblValoreScortaSicurezzaUnita_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                              Handles _lblValoreScortaSicurezzaUnita.Click
        Try
            ' Impostazione campo buffer
            _bufferTastierino = Nothing
            _bufferAnnulloTastierino = False
            _tastNum = New V006_CommonKeypad(Me.ParentForm, _DG("00480506"), 0, False, False, False, 0, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            ' Verifica dello stato di caricamento
            If Not _bufferAnnulloTastierino Then

                ' Salvataggio Qta sull'oggetto
                _entitaStrutturaRiordinoArticolo._scorta = _bufferTastierino
                'A seguito della modifica esclusione dei due parametri
                _entitaStrutturaRiordinoArticolo._giorniScorta = Nothing

                ' Refresh contenuto
                VisualizzaDatiEntita()

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Gestione cambio giorni di scorta di sicurezza
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub _lblValoreScortaSicurezzaGiorni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                              Handles _lblValoreScortaSicurezzaGiorni.Click
        Try
            ' Impostazione campo buffer
            _bufferTastierino = Nothing
            _bufferAnnulloTastierino = False
            _tastNum = New V006_CommonKeypad(Me.ParentForm, _DG("00480507"), 0, False, False, False, 0, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            ' Verifica dello stato di caricamento
            If Not _bufferAnnulloTastierino Then
                ' Salvataggio Qta sull'oggetto
                _entitaStrutturaRiordinoArticolo._giorniScorta = _bufferTastierino
                'A seguito della modifica esclusione dei due parametri
                _entitaStrutturaRiordinoArticolo._scorta = Nothing
                ' Refresh contenuto
                VisualizzaDatiEntita()

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region "Gestione pulsanti e radio button"

    ''' <summary>
    ''' Gestione radio button principali di selezione della situazione
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub _rdbPrincipale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles _rdbNessunRiordino.CheckedChanged, _
            _rdbRiordinaSoloVenduto.CheckedChanged, _
            _rdbRiordinaSempre.CheckedChanged, _
            _rdbMantieniGiacenza.CheckedChanged, _
            _rdbRiordinaSottoSoglia.CheckedChanged, _
            _rdbRiordinoOttimizzato.CheckedChanged

        ' This guard is needed because VisualizzaDatiEntita sets Checked itself. Without it, each
        ' refresh would re-enter this handler. It also ignores the Checked set by
        ' InitializeComponent, which runs before any entity is assigned.
        Try
            ' Verifico che la gestione eventi sia abilitata
            If _nonGestireEvento Then Exit Sub

            ' The codes set here must match the Select Case in VisualizzaDatiEntita (sold 1,
            ' always 2, threshold 3, optimized 4, keep stock 5), which are not in screen order.
            ' Each switch raises CheckedChanged twice, once for the radio leaving and once for the
            ' one arriving. Both calls read whichever radio is checked, so both write the same
            ' code.
            If _rdbNessunRiordino.Checked Then
                ' Nessun Riordino
                _entitaStrutturaRiordinoArticolo._tipoCalcolo = 0
            ElseIf _rdbRiordinaSoloVenduto.Checked Then
                ' Riordina solo il venduto
                _entitaStrutturaRiordinoArticolo._tipoCalcolo = 1
            ElseIf _rdbRiordinaSempre.Checked Then
                ' Riordina sempre
                _entitaStrutturaRiordinoArticolo._tipoCalcolo = 2
            ElseIf _rdbMantieniGiacenza.Checked Then
                ' Mantieni la giacenza
                _entitaStrutturaRiordinoArticolo._tipoCalcolo = 5
            ElseIf _rdbRiordinaSottoSoglia.Checked Then
                ' Riordina al livello prestabilito
                _entitaStrutturaRiordinoArticolo._tipoCalcolo = 3
            ElseIf _rdbRiordinoOttimizzato.Checked Then
                ' Riordino ottimizzato
                _entitaStrutturaRiordinoArticolo._tipoCalcolo = 4
            End If

            ' The refresh shows the value boxes for the new mode. The Checked it sets is ignored
            ' by the guard above.
            VisualizzaDatiEntita()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Gestione annullamento aggiunte
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub _btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAnnulla.Click
        Try

            ' Values are copied into the same instance, so the caller's object is restored too.
            ' The restore goes back to the values held when the form opened, and the form stays
            ' open.
            _entitaStrutturaRiordinoArticolo.CopiaOggetto(_clonePerRipristino)

            ' Refresh contenuto
            VisualizzaDatiEntita()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Gestione conferma aggiunte
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub _btnConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnConferma.Click
        Try
            ' When false, the edits live only in the caller's entity, and saving is left to the
            ' caller.
            If _salvaInDBAllaConferma Then
                _entitaStrutturaRiordinoArticolo.InserisciEntitaNelDB()
            End If

            ' If InserisciEntitaNelDB throws, this line is not reached and the form stays open
            ' with the edits.
            Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Gestione uscita dal form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub _btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click
        Try
            ' This closes without restoring or saving. Edits already made stay in the caller's
            ' entity.
            Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#End Region


End Class
