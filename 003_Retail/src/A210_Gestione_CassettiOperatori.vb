' Drives a modal cash-drawer dialog for the operator's drawer. It loads the banknote and coin
' denominations from the database as clickable buttons, and lets the user enter counts or a free
' amount with a numeric keypad. It then creates the drawer, changes it, or closes it, depending on
' the drawer's `_statoCassetto_`. The constructor builds and places the denominations before
' `Load` reads the drawer state, which sets the labels, the reason combo box and the
' payment-summary grid. The click handlers keep `_TotInserito`, `_codiceCausale` and
' `_distintaPagamenti` up to date, and `_bnChiusure_Click` hands them to the drawer object and
' then prints or shows a summary. The keypad reports its result only through the events that fill
' `_bufferTastierino` and `_bufferAnnulloTastierino`, so every caller clears those two before
' `ShowDialog` and reads them after it returns.
Imports System.Data.SqlClient
Imports Retail.GestioneDB
Imports Retail.GestioneErrori
Imports Retail.Msg
Imports Retail.F_Application
Imports Retail.AppParameters
Imports Retail.DBG_COMMON
Public Class A210_Gestione_CassettiOperatori

    '***CLASSE PER IL RIDIMENSIONAMENTO DELLA FINESTRA
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
#Region "ATTRIBUTI"

    ''' <summary>
    ''' `CassettoPosticipato` is passed when an already deferred drawer must only be counted;
    ''' without it the form works on the global operator drawer `_VG_CASSETTO_OPERATORE`.
    ''' </summary>
    Public Sub New(ByVal chiamante As System.Windows.Forms.Form, _
                    ByVal contenitoreMDI As System.Windows.Forms.Form, _
                    ByVal offsetMDIX As Decimal, _
                    ByVal offsetMDIY As Decimal, _
                    Optional ByRef CassettoPosticipato As Retail.CassettoOperatore = Nothing _
                   )
        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()
            ' The grid columns are defined here, before any data is bound, so the later
            ' `DataSource` assignment in state 4 maps onto the `TIPO`, `VALORE` and `CODICE`
            ' columns by `DataPropertyName`.
            formattagrigliaRigheDistinta()

            ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata di InitializeComponent().
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            ' This loads the denominations from the database and adds them to the panels. A
            ' failure is reported inside the call and the constructor continues with whatever was
            ' placed.
            AssegnazionePosizioniTagli()

            ' These design-time pixel sizes are passed to the rescaling helper together with the
            ' 1024x768 reference screen, so the helper can scale the form to the real screen.
            Dim LarghezzaForm As Integer = 876
            Dim AltezzaForm As Integer = 482
            '*** Dichiarazione delle proprieta' della form
            With Me
                .Width = LarghezzaForm
                .Height = AltezzaForm
                .Font = New Drawing.Font(.Font.FontFamily, 8.25, .Font.Style)
                .Location = New System.Drawing.Point(100, 100)

                ' With no MDI container the offsets are zeroed, so the rescaling helper adds no
                ' MDI title or border correction.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If

            End With

            '***INIZIALIZ. OGGETTO CLASSE PER IL RIDIMENSIONAMENTO DELLA FINESTRA
            _CLSrescaleForm = New RidimensionamentoForm(Me, _
                                                     CType(1024, Decimal), _
                                                     CType(768, Decimal), _
                                                     _VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                                     _VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                                                     _VG_SCALING_bordoHeightFTW, _
                                                     _VG_SCALING_offsetFonts, _
                                                     CType(_VG_SCALING_antisbordo, Decimal), _
                                                     CType(LarghezzaForm, Decimal), _
                                                     CType(AltezzaForm, Decimal) _
                                                     )
            '***



            CaricaImmagini()
            CaricaTesti()

            If _VG_errMode = enErrorMode.eM_Release Then
            End If

            ' Setting `_SoloConteggioPosticipato` changes the behaviour later on. `Load` hides the
            ' deferred-close button, `Chiudi` receives the flag, and printing goes through the
            ' report viewer instead of the printer.
            If Not IsNothing(CassettoPosticipato) Then
                _Cassetto = CassettoPosticipato
                _SoloConteggioPosticipato = True
            Else
                _Cassetto = _VG_CASSETTO_OPERATORE
            End If


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

#End Region

