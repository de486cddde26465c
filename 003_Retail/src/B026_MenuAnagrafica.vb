' Windows form that maintains menu data in three panels switched by one set of tab buttons. The
' first panel lists the portate in their configured order. The second attaches articles to a
' portata under a static, weekday or single-date configuration. The third builds menus from
' portate with quantities and a sale price. Each panel keeps its own entity in a field, copies it
' to the controls in an AGGIORNA_DATI method and back in an INNESTO_DATI method, and maps list box
' indexes to database IDs through parallel arrays. Lookups use modal search forms whose
' valoreConfermato events fill fields read once ShowDialog returns; the shared mode in
' _VG_MENU_ModalitaConfigurazione drives tab 2, the preview and the printout.
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
''' <summary>
''' Holds three independent editing states, _PORTATA, _PORTATA2 and _MENU. Each save, delete or
''' clear replaces the entity with a new one built from an empty ID, and an empty ID is what the
''' button logic treats as a new record.
''' </summary>
Public Class B026_MenuAnagrafica

#Region " Form - Dichiarazione variabili standard per la gestione dell'MDI e delle risorse "
    ''' <summary>
    ''' Resizing helper built in the constructor from a 1024x768 reference and the 900x550 design
    ''' size. It is disposed and cleared in Me_FormClosed, so no code may use it after the form has
    ''' closed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "B026_MenuAnagrafica"
    Private Const MSGPREFX As String = "XXXX"

    ''' <summary>
    ''' When set, the form becomes an MDI child of this container; when Nothing, the constructor
    ''' sets both MDI offsets to 0.
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing

    ''' <summary>
    ''' Assigning Nothing to a Decimal gives its default of 0. The constructor overwrites both
    ''' offsets, which are added to the title height and border width handed to the resize helper.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing
#End Region
#Region " Form - Variabili locali "
    ''' <summary>
    ''' Portata edited in tab 1. An empty ID selects the INSERISCI path; any other ID selects the
    ''' AGGIORNA path and shows the delete button.
    ''' </summary>
    Private _PORTATA As New Entita_PORTATA("")
    ''' <summary>
    ''' Parallel to _lsbPortate: list item i shows a DENOMINAZIONE whose ID is element i here. It
    ''' stays Nothing when the query returns no rows.
    ''' </summary>
    Private _matriceIDPortate As String() = Nothing
    ''' <summary>
    ''' Weekday for the daily configuration, numbered 0 to 6 as DayOfWeek does, with Sunday as 0. It
    ''' starts at today and wraps around in _btnDEC_Click and _btnINC_Click.
    ''' </summary>
    Private _configurazioneGIORNO As Byte = CByte(Now.DayOfWeek)
    ''' <summary>
    ''' Date for the per-date configuration, with the time part dropped. It starts at today and
    ''' moves one day per arrow click, or jumps through ImpostaDataDaRemoto.
    ''' </summary>
    Private _configurazioneDATA As Date = Now.Date

    ''' <summary>
    ''' Portata selected in tab 2 whose attached articles are listed. It is reset to an empty entity
    ''' whenever the mode, weekday or date changes, because its articles belong to the previous
    ''' setting.
    ''' </summary>
    Private _PORTATA2 As New Entita_PORTATA("")
    Private _matriceIDPortate2 As String() = Nothing

    ''' <summary>
    ''' Article code written by a search form's valoreConfermato handler while ShowDialog runs, and
    ''' read as soon as it returns. It is cleared before each search, so a search closed without a
    ''' choice leaves it empty.
    ''' </summary>
    Private _CODARTICOLOfromRicerca As String = ""

    ''' <summary>
    ''' One row of _lsbArticoli. codice holds the configuration row ID used for deletion;
    ''' denominazione holds the row's CODARTICOLO, used by the duplicate check and the code label.
    ''' </summary>
    Private Structure voceElencoArticoli
        Dim codice As String
        Dim denominazione As String
    End Structure
    ''' <summary>
    ''' Parallel to _lsbArticoli by index and rebuilt together with it in AggiornaElencoArticoli.
    ''' </summary>
    Private _matriceElencoArticoli() As voceElencoArticoli = Nothing

    ''' <summary>
    ''' Menu composed in tab 3. The add and remove buttons edit its MATRICE_MENU_COMPONENTI array in
    ''' memory, and only the save button writes it through the entity.
    ''' </summary>
    Private _MENU As New Entita_MENU("")
    ''' <summary>
    ''' ID of the portata chosen in the search opened by _btnAggiungiPortataMenu_Click, which uses
    ''' mode 2.
    ''' </summary>
    Private _CODPORTATAfromRicerca As String = ""

    ''' <summary>
    ''' Numeric keypad declared WithEvents, so assigning a new instance in _lblPrezzo_Click hooks
    ''' the valoreConfermato, valoreCambiato and annullamento handlers below.
    ''' </summary>
    Friend WithEvents _tastNum As V006_CommonKeypad
    ''' <summary>
    ''' Keypad result, reset to 0 before the keypad opens and read after its ShowDialog returns.
    ''' </summary>
    Private _bufferTastierino As Decimal
    ''' <summary>
    ''' Set by the keypad's cancel event, so _lblPrezzo_Click can tell a cancel apart from a
    ''' confirmed value.
    ''' </summary>
    Private _bufferAnnulloTastierino As Boolean

    ''' <summary>
    ''' Search form shared by menus (mode 1) and portate (mode 2). It is non-Nothing only while
    ''' open, because its FormClosed handler disposes it and clears the field.
    ''' </summary>
    Friend WithEvents _frmRicerca As X010_RicercaGeneralizzata
    ''' <summary>
    ''' Tells _frmRicerca_valoreConfermato how to read the chosen row: 0 takes an article code, 1
    ''' loads a menu by ID, 2 takes a portata ID.
    ''' </summary>
    Private _ricercaMODE As Integer = 0
    ''' <summary>
    ''' Separate search form for articles in tab 2, cleared by its own FormClosed handler so the
    ''' next click can open it again.
    ''' </summary>
    Friend WithEvents _frmRicercaGrafica As X010_RicercaGeneralizzata
    ''' <summary>
    ''' Only value 0 is handled by _frmRicercaGrafica_valoreConfermato, which copies CODARTICOLO.
    ''' </summary>
    Private _ricercaGraficaMODE As Integer = 0

#End Region

