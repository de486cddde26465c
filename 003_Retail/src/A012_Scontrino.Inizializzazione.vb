' Builds the retail receipt control: it declares the state for the open bill and each payment
' device, and it sets up the grids, tables and timers when the control is created. The constructor
' always lays out the controls and styles the article grid. It then stops early unless the global
' initialisation has already run. Otherwise it picks the multi-line mode, loads images and texts,
' and creates the receipt and article DataTables bound to their grids. It then selects account 1,
' writes the default payment code into every account slot, resolves the price list, shift and last
' sale, refreshes the screen and starts the timers. Each step after the images and texts sits in
' one Try, so a failure is reported through Msg.Err and the remaining steps are skipped.
Imports System.Data.SqlTypes
Imports System.Threading
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Timers
Imports System.Drawing

Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

#Region "DICHIARAZIONI VARIABILI"

    Public SELRILIA_trigger_LinkProdottoInserito As Boolean = False
    Public SELRILIA_IDIMPEGNO_Buffer As String = ""
    Public SELRILIA_IDIMPEGNOOGGETTO_Buffer As String = ""
    Public SELRILIA_DENOMINAZIONE_CLIENTE_Buffer As String = ""
    Public SELRILIA_articoliSelriliaPresentiInContoAttuale As Boolean = False

    Public EXCELSIOR_trigger_LinkProdottoInserito As Boolean = False
    Public EXCELSIOR_IDIMPEGNO_Buffer As String = ""
    Public EXCELSIOR_IDIMPEGNOOGGETTO_Buffer As String = ""

    Private ___idCA As Long = 1
    Private _idSC_CA As Byte = 0
    Private _viewUscite As Boolean = False
    ''' <summary>
    ''' The bound 19999 gives indices 0 to 19999, so 20000 account slots. The constructor writes the
    ''' default payment code into each of them before any account is used.
    ''' </summary>
    Private _matriceConti() As datiConto = New datiConto(19999) {}
    Private _TOTCONTO As Decimal = 0
    Private _ACCONTO_CONTO_ATTUALE As Decimal = 0
    Private _ACCONTO_CONTO_ATTUALE_NOME As String = ""
    Private _codListinoOpzionato As String = ""
    Private _codTurnoOpzionato As String = "" 'contiene il codice del turno ricavato dall'ora
    Private _denTurnoOpzionato As String = "" 'contiene la descrizione del turno ricavato dall'ora
    Private _codPagamentoDefault As String = "" 'contiene il codice del pagamento di default
    Private _duplicazioneScontrino As Boolean = False
    Private _inverterNumeroOrdineSuScontrino As Boolean = False 'valore opzionabile da XML
    Private _rigaMultipla As Boolean = False
    Private _nextArticleFreeSell As Boolean = False
    Private _nextArticleFreeSellSPECIAL As Boolean = False
    Private _venditaDaVenditaReparti As Boolean = False
    Private _nonFiscaleOnDemand As Boolean = False
    Private _trigger_allNonFiscal As Boolean = False
    Private _nuovaGestioneResi As Boolean = False
    Private _triggerSpecialSodexoMode As Boolean = False
    Public _triggerPassaggioFidelityTrasparente As Boolean = False
    Private _trigger_INIBISCIPROXCOMANDA As Boolean = False
    ''' <summary>
    ''' This flag starts True, while the other trigger flags in this block start False.
    ''' </summary>
    Private _trigger_RICHIEDIIMPOSTAZIONEPAGAMENTO As Boolean = True
    Private _modalitaProgrammazione As Boolean = False
    Public _trigger_TransazioneCASHMATICAperta As Boolean = False
    Public _trigger_TransazioneCASHMATICContanteDepositato As Decimal = 0
    Public _trigger_TransazioneGLORYCASHEVOAperta As Boolean = False
    Public _trigger_TransazioneGLORYCASHEVOAnnullata As Boolean = False
    Public _trigger_TransazioneMISTERUPAperta As Boolean = False
    Public _trigger_TransazioneMISTERUPContanteDepositato As Decimal = 0
    Public _trigger_TransazioneMISTERUPSKIP As Boolean = False
    Public _trigger_TransazioneCashKeeperAperta As Boolean = False
    Public _trigger_TransazioneCashGuardAperta As Boolean = False
    Public _trigger_TransazioneVNEAutomaticCashAperta As Boolean = False
    Public _trigger_RestoNonErogatoVNEAutomaticCash As Integer = 0
    Public _trigger_TransazioneSatisPayAperta As Boolean = False
    Public _trigger_TransazioneVeriFoneAperta As Boolean = False
    Public _trigger_TransazioneVeriFoneTicket As String = ""
    Public _trigger_TransazioneVeriFoneEsito As String = ""
    ''' <summary>
    ''' This flag starts True, while the other Aperta flags for the payment devices start False.
    ''' </summary>
    Public _trigger_TransazioneCashDroAperta As Boolean = True
    Public _trigger_RestoCashDro As Integer = 0
    Public _trigger_RestoNonErogatoCashDro As Integer = 0
    Public _trigger_lastOperationIDCashDro As String = ""
    Public _descrizione_servizioSmartRemoto As String = "ShopRelax"
    Public _triggerNumeroChiusuraFiscale As String = ""
    Public _triggerNumeroScontrinoFiscale As String = ""
    Public _triggerSerialeStampanteFiscale As String = ""
    Private _INIBISCI_RefreshRestRestTicket As Boolean = False
    Private _ultimoIDEVENTO As Long = 0
    Private _ricercaMODE As Integer = 0 '0 tutte le ricerche ARTICOLO , 1 solo ricerca articoli con manage_flag_ltx=false
    Private _IDMenuFromRicerca As String = ""
    Private _codOperatoreInizialeImposto As String = ""
    Private _nomeOperatoreInizialeImposto As String = ""
    Private _bloccaModificaConto As Boolean = False
    Private _emissioneDocumento As Boolean = True