#Region "CARICAMENTO"


    ''' <summary>
    ''' This configures the form for the drawer state. State 1 asks for the opening float. States 2
    ''' and 3 record a withdrawal or a deposit and need a reason. State 4 closes the drawer with a
    ''' count and a per-payment-type summary grid. Any other state leaves the designer defaults.
    ''' </summary>
    Private Sub A210_Gestione_CassettiOperatori_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Select Case _Cassetto._statoCassetto_
                Case 1
                    _bnChiusuraNormale.Text = "CONFERMA"
                    _lblImporto.Text = "FONDO CASSA"
                    _bnChiusuraPosticipata.Visible = False

                Case 2, 3
                    _bnChiusuraNormale.Text = "CONFERMA"
                    _bnChiusuraPosticipata.Visible = False
                    _cmbCausali.Visible = True
                    ' The same branch serves two states, so only the label text tells them apart:
                    ' 2 shows "PRELEVAMENTO" and 3 shows "VERSAMENTO".
                    _lblImporto.Text = IIf(_Cassetto._statoCassetto_ = 2, "PRELEVAMENTO", "VERSAMENTO")
                    ' This preloads the default reasons and selects one automatically when exactly
                    ' one exists.
                    gestioneCausaleDefault()

                Case 4
                    _bnChiusuraNormale.Text = "CHIUDI CASSETTO"
                    ' The deferred-close button depends on a global setting, and it is never
                    ' offered when the form is only counting a deferred drawer.
                    _bnChiusuraPosticipata.Visible = _VG_CASSETTO_OPERATORE_ChiusuraPosticipata
                    If _SoloConteggioPosticipato Then _bnChiusuraPosticipata.Visible = False
                    _lblImporto.Text = "EFFETTIVO"
                    _dgvDistinta.DataSource = RiempigrigliaDistinta()
                    _dgvDistinta.Visible = True

                    ' When deferring is available, the immediate close is shown only to operators
                    ' with the immediate-close permission. When deferring is hidden, the normal
                    ' close button stays visible whatever the permission.
                    If _bnChiusuraPosticipata.Visible Then
                        _bnChiusuraNormale.Visible = Operatore._permessi.CASSETTI_OPERATORI_CHIUSURA_IMMEDIATA
                    End If
            End Select

            ' The quick-add button for reasons appears only after a confirmation fails because no
            ' reason was chosen.
            _bnAddOnflyAnaCausali.Visible = False

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try

            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try

            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


#End Region

#Region "CODICI DI EVENTO"
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' This runs only after `FormClosing` has let the close through. It returns the shared drawer
    ''' object to state 0 and drops the denomination dictionaries and the rescaling helper before
    ''' forcing a garbage collection.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            ' `_Cassetto` can be the global operator drawer, so this reset is visible to the rest
            ' of the application after the dialog closes.
            _Cassetto._statoCassetto_ = 0
            disposeDictS()

            '*** permette la pulizia della memoria.
            _CLSrescaleForm.Dispose()   'MANAGER AGGIUNTO PER AUMENTARE FPS GRAFICA
            _CLSrescaleForm = Nothing
            '***

            If Not (F_Application.Clean_GC()) Then
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private _chiamante As Form = Nothing
    Private _contenitoreMDI As Form = Nothing
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    Private Const NOMEFORM As String = "A210_Gestione_CassettiOperatori"
    Private Const MSGPREFX As String = "XXXX"

    '*** VARIABILI GLOBALI E DEDICATE
    Private _prospettoRidotto As Boolean = False
    ''' <summary>
    ''' This stays False until a confirm or back button sets it. That lets `FormClosing` cancel
    ''' every other close attempt, such as the window's close box.
    ''' </summary>
    Private _chiudi As Boolean = False
    ''' <summary>
    ''' The form can only be left through `_bnChiusure_Click` or `_bnIndietro_Click`, because both
    ''' set `_chiudi` before calling `Close`.
    ''' </summary>
    Private Sub A210_Gestione_CassettiOperatori_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            If Not _chiudi Then
                e.Cancel = True
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Both dictionaries hold the denomination buttons that were added to the panels. Clearing them
    ''' releases the form's references; the controls themselves stay owned by their panels.
    ''' </summary>
    Private Sub disposeDictS()
        Try
            If Not IsNothing(_TagliBanconote) Then
                _TagliBanconote.Clear()
                _TagliBanconote = Nothing
            End If
            If Not IsNothing(_TagliMonete) Then
                _TagliMonete.Clear()
                _TagliMonete = Nothing
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region "SUB/FUNC DI GESTIONE"


    ''' <summary>
    ''' These are keyed by the row index of the denomination query, and the same key picks the
    ''' on-screen slot from `ElencoPosizioniBanconote` or `ElencoPosizioniMonete`.
    ''' </summary>
    Private _TagliBanconote As SortedDictionary(Of Byte, TaglioBanconota)
    Private _TagliMonete As SortedDictionary(Of Byte, TaglioBanconota)
    ''' <summary>
    ''' Every free-value entry stamps this sign onto its denomination. It starts at 1 and this file
    ''' never changes it.
    ''' </summary>
    Private _SegnoValore As Int16 = 1
    ''' <summary>
    ''' `_TotInserito` is recomputed from scratch on every denomination click as the sum of all
    ''' denomination `_totale_` values, and it is range-checked before any drawer operation.
    ''' </summary>
    Private _TotInserito As Decimal = 0
    ''' <summary>
    ''' `_TagliUtilizzati` becomes True on the first keypad entry that is confirmed. When counting
    ''' is mandatory, a normal close is refused until it is True.
    ''' </summary>
    Private _TagliUtilizzati As Boolean = False
    Private _CausaleDefault As Boolean = False
    ''' <summary>
    ''' Built with scale 2 from 99999999, this gives 999999.99; the minimum is -999999.99. Both
    ''' bounds apply to the drawer total and to each value in the summary grid.
    ''' </summary>
    Private _LimiteMaxValore As Decimal = New Decimal(99999999, 0, 0, False, 2)
    Private _LimiteMinValore As Decimal = New Decimal(99999999, 0, 0, True, 2)
    Private _Cassetto As New CassettoOperatore
    Private _SoloConteggioPosticipato As Boolean = False
    ''' <summary>
    ''' Index i of this array holds the reason code for item i of `_cmbCausali`, and index 0 is the
    ''' blank entry in both. This alignment is what `_cmbCausali_selected` relies on.
    ''' </summary>
    Private _listaCausali() As String = Nothing
    Private _codiceCausale As String = String.Empty
    ''' <summary>
    ''' This maps a payment-type `CODICE` from the summary grid to the amount entered for it. Only
    ''' non-zero amounts are kept, and it is passed to `Chiudi` on a normal close.
    ''' </summary>
    Private _distintaPagamenti As New Dictionary(Of String, Decimal)
    ''' <summary>
    ''' `_back` is set only by the back button, so the caller can read `_back_` after the dialog
    ''' returns to tell a cancellation from a completed operation.
    ''' </summary>
    Private _back As Boolean = False
    ''' <summary>
    ''' This one handler serves both close buttons and tells them apart by the sender's `Name`.
    ''' Every failed check exits before `_chiudi` is set, so the form stays open for a correction.
    ''' </summary>
    Private Sub _bnChiusure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnChiusuraNormale.Click, _bnChiusuraPosticipata.Click
        Try
            '*** CONTROLLI ***
            If _TotInserito > _LimiteMaxValore OrElse _TotInserito < _LimiteMinValore Then
                Msg.Err("Totale immesso fuori dai limiti consentiti", True, 0)
                Exit Sub
            End If
            Select Case _Cassetto._statoCassetto_
                Case 1
                    If Not _Cassetto.Crea(_TagliBanconote, _TagliMonete) Then
                        Msg.Err("Errore nella creazione del cassetto", True, 0)
                        Exit Sub
                    End If
                ' The chosen reason is copied onto the drawer first, and only then checked. An
                ' empty code shows the quick-add button, so the reason typed in the combo box can
                ' be created on the spot.
                Case 2, 3
                    _Cassetto._codCausale_ = _codiceCausale
                    If _Cassetto._codCausale_ = String.Empty Then
                        Msg.Info("Causale Obbligatoria", True, 0)
                        _bnAddOnflyAnaCausali.Visible = True
                        Exit Sub
                    End If
                    If Not _Cassetto.Modifica(_TagliBanconote, _TagliMonete) Then
                        Msg.Err("Errore nella modifica del cassetto", True, 0)
                        Exit Sub
                    End If
                Case 4
                    ' A deferred close calls `Chiudi` with no counts. The mandatory-count rule
                    ' therefore applies only to the normal close.
                    If CType(sender, Button).Name = "_bnChiusuraPosticipata" Then
                        If Not _Cassetto.Chiudi() Then
                            Msg.Err("Errore nel posticipare il cassetto", True, 0)
                            Exit Sub
                        End If
                    Else
                        If _VG_CASSETTO_OPERATORE_ConteggioObbligatorio AndAlso Not _TagliUtilizzati Then
                            Msg.Info("Obbligatorio l'inserimento di almeno un valore", True, 0)
                            Exit Sub
                        End If
                        If Not _Cassetto.Chiudi(_TagliBanconote, _TagliMonete, _distintaPagamenti, _SoloConteggioPosticipato) Then
                            Msg.Err("Errore nella chiusura del cassetto", True, 0)
                            Exit Sub
                        End If
                    End If
            End Select

            ' A deferred-count session shows the on-screen report. Otherwise the summary is sent
            ' to the printer, flagged as deferred when the deferred-close button was used.
            If _SoloConteggioPosticipato Then
                StampaProspetto()
            Else
                StampaProspetto(IIf(CType(sender, Button).Name = "_bnChiusuraPosticipata", True, False))
            End If

            ' `_chiudi` has to be set before `Close`, otherwise `FormClosing` cancels the close.
            _chiudi = True
            Me.Close()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _bnIndietro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnIndietro.Click
        Try
            _back = True
            _chiudi = True
            Me.Close()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' This returns the printers configured for this station for report output. Errors are traced
    ''' but not shown, and the caller gets the table as far as it was filled.
    ''' </summary>
    Private Function ListaRegistratoriForReport() As DataTable
        Dim tabella As DataTable = Nothing
        Try
            tabella = New DataTable("TabellaRegistratoriRapporti")
            Using CNS As New SqlConnection(GestioneDB.CNS)
                CNS.Open()
                Dim parametriSP(1) As SqlParameter
                parametriSP(0) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", AppParameters.Postazione, SqlDbType.NChar, 10)
                parametriSP(1) = GestioneDB.GetPar_OUT("@MINRULLO", 0, SqlDbType.Int, 0)
                GestioneDB.FillDataTableBySPInTransazione(CNS, Nothing, "SP_REGISTRATORI_MISCONF_POSTAZIONE_RAPPORTI", parametriSP, tabella)
            End Using
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        End Try

        Return tabella
    End Function

    Private Function ControlloRegistratoriForCheck() As DataTable
        Dim tabella As DataTable = Nothing
        Try
            tabella = New DataTable("TabellaRegistratori")

            Using CNS As New SqlConnection(GestioneDB.CNS)
                CNS.Open()
                Dim parametriSP(1) As SqlParameter
                parametriSP(0) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", AppParameters.Postazione, SqlDbType.NChar, 10)
                parametriSP(1) = GestioneDB.GetPar_OUT("@MINRULLO", 0, SqlDbType.Int, 0)
                GestioneDB.FillDataTableBySPInTransazione(CNS, Nothing, "SP_REGISTRATORI_MISCONF_POSTAZIONE", parametriSP, tabella)
                _prospettoRidotto = IIf((CType(parametriSP(1).Value, Int32) < 80), True, False)
            End Using

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        End Try
        Return tabella
    End Function

    ''' <summary>
    ''' The printer check runs first, and its argument call refreshes `_prospettoRidotto` before
    ''' `_Cassetto.Report` reads it, so this order has to be kept. A positive code from
    ''' `Plancia._Controllo` is turned into a message and nothing is printed.
    ''' </summary>
    Private Sub StampaProspetto(ByVal posticipata As Boolean)
        Try
            Dim _codUnivocoStampante As Int32 = 0
            _codUnivocoStampante = Plancia._Controllo(ControlloRegistratoriForCheck, True)
            If _codUnivocoStampante > 0 Then
                Dim _descrErr As String = Plancia._DecodeERR(_codUnivocoStampante)
                Msg.Err(_descrErr, True, 0)
                Exit Sub
            End If

            Dim T_Prospetto As DataTable
            T_Prospetto = _Cassetto.Report(_prospettoRidotto, posticipata)
            ' An empty report table is treated as a failure and reported through the catch block,
            ' not printed.
            If T_Prospetto.Rows.Count > 0 Then
                Plancia._StampaLibera(ListaRegistratoriForReport, T_Prospetto)
            Else
                Throw New Exception("Errore nella produzione del prospetto")
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' This shows the deferred-count summary on screen instead of printing it. It reads
    ''' `_prospettoRidotto` as it currently stands, because this path does not run
    ''' `ControlloRegistratoriForCheck`.
    ''' </summary>
    Private Sub StampaProspetto()
        Cursor.Current = Cursors.WaitCursor
        Dim stampaConAttach As Boolean = False
        Dim tornadietro As Boolean = False

        Try
            ' When the station is not attached, this switches it to attached for the time of the
            ' report. `tornadietro` records that the switch happened, so the `Finally` block
            ' switches it back even when the user declines or an error occurs.
            If INFOSEC_GetAttachState(AppParameters.Postazione) = True Then
                stampaConAttach = True
            Else
                '1) attacca fond cassa x stampare prospetto
                If INFOSEC_SwitchAttachDetach(AppParameters.Postazione) = True Then
                    tornadietro = True
                End If
            End If

            '2) visualizza prospetto malgrado fondo cassa non impostato
            If INFOSEC_GetAttachState(AppParameters.Postazione) = False Then
                If Msg.Question("Fonfo Cassa Agg. non impostato, Continuare comunque?", True, 0) = False Then
                    Exit Sub
                End If
            End If

            ' This is an array of five report parameters (indexes 0 to 4) whose names must match
            ' the fields of the report template. The dates are left blank.
            Dim Parametri(4) As _Strutture.ParametroReport

            Parametri(0).NomeCampo = "dataInizio"
            Parametri(0).Valore = ""

            Parametri(1).NomeCampo = "dataFine"
            Parametri(1).Valore = ""

            Parametri(2).NomeCampo = "nomeRagioneSociale"
            Parametri(2).Valore = AppParameters.Proprietario

            Parametri(3).NomeCampo = "testo"
            Parametri(3).Valore = "Conteggio Posticipato Cassetto Operatore "

            Parametri(4).NomeCampo = "testo2"
            Parametri(4).Valore = ""

            Dim DS As New DataSet("NEW_REPORT")
            ' `Report` is called with `False` for the deferred flag, because in this path the
            ' drawer is only being counted.
            DS.Tables.Add(_Cassetto.Report(_prospettoRidotto, False))


            Using newReportViewer As New NuovaReportViewer

                Dim _pathReport As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\ReportCassettiOperatori.rpt"
                newReportViewer.VisualizzaReport(_pathReport, Parametri, DS, "")

                newReportViewer.ShowDialog(Me)
            End Using

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If tornadietro Then
                INFOSEC_SwitchAttachDetach(AppParameters.Postazione)
            End If
            Cursor.Current = Cursors.Default

        End Try
    End Sub

    ''' <summary>
    ''' This is a 4x3 grid for banknote buttons 110 px wide: columns are 111 px apart (width plus a
    ''' 1 px gap) and rows 70 px apart. Keys 0 to 11 allow at most 12 banknote rows.
    ''' </summary>
    Private Function ElencoPosizioniBanconote() As SortedDictionary(Of Byte, Point)
        Dim elencoPosizioni As New SortedDictionary(Of Byte, Point)

        Try
            With elencoPosizioni
                '1 rigo
                .Add(0, New Point(0, 0))   'posizione 0
                .Add(1, New Point(111, 0))   'posizione 1
                .Add(2, New Point(222, 0))   'posizione 2
                .Add(3, New Point(333, 0))   'posizione 3
                '2 rigo
                .Add(4, New Point(0, 70))   'e cosi via...
                .Add(5, New Point(111, 70))
                .Add(6, New Point(222, 70))
                .Add(7, New Point(333, 70))
                '3 rigo
                .Add(8, New Point(0, 140))
                .Add(9, New Point(111, 140))
                .Add(10, New Point(222, 140))
                .Add(11, New Point(333, 140))
            End With

        Catch ex As Exception
            If Not IsNothing(elencoPosizioni) Then
                elencoPosizioni.Clear()
            End If
            MessageBox.Show(ex.ToString)
        End Try

        Return elencoPosizioni
    End Function
    ''' <summary>
    ''' This is a 6x2 grid for coin buttons 70 px square, 70 px apart in both directions, so at most
    ''' 12 coin rows fit.
    ''' </summary>
    Private Function ElencoPosizioniMonete() As SortedDictionary(Of Byte, Point)
        Dim elencoPosizioni As New SortedDictionary(Of Byte, Point)

        Try
            With elencoPosizioni
                '1 rigo
                .Add(0, New Point(0, 0))   'posizione 0
                .Add(1, New Point(70, 0))   'posizione 1
                .Add(2, New Point(140, 0))   'posizione 2
                .Add(3, New Point(210, 0))   'posizione 3
                .Add(4, New Point(280, 0))   'posizione 4
                .Add(5, New Point(350, 0))   'posizione 5
                '2 rigo
                .Add(6, New Point(0, 70))   'e cosi via...
                .Add(7, New Point(70, 70))
                .Add(8, New Point(140, 70))
                .Add(9, New Point(210, 70))
                .Add(10, New Point(280, 70))
                .Add(11, New Point(350, 70))


            End With

        Catch ex As Exception
            If Not IsNothing(elencoPosizioni) Then
                elencoPosizioni.Clear()
            End If
            MessageBox.Show(ex.ToString)
        End Try

        Return elencoPosizioni
    End Function

    Private Function ElencoTagli(ByVal banconota As Boolean) As SortedDictionary(Of Byte, TaglioBanconota)
        Dim _ElencoTagli As New SortedDictionary(Of Byte, TaglioBanconota)
        Dim _dt As DataTable = Nothing
        Try
            Dim NumeroValidi As Byte = 0
            _dt = New DataTable("T")
            Using CNS As New SqlConnection(GestioneDB.CNS)
                CNS.Open()

                Dim parametriSP(0) As SqlParameter
                parametriSP(0) = GestioneDB.GetPar__IN("@TIPO", banconota, SqlDbType.Bit, 0)

                GestioneDB.FillDataTableBySPInTransazione(CNS, Nothing, "SP_BANCONOTE_SELECT_ELENCO", parametriSP, _dt)
            End Using

            If _dt.Rows.Count = 0 Then Return _ElencoTagli
            NumeroValidi = 0

            ' `_dt.Select` with no filter returns every row, so the loop runs from 0 to Rows.Count
            ' - 1 and `cnt` can be used both as the row index and as the dictionary key.
            For cnt = 0 To UBound(_dt.Select)
                Dim _Banconota As New TaglioBanconota
                With _Banconota
                    ._simbolo_ = CType(_dt.Rows(cnt)("SIMBOLO"), String)
                    ._codice_ = _dt.Rows(cnt)("CODICE")
                    ._nome_ = _dt.Rows(cnt)("NOME")
                    ._valore_ = CType(_dt.Rows(cnt)("VALORE"), Decimal)
                    ._tipo_ = _dt.Rows(cnt)("BANCONOTA")
                    ._pathImg_ = _dt.Rows(cnt)("PATH_IMG")
                    ._utilizzabile_ = _dt.Rows(cnt)("UTILIZZABILE")
                    ._univoco_ = _dt.Rows(cnt)("CODICE_TAGLIO")
                    ._valoreImpostabile_ = _dt.Rows(cnt)("VALORE_IMPOSTABILE")

                    ' The row index is part of the control name, so two denominations with the
                    ' same `_nome_` still get distinct names.
                    .Name = "_bn_" & cnt.ToString & "_" & ._nome_
                    .lbl.Text = ._simbolo_ & " " & ._nome_
                    .BackgroundImage = ._img_
                    .BackgroundImageLayout = ImageLayout.Stretch
                    .ImageAlign = ContentAlignment.MiddleCenter
                    ' A free-value denomination is shrunk to 1x1 because it lives on the hidden
                    ' free panel and is opened through the amount text box. Other buttons are
                    ' 110x70 when `_tipo_` is true and 70x70 otherwise, which matches the spacing
                    ' of the position grids.
                    If ._valoreImpostabile_ = True Then
                        .Size = New Size(1, 1)
                        NumeroValidi = 1
                    Else
                        .Size = New Size(IIf(._tipo_, 110, 70), 70)
                    End If
                End With
                'non prendo il taglio poichè abbiamo mostrato 1 solo taglio "impostabile" all'utente
                If _Banconota._valoreImpostabile_ = False OrElse NumeroValidi = 1 Then
                    _ElencoTagli.Add(CType(cnt, Byte), _Banconota)
                End If
            Next

        Catch ex As Exception
            If Not IsNothing(_ElencoTagli) Then
                _ElencoTagli.Clear()
            End If

            MessageBox.Show(ex.ToString)
        Finally
            If Not IsNothing(_dt) Then
                _dt.Clear()
                _dt.Dispose()
                _dt = Nothing
            End If
        End Try
        Return _ElencoTagli
    End Function


    ''' <summary>
    ''' This loads the position grids and both denomination lists, checks that each list fits its
    ''' grid, and then adds every button to its panel with the click handlers. The `Count` check
    ''' ensures that the row-index keys, at most 0 to 11, exist in the position dictionaries.
    ''' </summary>
    Private Function AssegnazionePosizioniTagli() As Boolean
        Try
            Dim ElencoPositionBanconote As SortedDictionary(Of Byte, Point)
            Dim ElencoPositionMonete As SortedDictionary(Of Byte, Point)
            ElencoPositionBanconote = ElencoPosizioniBanconote()
            ElencoPositionMonete = ElencoPosizioniMonete()
            If ElencoPositionBanconote.Count = 0 OrElse ElencoPositionMonete.Count = 0 Then
                Throw New Exception("Errore nel calcolo delle posizioni dei Tagli, contattare assistenza")
            End If

            _TagliBanconote = New SortedDictionary(Of Byte, TaglioBanconota)
            _TagliMonete = New SortedDictionary(Of Byte, TaglioBanconota)
            _TagliBanconote = ElencoTagli(True)
            _TagliMonete = ElencoTagli(False)
            ' One list may be empty, but not both.
            If _TagliBanconote.Count = 0 AndAlso _TagliMonete.Count = 0 Then
                Throw New Exception("Tagli non presenti, contattare assistenza")
            End If

            If _TagliBanconote.Count > ElencoPositionBanconote.Count OrElse _TagliMonete.Count > ElencoPositionMonete.Count Then
                Throw New Exception("Numero tagli non Supportato, contattare assistenza")
            End If

            For Each Taglio In _TagliBanconote
                ' Free-value banknotes go to the hidden `_pnlLiberi` at the origin instead of a
                ' grid slot. Their key still uses up one slot index, so the banknote after them
                ' keeps its own position.
                If Taglio.Value._valoreImpostabile_ Then
                    Taglio.Value.Location = New Point(0, 0)
                    _pnlLiberi.Controls.Add(Taglio.Value)
                    _pnlLiberi.Visible = False
                    AddHandler Taglio.Value.Click, AddressOf TagliClick
                    AddHandler Taglio.Value.lbl.Click, AddressOf lblClick
                Else
                    Taglio.Value.Location = ElencoPositionBanconote(Taglio.Key)
                    _pnlBanconote.Controls.Add(Taglio.Value)
                    AddHandler Taglio.Value.Click, AddressOf TagliClick
                    AddHandler Taglio.Value.lbl.Click, AddressOf lblClick
                End If

            Next

            ' Coins are placed only by grid position; this loop does not check for free-value
            ' coins.
            For Each Taglio In _TagliMonete
                Taglio.Value.Location = ElencoPositionMonete(Taglio.Key)
                _pnlMonete.Controls.Add(Taglio.Value)
                AddHandler Taglio.Value.Click, AddressOf TagliClick
                AddHandler Taglio.Value.lbl.Click, AddressOf lblClick
            Next

            Return True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The button and its label share the same routing. The total is cleared, the keypad that fits
    ''' the denomination type runs, and the `Finally` block always shows the new total with two
    ''' decimals, even after an error.
    ''' </summary>
    Private Sub TagliClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            _TotInserito = 0
            If CType(sender, TaglioBanconota)._valoreImpostabile_ Then
                Pulsanti_impostabili(sender)
            Else
                Pulsanti_fissi(sender)
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            _txtImporto.Text = Format(_TotInserito, "0.00")
        End Try
    End Sub

    ''' <summary>
    ''' A click on the label inside a denomination button is forwarded to the parent
    ''' `TaglioBanconota`, so the whole face of the button responds the same way.
    ''' </summary>
    Private Sub lblClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            _TotInserito = 0
            If CType(sender.parent, TaglioBanconota)._valoreImpostabile_ Then
                Pulsanti_impostabili(sender.parent)
            Else
                Pulsanti_fissi(sender.parent)
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            _txtImporto.Text = Format(_TotInserito, "0.00")
        End Try
    End Sub


    ''' <summary>
    ''' This opens the keypad with 2 decimals, preset to the current free value. On confirmation
    ''' every other denomination is reset first, so a free amount replaces any piece count instead
    ''' of being added to it. The total is then summed again from all buttons whether or not the
    ''' entry was cancelled.
    ''' </summary>
    Private Sub Pulsanti_impostabili(ByVal sender As Object)
        Try
            _bufferTastierino = 0
            _bufferAnnulloTastierino = False
            _tastNum = New V006_CommonKeypad(Me.ParentForm, "Immetti il valore...", CType(sender, TaglioBanconota)._valore_, False, True, False, 2, True)
            _tastNum.ShowDialog()
            _tastNum = Nothing
            ' The sign is stamped even when the entry is cancelled.
            CType(sender, TaglioBanconota)._segno_ = _SegnoValore   'banconote=1    monete=-1

            If Not _bufferAnnulloTastierino Then
                _TagliUtilizzati = True
                Reset_Pulsanti()
                CType(sender, TaglioBanconota)._valore_ = _bufferTastierino
                CType(sender, TaglioBanconota).Taglio_Click()
            End If

            For Each Taglio In _TagliBanconote
                _TotInserito += Taglio.Value._totale_
            Next

            For Each Taglio In _TagliMonete
                _TotInserito += Taglio.Value._totale_
            Next

        Catch ex As Exception
            ' Errors are rethrown to `TagliClick` or `lblClick`, which report them and still
            ' refresh the displayed total.
            Throw ex
        Finally
            _bufferTastierino = 0
        End Try
    End Sub

    ''' <summary>
    ''' This puts every denomination back to quantity 0, total 0, and its plain "symbol name" label.
    ''' </summary>
    Private Sub Reset_Pulsanti()
        Try
            For Each Taglio In _TagliBanconote
                Taglio.Value._qta_ = 0
                Taglio.Value._totale_ = Decimal.Zero
                Taglio.Value.lbl.Text = Taglio.Value._simbolo_ & " " & Taglio.Value._nome_
            Next

            For Each Taglio In _TagliMonete
                Taglio.Value._qta_ = 0
                Taglio.Value._totale_ = Decimal.Zero
                Taglio.Value.lbl.Text = Taglio.Value._simbolo_ & " " & Taglio.Value._nome_
            Next

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' This opens the keypad with 0 decimals, preset to the current quantity. Unlike the free-value
    ''' path it leaves the other denominations alone, so counts of several denominations add up. For
    ''' example, 3 pieces of one banknote and 4 coins give the sum of both totals.
    ''' </summary>
    Private Sub Pulsanti_fissi(ByVal sender As Object)
        Try

            _bufferTastierino = 0
            _bufferAnnulloTastierino = False
            _tastNum = New V006_CommonKeypad(Me.ParentForm, "Immetti Qta Tagli...", CType(sender, TaglioBanconota)._qta_, False, False, False, 0, True)
            _tastNum.ShowDialog()
            _tastNum = Nothing
            If Not _bufferAnnulloTastierino Then
                _TagliUtilizzati = True
                CType(sender, TaglioBanconota)._segno_ = 1
                CType(sender, TaglioBanconota)._qta_ = _bufferTastierino
                CType(sender, TaglioBanconota).Taglio_Click()
            End If

            For Each Taglio In _TagliBanconote
                _TotInserito += Taglio.Value._totale_
            Next

            For Each Taglio In _TagliMonete
                _TotInserito += Taglio.Value._totale_
            Next

        Catch ex As Exception
            Throw ex
        Finally
            _bufferTastierino = 0
        End Try
    End Sub


    ''' <summary>
    ''' This rebuilds the reason list each time the combo box opens. The blank entry goes in at
    ''' index 0 of both the combo box and `_listaCausali`, then each reader row adds its column 0
    ''' (trimmed) to the combo and its column 1 to the code array, keeping the two index-aligned.
    ''' `_CausaleDefault` decides whether only default reasons are requested.
    ''' </summary>
    Private Sub _cmbCausali_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbCausali.DropDown
        Dim CNS As New SqlConnection
        Dim RDR As SqlDataReader = Nothing
        Dim param(0) As SqlParameter
        _listaCausali = Nothing
        _cmbCausali.Items.Clear()
        _cmbCausali.Items.Add(String.Empty)
        aggiungiElementoMatriceStringhe(_listaCausali)
        _listaCausali(0) = String.Empty
        Try
            With CNS
                .ConnectionString = GestioneDB.CNS
                .Open()
                param(0) = GestioneDB.GetPar__IN("@DEFAULT", _CausaleDefault, SqlDbType.Bit, 0)
                GestioneDB.FillReaderBySPInTransazione(CNS, Nothing, "SP_CASSETTI_OPERATORI_SELECT_CAUSALI", param, RDR)
                While RDR.Read
                    aggiungiElementoMatriceStringhe(_listaCausali)
                    _listaCausali(UBound(_listaCausali)) = CType(RDR.Item(1), String)
                    _cmbCausali.Items.Add(RDR.Item(0).trim)
                End While

            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(RDR) Then RDR.Close()
            RDR = Nothing
            GestioneDB.KillConn(CNS)
        End Try
    End Sub

    ''' <summary>
    ''' Selecting the blank entry, or no entry, clears the code, so a confirmation then reports the
    ''' reason as required.
    ''' </summary>
    Private Sub _cmbCausali_selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbCausali.SelectedIndexChanged
        Try
            _codiceCausale = String.Empty
            If _cmbCausali.SelectedIndex <= 0 Then Exit Sub
            _codiceCausale = _listaCausali(_cmbCausali.SelectedIndex)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The handlers are removed while the list is loaded and preselected, so the events do not fire
    ''' during setup; the `Finally` block restores them and the flag. `UBound` = 1 means the blank
    ''' entry plus exactly one default reason, which is then selected.
    ''' </summary>
    Private Sub gestioneCausaleDefault()
        Try
            RemoveHandler _cmbCausali.DropDown, AddressOf _cmbCausali_DropDown
            RemoveHandler _cmbCausali.SelectedIndexChanged, AddressOf _cmbCausali_selected
            _CausaleDefault = True
            _cmbCausali_DropDown(Nothing, Nothing)
            If UBound(_listaCausali) = 1 Then
                _cmbCausali.SelectedIndex = 1
                _cmbCausali_selected(Nothing, Nothing)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            AddHandler _cmbCausali.DropDown, AddressOf _cmbCausali_DropDown
            AddHandler _cmbCausali.SelectedIndexChanged, AddressOf _cmbCausali_selected
            _CausaleDefault = False
        End Try
    End Sub

    ''' <summary>
    ''' This creates a new reason from the text typed into the combo box, trimmed and upper-cased,
    ''' as a non-default reason of type 1. The code the procedure returns becomes the current
    ''' reason. The button is hidden in `Finally` whatever the outcome.
    ''' </summary>
    Private Sub _bnAddOnflyAnaCausali_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAddOnflyAnaCausali.Click
        If Trim(_cmbCausali.Text) = String.Empty Then Exit Sub
        Dim CNS As New SqlConnection
        Try
            With CNS
                .ConnectionString = GestioneDB.CNS
                .Open()
                Dim param(5) As SqlParameter
                param(0) = GestioneDB.GetPar__IN("@key", AppParameters.Radice, SqlDbType.NChar, 3)
                param(1) = GestioneDB.GetPar__IN("@keyAz", AppParameters.Azienda, SqlDbType.NChar, 3)
                param(2) = GestioneDB.GetPar__IN("@descrizione", Trim(_cmbCausali.Text.ToUpper), SqlDbType.VarChar, 4000)
                param(3) = GestioneDB.GetPar__IN("@isDefault", False, SqlDbType.Bit, 0)
                param(4) = GestioneDB.GetPar__IN("@tipo", 1, SqlDbType.TinyInt, 0)
                param(5) = GestioneDB.GetPar_OUT("@codCausale", String.Empty, SqlDbType.NChar, 16)
                GestioneDB.EseguiSPInTransazione(CNS, Nothing, "SP_CAUSALI_INSERT", param, 0)
                _codiceCausale = CType(param(5).Value, String)
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(CNS)
            _bnAddOnflyAnaCausali.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' This grows the array by one slot and keeps its contents. A `Nothing` array becomes a single
    ''' element at index 0, and an array with `UBound` 2 becomes one with `UBound` 3.
    ''' </summary>
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe() As String)
        Dim indice As Int32 = 0
        If Not IsNothing(matriceStringhe) Then
            indice = UBound(matriceStringhe) + 1
        End If
        ReDim Preserve matriceStringhe(indice)

    End Sub

    ''' <summary>
    ''' This returns the index of the first element equal to `elementoDaCercare`, or -1 when there
    ''' is no match or the array is `Nothing`.
    ''' </summary>
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal elementoDaCercare As String) As Int32
        Dim trovato As Int32 = -1
        If Not IsNothing(matriceStringhe) Then
            For c As Int32 = 0 To UBound(matriceStringhe)
                If matriceStringhe(c) = elementoDaCercare Then
                    trovato = c
                    Exit For
                End If
            Next
        End If
        Return trovato
    End Function

    Private Sub formattagrigliaRigheDistinta()
        Try

            With _dgvDistinta
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.DarkGray
                .DefaultCellStyle.ForeColor = Color.Black
            End With

            'creazione delle colonne
            Dim _tipo As New DataGridViewTextBoxColumn
            With _tipo
                .Visible = True
                .HeaderText = String.Empty
                .DataPropertyName = "TIPO"
                .Name = "TIPO"
                .Width = 250
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = String.Empty
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim _valore As New DataGridViewTextBoxColumn
            With _valore
                .Visible = True
                .HeaderText = "Valore"
                .DataPropertyName = "VALORE"
                .Name = "VALORE"
                .Width = 110
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = String.Empty
                .ReadOnly = True
                .ValueType = GetType(System.Decimal)
                .DefaultCellStyle.Format = "0.00"
            End With

            ' `CODICE` is hidden but bound, because `_dgvDistinta_CellClick` uses it as the key of
            ' `_distintaPagamenti`.
            Dim _codiceTipo As New DataGridViewTextBoxColumn
            With _codiceTipo
                .Visible = True
                .HeaderText = String.Empty
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = String.Empty
                .ReadOnly = True
                .Visible = False
                .ValueType = GetType(System.String)
            End With

            _dgvDistinta.Columns.Add(_tipo)
            _dgvDistinta.Columns.Add(_valore)
            _dgvDistinta.Columns.Add(_codiceTipo)

            'IMPEDIRE ORDINAMENTO COLONNE
            For Each colonna As DataGridViewColumn In _dgvDistinta.Columns
                colonna.SortMode = DataGridViewColumnSortMode.NotSortable
            Next


        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' This loads the payment-type rows for the state-4 summary grid. After an error it returns the
    ''' table as far as it was filled.
    ''' </summary>
    Private Function RiempigrigliaDistinta() As DataTable
        Dim _dt As DataTable = Nothing
        Try
            _dt = New DataTable("T")
            Using CNS As New SqlConnection(GestioneDB.CNS)
                CNS.Open()
                GestioneDB.FillDataTableBySPInTransazione(CNS, Nothing, "SP_CASSETTI_DISTINTA_SELECT", Nothing, _dt)
            End Using
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
        Return _dt
    End Function

    ''' <summary>
    ''' The handler is detached while the keypad is open, so further clicks cannot open a second
    ''' one, and the `Finally` block reattaches it on every path, including the `Exit Try` paths.
    ''' The header row (`RowIndex` -1) and rows whose `VALORE` is null are ignored.
    ''' </summary>
    Private Sub _dgvDistinta_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles _dgvDistinta.CellClick
        Dim grd As DataGridView = Nothing
        If e.RowIndex = -1 Then Exit Sub
        Try
            grd = New DataGridView
            grd = CType(sender, DataGridView)
            RemoveHandler _dgvDistinta.CellClick, AddressOf _dgvDistinta_CellClick
            _bufferTastierino = 0
            _bufferAnnulloTastierino = False
            If IsDBNull(grd("VALORE", e.RowIndex).Value) Then Exit Try
            _tastNum = New V006_CommonKeypad(Me.ParentForm, "Immetti il valore...", CDec(grd("VALORE", e.RowIndex).Value), False, True, False, 2, True)
            _tastNum.ShowDialog()
            _tastNum = Nothing
            If _bufferAnnulloTastierino Then Exit Try

            If IsDBNull(grd.CurrentCell.Value) Then Exit Try
            ' Each row amount must lie within the same ±999999.99 bounds as the drawer total; a
            ' value outside them is reported and the cell is left unchanged.
            If _bufferTastierino > _LimiteMaxValore OrElse _bufferTastierino < _LimiteMinValore Then
                Throw New Exception("Valori immessi non consentiti")
            End If
            grd.BeginEdit(True)
            grd("VALORE", grd.CurrentCell.RowIndex).Value = _bufferTastierino
            grd.EndEdit()
            ' The old entry for this `CODICE` is always dropped, and a new one is added only for a
            ' non-zero value. For example, entering 50 and then 0 for the same row leaves no entry
            ' for it.
            If _distintaPagamenti.ContainsKey(grd("CODICE", grd.CurrentCell.RowIndex).Value) Then
                _distintaPagamenti.Remove(grd("CODICE", grd.CurrentCell.RowIndex).Value)
            End If
            If CType(grd("VALORE", grd.CurrentCell.RowIndex).Value, Decimal) <> 0 Then
                _distintaPagamenti.Add(grd("CODICE", grd.CurrentCell.RowIndex).Value, _bufferTastierino)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            AddHandler _dgvDistinta.CellClick, AddressOf _dgvDistinta_CellClick
            If Not IsNothing(grd) Then grd = Nothing
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' The caller reads this after the dialog closes; True means the user left with the back button
    ''' without confirming.
    ''' </summary>
    Public Property _back_() As Boolean
        Get
            Return _back
        End Get
        Set(ByVal value As Boolean)
            _back = value
        End Set
    End Property

    ''' <summary>
    ''' Free-value banknotes sit on a hidden panel, so clicking the amount box opens the keypad for
    ''' the first one found. If there is none, nothing happens.
    ''' </summary>
    Private Sub _txtImporto_Click(sender As System.Object, e As System.EventArgs) Handles _txtImporto.Click
        Try
            For Each Taglio In _TagliBanconote
                If Taglio.Value._valoreImpostabile_ Then
                    TagliClick(Taglio.Value, Nothing)
                    Exit For
                End If
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub


#Region "GESTIONE TASTIERINO"

    ''' <summary>
    ''' Declared `WithEvents`, so the `Handles` clauses below attach to each new keypad assigned to
    ''' `_tastNum` and detach when it is set to `Nothing`.
    ''' </summary>
    Private WithEvents _tastNum As V006_CommonKeypad = Nothing
    Private _bufferTastierino As Decimal
    Private _bufferAnnulloTastierino As Boolean

    ''' <summary>
    ''' This stores the confirmed value. `ShowDialog` blocks, so the caller reads
    ''' `_bufferTastierino` only after the keypad has closed.
    ''' </summary>
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, _
                                      ByVal inPercentuale As Boolean, _
                                      ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try
            _bufferTastierino = valore
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, _
                                            ByVal inPercentuale As Boolean, _
                                            ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        Try


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The cancel flag lets callers tell a cancellation from a confirmed 0, since
    ''' `_bufferTastierino` is 0 in both cases.
    ''' </summary>
    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            _bufferAnnulloTastierino = True

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub

#End Region
End Class
