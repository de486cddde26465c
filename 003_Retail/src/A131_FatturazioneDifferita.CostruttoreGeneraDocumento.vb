Option Explicit On

Imports System.Collections.Generic
Imports System.Windows.Forms
Imports Microsoft.PointOfService
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Retail.AdE
Imports Retail.ReportManager
Imports Retail.XmlParsing

Partial Public Class A131_FatturazioneDifferita
    Inherits System.Windows.Forms.Form

    'GESTIONE RIDIMENSIONAMENTO DINAMICO DELLA FORM
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    '@ dichiarazione delle varibili settate da Passaggio Parametri
    Private _codDocumento As String = String.Empty
    Private _reportPathSave As String = ""

    '*** TABELLA MEMORIA Clienti ***
    Private TABELLACLIENTI As New DataTable("TABELLACLIENTI")

    '*** TABELLA MEMORIA DDT ***
    Private TABELLADDT As New DataTable("TABELLADDT")

    '@@ painpath - r/w da parte di Generazione Fattura - per determinare il path delle fatture pdf e la loro cancellazione
    '---------------------------------------------------------------------------------------------
    Private _PREF_BCK As String = [String].Empty

    '-------------------------------
    Private _wrapperAzienda As String = AppParameters.Azienda
    '-------------------------------

    Private _stringaFormattazione As String = IIf(_VG_PRECISIONEPREZZI_Attivo = True, "0.0000", "0.00")

    '*** TABELLA MEMORIA Dettaglio Aliquote ***
    Private _tabellaAliquote As New DataTable("ALIQUOTE")

    Private _totaleImponibile As Decimal = 0
    Private _totaleIva As Decimal = 0
    Private _totaleMerce As Decimal = 0
    Private _totaleVariazione As Decimal = 0

    Private _codDocumentoCostoFatturazione As String = String.Empty

    ' Variabile che contiene il numero di clienti per cui vogliono i documenti generati in sequenza senza conferme
    Private _generaInSequenza As Byte = 0
    Private _numRigaDgvClienti As Integer = -1
    '-------------------------------------------------------------

    '*** TABELLA MEMORIA Dettaglio Numerazione Documenti con Buchi ***
    Private TABELLAHOLES As New DataTable("TABELLAHOLES")

    Private _ADE_idDBInfoFile As String = String.Empty
    Private _ADE_docXml As String = String.Empty

    ' Tabella passata per il riepilogo fattura

    ' Tabella passata per il dettaglio fattura

    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        ' La chiamata è richiesta dalla finestra di progettazione.
        Try
            InitializeComponent()
            Me.formattagrigliaClienti()
            Me.formattagrigliaDDT()
            Me.formattagrigliaHoles()
            '
            ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
            '
            ' <<GESTIONE RIDIMENSIONAMENTO FORM>>
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                ' ** set iniziale delle dimensioni form  
                .Width = 1018
                .Height = 652
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                .Location = New Point(0, 0)

                ' ** <<manage MDI>>
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If

            End With

            ' 1024x768 is the reference screen and 1018x652 the design size. The MDI offsets
            ' enlarge the title and border margins used for scaling.
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 1018, 652)
            ' <</GESTIONE RIDIMENSIONAMENTO FORM>>

            Call Me.CaricaImmagini()
            Call Me.CaricaTesti()

            If _VG_errMode = 144 Then
                ' non fa nulla - non ho voluto inserire informazioni del tipo "ALT+quadratino" nei messaggi di Messagebox 
            End If

            ' <<GESTIONE ID CLIENTE>>
            '------------------------------------------------------
            ' 
            _Cliente.codice = ""

            Me._dgv_ListaNumDoc.DataSource = TABELLAHOLES

            '-------------------------------
            If _VG_MULTIAZ_GEST_DOC_PERIFERICI Then
                _wrapperAzienda = [String].Empty
            End If
            '-------------------------------

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#Region " GESTIONE IMMAGINI + TESTI "
    ''' <summary>
    ''' carica le immagini per i controlli della form
    ''' </summary>
    ''' <remarks>carica le immagini per i controlli della form</remarks>
    Private Sub CaricaImmagini()
        Try
            With Me

            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' carica i testi per i controlli della form
    ''' </summary>
    ''' <remarks>carica i testi per i controlli della form</remarks>
    Private Sub CaricaTesti()
        Try
            With Me
                ' label
                '@@ Titolo form
                .Text = "   " & _DG("00270001")

                ._gbAnaCliente.Text = _DG("00270002")
                ._gbPeriodo.Text = _DG("00270003")
                ._gbTipoStampa.Text = _DG("00270004")

                ._lblDenominazione.Text = _DG("00270008")
                ._lblIva.Text = _DG("00270009")
                ._lblCodFiscale.Text = _DG("00270010")
                ._lblVia.Text = _DG("00270011")
                ._lblComune.Text = _DG("00270012")
                ._lblFrazione.Text = _DG("00270013")
                ._lblCap.Text = _DG("00270014")

                ._lblAnalizzzaDalla.Text = _DG("00270015")
                ._lblAlla.Text = _DG("00270017")

                ' pulsanti
                ._bnRegistra.Text = _DG("00270023")

                ' rb
                ._rbFatture.Text = _DG("00270026")
                ._rbAttestati.Text = _DG("00270027")

            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region " GESTIONE CHIUSURA FORM - SUB FINALI "

    ''' <summary>
    ''' gestisce la richiesta di chiusura della form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>gestisce la richiesta di chiusura della form</remarks>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' gestisce la chiusura della form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>gestisce la chiusura della form</remarks>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            '
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            ' A false return from Clean_GC is turned into an exception so it is reported like any
            ' other close-time error.
            If Not F_Application.Clean_GC() Then Throw New Exception("Error on cleaning GC.")

            ' 
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' chiamata cliccando su pulsante _bnAnnulla
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>chiamata cliccando su pulsante _bnAnnulla</remarks>
    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            ' The grids are disposed before Close. Load also reaches this method with Nothing
            ' arguments when no merchant is available.
            Me._dgv_DDT.Dispose()
            Me._dgv_Clienti.Dispose()
            Me.Close()
            '
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region " CARRELLO E RETURN "
    Private Sub A131_FatturazioneDifferita_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me._dgv_Clienti.DataSource = Me.TABELLACLIENTI
            Me._dgv_DDT.DataSource = Me.TABELLADDT

            ' Today at midnight, so that moving back one month gives a clean date as the default
            ' start of the period.
            Dim dataRilevamento As New DateTime(Now.Year, Now.Month, Now.Day, 0, 0, 0)
            _dtpDalladata.Value = dataRilevamento.AddMonths(-1).Date

            ' eventi di avvio
            AddHandler _dtpDalladata.ValueChanged, AddressOf _dtpDalladata_ValueChanged
            AddHandler _rbFatture.CheckedChanged, AddressOf Me._rbDocs_CheckedChanged
            AddHandler _rbAttestati.CheckedChanged, AddressOf Me._rbDocs_CheckedChanged
            AddHandler Me._rbDettagliata.CheckedChanged, AddressOf Me._rbDettagliata_CheckedChanged

            ' <<Carica le informazioni basilari dell'Esercente Standard per il nuovo documento immesso da File Cliente>>
            ' Route per la verifica che l'utente abbia inserito i dati di fatturazione Esercente
            Using listaEsercenti As New listOfEsercenti
                With listaEsercenti
                    _VG_Esercenti_LISTA = ._lista_
                    ' At least one visible merchant is needed. If none exists, or the user
                    ' declines or fails to add one, the form closes.
                    If _VG_Esercenti_LISTA.FindAll(AddressOf listOfEsercenti.esercenteVisible).Count = 0 Then
                        '
                        If Msg.Question("Nuove funzioni di Fatturazione Elettronica:" & vbCrLf & "Dati necessari mancanti." & vbCrLf & vbCrLf & "Inserirli ora?", True, 0) Then
                            '
                            .InserisciEsercente()
                            _VG_Esercenti_LISTA = ._lista_
                            If _VG_Esercenti_LISTA.FindAll(AddressOf listOfEsercenti.esercenteVisible).Count = 0 Then
                                ' Exit Sub is needed because _bnAnnulla_Click closes the form and
                                ' the rest of Load must not run.
                                Me._bnAnnulla_Click(Nothing, Nothing)
                                Exit Sub
                            End If
                            '
                        Else
                            Me._bnAnnulla_Click(Nothing, Nothing)
                            Exit Sub
                        End If
                    End If
                    '
                End With
            End Using
            ' Assegna l'UNICO E-SERCENTE UTILIZZATO PER LA PROCEDURA AUTOMATICA
            ' ESERCENTE
            _Esercente = _VG_Esercenti_LISTA.Find(AddressOf listOfEsercenti.esercenteDefault)

            ' Imposta l'ESERCENTE IN COMBO
            Me.gestioneComboListaEsercenti(_Esercente)

            Me.gestioneComboListaEsigibilitaIVA(EsigibilitaIVAType.I)
            Me._txtSezionale.Text = _Esercente._FE_sezionale

            ' Evento sull'Esercente dopo le impostazioni di dati standard
            AddHandler Me._cmbListaEsercenti.SelectedValueChanged, AddressOf _cmbListaEsercenti_SelectedValueChanged
            AddHandler Me._chkAbilitaDataScadenza.CheckedChanged, AddressOf _chkAbilitaDataScadenza_CheckedChanged

            ' *** Riempi Griglia Documenti / Fatture ***
            Me.riempiGrigliaClienti()

            ' *** Carica dati nel controllo documenti ***
            Dim esito As Short = 0
            ' 
            ' 
            GetAnaFatturaNew(esito)
            ' 
            Select Case esito
                Case 0
                    ' '
                    ' Documento caricato correttamente
                    ' 
                    If Me._rbDettagliata.Checked Then
                        ' Detailed print is only available on A4, so the paper choice is fixed and
                        ' locked.
                        Me._cmb_FormatoCarta.Text = "Formato A4 (210 x 297 mm)"
                        Me._cmb_FormatoCarta.Enabled = False
                    End If

                    ' Visualizza veversone Fast con pulsante per tutte le righe
                    Me._chk_AllRows.Visible = _VG_FT_DIFFERITA_FAST
                    Me._chk_AllRows.Enabled = _VG_FT_DIFFERITA_FAST
                    Me._bnRegistraALL.Visible = _VG_FT_DIFFERITA_FAST
                    Me._bnRegistraALL.Enabled = _VG_FT_DIFFERITA_FAST

                    'ALIQUOTE
                    gestioneComboListaAliquote(26)
                ' If the invoice series fails to load, Load stops after the message and the rest
                ' of the setup is skipped.
                Case Else
                    ' '
                    Msg.Err(_DG("88880575"), True, 0)
                    Exit Sub
            End Select
            ' 
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Grows the array by one empty slot and keeps the existing items. A Nothing array becomes a
    ''' single-element array.
    ''' </summary>
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe As String())
        Dim indice As Integer
        indice = 0

        If Not IsNothing(matriceStringhe) Then
            indice = UBound(matriceStringhe) + 1
        End If
        ReDim Preserve matriceStringhe(indice)
    End Sub

    ''' <summary>
    ''' Returns the index of the first match, or -1 when nothing matches or the array is Nothing.
    ''' </summary>
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe As String(), ByVal elementoDaCercare As String) As Integer
        ricercaElementoMatriceStringhe = -1

        If Not IsNothing(matriceStringhe) Then
            For indice As Integer = 0 To UBound(matriceStringhe)
                If matriceStringhe(indice) = elementoDaCercare Then
                    ricercaElementoMatriceStringhe = indice
                    Exit For
                End If
            Next
        End If
    End Function
#End Region

#Region "cliente/testata/body dettaglio"

    ''' <summary>
    ''' Gestisce il caricamento della griglia clienti in base alla tipologia
    ''' documento scelta
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _rbDocs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Cursor.Current = Cursors.WaitCursor
        Try

            ' Changing document type clears the select-all flag, because the customer list is
            ' rebuilt below.
            _chk_AllRows.Checked = False

            '@@ se precedente visualizzazione = Attestati -> ricarica la griglia ed il dettaglio con le Fatture
            Me._dgv_ListaNumDoc.Visible = False

            ' Visibilitab della Modalità Documento Semplificato
            Me._rbSemplificata.Visible = True
            Me._cmb_FormatoCarta.Visible = True

            ' *** Riempi Griglia Documenti / Fatture ***
            Me.riempiGrigliaClienti()

            ' *** svuoto il Cliente selezionato ***
            ' passo il TextBox perchè verrà svuotato anch'esso
            Me._Cliente = Nothing
            Me.riempiDatiCliente()

            ' *** Riempi Griglia Righe DDT ***
            Me.riempiGrigliaRigheDDT()

            ' *** Calcolo automatico del totale della fattura ***
            Me.calcoloTotali()

            ' Visibilitab dello Stesso Periodo per Attestati o Fatture
            Me._chkVisualizzaPeriodo.Visible = Me._rbAttestati.Checked

            ' *** Carica dati nel controllo documenti ***
            Dim esito As Short = 0
            '
            If Me._rbAttestati.Checked Then
                ' ATTESTATI -----------------------------
                Me._Lbl_DataScadenzaPagamento.Visible = False
                Me._dtp_DataScadenzaPagamento.Visible = False
                Me._chkAbilitaDataScadenza.Checked = False
                Me._chkAbilitaDataScadenza.Visible = False
                '
                '**************************************************************************************
                ' Imposta la stampa semplificata per gli Attestati
                '**************************************************************************************
                Me._rbSemplificata.Checked = True
                '
                ' abilita tasto visualizzazione doc elettronico FT.XML
                Me._dgv_DDT.Columns("btnVisualizza").Visible = True
                ' 
                GetAnaAttestatiEmessiNew(esito)
                ' 
                Select Case esito
                    ' A result other than 0 means the series could not be loaded. The message is
                    ' shown and the handler stops.
                    Case 0
                        ' '
                    Case Else
                        ' '
                        Msg.Err(_DG("88880575"), True, 0)
                        Exit Sub
                End Select
                ' 
            Else
                ' FAtture -----------------------------------
                '
                ' Autoattivazione data scadenza FT
                If Me._Cliente.ADE_CodeModalitaPagamento <> ModalitaPagamentoType.MP01 OrElse _VG_ADE_ForzaPagamento Then
                    Me._Lbl_DataScadenzaPagamento.Visible = True
                    Me._dtp_DataScadenzaPagamento.Visible = True
                    Me._chkAbilitaDataScadenza.Checked = False
                    Me._chkAbilitaDataScadenza.Visible = True
                End If
                '
                ' Ripristina visibilitab della Modalità Documento Semplificato
                Me._rbSemplificata.Visible = True
                Me._cmb_FormatoCarta.Visible = True
                '
                ' abilita tasto visualizzazione doc elettronico FT.XML
                Me._dgv_DDT.Columns("btnVisualizza").Visible = True
                ' 
                GetAnaFatturaNew(esito)
                ' 
                Select Case esito
                    Case 0
                        ' '
                    Case Else
                        ' '
                        Msg.Err(_DG("88880575"), True, 0)
                        Exit Sub
                End Select
                ' 
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