#Region " Fidelity "

    Private _codiceFidelityPassata As String = ""
    Private _codiceClienteFidelity As String = ""
    Private _denominazioneClienteFidelity As String = ""
    Private _stringaDisplayFidelity As String = ""
    Private _okCardForSell As Boolean = False
    Private _stampaFidelity As Boolean = True
    Private _valoreDopoRicarica As Decimal = 0
    Private _residuoFidelity As Decimal = 0
    Private _tipologiaFidelity As Integer = 1
    Private _unitaFidelity As Integer = 1
    Private _barcodeFidelity As String = ""
    Private _scattiBonusFidelity As Integer = 0
    Private _deltaFidelity As Decimal = 0
    Private _IDimprontaAssociataFidelity As Integer = 0
    Private _valoreCorrenteFidelity As Decimal = 0

#End Region

    Private _CNRimmediato As Boolean = False
    Private _FAI As Boolean = False

#Region " Lybro Buffer "

    Private LybroCodiceBUFFER As String = ""
    Private LybroCodiceTGSBUFFER As String = ""
    Private LybroDescrizioneBUFFER As String = ""
    Private LybroPrezzoNettoBUFFER As Decimal = 0
    Private LybroPrezzoLordoBUFFER As Decimal = 0
    Private LybroScontoPercentualeBUFFER As Decimal = 0
    Private LybroAliquotaIVABUFFER As Integer = 0
    Private LybroRepartoBUFFER As String = ""
    Private LybroCodiceClienteBUFFER As Integer = 0
    Private LybroAccontoBUFFER As Decimal = 0
    ''' <summary>
    ''' The quantity buffer starts at 1 and the other numeric buffers start at 0, so an article
    ''' taken from this buffer without an explicit quantity counts as one unit.
    ''' </summary>
    Private LybroQuantitaBUFFER As Decimal = 1

