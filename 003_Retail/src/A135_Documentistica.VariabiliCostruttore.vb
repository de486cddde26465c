Imports System.Drawing.Image
Imports System.Drawing.Text
Imports System.ComponentModel
Imports System.IO


Partial Public Class A135_Documentistica
    Inherits System.Windows.Forms.Form

#Region "Variabili - Costruttore"

    Private _chiudi As Boolean = False
    Private _rb_attivo As Int16 = 0
    Private _bnAttivo As Int16 = 0
    Private _codDocumento As String = String.Empty
    Private _codCliente As String = String.Empty

    Private _aperturaForm As Int16 = 0
    Private _scontoEuro As Boolean = False

    ''' <summary>
    ''' Field initializers run before the constructor body, so this is read when the form is created
    ''' and may be cleared later in New.
    ''' </summary>
    Private _wrapperAzienda As String = AppParameters.Azienda

#Region "GESTIONE GRIGLIA CORPO"
    Private TABELLACORPO As DataTable = New DataTable("CORPO")

    Private _qta As Decimal = 0
    Private _sconto As Decimal = 0
    Private _maggiorazione As Decimal = 0
    Private _totaleRigaLordo As Decimal = 0
    Private _totaleRigaNetto As Decimal = 0
    Private _variazioneSuTotaleVentilato As Decimal = 0

#End Region

#Region "GESTIONE GRIGLIA RICERCA PER DESCRIZIONE"
    Private TABELLARICERCADESC As DataTable = New DataTable("TABELLARICDESC")
#End Region

#Region "GESTIONE GRIGLIA CLIENTI"
    Private TABELLARICERCACLIENTI As DataTable = New DataTable("TABELLARICERCACLIENTI")
#End Region

#Region "GESTIONE FLUSSI CON DATABASE"
    Private _univoco As String = String.Empty
    Private _codiceProdotto As String = String.Empty
#End Region

#Region "GESTIONE GRIGLIA INTESTAZIONI"
    Private TABELLA As DataTable = New DataTable("INTESTAZIONI")

    Private _numDocumento As Int32 = 0

    Private _sezionale As String = ""
    Private _tipoSezionale As Boolean = False
#End Region

#Region "GESTIONE POSIZIONI DOCUMENTO FORM"
    Private _gg As Int16 = 0
    Private _mm As Int16 = 0
    Private _aa As Int16 = 0

    Private _dataDocumento As String = ""
#Region "Cliente DA FILTRARE"
    Private _codClienteForFiltro As String = ""
#End Region


    Private _lngClick As Boolean = False

    'uso la classe esegutiva per eseguire le query richieste e direttamente connessa al classe visuale
    'che populerà
    'classe e numeri da utilizzare x formattare i campi del database
    Private _stringaFormattazione As String = IIf(_VG_PRECISIONEPREZZI_Attivo,
        "0.0000",
        "0.00")

    Private _tabellaAliquote As New DataTable("ALIQUOTE")

#Region "GESTIONE TESTATA"

    Private _totaleImponibile As Decimal = 0
    Private _totaleIva As Decimal = 0
    Private _totaleMerce As Decimal = 0
    Private _totaleVariazione As Decimal = 0

#End Region

#Region "GESTIONE TESTATA causale"

    Private _codCausale As String = String.Empty


#End Region

#Region "calcolo variabili totale piede Documento"

#End Region

    Private _clickOnNotaDiCredito As Boolean = False
    Private _ADE_idDBInfoFile As String = String.Empty

    Private _ADE_belnezaCodNotadiCredito As String = String.Empty

#Region "INVIO MAIL"
    Private _NomeFilePDF As String = String.Empty