#End Region

#Region "BOTTONI"

    Private Sub _bnRegistraALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRegistraALL.Click
        Try
            For Each row As DataGridViewRow In Me._dgv_Clienti.Rows
                If _generaInSequenza < Byte.MaxValue AndAlso CType(Me._dgv_Clienti.Item("FATTAUTOMATICA", row.Index).Value, Boolean) Then _generaInSequenza += 1
            Next

            ' Generazione documenti senza Confermare visualizzazione e Registrazione
            If _generaInSequenza > 1 Then
                Me.generaInSequenza()
            Else
                Me._bnRegistra_Click(Nothing, Nothing)
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Reset in Finally so the next click counts the flagged rows from zero, even after an
            ' error.
            _generaInSequenza = 0
        End Try
    End Sub
    ''' <summary>
    ''' Esegue la generazione dei documenti in sequenza per tutti i clienti nell'elenco e può essere 
    ''' eseguita direttamente soltanto quando tutti i parametri generali di configurazione documenti
    ''' sono ritenuti validi e coerenti per tutta la durata delle generazioni.
    ''' Parametri di Esercente ( Date, Esigibilità IVA, Sezionali ) / Dati Generali Documenti / Formato
    ''' Documento Carta ( A4 / A6 ) / Cartella di Backup Automatico Documenti.
    ''' Le Aliquote IVA CodeV dovranno essere corretti individualmente per ogni nuovo codice cliente.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub generaInSequenza()
        Try

            If Msg.Question("Verranno Generati i documenti Riepilogativi per tutti i clienti in elenco, CONTINUARE?", True, 0) Then
                ' Procedi con la Generazione dei documenti

                ' Creazione elenco clienti da elaborare
                Dim listaCodiciClienti As New List(Of String)
                ' The codes are copied out first because each successful generation calls
                ' _rbDocs_CheckedChanged, which refills the customer grid. Every row is taken
                ' here, whether or not its FATTAUTOMATICA flag is set.
                For Each row As DataGridViewRow In Me._dgv_Clienti.Rows
                    listaCodiciClienti.Add(CStr(Me._dgv_Clienti.Item("CODCLIENTE", row.Index).Value))
                Next

                Dim fatturaEseguita As Integer = 0
                Me.Text = "         Elaborati 0 clienti  di " & listaCodiciClienti.Count.ToString & " da elaborare."

                ' Protegge i valori originali qui modificati per eventuali controlli
                Dim conservaEsigibilitaIVA As EsigibilitaIVAType = CType(Me._cmbListaEsigibilitaIVA.SelectedValue, EsigibilitaIVAType)

                For Each strCodCliente As String In listaCodiciClienti
                    '
                    Me._Cliente = getfullclientebycode(strCodCliente)
                    '
                    If isForFE() AndAlso Me._Cliente.ADE_CodiceDestinatario.Trim.Length = 6 AndAlso Me._cmbListaEsigibilitaIVA.SelectedValue <> EsigibilitaIVAType.S Then
                        If Not Msg.Question("Attenzione, il cliente è Pubblica Amministrazione, continuare senza selezionare la scissione dei pagamenti?", True, 0) Then Exit Sub
                    End If

                    ' 0 means issued, and -101 means this customer is skipped and the run
                    ' continues. Any other code, including the -100 that GeneraDocumento returns
                    ' on validation failures and exceptions, stops the run.
                    Dim esito As Integer = GeneraDocumento()

                    If esito = 0 Then
                        ' Fattura emessa
                        Call _rbDocs_CheckedChanged(Nothing, Nothing)
                        Me._txtTotaleFattura.Text = "0,00"
                        Me._bnAnnulla.Text = "Annulla"

                        ' Segna avanzamento Task nella Form
                        fatturaEseguita += 1
                    Else
                        If esito = -101 Then
                            ' continua per i rimanenti clienti - la data della ultima FT è oltre quella eseguita nella form
                            Continue For
                        Else
                            Msg.Info("Generazione interrotta.", True, 0)
                            Exit Sub
                        End If
                    End If

                    Me.Text = "         Elaborati " + fatturaEseguita.ToString + " clienti  di " & listaCodiciClienti.Count.ToString & " da elaborare."
                    '
                    Me._cmbListaEsigibilitaIVA.SelectedValue = conservaEsigibilitaIVA
                Next

                Me._chk_AllRows.Checked = False

                Msg.Info("Operazione conclusa con successo, Controllarne l'effettiva esistenza nelle cartelle di destinazione.", True, 0)
            End If
        Catch ex As Exception
            ' Exceptions go up to _bnRegistraALL_Click, which reports them and resets the counter.
            Throw ex
        Finally
            ' Runs on every exit path, so the progress text never stays in the title.
            Me.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Gestione Awio Registrazione Fatture / Attestati
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _bnRegistra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRegistra.Click
        Try
            Me._generaInSequenza = 0

            ' A six-character recipient code forces split payment (S) before generation.
            If isForFE() AndAlso Me._Cliente.ADE_CodiceDestinatario.Trim.Length = 6 Then
                Me._cmbListaEsigibilitaIVA.SelectedValue = EsigibilitaIVAType.S
            End If

            ' Only a successful document refreshes the grids and totals. Other results leave the
            ' current selection on screen so it can be corrected.
            Select Case GeneraDocumento()
                Case 0
                    ' Fattura emessa
                    Call _rbDocs_CheckedChanged(Nothing, Nothing)
                    Me._txtTotaleFattura.Text = "0,00"
                    Me._bnAnnulla.Text = "Annulla"
                    '
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Generazione Documento Fattura Non Immediata per Differita
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GeneraDocumento() As Integer
        ' Returns 0 on success and -100 when a check fails or an exception occurs. GeneraFattura
        ' and GeneraAttestato can overwrite the value through the ByRef argument, and any nonzero
        ' value triggers the billing-cost clean-up below.
        GeneraDocumento = 0
        Cursor.Current = Cursors.WaitCursor
        Dim generatoTotaleSpeseFatturazione As Boolean = False
        Try

            ' aggiornamento dati esercente
            _Esercente._FE_sezionale = _txtSezionale.Text

            ' Controlli di Sequenza prima del processo di fatturazione + consistenza dei campi essenziali in A.d.E.
            For Each sezionale As Esercente In _VG_Esercenti_LISTA
                ' A merchant is not compared with itself. A series may repeat across merchants,
                ' unless they share the same code or fiscal code.
                If Not sezionale._codice = _Esercente._codice Then ' Riscontro analisi solo se chiavi diverse
                    If sezionale._FE_sezionale = _Esercente._FE_sezionale Then ' Se il sezionale è presente in altri esercenti
                        If sezionale._DA_codice = _Esercente._DA_codice OrElse sezionale._DA_cFiscale = _Esercente._DA_cFiscale Then
                            GeneraDocumento = -100
                            Msg.Info("Sezionale già presente per Esercenti con stesso Id Codice o C.Fiscale, modificare il sezionale.", True, 0)
                            Exit Function
                        End If
                    End If
                End If
            Next
            If Me._cmb_FormatoCarta.Text = String.Empty Then
                GeneraDocumento = -100
                Msg.Info("Selezionare il Formato della carta.", True, 0)
                Exit Function
            End If
            ' A missing code and a blank code both abort and reload the customer grid. The blank
            ' case also resets _Cliente.
            If IsNothing(_Cliente.codice) Then
                GeneraDocumento = -100
                Call Me.riempiGrigliaClienti()
                Exit Function
            ElseIf _Cliente.codice.Trim() = String.Empty Then
                GeneraDocumento = -100
                _Cliente = Nothing

                Call Me.riempiGrigliaClienti()
                Exit Function
            End If

            ' Must run before the document is generated so the billing-cost delivery note is
            ' included. If generation then fails, that note is deleted again below.
            generatoTotaleSpeseFatturazione = Me.aggiungiSpeseFatturazione()

            If Me._rbFatture.Checked Then
                'Genera salvataggio registrazione Fatture
                Call Me.GeneraFattura(GeneraDocumento)
            Else
                'Genera salvataggio registrazione Attestati
                Call Me.GeneraAttestato(GeneraDocumento)
            End If

            If GeneraDocumento <> 0 Then
                ' A return value other than 1 from eliminaDocumento is treated as a failed
                ' deletion and is left for the user to remove by hand.
                If generatoTotaleSpeseFatturazione AndAlso eDocumento.eliminaDocumento(Me._codDocumentoCostoFatturazione, 1, False, String.Empty, _Cliente.codice, True) <> 1 Then
                    Msg.Err("Errore, D.d.t. di Spese Fatturazione non eliminato, eliminarlo manualmente!", True, 0)
                End If
            End If

        Catch ex As Exception
            ' An exception inside generation returns -100, which stops an unattended run.
            GeneraDocumento = -100
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            If generatoTotaleSpeseFatturazione AndAlso eDocumento.eliminaDocumento(Me._codDocumentoCostoFatturazione, 1, False, String.Empty, _Cliente.codice, True) <> 1 Then
                Msg.Err("Errore, D.d.t. di Spese Fatturazione non eliminato, eliminarlo manualmente!", True, 0)
            End If
        Finally
            _Esercente._FE_sezionale = _Esercente._TMP_sezionale
            ' Cleared so a later failure cannot delete a billing-cost note from an earlier run.
            Me._codDocumentoCostoFatturazione = String.Empty
            Cursor.Current = Cursors.Default
        End Try

    End Function

#End Region

End Class