#End Region

    Private _triggerCodiceEsatto As Boolean = False
    Private _FRSinibition As Integer = 0
    Private _GESTISCI_RICERCA_ARTICOLO_DA_TASTIERA As Boolean = False
    ''' <summary>
    ''' WithEvents lets methods of this class bind to the device form's events through Handles
    ''' clauses. The field stays Nothing until a device form is assigned to it.
    ''' </summary>
    Public WithEvents _frmGLORYCASHEVO As B060_DispositivoGloryCashEVO = Nothing

    Public _triggerACCONTODocumentoCreato As Boolean = False
    Public _triggerACCONTOIDImpegno As String = "" 'buffer se la idimpegno > 0 allora vuol dire che esiste
    Private statoChiusuraDelConto_ASSIST As Integer = 0
    Private statoChiusuraDelContoDesc_ASSIST = ""
    Public _VG_SatisPay_state As Boolean = True

    Private _codiceScontrino As String = String.Empty
    Public _buffer_NEW_ORDINI_CodOrdineEsterno As String = String.Empty
    Public _buffer_DOCUMENTO_CodDoc As String = String.Empty
    Public _buffer_DOCUMENTO_TipoDoc As String = String.Empty

#End Region

    Private _ULTIMA_USCITA_IMPOSTATA_SU_CONTO As Integer = 1
    Public _MODESPLIT As Boolean = False
    Public _IDCONTOSPLIT As Long = 1