#End Region
#End Region

    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Try
            ' La chiamata è richiesta da Progettazione Windows Form.
            InitializeComponent()

            ' The grids are formatted before their DataTables are bound as DataSource further
            ' down.
            Me.formattaGrigliaIntestazione()
            Me.formattaGrigliaCorpo()
            Me.formattagrigliaRicercaXDescrizione()
            Me.formattaGrigliaClienti()

            'inizializzo le variabili della classe
            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY
            With Me
                .Width = 1018
                .Height = 654
                .Font = New Drawing.Font(.Font.FontFamily, System.Convert.ToSingle(8.25D), .Font.Style)
                If Not IsNothing(Me._contenitoreMDI) Then
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(88, 55)
                End If
                ' Without an MDI container the offsets are forced to 0. RidimensionamentoForm
                ' below then adds no MDI correction to the title and border sizes.
                If Not IsNothing(._contenitoreMDI) Then .MdiParent = ._contenitoreMDI Else : ._offsetMDIX = 0 : ._offsetMDIY = 0
            End With

            'sezione dedicata al ridimensionamento dei controlli del form
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 1018, 654)

            Me.CaricaImmagini()
            Me.CaricaTesti()

            If _VG_errMode = 144 Then
                'pulsante per forzare bug mode (DEBUG)
            End If

            'gestione della abilitazione/disabilitazione delle tipologie di documeto
            If Guardian._Versione = Guardian.Versioni.Standard Then
                _rbDDT.Enabled = False
                _rbFattura.Enabled = False
                _rbRicevuta.Enabled = False
                _rbDocInt.Enabled = False
            Else
                _rbDDT.Enabled = True
                _rbFattura.Enabled = True
                _rbRicevuta.Enabled = True
                _rbDocInt.Enabled = True
            End If

            'gestione dello stato di visione della riga patentini x tabacchi direttile
            If Guardian._Mod_TABACCHI = True Then
                _rbPatentino.Enabled = True
                _rbCarteValori.Enabled = True
            Else
                _rbPatentino.Enabled = False
                _rbCarteValori.Enabled = False
            End If

            'gestione dello stato di visione della riga attestati vendita x edicole
            If Guardian._Mod_EDICOLA = True Then
                _rbAttestatoVendita.Enabled = True
            Else
                _rbAttestatoVendita.Enabled = False
            End If

            'inizializzo la variabile che gestisce la lettuura dei click per aprire servizi
            _lngClick = False


            _aperturaForm = 0

            ' Each grid is bound to a table created with the form's fields, so those tables live
            ' as long as the form.
            _dgv_intestazioni.DataSource = TABELLA
            _dgv_corpo.DataSource = TABELLACORPO
            _dgv_ListaXDescrizione.DataSource = TABELLARICERCADESC
            _dgv_ListaClienti.DataSource = TABELLARICERCACLIENTI

            _EsercenteAttuale = _VG_Esercenti_LISTA.Find(AddressOf listOfEsercenti.esercenteDefault)
            gestioneComboListaEsercenti(_EsercenteAttuale)
            _txtSezionale.Text = _EsercenteAttuale._FE_sezionale
            ' Attached only after the combo is filled and the sezionale shown. Value changes
            ' raised while filling it therefore do not reach this handler.
            AddHandler _cmbListaEsercenti.SelectedValueChanged, AddressOf _cmbListaEsercenti_SelectedValueChanged

            ' Runs only after the current merchant is chosen and its sezionale written into
            ' _txtSezionale.
            recuperoProxNumeri()


            '-----------------------------MIGLIORIA
            Dim oggi As DateTime = New DateTime(Now.Year, Now.Month, Now.Day, 0, 0, 0)
            ' The default filter starts two months back from today at midnight. AddMonths clamps
            ' to the month's end, so 30 April gives 28 February, or 29 in a leap year.
            Me._dtp_dal.Value = oggi.AddMonths(-2).Date

            ' The three payment filters share one handler. A switch between them raises
            ' CheckedChanged twice, once for the button losing the check and once for the one
            ' gaining it.
            AddHandler Me._rbNonPagati.CheckedChanged, AddressOf Me._rbFiltriPagamenti_CheckedChanged
            AddHandler Me._rbPagati.CheckedChanged, AddressOf Me._rbFiltriPagamenti_CheckedChanged
            AddHandler Me._rbTutti.CheckedChanged, AddressOf Me._rbFiltriPagamenti_CheckedChanged
            '-----------------------------MIGLIORIA

            If _VG_CAUSALI_ON_DEMAND.ToUpper = "SI" Then
                Me._cmbCausali.Visible = True
                Me._cmbCausali.Enabled = True
                Me._lblCausale.Visible = True
            End If

            If _VG_MULTIAZ_GEST_DOC_PERIFERICI Then
                ' With centralized management of peripheral documents, the company value read from
                ' AppParameters.Azienda at field initialization is cleared here.
                Me._wrapperAzienda = String.Empty
                Me.Text = "    Attiva la gestione centralizzata dei documenti dei Periferici  "
            End If

            ' The reminder button, the document label and the path box are shown or hidden
            ' together by the same setting.
            Me._bnInvaMailSollecito.Visible = _VG_MAIL_SOLLECITI_enabled
            Me.FE_lblDocumento.Visible = _VG_MAIL_SOLLECITI_enabled
            Me.FE_pathDocumento.Visible = _VG_MAIL_SOLLECITI_enabled

            Me.gestioneComboListaAliquote(26)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub


    Private Sub CaricaImmagini()
        Try
            With Me
            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    Private Sub CaricaTesti()
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            'inserimento dell'istruzione necessaria allo sbilncimento delle classi
            'create ad hoc per il ridimensionamento del form e dei controlli
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            'controllo che mi garantisce la disposizione di tutte le classi e variabili instanziate
            If Not F_Application.Clean_GC() Then Throw New System.Exception("Error on cleaning GC.")
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub ESCI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEsci.Click
        Try
            'gestione dello stato di comando per uscire dal form
            Me._chiudi = True
            Me.Close()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub A135_Documentistica_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Any close not preceded by ESCI_Click is cancelled here, including the title-bar button
        ' and Alt+F4. In this file only ESCI_Click sets _chiudi to True.
        If Not Me._chiudi Then
            e.Cancel = True
        End If
    End Sub