#Region " Form - Costruttori "
    ''' <summary>Costruttore avanzato. Permette di eseguire il dialogo tra form nello stack delle finestre aperte</summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        MyBase.New()
        'InizializeComponent() Is required by the MVB Form Designer
        '
        Try                                                                                                                 'RE-SIZE del form (wid, hei e proporzione tra i font, in %, momentaneo nel rapporto al form (per caricare font)
            InitializeComponent()
            '
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            '
            _offsetMDIX = offsetMDIX                                                                                            'Correttivo Finestre figlie MDI X
            _offsetMDIY = offsetMDIY                                                                                            'Correttivo Finestre figlie MDI Y
            '
            With Me
                ' Fixed 900x550 size; the same two numbers are passed as the last two arguments to
                ' RidimensionamentoForm below.
                .Width = 900
                .Height = 550
                .Font = New Font(.Font.FontFamily, 8.25D, .Font.Style)
                .Location = New Point(62, 109)
                '
                If (Not IsNothing(._contenitoreMDI)) Then                                                                   'Inserimento, se dichiarato, all'interno del container MDI.
                    .MdiParent = ._contenitoreMDI                                                                           'la dichiarazione del campo di invio del MDI Container  
                    '                                                                                                       'viene effettuata nel costruttore del Form.
                Else
                    ' With no MDI parent no correction applies, so the offsets added to the title
                    ' and border sizes below become 0.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With                                                                                                        'In OnResize(e) il _CLSrescaleForm.Scaler viene 
            '                                                                                                               'ricalcolato in base a questi parametri

            Me._CLSrescaleForm = New RidimensionamentoForm(Me, _
                                                           1024, _
                                                           768, _
                                                             _VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                                               _VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                                                                 _VG_SCALING_bordoHeightFTW, _
                                                                 _VG_SCALING_offsetFonts, _
                                                                 _VG_SCALING_antisbordo, _
                                                                 900, 550)                                              'Creazione e dichiarazione uso Ridimensionamenti. ( EX: STD == TRUE )

            '
            CaricaImmagini()
            CaricaTesti()
            '
            If (_VG_errMode = 144) Then                                                                                     'SVILUPPATORE
                ' The diagnostic ID labels are shown only when _VG_errMode equals 144; otherwise
                ' this code leaves their visibility untouched.
                Me._lblID.Visible = True
                Me._lblIDPortata.Visible = True
                Me._lblCODArticolo.Visible = True
                Me._lblIDMenu.Visible = True
                Me._lblIDPortataSelezionata.Visible = True
            End If
            '
            ' MIE PRE ASSEGNAZIONI
            '
            Dim modalitaSalvata As Integer = _VG_MENU_ModalitaConfigurazione
            ' The saved mode is read before this call because _btnTAB_Click runs AGGIORNA_DATI_2
            ' without inhibition. That rewrites _VG_MENU_ModalitaConfigurazione from radio buttons
            ' that are still in their initial state.
            _btnTAB_Click(_btnComposizioneMenu, Nothing)
            ' Reloads tab 1 again, although the tab handler has already refreshed all three panels
            ' once.
            AGGIORNA_DATI_1()
            ' Checking a radio button raises _radioCHANGE_CheckedChanged, which stores the
            ' matching mode and resets _PORTATA2. Mode 1 checks Giornaliero, 2 checks PerData, and
            ' any other value falls to Statico. If the button is already checked, no event is
            ' raised.
            Select Case modalitaSalvata
                Case 1
                    Me._rdbGiornaliero.Checked = True
                Case 2
                    Me._rdbPerData.Checked = True
                Case Else
                    Me._rdbStatico.Checked = True
            End Select
            ' True skips re-reading the radio buttons, so the mode just restored is displayed and
            ' not overwritten again.
            AGGIORNA_DATI_2(True)
            ' Builds the tab 3 preview and header from the still-empty _MENU.
            AGGIORNA_DATI_3()
            '
            SendKeys.Send("{END}")
            '
        Catch ex As Exception                                                                                           'ATTIVATORE
            ' A failure during construction is only reported; the form object is still created
            ' with whatever state had been reached.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
#End Region
#Region " Form - Caricamento Immagini e testi "
    ''' <summary>Carica e forza l'aggancio delle immagini dalle risorse locali</summary>
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
    ''' <summary>Forza le traduzioni della maschera attraverso la ricerca delle risorse locali (lingue) nella cartella settata.</summary>
    Private Sub CaricaTesti()
        Try
            With Me
                '
                .Text = "   Gestione Menù..."                                                                           'titolo
                '
            End With
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
#End Region
#Region " FORM - Uscita "
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try                                                                                                             'SVILUPPATORE
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            '
            _CLSrescaleForm.Dispose()                                                                                   'mette a null gli elementi ricorsivi
            ' From here on _CLSrescaleForm is Nothing, so no later handler may touch it.
            _CLSrescaleForm = Nothing
            ' A False result from F_Application.Clean_GC is turned into an exception, so it
            ' reaches the same Msg.Err report as every other failure here.
            If (Not F_Application.Clean_GC) Then
                Throw New Exception("Error on cleaning GC.")
            End If
            '
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
    Private Sub Me_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Try                                                                                                             'SVILUPPATORE
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
    Private Sub _btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click
        Try
            ' Close raises Me_Closing and then Me_FormClosed, where the resize helper is released.
            Me.Close()
            Exit Sub
            '
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
#End Region

#Region " FORM - Tab #1 - ANAGRAFICA PORTATE "
    ''' <summary>
    ''' Copies _PORTATA into the tab 1 controls and sets the button state. Callers reacting to a
    ''' list selection pass True, because rebuilding the list clears it and would lose the item just
    ''' chosen.
    ''' </summary>
    Private Sub AGGIORNA_DATI_1(Optional ByVal inibisciAggiornamentoLista As Boolean = False)
        Try
            With Me
                '
                ._lblID.Text = ._PORTATA.ID
                ._txtDenominazione.Text = ._PORTATA.DENOMINAZIONE
                '
                If (Not inibisciAggiornamentoLista) Then
                    AggiornaElencoPortate()
                End If
                '
                If (._PORTATA.ID.Trim = "") Then
                    ' Empty ID means a new portata: the main button inserts, delete is hidden and
                    ' the arrows turn grey. A loaded portata gets AGGIORNA, the delete button and
                    ' blue arrows. The colours are only a cue; the arrow handlers check the list
                    ' index themselves.
                    ._btnInserisciPortata.Text = "INSERISCI"
                    ._btnEliminaPortata.Visible = False
                    ._btnUP.ForeColor = Color.FromArgb(64, 64, 64)
                    ._btnUP.BackColor = Color.Silver
                    ._btnDOWN.ForeColor = Color.FromArgb(64, 64, 64)
                    ._btnDOWN.BackColor = Color.Silver
                Else
                    ._btnInserisciPortata.Text = "AGGIORNA"
                    ._btnEliminaPortata.Visible = True
                    ._btnUP.ForeColor = Color.Blue
                    ._btnUP.BackColor = Color.LightSteelBlue
                    ._btnDOWN.ForeColor = Color.Blue
                    ._btnDOWN.BackColor = Color.LightSteelBlue
                End If
                '
            End With
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Only the name is copied back into the entity; the ID and the order stay as they were loaded.
    ''' </summary>
    Private Sub INNESTO_DATI_1()
        Try
            With Me
                '
                ._PORTATA.DENOMINAZIONE = ._txtDenominazione.Text
                '
            End With
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Returns False and focuses the name box when the name is blank or only spaces; the Return
    ''' inside Try ends the function at once. If the check itself throws, the error is reported and
    ''' True is returned.
    ''' </summary>
    Private Function CONTROLLO_DATI_1() As Boolean
        Dim esito As Boolean = True

        Try                                                                                                             'SVILUPPATORE
            If (_txtDenominazione.Text.Trim = "") Then
                Msg.Info("Inserire una DENOMINAZIONE valida per il fornitore")
                _txtDenominazione.Focus()
                esito = False
                Return esito
            End If
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
        Return esito
    End Function

    ''' <summary>
    ''' Order matters here. The text is copied into _PORTATA before validation, and the entity is
    ''' replaced with an empty one only after the insert or update, which turns the tab back to
    ''' INSERISCI.
    ''' </summary>
    Private Sub _btnInserisciPortata_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnInserisciPortata.Click
        Try
            '
            INNESTO_DATI_1()                                                                                    'trasferimento dati da form a ENTITA'
            '
            If (Not CONTROLLO_DATI_1()) Then                                                                    'Controllo sostanziale dei dati da inviare per Inserimento o Aggiornamento
                Exit Sub
            End If
            '
            If (_PORTATA.ID.Trim = "") Then                                                                     'Se non era presente in archivio
                _PORTATA.InserisciEntitaNelDB()
            Else                                                                                                'Se era gia` presente in archivio
                _PORTATA.AggiornaEntitaNelDB()
            End If
            '
            _PORTATA = Nothing
            ' A new empty entity rather than a reset of the old one, so no field of the saved
            ' portata carries over into the next insert.
            _PORTATA = New Entita_PORTATA("")
            '
            AGGIORNA_DATI_1()
            Me._txtDenominazione.Focus()
            '
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Asks for confirmation, deletes the loaded portata, then returns to an empty new-portata
    ''' state. AGGIORNA_DATI_1 shows the delete button only while an ID is loaded.
    ''' </summary>
    Private Sub _btnEliminaPortata_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnEliminaPortata.Click
        Try
            '
            If (Not Msg.Question("Eliminare la PORTATA?")) Then
                Exit Sub
            End If
            '
            _PORTATA.EliminaEntitaNelDB()
            '
            _PORTATA = Nothing
            _PORTATA = New Entita_PORTATA("")
            '
            AGGIORNA_DATI_1()
            Me._txtDenominazione.Focus()
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Discards unsaved edits by loading an empty entity; nothing is written to the database.
    ''' </summary>
    Private Sub _btnCancellaPortata_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnCancellaPortata.Click
        Try
            _PORTATA = Nothing
            _PORTATA = New Entita_PORTATA("")
            AGGIORNA_DATI_1()
            Me._txtDenominazione.Focus()
            '
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Reads the portate through Entita_PORTATA.GetDataTableEntita and sorts the rows by ORDINE
    ''' ascending with DataTable.Select. The list therefore shows the configured order, and
    ''' _matriceIDPortate lines up with it index by index.
    ''' </summary>
    Private Sub AggiornaElencoPortate()
        Try
            '
            Dim righe() As DataRow = Entita_PORTATA.GetDataTableEntita("", 1).Select("", "ORDINE ASC")
            Dim posizione As Integer
            '
            Me._lsbPortate.Items.Clear()
            _matriceIDPortate = Nothing
            ' ReDim runs only when rows exist; with zero rows the array stays Nothing and the loop
            ' below does not run. Three rows, for example, give indexes 0 to 2.
            If (righe.Length > 0) Then
                ReDim _matriceIDPortate(righe.Length - 1)
            End If
            posizione = 0
            For Each riga As DataRow In righe
                ' CType throws on a DBNull DENOMINAZIONE or ID. The Catch then reports it and
                ' leaves the list filled only up to that row.
                Dim currentDenominazione As String = CType(riga("DENOMINAZIONE"), String)                                           'lettura campi
                Me._lsbPortate.Items.Add(currentDenominazione)
                _matriceIDPortate(posizione) = CType(riga("ID"), String)
                posizione += 1
            Next
            '
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Loads the chosen portata by the ID at the same index in the parallel array and shows it
    ''' without rebuilding the list. An index of -1, such as after the list is cleared, falls back
    ''' to an empty entity.
    ''' </summary>
    Private Sub _lsbPortate_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _lsbPortate.SelectedIndexChanged
        Try
            '
            If (Me._lsbPortate.SelectedIndex > -1) Then
                _PORTATA = Nothing
                Dim ID As String = _matriceIDPortate(Me._lsbPortate.SelectedIndex)
                _PORTATA = New Entita_PORTATA(ID)
                AGGIORNA_DATI_1(True)
            Else
                _PORTATA = Nothing
                _PORTATA = New Entita_PORTATA("")
                AGGIORNA_DATI_1(True)
            End If
            '
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Moves the selected portata one place earlier; index 0 is skipped because it is already
    ''' first. After DiminuisciOrdine the list is rebuilt by ORDINE, and selecting index-1 raises
    ''' SelectedIndexChanged, which reloads _PORTATA from that row. Selected index 3, for example,
    ''' ends with index 2 selected.
    ''' </summary>
    Private Sub _btnUP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnUP.Click
        Try
            '
            Dim index As Integer = Me._lsbPortate.SelectedIndex
            If (index > 0) Then                                                                             'cioè non è il primo
                _PORTATA.DiminuisciOrdine()
                AGGIORNA_DATI_1()
                Me._lsbPortate.SelectedIndex = index - 1
            End If
            '
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of _btnUP_Click. It needs a selection that is not the last item (with 5 items, index
    ''' 0 to 3), calls AumentaOrdine, rebuilds the list and selects index+1.
    ''' </summary>
    Private Sub _btnDOWN_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnDOWN.Click
        Try
            '
            Dim index As Integer = Me._lsbPortate.SelectedIndex
            If (index > -1 AndAlso index < Me._lsbPortate.Items.Count - 1) Then                                                                             'cioè non è l'ultimo
                _PORTATA.AumentaOrdine()
                AGGIORNA_DATI_1()
                Me._lsbPortate.SelectedIndex = index + 1
            End If
            '
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
#End Region
#Region " FORM - Tab #2 - CONFIGURAZIONE PORTATE "
    ''' <summary>
    ''' Refreshes tab 2. Unless inhibited, it stores the checked radio as the shared mode, then
    ''' shows the weekday, the date or nothing. Unless inhibited, it also reloads the portate list,
    ''' and in every case it reloads the articles of _PORTATA2 for the current mode, weekday and
    ''' date.
    ''' </summary>
    Private Sub AGGIORNA_DATI_2(Optional ByVal inibisciAggiornamentoRadio As Boolean = False, Optional ByVal inibisciAggiornamentoLista As Boolean = False)
        Try
            With Me
                '
                If (Not inibisciAggiornamentoRadio) Then
                    ' Maps the radios to a mode: Giornaliero gives 1, PerData gives 2, otherwise
                    ' (Statico) 0, passed to _VG_MENU_ModalitaConfigurazione_SET.
                    ' _VG_MENU_ModalitaConfigurazione is what tab 3, the articles and the printout
                    ' read.
                    If (Me._rdbGiornaliero.Checked = True) Then
                        _VG_MENU_ModalitaConfigurazione_SET(1)
                    ElseIf (Me._rdbPerData.Checked = True) Then
                        _VG_MENU_ModalitaConfigurazione_SET(2)
                    Else
                        _VG_MENU_ModalitaConfigurazione_SET(0)
                    End If
                End If
                '
                Select Case _VG_MENU_ModalitaConfigurazione
                    ' Mode 1 labels the weekday through F_Data.GetNomeGiorno and mode 2 the date
                    ' through F_Data.GetDataStandard. In static mode the label and arrows are
                    ' hidden, since no weekday or date applies.
                    Case 1
                        Me._lblGiornoData.Text = F_Data.GetNomeGiorno(Me._configurazioneGIORNO)
                        Me._btnINC.Visible = True
                        Me._btnDEC.Visible = True
                        Me._lblGiornoData.Visible = True
                    Case 2
                        Me._lblGiornoData.Text = F_Data.GetDataStandard(Me._configurazioneDATA)
                        Me._btnINC.Visible = True
                        Me._btnDEC.Visible = True
                        Me._lblGiornoData.Visible = True
                    Case Else
                        Me._btnINC.Visible = False
                        Me._btnDEC.Visible = False
                        Me._lblGiornoData.Visible = False
                End Select
                '
                If (Not inibisciAggiornamentoLista) Then
                    .AggiornaElencoPortate2()
                End If
                '
                ._lblIDPortata.Text = ._PORTATA2.ID
                ' The add-article button is grey while no portata is selected;
                ' _btnAggiungiArticolo_Click also exits on an empty ID.
                If (._PORTATA2.ID.Trim = "") Then
                    ._btnAggiungiArticolo.ForeColor = Color.FromArgb(64, 64, 64)
                    ._btnAggiungiArticolo.BackColor = Color.Silver
                Else
                    ._btnAggiungiArticolo.ForeColor = Color.Blue
                    ._btnAggiungiArticolo.BackColor = Color.LightSteelBlue
                End If
                '
                .AggiornaElencoArticoli()
                '
            End With
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Same query and ORDINE sort as AggiornaElencoPortate, feeding the tab 2 list and
    ''' _matriceIDPortate2.
    ''' </summary>
    Private Sub AggiornaElencoPortate2()
        Try
            '
            Dim righe() As DataRow = Entita_PORTATA.GetDataTableEntita("", 1).Select("", "ORDINE ASC")
            Dim posizione As Integer
            '
            Me._lsbPortate2.Items.Clear()
            _matriceIDPortate2 = Nothing
            If (righe.Length > 0) Then
                ReDim _matriceIDPortate2(righe.Length - 1)
            End If
            posizione = 0
            For Each riga As DataRow In righe
                Dim currentDenominazione As String = CType(riga("DENOMINAZIONE"), String)                                           'lettura campi
                Me._lsbPortate2.Items.Add(currentDenominazione)
                _matriceIDPortate2(posizione) = CType(riga("ID"), String)
                posizione += 1
            Next
            '
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the tab 1 handler there is no else branch, so an index of -1 leaves _PORTATA2 as it
    ''' was. Both inhibit flags are True, so the mode and the portate list stay and only the article
    ''' list is reloaded.
    ''' </summary>
    Private Sub _lsbPortate2_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _lsbPortate2.SelectedIndexChanged
        Try
            '
            If (Me._lsbPortate2.SelectedIndex > -1) Then
                _PORTATA2 = Nothing
                Dim ID As String = _matriceIDPortate2(Me._lsbPortate2.SelectedIndex)
                _PORTATA2 = New Entita_PORTATA(ID)
                AGGIORNA_DATI_2(True, True)
            End If
            '
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the three radio buttons. A mode change raises it for both the unchecked and the
    ''' checked button, and each call re-reads whichever radio is checked. The selected portata is
    ''' dropped because its articles belong to the previous mode.
    ''' </summary>
    Private Sub _radioCHANGE_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _rdbStatico.CheckedChanged, _rdbGiornaliero.CheckedChanged, _rdbPerData.CheckedChanged
        Try
            _PORTATA2 = Nothing
            _PORTATA2 = New Entita_PORTATA("")
            AGGIORNA_DATI_2()
            '
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Steps the configured weekday or date back by one, depending on the mode; in static mode
    ''' neither moves. The weekday wraps, so 0 becomes 6 and 3 becomes 2. The portata selection is
    ''' then cleared and tab 2 reloaded.
    ''' </summary>
    Private Sub _btnDEC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnDEC.Click
        Try
            Select Case _VG_MENU_ModalitaConfigurazione
                Case 1
                    If (_configurazioneGIORNO = 0) Then
                        _configurazioneGIORNO = 6
                    Else
                        _configurazioneGIORNO -= 1
                    End If
                Case 2
                    _configurazioneDATA = _configurazioneDATA.AddDays(-1)
            End Select
            _PORTATA2 = Nothing
            _PORTATA2 = New Entita_PORTATA("")
            AGGIORNA_DATI_2()
            '
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Forward counterpart of _btnDEC_Click: weekday 6 wraps to 0 and 2 becomes 3. In mode 2
    ''' AddDays moves the date forward, so the last day of a month becomes the first of the next.
    ''' </summary>
    Private Sub _btnINC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnINC.Click
        Try
            Select Case _VG_MENU_ModalitaConfigurazione
                Case 1
                    If (_configurazioneGIORNO = 6) Then
                        _configurazioneGIORNO = 0
                    Else
                        _configurazioneGIORNO += 1
                    End If
                Case 2
                    _configurazioneDATA = _configurazioneDATA.AddDays(+1)
            End Select
            _PORTATA2 = Nothing
            _PORTATA2 = New Entita_PORTATA("")
            AGGIORNA_DATI_2()
            '
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Works only in per-date mode. It opens V025_CommonDataSelector modally on the configured date
    ''' and disposes it once ShowDialog returns; a new date arrives through ImpostaDataDaRemoto.
    ''' </summary>
    Private Sub _lblGiornoData_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _lblGiornoData.Click
        Try
            If (_VG_MENU_ModalitaConfigurazione = 2) Then
                Dim frmSelettoreData As New V025_CommonDataSelector(Me, Nothing, 0, 0, _configurazioneDATA)
                frmSelettoreData.ShowDialog(Me)
                frmSelettoreData.Dispose()
            End If
            '
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Callback of the date selector (V025) opened by _lblGiornoData: the chosen date becomes the
    ''' configured date, as the day arrows do.
    ''' </summary>
    Public Sub ImpostaDataDaRemoto(ByVal data As Date)
        Try
            ' .Date drops any time part, keeping the field date-only like its initial value. The
            ' portata selection is reset as the arrows do.
            _configurazioneDATA = data.Date
            _PORTATA2 = Nothing
            _PORTATA2 = New Entita_PORTATA("")
            AGGIORNA_DATI_2()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Adds one article to the selected portata for the current mode, weekday and date. The search
    ''' form is modal, so by the time ShowDialog returns its valoreConfermato handler has set
    ''' _CODARTICOLOfromRicerca. Its FormClosed handler has also set _frmRicercaGrafica back to
    ''' Nothing by then.
    ''' </summary>
    Private Sub _btnAggiungiArticolo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnAggiungiArticolo.Click
        Try
            If (_PORTATA2.ID.Trim = "") Then
                Exit Sub
            End If
            _CODARTICOLOfromRicerca = ""
            '
            Dim IDGruppoTouch As Long = Get_IDGruppoTouchByDescrizione(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, _PORTATA2.DENOMINAZIONE)
            ' Looks up a touch group whose description equals the portata name. A positive ID
            ' narrows the search with the parameters below; 0 (not found) or -1 (error) falls back
            ' to the search without parameters.
            If (IDGruppoTouch > 0) Then
                ' Dim pars(2) declares three parameters, indexes 0 to 2.
                Dim pars(2) As SqlClient.SqlParameter
                pars(0) = GestioneDB.GetPar__IN("@KCLI", AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                pars(1) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", AppParameters.Postazione, SqlDbType.NChar, 10)
                pars(2) = GestioneDB.GetPar__IN("@ID", IDGruppoTouch, SqlDbType.NVarChar, 100)
                ' While a search form is still open the click does nothing, so a second search
                ' cannot start over the first.
                If (IsNothing(_frmRicercaGrafica)) Then
                    _ricercaGraficaMODE = 0
                    _frmRicercaGrafica = New X010_RicercaGeneralizzata(Me, Nothing, 0, 0, 500, 1, pars)
                    _frmRicercaGrafica.ShowDialog(Me)
                Else
                    Exit Sub
                End If
            Else
                If (IsNothing(_frmRicercaGrafica)) Then
                    _ricercaGraficaMODE = 0
                    _frmRicercaGrafica = New X010_RicercaGeneralizzata(Me, Nothing, 0, 0, 100, 1)
                    _frmRicercaGrafica.ShowDialog(Me)
                Else
                    Exit Sub
                End If
            End If
            '
            If (_CODARTICOLOfromRicerca.Trim = "") Then
                ' A blank code means the search was closed without a choice.
                Exit Sub
            End If
            '
            If (Not IsNothing(_matriceElencoArticoli)) Then
                ' Duplicate check: denominazione holds the CODARTICOLO of each listed row. An
                ' article already attached for this portata, mode, weekday and date is therefore
                ' not inserted twice; the list is just reloaded.
                For i As Integer = 0 To UBound(_matriceElencoArticoli)
                    If (_matriceElencoArticoli(i).denominazione = _CODARTICOLOfromRicerca) Then
                        AggiornaElencoArticoli()
                        Exit Sub
                    End If
                Next
            End If
            '
            Dim ARTICOLO As New Entita_PORTATA_CONFIGURAZIONE("")
            ' The new configuration row stores the mode, weekday, date and portata whatever the
            ' mode is. These are the same values AggiornaElencoArticoli then queries with.
            With ARTICOLO
                .MODE = _VG_MENU_ModalitaConfigurazione
                .NELGIORNO = _configurazioneGIORNO
                .INDATA = _configurazioneDATA
                .IDPORTATA = _PORTATA2.ID
                .CODARTICOLO = _CODARTICOLOfromRicerca
                .InserisciEntitaNelDB()
            End With
            ARTICOLO = Nothing
            '
            AggiornaElencoArticoli()
            Exit Sub
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the selected configuration row by the ID taken from _matriceElencoArticoli, with no
    ''' confirmation, unlike portate and menus. With no selection nothing happens.
    ''' </summary>
    Private Sub _btnEliminaArticolo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnEliminaArticolo.Click
        Try
            '
            If (_lsbArticoli.SelectedIndex < 0) Then
                Exit Sub
            End If
            Dim ARTICOLO As New Entita_PORTATA_CONFIGURAZIONE(_matriceElencoArticoli(_lsbArticoli.SelectedIndex).codice)
            With ARTICOLO
                .EliminaEntitaNelDB()
            End With
            ARTICOLO = Nothing
            '
            AggiornaElencoArticoli()
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Lists the articles configured for _PORTATA2 under the current mode, weekday and date: DENART
    ''' is shown, while ID and CODARTICOLO go into the parallel array. Select() is called without a
    ''' sort, so rows keep the order returned. The rebuild drops any selection, so the delete button
    ''' turns grey and the code label is emptied.
    ''' </summary>
    Private Sub AggiornaElencoArticoli()
        Try
            '
            Dim righe() As DataRow = Entita_PORTATA_CONFIGURAZIONE.GetDataTableEntita("", 1, _VG_MENU_ModalitaConfigurazione, _configurazioneGIORNO, _configurazioneDATA, _PORTATA2.ID).Select()
            Dim posizione As Integer
            '
            Me._lsbArticoli.Items.Clear()
            _matriceElencoArticoli = Nothing
            If (righe.Length > 0) Then
                ReDim _matriceElencoArticoli(righe.Length - 1)
            End If
            posizione = 0
            For Each riga As DataRow In righe
                Dim currentDenominazione As String = CType(riga("DENART"), String)                                           'campi
                Me._lsbArticoli.Items.Add(currentDenominazione)
                _matriceElencoArticoli(posizione).codice = CType(riga("ID"), String)
                _matriceElencoArticoli(posizione).denominazione = CType(riga("CODARTICOLO"), String)
                posizione += 1
            Next
            '
            Me._btnEliminaArticolo.ForeColor = Color.FromArgb(64, 64, 64)
            Me._btnEliminaArticolo.BackColor = Color.Silver
            Me._lblCODArticolo.Text = ""
            '
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Enables delete and shows the selected row's article code. An index of -1 changes nothing,
    ''' since AggiornaElencoArticoli has already reset that state.
    ''' </summary>
    Private Sub _lsbArticoli_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _lsbArticoli.SelectedIndexChanged
        Try
            '
            With Me
                If (._lsbArticoli.SelectedIndex > -1) Then
                    ._btnEliminaArticolo.ForeColor = Color.Blue
                    ._btnEliminaArticolo.BackColor = Color.LightSteelBlue
                    ._lblCODArticolo.Text = _matriceElencoArticoli(_lsbArticoli.SelectedIndex).denominazione
                End If
                '
            End With
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
#End Region

#Region " FORM - Tab #3 - COMPOSIZIONE DEI MENÙ "
    ''' <summary>
    ''' Rebuilds the tab 3 component list and the RTF preview from _MENU. With soloLista True the
    ''' ID, name, price and buttons are left alone, so editing components does not overwrite a name
    ''' or price typed but not yet saved.
    ''' </summary>
    Private Sub AGGIORNA_DATI_3(Optional ByVal soloLista As Boolean = False)
        Try
            Dim S As String
            '
            Me._lsbPortateQuantita.Items.Clear()
            ' Clearing the list drops its selection, so the selected-component label and the
            ' remove button are reset to match.
            Me._lblIDPortataSelezionata.Text = ""
            Me._btnEliminaPortataMenu.ForeColor = Color.FromArgb(64, 64, 64)
            Me._btnEliminaPortataMenu.BackColor = Color.Silver
            '
            'STAMPA ANTEPRIMA
            S = "{\rtf1\ansi\ansicpg1252\deff0\deflang1040{\fonttbl{\f0\fnil\fcharset0 Arial;}{\f1\fnil\fcharset0 Calibri;}}" & _
                "{\colortbl ;\red0\green0\blue255;}{\*\generator Msftedit 5.41.21.2510;}\viewkind4\uc1" & _
                "\pard\sa200\sl276\slmult1\qc\cf0\lang16\b\i\f0\fs36 " & TestoRtf(Me._MENU.DENOMINAZIONE)
            ' The RTF header declares two fonts and a colour table whose colour 1 is blue, then
            ' writes the menu name centred in bold italic at fs36 (RTF sizes are half-points, so
            ' 18 pt). The validity line uses today's weekday or date, not the one chosen in tab 2.
            Select Case _VG_MENU_ModalitaConfigurazione
                Case 1
                    S &= "\line\pard\sa200\sl276\slmult1\b\fs20\qc\cf1 Valido il " & F_Data.GetNomeGiorno(CByte(Now.DayOfWeek))
                Case 2
                    S &= "\line\pard\sa200\sl276\slmult1\b\fs20\qc\cf1 Valido il " & Now.Date
                Case Else
            End Select
            '
            If (Not IsNothing(Me._MENU.MATRICE_MENU_COMPONENTI)) Then
                ' Components flagged LOGICALDELETED stay in the array but are skipped here, in the
                ' list and on the printout. Each visible one adds a list entry of the quantity
                ' followed by the portata name, and a centred bold line with " x2" to " x5"
                ' appended when QTA is above 1.
                For i As Integer = 0 To UBound(Me._MENU.MATRICE_MENU_COMPONENTI)
                    If (Not Me._MENU.MATRICE_MENU_COMPONENTI(i).LOGICALDELETED) Then
                        With Me._MENU.MATRICE_MENU_COMPONENTI(i)
                            Dim currentPORTATA As String = Entita_PORTATA.GetDENOMINAZIONE(.IDPORTATA)
                            Dim stringa As String = .QTA & " " & currentPORTATA
                            Me._lsbPortateQuantita.Items.Add(stringa)
                            S &= "\line\pard\sa200\sl276\slmult1\b\i0\fs24\qc\cf0 " & TestoRtf(currentPORTATA)
                            If (.QTA > 1) Then
                                S = S & " x" & .QTA
                            End If
                            '                            
                            Dim righe() As DataRow = Entita_PORTATA_CONFIGURAZIONE.GetDataTableEntita("", 1, _VG_MENU_ModalitaConfigurazione, CByte(Now.DayOfWeek), Now.Date, .IDPORTATA).Select()
                            ' Articles under each portata come from the configuration for the
                            ' current mode with today's weekday and date, each on its own non-bold
                            ' line.
                            For Each riga As DataRow In righe
                                S &= "\line\pard\sa200\sl276\slmult1\b0\fs20\qc " & TestoRtf(riga("DENART").ToString())
                            Next
                        End With
                    End If
                Next
            End If
            '
            S &= "\cf0\b0\f1\fs22\par}"
            Me._rtbAnteprima.Rtf = S
            '
            If (Not soloLista) Then
                ' Header fields are refreshed only when soloLista is False.
                With Me
                    ._lblIDMenu.Text = ._MENU.ID
                    ._txtMenu.Text = ._MENU.DENOMINAZIONE
                    ' Price shown with two decimals in the current culture; INNESTO_DATI_3 parses
                    ' this same text back into PREZZOVENDITA.
                    ._lblPrezzo.Text = Format(._MENU.PREZZOVENDITA, "0.00")
                    If (._MENU.ID.Trim = "") Then
                        ._btnInserisciMenu.Text = "INSERISCI"
                        ._btnEliminaMenu.Visible = False
                    Else
                        ._btnInserisciMenu.Text = "AGGIORNA"
                        ._btnEliminaMenu.Visible = True
                    End If
                End With
            End If
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Escapes text for RTF. Backslashes are handled first, so the ones added in front of braces
    ''' are not doubled again: a{b}\c becomes a\{b\}\\c. Nothing gives an empty string.
    ''' </summary>
    Private Function TestoRtf(ByVal testo As String) As String
        If (testo Is Nothing) Then
            Return ""
        End If
        Return testo.Replace("\", "\\").Replace("{", "\{").Replace("}", "\}")
    End Function
    ''' <summary>
    ''' Copies the name and price back into _MENU. The component array needs no copy, since the add
    ''' and remove buttons already edit it in place.
    ''' </summary>
    Private Sub INNESTO_DATI_3()
        Try
            With Me
                '
                ._MENU.DENOMINAZIONE = ._txtMenu.Text
                ._MENU.PREZZOVENDITA = Decimal.Parse(._lblPrezzo.Text)
                '
            End With
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Rejects a blank name first, then a price text that IsNumeric does not accept. Each failure
    ''' shows a message and returns False, so only the first failing check is reported.
    ''' </summary>
    Private Function CONTROLLO_DATI_3() As Boolean
        Dim esito As Boolean = True

        Try                                                                                                             'SVILUPPATORE
            If (_txtMenu.Text.Trim = "") Then
                Msg.Info("Inserire una DENOMINAZIONE valida per il menù")
                _txtMenu.Focus()
                esito = False
                Return esito
            End If
            If (Not IsNumeric(_lblPrezzo.Text)) Then
                Msg.Info("Inserire un PREZZO valido per il menù")
                _txtMenu.Focus()
                esito = False
                Return esito
            End If
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
        Return esito
    End Function

    ''' <summary>
    ''' Same sequence as the portata save: copy, validate, then insert or update by ID. It then
    ''' starts a new empty menu and refreshes the whole tab.
    ''' </summary>
    Private Sub _btnInserisciMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnInserisciMenu.Click
        Try
            '
            INNESTO_DATI_3()                                                                                    'trasferimento dati da form a ENTITA'
            '
            If (Not CONTROLLO_DATI_3()) Then                                                                    'Controllo sostanziale dei dati da inviare per Inserimento o Aggiornamento
                Exit Sub
            End If
            '
            If (_MENU.ID.Trim = "") Then                                                                     'Se non era presente in archivio
                _MENU.InserisciEntitaNelDB()
            Else                                                                                                'Se era gia` presente in archivio
                _MENU.AggiornaEntitaNelDB()
            End If
            '
            _MENU = Nothing
            _MENU = New Entita_MENU("")
            '
            AGGIORNA_DATI_3()
            Me._txtMenu.Focus()
            '
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, deletes the loaded menu and shows an empty one. AGGIORNA_DATI_3 shows
    ''' this button only while a menu ID is loaded.
    ''' </summary>
    Private Sub _btnEliminaMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnEliminaMenu.Click
        Try
            '
            If (Not Msg.Question("Eliminare il MENÙ?")) Then
                Exit Sub
            End If
            '
            _MENU.EliminaEntitaNelDB()
            '
            _MENU = Nothing
            _MENU = New Entita_MENU("")
            '
            AGGIORNA_DATI_3()
            Me._txtMenu.Focus()
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Drops the current menu, components included, without saving anything.
    ''' </summary>
    Private Sub _btnRipulisciMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnRipulisciMenu.Click
        Try
            _MENU = Nothing
            _MENU = New Entita_MENU("")
            '
            AGGIORNA_DATI_3()
            Me._txtMenu.Focus()
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Keypad confirmation: stores the value for _lblPrezzo_Click to read after the keypad closes.
    ''' The percentage and single-item flags are not used here.
    ''' </summary>
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try
            _bufferTastierino = valore
            '
        Catch ex As Exception                                                                         'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        Try
        Catch ex As Exception                                                                         'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Keypad cancel: the flag makes _lblPrezzo_Click keep the old price.
    ''' </summary>
    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            _bufferAnnulloTastierino = True
            '
        Catch ex As Exception                                                                         'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Opens the keypad modally on the current price, which must parse as Decimal, and applies the
    ''' result afterwards. Cancel keeps the old price and 0 is refused with a message. Any other
    ''' value is shown with two decimals, so 12.5 becomes 12.50.
    ''' </summary>
    Private Sub _lblPrezzo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _lblPrezzo.Click
        Try
            _bufferTastierino = 0
            _bufferAnnulloTastierino = False
            _tastNum = New V006_CommonKeypad(Me, "Prezzo del Menù", Decimal.Parse(_lblPrezzo.Text), False, True, False, 2)
            _tastNum.ShowDialog()
            ' Setting the WithEvents field to Nothing detaches its event handlers.
            _tastNum = Nothing
            If (Not _bufferAnnulloTastierino) Then
                If (_bufferTastierino <> 0) Then
                    _lblPrezzo.Text = Format(_bufferTastierino, "0.00")
                Else
                    Msg.Info("Il menù non può avere costo 0")
                End If
            End If
            '
        Catch ex As Exception                                                                       'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Maps the visible list index to an array slot by counting only components not flagged
    ''' deleted. With A, B (deleted) and C, the list shows A and C; selecting index 1 skips B and
    ''' reaches C, whose ID goes into the label.
    ''' </summary>
    Private Sub _lsbPortateQuantita_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _lsbPortateQuantita.SelectedIndexChanged
        Try
            With Me
                '
                If (Me._lsbPortateQuantita.SelectedIndex < 0) Then
                    ' Exit Try leaves without changing the label or the button.
                    Exit Try
                End If
                ._btnEliminaPortataMenu.ForeColor = Color.Blue
                ._btnEliminaPortataMenu.BackColor = Color.LightSteelBlue
                ._lblIDPortataSelezionata.Text = ""
                '
                Dim indice As Integer = _lsbPortateQuantita.SelectedIndex
                Dim contatore As Integer = -1
                For i1 As Integer = 0 To UBound(Me._MENU.MATRICE_MENU_COMPONENTI)
                    If (Not Me._MENU.MATRICE_MENU_COMPONENTI(i1).LOGICALDELETED) Then
                        contatore += 1
                    End If
                    If (indice = contatore) Then
                        ._lblIDPortataSelezionata.Text = Me._MENU.MATRICE_MENU_COMPONENTI(i1).ID
                        Exit For
                    End If
                Next

                '
            End With
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub


    ''' <summary>
    ''' Adds the portata chosen in the search to _MENU, keeping components in ascending portata
    ''' ORDINE. Choosing one already present raises its quantity instead. Changes stay in memory
    ''' until the menu is saved.
    ''' </summary>
    Private Sub _btnAggiungiPortataMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnAggiungiPortataMenu.Click
        Try
            _CODPORTATAfromRicerca = ""
            ' Mode 2 makes _frmRicerca_valoreConfermato store the chosen row's ID. If a search
            ' form is already open, the click does nothing.
            If (IsNothing(_frmRicerca)) Then
                _ricercaMODE = 2
                Me._frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0, 0, 1, 1)
                Me._frmRicerca.ShowDialog(Me)
            Else
                Exit Sub
            End If

            If (_CODPORTATAfromRicerca.Trim = "") Then
                Exit Try
            End If
            '
            Dim trovato As Boolean = False
            Dim indiceTrovato As Integer = -1                                                                               'aggiunta portata in composizione MENÙ
            ' Scans each non-deleted component, comparing trimmed upper-case IDs. The loop does
            ' not stop at a match, so the last matching index is kept.
            If (Not IsNothing(_MENU.MATRICE_MENU_COMPONENTI)) Then                                                     'primo controllo per confrontare presenze
                For i1 As Integer = 0 To UBound(_MENU.MATRICE_MENU_COMPONENTI)                                          'sulla lista tutta "scorrendo" PER intero
                    With _MENU.MATRICE_MENU_COMPONENTI(i1)
                        If (Not .LOGICALDELETED) Then
                            If (.IDPORTATA.ToUpper.Trim = _CODPORTATAfromRicerca.ToUpper.Trim) Then
                                indiceTrovato = i1
                                trovato = True
                            End If
                        End If
                    End With
                Next
            End If
            '
            If (Not trovato) Then                                                                               'se non trovato allora lo aggiungo
                ' The new slot count is the current length, and ReDim Preserve adds one slot at
                ' the end. Two components (UBound 1), for example, give numeroDICOMPONENTI 2 and a
                ' three-slot array.
                Dim numeroDICOMPONENTI As Integer = 0
                If (Not IsNothing(_MENU.MATRICE_MENU_COMPONENTI)) Then
                    numeroDICOMPONENTI = UBound(_MENU.MATRICE_MENU_COMPONENTI) + 1
                End If
                ReDim Preserve _MENU.MATRICE_MENU_COMPONENTI(numeroDICOMPONENTI)                                    'Ridimensionamento matrice COMPONENTI dei menu
                '
                Dim posizione As Integer = 0
                Dim ordineDIquestaportata As Integer = Entita_PORTATA.GetORDINE(_CODPORTATAfromRicerca)
                If (Not IsNothing(_MENU.MATRICE_MENU_COMPONENTI)) Then              'se esisteva, esistendo, allora mi accingo ad un lavoro di "spostamento"
                    ' Insertion step, walking down from the last old element. Deleted components,
                    ' and live ones whose ORDINE is not lower than the new one, move up one slot;
                    ' the first live one with a lower ORDINE places the new one right after it.
                    ' With orders 1 and 3 and a new 2, the 3 moves to slot 2 and the new one goes
                    ' into slot 1. If none is lower, the position stays 0.
                    For i As Integer = UBound(_MENU.MATRICE_MENU_COMPONENTI) - 1 To 0 Step -1               'partendo dall'ultimo. Condizione di uscita è il VALORE INFERIORE
                        With _MENU.MATRICE_MENU_COMPONENTI(i)
                            If (Not .LOGICALDELETED) Then
                                Dim ordine As Integer = Entita_PORTATA.GetORDINE(.IDPORTATA)
                                If (ordineDIquestaportata > ordine) Then
                                    posizione = i + 1
                                    Exit For
                                Else
                                    _MENU.MATRICE_MENU_COMPONENTI(i + 1) = _MENU.MATRICE_MENU_COMPONENTI(i)
                                End If
                            Else
                                _MENU.MATRICE_MENU_COMPONENTI(i + 1) = _MENU.MATRICE_MENU_COMPONENTI(i)
                            End If
                        End With
                    Next
                End If
                ' The new component gets the current menu ID (empty for a menu not yet saved),
                ' quantity 1 and the trimmed upper-case portata ID that the duplicate check
                ' compares against.
                _MENU.MATRICE_MENU_COMPONENTI(posizione) = New Entita_MENU_COMPONENTE("")                    'inserimento valori
                With _MENU.MATRICE_MENU_COMPONENTI(posizione)
                    .IDMENU = _MENU.ID
                    .QTA = 1
                    .IDPORTATA = _CODPORTATAfromRicerca.ToUpper.Trim
                End With
            Else                                                                                                'se già trovato non aggiungo ma aumento la quantità
                With _MENU.MATRICE_MENU_COMPONENTI(indiceTrovato)
                    ' Quantity cycles from 1 to 5 and back to 1, so repeated picks of one portata
                    ' give 2, 3, 4, 5, then 1.
                    If (.QTA = 5) Then
                        .QTA = 1
                    Else
                        .QTA += 1
                    End If
                End With
            End If
            '
            AGGIORNA_DATI_3(True)
            '
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Removes the selected visible component by flagging it LOGICALDELETED, using the same index
    ''' mapping as _lsbPortateQuantita_SelectedIndexChanged. Nothing is written to the database
    ''' here, and the array keeps its length.
    ''' </summary>
    Private Sub _btnEliminaPortataMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnEliminaPortataMenu.Click
        Try
            '
            With Me
                If (Me._lsbPortateQuantita.SelectedIndex < 0) Then
                    Exit Try
                End If
                '
                Dim indice As Integer = _lsbPortateQuantita.SelectedIndex
                Dim contatore As Integer = -1
                For i1 As Integer = 0 To UBound(Me._MENU.MATRICE_MENU_COMPONENTI)
                    If (Not Me._MENU.MATRICE_MENU_COMPONENTI(i1).LOGICALDELETED) Then
                        contatore += 1
                    End If
                    If (indice = contatore) Then
                        Me._MENU.MATRICE_MENU_COMPONENTI(i1).LOGICALDELETED = True
                        Exit For
                    End If
                Next
                '
            End With
            ' True refreshes only the list and the preview, keeping an unsaved name and price.
            AGGIORNA_DATI_3(True)
            '
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Works as a toggle: opens the menu search in mode 1 when none is open, and closes the open
    ''' one otherwise.
    ''' </summary>
    Private Sub _btnRicercaMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnRicercaMenu.Click
        Try                                                      '
            If (IsNothing(_frmRicerca)) Then
                _ricercaMODE = 1
                Me._frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0, 0, 2, 1)
                Me._frmRicerca.ShowDialog(Me)                                                                           'Shows appeare nel costruttore. Non utile.
            Else
                Me._frmRicerca.Close()
            End If
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Disposing and clearing the field here is what lets the IsNothing checks in the opening
    ''' handlers allow the next search.
    ''' </summary>
    Private Sub _frmRicerca_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles _frmRicerca.FormClosed
        Try
            Me._frmRicerca.Dispose()
            Me._frmRicerca = Nothing
        Catch ex As Exception                                                                         'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Reads the chosen row according to _ricercaMODE; a DBNull column becomes an empty string.
    ''' Mode 1 loads the menu at once and refreshes tab 3, discarding unsaved changes. Modes 0 and 2
    ''' only store the value for the code that opened the search.
    ''' </summary>
    Private Sub _frmRicerca_valoreConfermato(ByVal valore As System.Data.DataRow) Handles _frmRicerca.valoreConfermato
        Try
            Select Case _ricercaMODE
                Case 0
                    ' IIf evaluates both branches before choosing; its Object result is converted
                    ' to String on assignment.
                    _CODARTICOLOfromRicerca = IIf(IsDBNull(valore("CODARTICOLO")), "", valore("CODARTICOLO"))
                Case 1
                    _MENU = Nothing
                    Dim ID As String = IIf(IsDBNull(valore("ID")), "", valore("ID"))
                    _MENU = New Entita_MENU(ID)
                    AGGIORNA_DATI_3()
                Case 2
                    _CODPORTATAfromRicerca = IIf(IsDBNull(valore("ID")), "", valore("ID"))
                Case Else
            End Select
        Catch ex As Exception                                                                         'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    Private Sub _frmRicercaGrafica_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles _frmRicercaGrafica.FormClosed
        Try
            Me._frmRicercaGrafica.Dispose()
            Me._frmRicercaGrafica = Nothing
        Catch ex As Exception                                                                         'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Handles only mode 0, the value _btnAggiungiArticolo_Click sets before opening the article
    ''' search.
    ''' </summary>
    Private Sub _frmRicercaGrafica_valoreConfermato(ByVal valore As System.Data.DataRow) Handles _frmRicercaGrafica.valoreConfermato
        Try
            Select Case _ricercaGraficaMODE
                Case 0
                    _CODARTICOLOfromRicerca = IIf(IsDBNull(valore("CODARTICOLO")), "", valore("CODARTICOLO"))
            End Select
        Catch ex As Exception                                                                         'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Shows one panel and highlights its button by matching the sender's control Name, so a
    ''' renamed button would match no case here. It then refreshes all three tabs, lists included.
    ''' </summary>
    Private Sub _btnTAB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAnagraficaPortate.Click, _btnConfigurazionePortate.Click, _btnComposizioneMenu.Click
        Try                                                                                                         'SVILUPPATORE
            '
            Select Case CType(sender, Control).Name
                Case "_btnAnagraficaPortate"                                                                        'TAB #1
                    Me._btnAnagraficaPortate.ForeColor = Color.FromArgb(128, 64, 0)
                    Me._btnAnagraficaPortate.BackColor = Color.FromArgb(255, 192, 128)
                    Me._btnComposizioneMenu.ForeColor = Color.FromArgb(64, 64, 64)
                    Me._btnComposizioneMenu.BackColor = Color.Silver
                    Me._btnConfigurazionePortate.ForeColor = Color.FromArgb(64, 64, 64)
                    Me._btnConfigurazionePortate.BackColor = Color.Silver
                    Me._panAnagraficaPortate.Visible = True
                    Me._panComposizioneMenu.Visible = False
                    Me._panConfigurazionePortate.Visible = False
                Case "_btnComposizioneMenu"                                                                         'TAB #2
                    Me._btnAnagraficaPortate.ForeColor = Color.FromArgb(64, 64, 64)
                    Me._btnAnagraficaPortate.BackColor = Color.Silver
                    Me._btnComposizioneMenu.ForeColor = Color.FromArgb(0, 64, 0)
                    Me._btnComposizioneMenu.BackColor = Color.FromArgb(192, 255, 192)
                    Me._btnConfigurazionePortate.ForeColor = Color.FromArgb(64, 64, 64)
                    Me._btnConfigurazionePortate.BackColor = Color.Silver
                    Me._panAnagraficaPortate.Visible = False
                    Me._panComposizioneMenu.Visible = True
                    Me._panConfigurazionePortate.Visible = False
                Case "_btnConfigurazionePortate"                                                                    'TAB #3
                    Me._btnAnagraficaPortate.ForeColor = Color.FromArgb(64, 64, 64)
                    Me._btnAnagraficaPortate.BackColor = Color.Silver
                    Me._btnComposizioneMenu.ForeColor = Color.FromArgb(64, 64, 64)
                    Me._btnComposizioneMenu.BackColor = Color.Silver
                    Me._btnConfigurazionePortate.ForeColor = Color.FromArgb(64, 64, 0)
                    Me._btnConfigurazionePortate.BackColor = Color.FromArgb(255, 255, 192)
                    Me._panAnagraficaPortate.Visible = False
                    Me._panComposizioneMenu.Visible = False
                    Me._panConfigurazionePortate.Visible = True
            End Select
            ' Every switch refreshes all tabs. This also writes the mode from the radio buttons
            ' and redisplays whatever _PORTATA holds.
            AGGIORNA_DATI_1()
            AGGIORNA_DATI_2()
            AGGIORNA_DATI_3()
            SendKeys.Send("{END}")
            '
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Builds the preview RTF at larger sizes (the title at fs96, 48 pt) into a new RichTextBoxEx,
    ''' prints, then disposes it. _rtbEX must exist for the whole print job, because
    ''' printDoc_EndPrint calls FormatRangeDone on it. The page itself is drawn from _MENU by
    ''' printDoc_PrintPage.
    ''' </summary>
    Private Sub _btnMenuStampa_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnMenuStampa.Click
        Try
            Dim S As String
            '
            S = "{\rtf1\ansi\ansicpg1252\deff0\deflang1040{\fonttbl{\f0\fnil\fcharset0 Arial;}{\f1\fnil\fcharset0 Calibri;}}" & _
                "{\colortbl ;\red0\green0\blue255;}{\*\generator Msftedit 5.41.21.2510;}\viewkind4\uc1" & _
                "\pard\sa200\sl276\slmult1\qc\cf0\lang16\b\i\f0\fs96 " & TestoRtf(Me._MENU.DENOMINAZIONE)
            Select Case _VG_MENU_ModalitaConfigurazione
                Case 1
                    S &= "\line\pard\sa200\sl276\slmult1\b\fs40\qc\cf1 Valido il " & F_Data.GetNomeGiorno(CByte(Now.DayOfWeek))
                Case 2
                    S &= "\line\pard\sa200\sl276\slmult1\b\fs40\qc\cf1 Valido il " & Now.Date
                Case Else
            End Select
            '
            If (Not IsNothing(Me._MENU.MATRICE_MENU_COMPONENTI)) Then
                For i As Integer = 0 To UBound(Me._MENU.MATRICE_MENU_COMPONENTI)
                    If (Not Me._MENU.MATRICE_MENU_COMPONENTI(i).LOGICALDELETED) Then
                        With Me._MENU.MATRICE_MENU_COMPONENTI(i)
                            Dim currentPORTATA As String = Entita_PORTATA.GetDENOMINAZIONE(.IDPORTATA)
                            Dim stringa As String = .QTA & " " & currentPORTATA
                            S &= "\line\pard\sa200\sl276\slmult1\b\i0\fs48\qc\cf0 " & TestoRtf(currentPORTATA)
                            If (.QTA > 1) Then
                                S = S & " x" & .QTA
                            End If
                            '                            
                            Dim righe() As DataRow = Entita_PORTATA_CONFIGURAZIONE.GetDataTableEntita("", 1, _VG_MENU_ModalitaConfigurazione, CByte(Now.DayOfWeek), Now.Date, .IDPORTATA).Select()
                            For Each riga As DataRow In righe
                                S &= "\line\pard\sa200\sl276\slmult1\b0\fs40\qc " & TestoRtf(riga("DENART").ToString())
                            Next
                        End With
                    End If
                Next
            End If
            '
            S &= "\cf0\b0\f1\fs44\par}"
            _rtbEX = New RichTextBoxEx()
            _rtbEX.Rtf = S
            '
            PrintRichTextContents()
            '
            _rtbEX.Dispose()
            _rtbEX = Nothing
            '
        Catch ex As Exception                                                                                           'ATTIVATORE
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Attaches the print handlers to a new PrintDocument on each call, so they never pile up on a
    ''' reused one. Print raises BeginPrint, PrintPage and EndPrint before returning, and cancelling
    ''' the dialog prints nothing.
    ''' </summary>
    Private Sub PrintRichTextContents()
        Try
            Dim printDoc As New PrintDocument()
            AddHandler printDoc.BeginPrint, AddressOf printDoc_BeginPrint
            AddHandler printDoc.PrintPage, AddressOf printDoc_PrintPage
            AddHandler printDoc.EndPrint, AddressOf printDoc_EndPrint
            '
            Dim dlgSettings As New PrintDialog()
            dlgSettings.Document = printDoc
            dlgSettings.AllowSelection = True
            dlgSettings.AllowSomePages = True
            '
            'If the result of ShowDialog is OK then print the document
            If (dlgSettings.ShowDialog() = DialogResult.OK) Then
                printDoc.Print()
            End If

        Catch ex As Exception
            ' Rethrown so the Catch in _btnMenuStampa_Click reports it through Msg.Err.
            Throw ex
        End Try
    End Sub
    Private Sub printDoc_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs)
        Try
            ' Reset to the first character at the start of each print job.
            m_nFirstCharOnPage = 0
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Draws one page: the _pcbMenu image stretched over the area, then the title, the validity
    ''' line and each visible component with its articles, all centred, moving down by fixed steps.
    ''' Fonts and string formats are created and disposed within each call.
    ''' </summary>
    Private Sub printDoc_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Try
            Dim marginX As Integer = 80
            Dim marginY As Integer = 80
            ' The printing area is the margin rectangle grown by 80 units on each side. Margins at
            ' 100,100 with a size of 650x900, for example, give a rectangle at 20,20 measuring
            ' 810x1060.
            Dim rectToPrint As Rectangle = New Rectangle(e.MarginBounds.X - marginX, _
                                             e.MarginBounds.Y - marginY, _
                                             e.MarginBounds.Width + marginX * 2, _
                                             e.MarginBounds.Height + marginY * 2)
            e.Graphics.DrawImage(Me._pcbMenu.Image, rectToPrint)
            '
            Dim format As System.Drawing.StringFormat = New System.Drawing.StringFormat(System.Drawing.StringFormatFlags.NoClip)
            format.Alignment = StringAlignment.Center
            format.LineAlignment = StringAlignment.Center
            '
            Dim format_LEFT As System.Drawing.StringFormat = New System.Drawing.StringFormat(System.Drawing.StringFormatFlags.NoClip)
            format_LEFT.Alignment = StringAlignment.Near
            format_LEFT.LineAlignment = StringAlignment.Center
            '
            Dim fontTITOLO As Font = New Font("Comic Sans MS", 36, FontStyle.Italic Or FontStyle.Bold)
            Dim fontMODALITA As Font = New Font("Comic Sans MS", 20, FontStyle.Italic Or FontStyle.Bold)
            Dim fontPortata As Font = New Font("Comic Sans MS", 24, FontStyle.Italic Or FontStyle.Bold)
            Dim fontArticolo As Font = New Font("Comic Sans MS", 24, FontStyle.Italic)
            '
            Dim xPosition As Single = rectToPrint.X
            Dim yPosition As Single = rectToPrint.Y + 150
            '
            'Riga #1 - Titolo menu
            e.Graphics.DrawString(Me._MENU.DENOMINAZIONE, fontTITOLO, Brushes.Black, New RectangleF(xPosition, yPosition, rectToPrint.Width, fontTITOLO.Height), format)
            yPosition += 70
            '
            'Riga #2 - Modalità
            Select Case _VG_MENU_ModalitaConfigurazione
                Case 1
                    e.Graphics.DrawString("Valido il " & F_Data.GetNomeGiorno(CByte(Now.DayOfWeek)), fontMODALITA, Brushes.Blue, New RectangleF(xPosition, yPosition, rectToPrint.Width, fontMODALITA.Height), format)
                Case 2
                    e.Graphics.DrawString("Valido il " & Now.Date, fontMODALITA, Brushes.Blue, New RectangleF(xPosition, yPosition, rectToPrint.Width, fontMODALITA.Height), format)
                ' Static mode prints "Valido oggi", whereas the preview adds no validity line in
                ' that mode.
                Case Else
                    e.Graphics.DrawString("Valido oggi", fontMODALITA, Brushes.Blue, New RectangleF(xPosition, yPosition, rectToPrint.Width, fontMODALITA.Height), format)
            End Select
            yPosition += 50
            '
            If (Not IsNothing(Me._MENU.MATRICE_MENU_COMPONENTI)) Then                                   'medesima procedura di costruzione come per 
                For i As Integer = 0 To UBound(Me._MENU.MATRICE_MENU_COMPONENTI)                        ' ultima anteprima ma con testi da stampare
                    If (Not Me._MENU.MATRICE_MENU_COMPONENTI(i).LOGICALDELETED) Then
                        With Me._MENU.MATRICE_MENU_COMPONENTI(i)
                            Dim currentPORTATA As String = Entita_PORTATA.GetDENOMINAZIONE(.IDPORTATA)
                            Dim stringa As String = .QTA & " " & currentPORTATA
                            e.Graphics.DrawString(CStr(IIf(.QTA > 1, currentPORTATA & " x" & .QTA, currentPORTATA)), fontPortata, _
                                    Brushes.Black, New RectangleF(xPosition, yPosition, rectToPrint.Width, fontPortata.Height), format)
                            yPosition += 40
                            '                            
                            Dim righe() As DataRow = Entita_PORTATA_CONFIGURAZIONE.GetDataTableEntita("", 1, _VG_MENU_ModalitaConfigurazione, CByte(Now.DayOfWeek), Now.Date, .IDPORTATA).Select()
                            For Each riga As DataRow In righe
                                e.Graphics.DrawString(CStr(riga("DENART")), fontArticolo, _
                                    Brushes.Black, New RectangleF(xPosition, yPosition, rectToPrint.Width, fontArticolo.Height), format)
                                yPosition += 30
                            Next
                            yPosition += 20
                        End With
                    End If
                Next
            End If
            '
            fontTITOLO.Dispose()
            fontMODALITA.Dispose()
            fontPortata.Dispose()
            fontArticolo.Dispose()
            format.Dispose()
            format_LEFT.Dispose()
            ' Everything is drawn on this one page; text below the bottom edge is not carried over
            ' to another page.
            e.HasMorePages = False                                                                  'NON EFFETTUARE PIU' COPIE
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Ends the job by sending EM_FORMATRANGE with a null lParam through _rtbEX, which releases the
    ''' rich edit control's cached formatting data.
    ''' </summary>
    Private Sub printDoc_EndPrint(ByVal sender As Object, ByVal e As PrintEventArgs)
        Try
            _rtbEX.FormatRangeDone()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region
    Private Function Get_IDGruppoTouchByDescrizione(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, _
                                                  ByVal descrizione As String) As Long                                                 'restituisce -1 in caso di errori, 0 se non viene trovato ID
        Dim cn As New SqlClient.SqlConnection
        Dim result As Long = -1
        '
        Using cn
            ' Dim pars(4) gives five slots, filled in order: the four inputs, then the BigInt
            ' output @ID initialised to -1.
            Dim pars(4) As SqlClient.SqlParameter
            Try
                cn.ConnectionString = GestioneDB.CNS()
                cn.Open()
                pars(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)                                  'nel parametro devo passare:
                pars(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)                                  'nell'ordine giusto CoDeCliE + CodeAziendA + TUTTO IL RESTO
                pars(2) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)                     '(senza altri notation o formattazioni).
                pars(3) = GestioneDB.GetPar__IN("@DESCRIZIONE", descrizione, SqlDbType.NVarChar, 100)                        'quindi per scalabilità coi database i parametri del Codice Cliente e Azienda Vanno in una 
                pars(4) = GestioneDB.GetPar_OUT("@ID", -1, SqlDbType.BigInt)                                                ' variabile a se` a puntare su CUSTOMER_DEFAULT_DB

                Dim transaction As SqlClient.SqlTransaction = Nothing
                ' The transaction variable starts as Nothing and is handed to
                ' EseguiSPInTransazione with the parameters.
                GestioneDB.EseguiSPInTransazione(cn, transaction, "SP_TOUCH_G_GET_ID_BY_DESCRIZIONE", pars, 0)
                ' CLng of a DBNull output would throw and be reported, leaving the result at -1.
                result = CLng(pars(4).Value)
                '
            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
            Finally
                ' KillConn runs in Finally on success and on failure, and the Using block then
                ' disposes cn as well.
                GestioneDB.KillConn(cn)
            End Try
        End Using
        Return result
    End Function

    ''' <summary>
    ''' RichTextBox able to render its content onto a printer device context through the Win32
    ''' EM_FORMATRANGE message.
    ''' </summary>
    Public Class RichTextBoxEx
        Inherits RichTextBox
        ''' <summary>
        ''' P/Invoke declaration of user32 SendMessage with a pointer lParam, used to pass the
        ''' FORMATRANGE block.
        ''' </summary>
        <DllImportAttribute("user32.dll")> _
        Private Shared Function SendMessage(ByVal hWnd As IntPtr, _
            ByVal msg As Integer, _
            ByVal wParam As Integer, _
            ByVal lParam As IntPtr _
            ) As Integer
        End Function

        Private Const WM_USER As Integer = &H400
        ''' <summary>
        ''' WM_USER is 0x400, so EM_FORMATRANGE is 0x400 + 57 = 0x439.
        ''' </summary>
        Private Const EM_FORMATRANGE As Integer = WM_USER + 57
        '
        Private Structure STRUCT_CHARRANGE
            ''' <summary>
            ''' Character range from cpMin to cpMax; in the Win32 CHARRANGE a cpMax of -1 means
            ''' through the end of the text.
            ''' </summary>
            Public cpMin As Integer
            Public cpMax As Integer
        End Structure
        ''' <summary>
        ''' Fields follow the native FORMATRANGE order: hdc, hdcTarget, rc, rcPage, chrg. Visual
        ''' Basic structures are laid out sequentially by default, so Marshal.StructureToPtr
        ''' produces the layout the message reads.
        ''' </summary>
        Private Structure STRUCT_FORMATRANGE
            Public hdc As IntPtr
            Public hdcTarget As IntPtr
            Public rc As STRUCT_RECT
            Public rcPage As STRUCT_RECT
            Public chrg As STRUCT_CHARRANGE
        End Structure
        ''' <summary>
        ''' Same field order as the Win32 RECT: left, top, right, bottom.
        ''' </summary>
        Private Structure STRUCT_RECT
            Public left As Integer
            Public top As Integer
            Public right As Integer
            Public bottom As Integer
        End Structure
        ''' <summary>
        ''' Formats characters charFrom to charTo into the margins of e, in twips. measureOnly True
        ''' sends wParam 0, which only measures; False sends 1, which draws. The result is the index
        ''' of the first character that did not fit, usable as charFrom for the next page.
        ''' </summary>
        Public Function FormatRange(ByVal measureOnly As Boolean, ByVal e As PrintPageEventArgs, ByVal charFrom As Integer, ByVal charTo As Integer) As Integer
            'Specify which characters to print
            Dim cr As New STRUCT_CHARRANGE()
            cr.cpMin = charFrom
            cr.cpMax = charTo
            '
            'Specify the area inside page margins
            Dim rc As New STRUCT_RECT()
            ' PrintPageEventArgs bounds are in hundredths of an inch, while EM_FORMATRANGE expects
            ' twips.
            rc.top = HundredthInchToTwips(e.MarginBounds.Top)
            rc.bottom = HundredthInchToTwips(e.MarginBounds.Bottom)
            rc.left = HundredthInchToTwips(e.MarginBounds.Left)
            rc.right = HundredthInchToTwips(e.MarginBounds.Right)
            '
            'Specify the page area
            Dim rcPage As New STRUCT_RECT()
            rcPage.top = HundredthInchToTwips(e.PageBounds.Top)
            rcPage.bottom = HundredthInchToTwips(e.PageBounds.Bottom)
            rcPage.left = HundredthInchToTwips(e.PageBounds.Left)
            rcPage.right = HundredthInchToTwips(e.PageBounds.Right)
            '
            'Get device context of output device
            Dim hdc As IntPtr
            ' GetHdc locks the Graphics, so nothing may draw through e.Graphics until ReleaseHdc
            ' below.
            hdc = e.Graphics.GetHdc()
            'Fill in the FORMATRANGE structure
            Dim fr As New STRUCT_FORMATRANGE()
            fr.chrg = cr
            fr.hdc = hdc
            ' The same device context is used for rendering and measuring, so the layout matches
            ' the output device.
            fr.hdcTarget = hdc
            fr.rc = rc
            fr.rcPage = rcPage
            'ONE: Get the pointer to the FORMATRANGE structure
            '
            'TWO: copy the structure to the pointer
            'THREE: Send the message to the RichTextBox
            Dim res As Integer
            Dim wpar As Integer
            Dim lpar As IntPtr
            If (measureOnly) Then
                wpar = 0
            Else
                wpar = 1
            End If
            ' The structure is copied into unmanaged memory because the message takes a pointer.
            ' The block is freed right after SendMessage returns.
            lpar = Marshal.AllocCoTaskMem(Marshal.SizeOf(fr))
            Marshal.StructureToPtr(fr, lpar, False)
            '
            res = SendMessage(Me.Handle, EM_FORMATRANGE, _
                wpar, _
                lpar _
                )
            'FOUR: Release the pointer
            Marshal.FreeCoTaskMem(lpar)
            '
            'VERY IMPORTANT
            e.Graphics.ReleaseHdc(hdc)
            Return res
        End Function
        ''' <summary>
        ''' One inch is 1440 twips, so a hundredth of an inch is 14.4 twips: 100 gives 1440 and 85
        ''' gives 1224.
        ''' </summary>
        Private Function HundredthInchToTwips(ByVal n As Integer) As Integer
            Return Convert.ToInt32(n * 14.4)
        End Function
        ''' <summary>
        ''' A zero lParam tells the control to free its cached formatting information; send it after
        ''' the last FormatRange of a job.
        ''' </summary>
        Public Sub FormatRangeDone()
            Dim lpar As IntPtr
            lpar = New IntPtr(0)
            SendMessage(Me.Handle, EM_FORMATRANGE, 0, lpar)
        End Sub
    End Class
    ''' <summary>
    ''' First character of the next page in a FormatRange sequence; printDoc_BeginPrint resets it to
    ''' 0.
    ''' </summary>
    Private m_nFirstCharOnPage As Integer
    ''' <summary>
    ''' RichTextBoxEx created in _btnMenuStampa_Click and disposed after printing; printDoc_EndPrint
    ''' relies on it being set during the job.
    ''' </summary>
    Private _rtbEX As RichTextBoxEx

End Class