#Region "INIZIALIZZAZIONE"

    ''' <summary>
    ''' Layout and grid styling always run. All data setup runs only after the global
    ''' initialisation, because the defaults for payment, price list and shift come from global
    ''' settings.
    ''' </summary>
    Public Sub New()
        'Inizializza componenti dinamici e statici della classe
        InitializeComponent()
        ' This runs before the ARTICOLI table exists. That is fine because the style binds by
        ' MappingName, so it takes effect once a table named ARTICOLI is set as the grid's data
        ' source.
        FormattaGriglia_Articoli()
        _gridDataNEW.RowTemplate.MinimumHeight = _VG_SCONTRINO_AltezzaRiga
        ' With this option on, five total and change controls move 73 pixels right and the
        ' close-bill button moves 365 pixels left. For example, a total box at X = 400 ends at X =
        ' 473, and the button at X = 900 ends at X = 535. The Y positions never change.
        If _VG_SCONTRINO_HoleInTouchScreen Then
            With Me
                ._txtRestoConto.Location = New Point(._txtRestoConto.Location.X + 73, ._txtRestoConto.Location.Y)
                ._txtTotale.Location = New Point(._txtTotale.Location.X + 73, ._txtTotale.Location.Y)
                ._lblScartaConfezione.Location = New Point(._lblScartaConfezione.Location.X + 73, ._lblScartaConfezione.Location.Y)
                ._pbRestoScontrino.Location = New Point(._pbRestoScontrino.Location.X + 73, ._pbRestoScontrino.Location.Y)
                ._pbTotaleScontrino.Location = New Point(._pbTotaleScontrino.Location.X + 73, ._pbTotaleScontrino.Location.Y)
                ._btnChiudiConto.Location = New Point(._btnChiudiConto.Location.X - 365, ._btnChiudiConto.Location.Y)
            End With
        End If


        ' The stock column is shown only when the hide-stock setting is off.
        Me.Column2.Visible = Not _VG_SCONTRINO_HideGiacenza

        ' If the global setup has not run, the control keeps only its layout. No tables are
        ' created, the grids stay unbound and no timer is started.
        If _VG_inizializzazioneAvvenuta = False Then Exit Sub
        'FASE 2 : ORA VADO AD INIZIALIZZARE I VARI PARAMETRI !!!!
        Dim ValoreStringa1 As String
        ' ToUpper makes the match case-insensitive, so "auto", "a" and "A" all take the same
        ' branch. This line is outside the Try below, so an exception here leaves the constructor.
        ValoreStringa1 = _VG_SCONTRINO_RigaMultipla.ToUpper
        ' "AUTO" and any unrecognised value behave alike, and the restaurant module decides. For
        ' example, "T" forces multi-line on with no module check, and "x" gives multi-line only
        ' when the restaurant module is active. Whenever multi-line ends up False, grid column U
        ' is hidden.
        Select Case ValoreStringa1
            Case "AUTO", "A"
                If Guardian._Mod_RISTORANTE = True Then
                    _rigaMultipla = True
                Else
                    _rigaMultipla = False
                    ' Column U is reached before any DataSource is set, so it has to exist in the
                    ' grid already; it is not one of the receipt table columns.
                    _gridDataNEW.Columns("U").Visible = False
                End If
            Case "TRUE", "T"
                _rigaMultipla = True
            Case "FALSE", "F"
                _rigaMultipla = False
                _gridDataNEW.Columns("U").Visible = False
            Case Else
                If Guardian._Mod_RISTORANTE = True Then
                    _rigaMultipla = True
                Else
                    _rigaMultipla = False
                    _gridDataNEW.Columns("U").Visible = False
                End If
        End Select

        'CARICAMENTO LE IMMAGINI DA DISCO AL DB
        CaricaImmagini()
        'CARICAMENTO LE TRADUZIONI CONTENUTE NELLE TABELLE #liste# AL DB
        CaricaTesti()

        ' Only the table, account, price-list, shift and timer setup is guarded. The first failure
        ' is reported, and every later step in the block is skipped.
        Try
            'CREAziONE TABELLE SCONTRINO
            _tbScontrino = New DataTable("SCONTRINI")
            ' The columns are added before the table is bound, so the grid sees the full schema
            ' when binding.
            FormatScontrinoTable(_tbScontrino)
            _gridDataNEW.DataSource = _tbScontrino
            _tbArticoli = New DataTable("ARTICOLI")
            FormatArticoliTable(_tbArticoli)
            _gridArticoli.DataSource = _tbArticoli

            ' The control always opens on account 1, and the account text shows that account's
            ' description.
            _idCA = 1
            _txtConto.Text = REG_getDescrizioneConto(_idCA, False, False)
            'cerco il codPagamento di Default
            _codPagamentoDefault = OttieniCodicePagamentoDefault()
            ' The loop runs from 0 to UBound, so it covers all 20000 slots and each account starts
            ' with the same default payment code.
            Dim V As Integer
            For V = 0 To UBound(_matriceConti)
                _matriceConti(V).codicePagamento = _codPagamentoDefault
            Next
            'valuta il listino
            _codListinoOpzionato = ValutaListinoDefault(False)
            'EVIDENZIO IL LISTINO CHE HO SELEZIONATO
            evidenziaListinoSelezionato(CInt(_codListinoOpzionato.Substring(1)))
            'imposta Default listino e turno
            ValutaTurnoDefault()
            'mofifica descrizione listino e turno
            _txtCodTurno.Text = _denTurnoOpzionato
            'RICERCO L'ULTIMA BATTITURA INSERITA
            _txtArticoliNumber.Text = CaricaUltimaVendita()
            ' The display-reset timer starts only when that parameter is on, and it uses the
            ' configured interval.
            If AppParameters.displayReset Then
                _timerDisplay.Interval = AppParameters.displayTime
                _timerDisplay.Enabled = True
            End If
            'forza aggiornamento su form
            AGGIORNA()
            'ATTIVA IL TIMER DI AGGIORNAMENTO CICLICO CONTESATO
            _timerAggiorna.Enabled = True
            ' The takeaway timer starts on every initialised control, whatever the settings.
            _timerAsporto.Enabled = True
            'RICERCA SE DEVO CAMBIARE IL TURNO ROGRAMMATO
            If _VG_CAMBIO_TURNO_AUTOMATICO = "SI" And _VG_SCONTRINO_ListinoPermanente = False Then
                ' The shift timer ticks every second. It starts only when automatic shift change
                ' is exactly "SI" and the price list is not permanent, so a permanent price list
                ' keeps its shift fixed.
                With _TimerTurni
                    .Interval = 1000
                    .Enabled = True
                End With
            End If

        Catch ex As Exception
            ' Errors are traced with the global error root and mode and shown through Msg.Err
            ' instead of being rethrown, so the control is still created.
            Call Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' AGGIORNA runs again when the control loads. This also happens when the constructor exited
    ''' early and never called it.
    ''' </summary>
    Private Sub A012_Scontrino_Load(sender As Object, e As EventArgs) Handles Me.Load     'inizializza dati forms

        Try
            Call AGGIORNA()

        Catch ex As Exception
            Call Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' The legacy DataGrid applies this style only to a table whose name equals MappingName, so it
    ''' must stay "ARTICOLI" to match the table the constructor creates.
    ''' </summary>
    Private Sub FormattaGriglia_Articoli()                                  'definisce le colonne e lo stile della griglia visualizzazione dettaglio

        Try
            Dim gridTableStyle As New DataGridTableStyle
            With gridTableStyle
                .MappingName = "ARTICOLI"
                ' The shared application style is applied first, so the row height and header
                ' settings below override it.
                GestioneColoriApplicativo.StileGrigliaGeneralizzato(gridTableStyle)
            End With

            Dim columnTxt004 As New DataGridTextBoxColumn
            With columnTxt004
                ' A width of 0 keeps the article code in the style but hides it on screen, so a
                ' selected row still holds its code.
                .Width = 0
                .HeaderText = _DG("09050518")
                .MappingName = "CODARTICOLO"
                .ReadOnly = True
            End With
            gridTableStyle.GridColumnStyles.Add(columnTxt004)

            Dim columnTxt1 As New DataGridTextBoxColumn
            With columnTxt1
                .Width = 100
                .HeaderText = "CODFOR"
                .MappingName = "CODFORDEF"
                .ReadOnly = True
            End With
            gridTableStyle.GridColumnStyles.Add(columnTxt1)

            Dim columnTxt2 As New DataGridTextBoxColumn
            With columnTxt2
                .Width = 310
                .HeaderText = _DG("09050519")
                .MappingName = "DESCRIZIONE"
                .ReadOnly = True
            End With
            gridTableStyle.GridColumnStyles.Add(columnTxt2)

            ' With 25-pixel rows and no column or row headers, the grid shows only the supplier
            ' code and the description.
            gridTableStyle.PreferredRowHeight = 25
            gridTableStyle.ColumnHeadersVisible = False
            gridTableStyle.RowHeadersVisible = False

            ' Clearing first leaves only this style in the grid, so calling the method again does
            ' not stack duplicate ARTICOLI styles.
            Me._gridArticoli.TableStyles.Clear()
            Me._gridArticoli.TableStyles.Add(gridTableStyle)
        Catch ex As Exception
            Call Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Defines the 19 columns of a receipt row, and the control expects them under these exact
    ''' names. Each column is ReadOnly except the quantity. ReadOnly lets a value be set when a row
    ''' is added but raises an exception if that value is changed later. If an exception stops the
    ''' method partway, the table keeps only the columns added before it.
    ''' </summary>
    Private Sub FormatScontrinoTable(ByVal tb As DataTable)                 'definisce le colonne della tabella con stile della griglia visualizzazione scontrino
        Try
            Dim Col As New DataColumn
            ' Type.GetType with the full framework name returns the runtime type, for example
            ' System.Decimal for the amount columns.
            Col.DataType = System.Type.GetType("System.String")
            Col.ColumnName = "CODARTICOLO"
            Col.ReadOnly = True
            tb.Columns.Add(Col)

            Col = New DataColumn
            Col.DataType = System.Type.GetType("System.String")
            Col.ColumnName = "DESCRIZIONE"
            Col.ReadOnly = True
            tb.Columns.Add(Col)

            Col = New DataColumn
            Col.DataType = System.Type.GetType("System.String")
            Col.ColumnName = "USCITA"
            Col.ReadOnly = True
            tb.Columns.Add(Col)

            ' The columns U1 to U4 are four separate string columns that come right after the
            ' USCITA column.
            Col = New DataColumn
            Col.DataType = System.Type.GetType("System.String")
            Col.ColumnName = "U1"
            Col.ReadOnly = True
            tb.Columns.Add(Col)
            Col = New DataColumn
            Col.DataType = System.Type.GetType("System.String")
            Col.ColumnName = "U2"
            Col.ReadOnly = True
            tb.Columns.Add(Col)
            Col = New DataColumn
            Col.DataType = System.Type.GetType("System.String")
            Col.ColumnName = "U3"
            Col.ReadOnly = True
            tb.Columns.Add(Col)
            Col = New DataColumn
            Col.DataType = System.Type.GetType("System.String")
            Col.ColumnName = "U4"
            Col.ReadOnly = True
            tb.Columns.Add(Col)

            Col = New DataColumn
            Col.DataType = System.Type.GetType("System.String")
            Col.ColumnName = "DESCRIZIONE2"
            Col.ReadOnly = True
            tb.Columns.Add(Col)

            Col = New DataColumn
            Col.DataType = System.Type.GetType("System.Boolean")
            Col.ColumnName = "CONFEZIONE"
            Col.ReadOnly = True
            tb.Columns.Add(Col)

            Col = New DataColumn
            Col.DataType = System.Type.GetType("System.String")
            Col.ColumnName = "GIACENZA"
            Col.ReadOnly = True
            tb.Columns.Add(Col)

            ' QUANTITA is the only column left writable, so quantities can change in place on
            ' existing rows. Every other field must be set when its row is created.
            Col = New DataColumn
            Col.DataType = System.Type.GetType("System.Decimal")
            Col.ColumnName = "QUANTITA"
            tb.Columns.Add(Col)

            Col = New DataColumn
            Col.DataType = System.Type.GetType("System.Decimal")
            Col.ColumnName = "EURO"
            Col.ReadOnly = True
            tb.Columns.Add(Col)

            Col = New DataColumn
            Col.DataType = System.Type.GetType("System.Decimal")
            Col.ColumnName = "VAR"
            Col.ReadOnly = True
            tb.Columns.Add(Col)

            Col = New DataColumn
            Col.DataType = System.Type.GetType("System.Boolean")
            Col.ColumnName = "ISRALRETOR"
            Col.ReadOnly = True
            tb.Columns.Add(Col)

            Col = New DataColumn
            ' IDRIGA is a 64-bit integer, which holds any Long row identifier without narrowing.
            Col.DataType = System.Type.GetType("System.Int64")
            Col.ColumnName = "IDRIGA"
            Col.ReadOnly = True
            tb.Columns.Add(Col)

            Col = New DataColumn
            Col.DataType = System.Type.GetType("System.String")
            Col.ColumnName = "CODLISTINO"
            Col.ReadOnly = True
            tb.Columns.Add(Col)

            Col = New DataColumn
            Col.DataType = System.Type.GetType("System.Decimal")
            Col.ColumnName = "RIGO"
            Col.ReadOnly = True
            tb.Columns.Add(Col)

            Col = New DataColumn
            Col.DataType = System.Type.GetType("System.Boolean")
            Col.ColumnName = "RICHIEDIQUANTITA"
            Col.ReadOnly = True
            tb.Columns.Add(Col)

            Col = New DataColumn
            ' STATOCOMANDA is a Byte, so it accepts values from 0 to 255 only.
            Col.DataType = System.Type.GetType("System.Byte")
            Col.ColumnName = "STATOCOMANDA"
            Col.ReadOnly = True
            tb.Columns.Add(Col)

        Catch ex As Exception
            Call Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the three columns of the article lookup table: code, description and package flag.
    ''' The article grid style maps two of them, the code and the description. Every column is
    ''' ReadOnly, so rows can be added but their values cannot be changed in place.
    ''' </summary>
    Private Sub FormatArticoliTable(ByVal tb As DataTable)                  'DEFINISCE LE COLONNE DELLA TABELLA con stile della griglia articoli

        Try
            Dim Col As New DataColumn
            Col.DataType = System.Type.GetType("System.String")
            Col.ColumnName = "CODARTICOLO"
            Col.ReadOnly = True
            tb.Columns.Add(Col)

            Col = New DataColumn
            Col.DataType = System.Type.GetType("System.String")
            Col.ColumnName = "DESCRIZIONE"
            Col.ReadOnly = True
            tb.Columns.Add(Col)

            Col = New DataColumn
            Col.DataType = System.Type.GetType("System.Boolean")
            Col.ColumnName = "CONFEZIONE"
            Col.ReadOnly = True
            tb.Columns.Add(Col)

        Catch ex As Exception
            ' As in the other setup methods, a failure is reported and not rethrown, and the table
            ' keeps whatever columns were already added.
            Call Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

#End Region


End Class