#End Region

#Region "funzioni di gestione file"
    ''' <summary>
    ''' True for Nothing and for DBNull.Value. Or evaluates both calls, and IsDBNull(Nothing)
    ''' returns False.
    ''' </summary>
    Private Function IsNothingOrIsDBNull(ByVal obj As Object) As Boolean
        Dim ok As Boolean = False
        Try
            ok = (IsNothing(obj) Or IsDBNull(obj))
        Catch ex As Exception
            Throw ex
        End Try
        Return ok
    End Function

    ''' <summary>
    ''' KeyPress filter for integer text boxes. It returns True when the key is kept. A rejected key
    ''' is replaced by Chr(0) and beeps. limiteImmissioneCaratteri = -1 means no length limit. segno
    ''' allows a minus, and consentiZeroFirstchar allows a leading zero.
    ''' </summary>
    Private Function consentiSoloNumeriInteri(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs, ByVal limiteImmissioneCaratteri As Int16, ByVal segno As Boolean, ByVal consentiZeroFirstchar As Boolean) As Boolean
        Dim ok As Boolean
        Dim keyAscii As Int16

        Try
            ok = False
            ' sender must be a TextBox; any other control makes CType throw, and the exception is
            ' rethrown to the caller.
            Dim txt_SenderTextBox As System.Windows.Forms.TextBox = CType(sender, TextBox)
            keyAscii = CShort(Asc(e.KeyChar))

            'definisco un primo filtro generico che inibisce ogni input per valori esterni
            'all'intervallo 48-57 e non pari a 45 (segno meno), 24, 3 e 22 (ctrl X,C,V) e 8 (backspace)
            If (keyAscii < 48 And keyAscii <> 24 And keyAscii <> 3 And keyAscii <> 22 And keyAscii <> 8 And e.KeyChar <> "-") Then
                keyAscii = 0
            ElseIf keyAscii > 57 Then
                keyAscii = 0
            End If
            '45 = segno meno
            If (keyAscii = 45 And Not segno) Then
                keyAscii = 0
            End If

            ' A minus is kept only when typed at the very start of the text.
            If (txt_SenderTextBox.SelectionStart <> 0 And keyAscii = 45) Then
                keyAscii = 0
            End If

            'controllo che permetta un solo "meno" inserito all'inizio.
            If (keyAscii = 45 And txt_SenderTextBox.Text.IndexOf("-") >= txt_SenderTextBox.SelectionLength) Then
                keyAscii = 0
            End If

            'controllo che il valore del keyascii sia differente da zero e che a priori
            'non sia stato specificato che al massimo possa inserirsi - char in 0
            'cioè che scriva n00 o n0n0n
            If (txt_SenderTextBox.SelectionStart = 0 And keyAscii = 48 And Not consentiZeroFirstchar) Then
                keyAscii = 0
            End If

            ' Blocks a second zero right after a leading zero, so "00" cannot be started.
            If (txt_SenderTextBox.SelectionStart = 1 And keyAscii = 48 And txt_SenderTextBox.Text.IndexOf("0") = 0) Then
                keyAscii = 0
            End If

            'controlli finali sul valore di keyascii, controlli che permettono che se l'utente selezioni un testo
            'o inserisca un testo a coda, il risultato non sarà quello di aver immesso un numero di caratteri maggiore
            'al massimo concesso.
            If (limiteImmissioneCaratteri <> -1 And txt_SenderTextBox.SelectionLength = 0) Then
                Call controlloNumeroCaratteriTotali(keyAscii, txt_SenderTextBox, limiteImmissioneCaratteri)
            End If

            If keyAscii = 0 Then
                Beep()
            End If
            If keyAscii <> 0 Then
                ok = True
            End If

            ' Always assigned, so an accepted key passes through unchanged and a rejected one
            ' becomes Chr(0).
            e.KeyChar = Chr(keyAscii)

        Catch ex As Exception
            Throw ex
        End Try
        Return ok
    End Function

#End Region

End Class
