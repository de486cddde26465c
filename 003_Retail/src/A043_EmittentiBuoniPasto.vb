''' <summary>
''' Maintains meal-voucher issuers: it loads one into the fields, saves it with its list of voucher
''' denominations in one transaction, deletes it through a stored procedure, and lets the user add
''' denominations and pick or create a town. Setting EmittenteBuoniPasto fills the fields and both
''' list boxes and records the issuer code in _codEmittente, which the save, delete and denomination
''' calls then use. bnInserisce_Click chooses insert or update by comparing its own caption with
''' translated texts, so every handler that rewrites that caption steers the next save. Each
''' progressive id read from the database is kept in _iCount and written back by the counter call
''' that follows it.
''' </summary>
Public Class A043_EmittentiBuoniPasto

#Region " Form Inizialization "

    ''' <summary>
    ''' Built in the constructor from the 585 by 634 design size, then disposed and set to Nothing
    ''' when the form closes.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    
    Private Const NOMEFORM As String = "A043_EmittentiBuoniPasto"
    ''' <summary>
    ''' The translation keys used in CaricaTesti and in this form's messages all start with these
    ''' same four digits.
    ''' </summary>
    Private Const MSGPREFX As String = "0025"

    ''' <summary>
    ''' Caller and MDI container come from the constructor; when no container is given the form
    ''' stays top-level and both offsets are forced to zero.
    ''' </summary>
    Private _contenitoreMDI As Windows.Forms.Form = Nothing
    Private _chiamante As Windows.Forms.Form = Nothing
    ''' <summary>
    ''' These offsets are added to the title height and border width passed to
    ''' RidimensionamentoForm, so they shift the rescaling only when the form is hosted in an MDI
    ''' container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    ''' <summary>
    ''' Code of the issuer currently loaded, empty when none is loaded. The property setter and
    ''' InsertEmittente set it; the denomination calls and the delete read it, while UpdateEmittente
    ''' reads _txtCodCliente instead.
    ''' </summary>
    Private _codEmittente As String

    ''' <summary>
    ''' The order of steps matters: controls must exist before the grid columns and captions are
    ''' set, and the offsets must be stored before RidimensionamentoForm reads them.
    ''' </summary>
    Public Sub New(ByVal chiamante As Windows.Forms.Form, ByVal contenitoreMDI As Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        Try


            ' Inizializzazione
            InitializeComponent()

            ' Runs right after InitializeComponent because it replaces the designer columns of
            ' _dgv_ListaComuni before the grid is bound to TABELLACOMUNI further down.
            formattagrigliaRicercaComuni()

            ' Set delle proprietà dell'ambiente
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' Set delle proprietà della Form
            With Me
                ' The same 585 and 634 are passed as the last two arguments of
                ' RidimensionamentoForm, so changing the design size means changing both places.
                .Width = 585
                .Height = 634
                .Font = New Font(.Font.FontFamily, CSng(8.25D), .Font.Style)
                .Location = New System.Drawing.Point(0, 0)
                ' With no MDI container the offsets are reset, so RidimensionamentoForm sees only
                ' the global title and border sizes.
                If IsNothing(._contenitoreMDI) = False Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' Ridimensiona il form
            _CLSrescaleForm = New RidimensionamentoForm(Me, New Decimal(1024), New Decimal(768), (_VG_SCALING_titoloHeightFTW + _offsetMDIY), (_VG_SCALING_bordoWidthFTW + _offsetMDIX), _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 585, 634)

            'Carica Immagini e Testi
            CaricaImmagini()
            ' Captions are loaded after InitializeComponent, since CaricaTesti writes into
            ' controls created there.
            CaricaTesti()

            If _VG_errMode = 144 Then
            End If

            ' Inizializzazione variabili
            _ds = New DataSet
            ' Starting with an empty _codEmittente means no issuer is loaded, so the property
            ' setter reloads on the first issuer it receives. The keypad's Valore is pointed at
            ' the new-denomination box before the master list of denominations is read.
            With Me
                Dim errCode As Short = 0
                ._codEmittente = ""
                ._tastierino.Valore = ._txtNuovoTaglio
                ' Carica Listbox Tagli
                .LoadListBoxAnaTagli(errCode)
                ' LoadListBoxAnaTagli reports a failure through errCode -1 instead of throwing, so
                ' the constructor shows a message here and carries on with a possibly empty list.
                If errCode <> 0 Then
                    Msg.Err(_DG("88880505"), True)
                End If
            End With


            ' TABELLACOMUNI is a field initializer, so it already exists, with no rows, when it is
            ' bound here; LoadGridRicerca fills it later while the user types a town.
            _dgv_ListaComuni.DataSource = TABELLACOMUNI

            'Inizializzazione testBox
            Clear(_txtDenominazione)


        Catch ex As Exception

            ' Any exception in the constructor is shown and swallowed, so the form can still open
            ' with only part of its setup done.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub
    ''' <summary>
    ''' Carica Immagini della form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Carica le traduzioni
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaTesti()

        Try
            With Me
                ' Each caption is looked up by key through _DG; the window title gets three
                ' leading spaces.
                .Text = "   " & _DG("00250001")
                ' Codice
                ._lblCodice.Text = _DG("00250002")
                ' Denominazione
                ._lblDenominazione.Text = _DG("00250003")
                ' Inserisce
                ._bnInserisce.Text = _DG("00250004")
                ' Elimina
                ._bnElimina.Text = _DG("00250005")
                ' Ricerca
                ._bnRicerca.Text = _DG("00250006")
                ' Annulla
                ._bnAnnulla.Text = _DG("00250007")
                ' Tab contro anagrafica
                ._pageAnagrafica.Text = _DG("00250008")
                ' Tab contro Tagli
                ._pageTagli.Text = _DG("00250009")
                ' Tab controlli scoantistica 
                ._pageScontistica.Text = _DG("00250010")
                ' Anagrafica , group box controlli anagrafici
                ._gbGeneral.Text = _DG("00250011")
                ' Cognome
                ._lblCognome.Text = _DG("00250012")
                ' Nome
                ._lblNome.Text = _DG("00250013")
                ' Nome breve
                ._lblNomeBreve.Text = _DG("00250014")
                ' Domicilio e rescapiti
                ._gbRecapiti.Text = _DG("00250015")
                ' Indirizzo
                ._lblVia.Text = _DG("00250016")
                ' Telefono
                ._lblTelefono.Text = _DG("00250018")
                ' FAX
                ._lblFax.Text = _DG("00250019")
                ' Cellulare
                ._lblCellulare.Text = _DG("00250020")
                ' Mail
                ._lblMail.Text = _DG("00250021")
                ' Web
                ._lblWeb.Text = _DG("00250022")
                ' Dati fiscali
                ._gbDatiFisc.Text = _DG("00250023")
                ' Iva
                ._lblIva.Text = _DG("00250024")
                ' codice fiscale
                ._lblCodFiscale.Text = _DG("00250025")
                'Tipolgie pagamenti
                ._gbPagamenti.Text = _DG("00250026")
                ' Tipologia
                ._lblTipologie.Text = _DG("00250027")
                ' Dati bancari
                ._gbDatiBanca.Text = _DG("00250028")
                ' Agenzia/sportello
                ._lblBanca.Text = _DG("00250029")
                ' Iban
                ._lblIBan.Text = _DG("00250032")
                ' Lista tagli assocciati
                ._gbListaTagli.Text = _DG("00250040")
                ' Importo taglio
                ._lblImportoTaglio.Text = _DG("00250041")
                ' Bottone rimuovi taglio
                ._bnRimuoviTaglio.Text = _DG("00250042")
                ' Gruop box inserisci pper associare taglio
                ._gbNuovoTaglio.Text = _DG("00250043")
                ' Label text box nuovo taglio
                ._lblNuovoTaglio.Text = _DG("00250044")
                ' Bottone aggingi nuovo taglio
                ._bnAggiungiTaglio.Text = _DG("00250045")
                ' Label anagrafica tagli
                ._lblAnaTagli.Text = _DG("00250046")
                ' group box scontistica
                ._gbSconti.Text = _DG("00250047")
                ' Label sconto 
                ._lblSconto.Text = _DG("00250048")
                ' Label maggiorazione 
                ._lblMaggiorazione.Text = _DG("00250049")
                ' Label aliquota di sconto
                ._lblAliqSconto.Text = _DG("00250050")
                ' Label aliquota di maggiorazione
                ._lblAliqMaggiorazione.Text = _DG("00250051")
            End With

        Catch ex As Exception
            ' All captions share one Try, so a failing lookup stops the assignment of every
            ' caption after it.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub
#End Region

#Region " Form Handles "
    ''' <summary>
    ''' Handles della form per gestire eventi unload
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub EmittentiBuoniPasto_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Asks before closing only while the insert button shows the text of key 00250519 and some
        ' field holds data; declining sets e.Cancel and the form stays open.
        Try
            ' VB's And does not short-circuit, so CheckSomeTextIsNotEmpty runs on every close,
            ' even when the caption does not match.
            If _bnInserisce.Text = _DG("00250519") And CheckSomeTextIsNotEmpty() = True Then
                If Not Msg.Question(_DG("88880516") & vbCrLf & _DG("88880517")) Then
                    e.Cancel = True
                Else
                    ' Confirming just returns and lets the close go ahead, discarding what was
                    ' typed.
                    Return
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub
    
    ''' <summary>
    ''' Runs after the form is gone: the rescaler is disposed first, then F_Application.Clean_GC is
    ''' called.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' Fai pulizia della memoria per questo Form
            If F_Application.Clean_GC() Then
                ' GC Ok
            Else
                ' A False result from Clean_GC is turned into an exception so it goes through the
                ' same trace and message path as any other error.
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try

            ' Close raises the Closing handler, which can still cancel it when unsaved data is
            ' present.
            Me.Close()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#Region " Gestione Form "

    ''' <summary>
    ''' _conn here is the form-wide connection used by cmbPagamenti_DropDown and bnInserisce_Click;
    ''' several other methods declare a local _conn of their own that hides this field.
    ''' </summary>
    Dim _ds As DataSet
    Dim _da As SqlClient.SqlDataAdapter
    Dim _conn As SqlClient.SqlConnection
    ''' <summary>
    ''' Holds the last progressive id read by GetProgIdForCode or GetProgIdTagliForCode, and is what
    ''' InsertContatore and InsertContatoreTagli write back.
    ''' </summary>
    Dim _iCount As Integer
    ''' <summary>
    ''' Town search results: LoadGridRicerca fills it, the grid shows it, and picking a town empties
    ''' it again.
    ''' </summary>
    Dim TABELLACOMUNI As New DataTable("TABELLACOMUNI") ' LOCALE
    Dim _listaComuni As String() = Nothing
    ''' <summary>
    ''' Code of the town picked from the grid or loaded with the issuer. When it is empty at save
    ''' time, creaComune builds a new town from the three text boxes.
    ''' </summary>
    Private _codComune As String = String.Empty
    ''' <summary>
    ''' Pulizia della form
    ''' </summary>
    ''' <param name="startObject"></param>
    ''' <param name="clean"></param>
    ''' <remarks></remarks>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
    
        If clean Then
            ClearInput(Me)
            _txt_comune.Text = ""
            _txt_Prov.Text = String.Empty
            _txt_cap.Text = String.Empty
            With _cmbPagamenti
                If Not IsNothing("CONTANTI") Then
                    ' CONTANTI is added at most once, so repeated clears do not stack duplicate
                    ' items in the combo.
                    If Not .Items.Contains("CONTANTI") Then .Items.Add("CONTANTI")
                    .SelectedItem = "CONTANTI"
                Else
                    .SelectedItem = ""
                End If
            End With
        End If
        ' startObject is typed Object, so Focus is a late-bound call and the argument must be a
        ' control.
        startObject.Focus()
    End Sub
    ''' <summary>
    ''' 'Carica le associazioni tagli - Emittente
    ''' </summary>
    ''' <param name="errCode"></param>
    ''' <remarks></remarks>
    Private Sub LoadListBoxAnaTagli(ByRef errCode As Short)

        Dim _conn As SqlClient.SqlConnection = Nothing
        Dim cmd As SqlClient.SqlCommand = Nothing

        Try
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If
            ' A new connection is opened on each call and released in the Finally block, whether
            ' or not the read succeeded.
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()


            ' Comando:
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_TAGLIBUONIPASTO"
                .CommandType = CommandType.StoredProcedure
                ' Parametri
                AddParameter(cmd, "@prefx", ParameterDirection.Input, "", SqlDbType.NVarChar, 100)
            End With
            ' Esecuzione import buoca
            Dim sdr As SqlClient.SqlDataReader = cmd.ExecuteReader

            ' The list is emptied only after the reader is open, so a connection failure leaves
            ' the old items in place, and calling this again does not duplicate them.
            _lstAnaTagli.Items.Clear()
            'Scorro i tagli
            While sdr.Read()
                ' Items are stored as strings, so the Contains checks elsewhere need an exact text
                ' match: typing 5 does not match an item stored as 5,00.
                _lstAnaTagli.Items.Add(sdr("DENOMINAZIONE").ToString())
            End While


        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        Finally
            ' Release Risorse Database
            KillConn(_conn)
        End Try

    End Sub
    ''' <summary>
    ''' Carica i tagli associati all'emittente
    ''' </summary>
    ''' <param name="errCode"></param>
    ''' <remarks></remarks>
    Private Sub LoadListBoxTagliEmittente(ByRef errCode As Short)

        Dim _conn As SqlClient.SqlConnection = Nothing
        Dim cmd As SqlClient.SqlCommand = Nothing

        Try
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()


            ' Comando:
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_TAGLIBUONIPASTO_BY_EMITTENTE"
                .CommandType = CommandType.StoredProcedure
                '@codEmittente NCHAR(16)
                AddParameter(cmd, "@codEmittente", ParameterDirection.Input, _codEmittente, SqlDbType.NChar, 16)
            End With
            ' Esecuzione import buoca
            Dim sdr As SqlClient.SqlDataReader = cmd.ExecuteReader

            ' Emptying _lstTagli here drops any denominations added on screen but not yet saved
            ' for the previous issuer.
            _lstTagli.Items.Clear()
            'Scorro i tagli
            While sdr.Read()
                _lstTagli.Items.Add(sdr("DENOMINAZIONE").ToString())
            End While

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        Finally
            ' Release Risorse Database
            KillConn(_conn)
        End Try




    End Sub

    ''' <summary>
    ''' Esegue i controlli preliminari sui campi della gestione
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
           
            For Each c As Control In Me.Controls
                If c.GetType.ToString.Equals("System.Windows.Forms.TabControl") Then
                    For Each pTab As Control In c.Controls
                        If pTab.GetType.ToString.Equals("System.Windows.Forms.TabPage") Then
                            For Each g As Control In pTab.Controls
                                If g.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                                    For Each i As Control In g.Controls
                                        If (i.GetType.ToString.Equals("System.Windows.Forms.TextBox")) Or _
                                           (i.GetType.ToString.Equals("System.Windows.Forms.ComboBox")) Then

                                            ' Se ho scritto veramente qualcosa...
                                            If i.Text <> "" Then
                                                If Not i.Name = "_cmbPagamenti" Then
                                                    Return True
                                                End If
                                            End If
                                        End If
                                    Next

                                    ' Continue For moves to the next child of the page, so the
                                    ' scan of the form's own controls below runs only for page
                                    ' children that are not group boxes.
                                    Continue For
                                End If
                                ' This scan looks at the controls placed directly on the form, not
                                ' at the page or its children, and here _cmbPagamenti is not
                                ' skipped.
                                For Each i As Control In Me.Controls
                                    If (i.GetType.ToString.Equals("System.Windows.Forms.TextBox")) Or _
                                       (i.GetType.ToString.Equals("System.Windows.Forms.ComboBox")) Then
                                        ' Se ho scritto veramente qualcosa...
                                        If i.Text <> "" Then
                                            Return True
                                        End If
                                    End If
                                Next
                            Next
                        End If
                    Next
                End If
            Next
            ' False is reached only when every box checked above is empty.
            Return False

        Catch ex As Exception

            ' After the Catch the function falls off its end and returns False, so an error here
            ' counts as no unsaved data and the close is not questioned.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Function
    ''' <summary>
    ''' Controllo campi vuoti
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckIsEmpty() As Boolean

        Try
            For Each c As Control In Me.Controls
                If c.GetType.ToString.Equals("System.Windows.Forms.TabControl") Then
                    For Each pTab As Control In c.Controls
                        If pTab.GetType.ToString.Equals("System.Windows.Forms.TabPage") Then
                            For Each g As Control In pTab.Controls
                                If g.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                                    For Each i As Control In g.Controls
                                        If (i.GetType.ToString.Equals("System.Windows.Forms.TextBox")) Or _
                                           (i.GetType.ToString.Equals("System.Windows.Forms.ComboBox")) Then
                                            If i.Text = "" Then
                                                ' Boxes are recognised by their Name string, so
                                                ' renaming one of these controls silently removes it
                                                ' from the check.
                                                Select Case i.Name
                                                    Case "_txtDenominazione"
                                                        Msg.Info(_DG("00250501"))
                                                        Clear(_txtDenominazione, False)
                                                        Return True
                                                    Case "_cmbComune"
                                                        Msg.Info(_DG("00250503"))
                                                        Clear(i, False)
                                                        Return True
                                                    Case "_cmbPagamenti"
                                                        Msg.Info(_DG("00250505"))
                                                        Clear(i, False)
                                                        Return True
                                                End Select
                                            End If
                                        End If
                                    Next
                                End If
                            Next
                        End If
                    Next
                End If
            Next
            ' False means every required box has text and bnInserisce_Click may go on to the
            ' discount check.
            Return False
        Catch ex As Exception
            ' On an exception the function returns its default False, which bnInserisce_Click
            ' reads as all required fields filled.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Function
    ''' <summary>
    ''' Carica la tipologie di pagamenti
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbPagamenti_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbPagamenti.DropDown

        Dim cmd As SqlClient.SqlCommand = Nothing

        Try
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()


            ' Comando:
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_TIPOLOGIEPAGAMENTI_FROM_DENOMINAZIONE"
                .CommandType = CommandType.StoredProcedure
            End With
            ' Esecuzione import buoca
            Dim sdr As SqlClient.SqlDataReader = cmd.ExecuteReader
            ' Clearing drops CONTANTI or a value added by the property setter unless the stored
            ' procedure returns it again; the blank first item lets the user choose no payment
            ' type.
            _cmbPagamenti.Items.Clear()
            _cmbPagamenti.Items.Add("")
            With sdr
                While .Read
                    If IsNothing(sdr(0)) = False Then
                        ' Only the first column of each row is used, whatever the procedure
                        ' returns after it.
                        _cmbPagamenti.Items.Add(sdr(0))
                    End If
                End While
                ' The reader is closed before KillConn so the shared connection is released with
                ' no open reader.
                .Close()
            End With

            ' Release Risorse Database
            KillConn(_conn)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the captions of the insert and cancel buttons from which fields are filled. Payment and
    ''' code both set gives keys 00250513 and 00250514; payment set with no code gives 00250515 and
    ''' 00250516; payment and denomination both empty gives 00250517 and 00250518. Payment empty
    ''' with a denomination typed changes nothing.
    ''' </summary>
    Private Sub _cmbPagamenti_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles _cmbPagamenti.SelectedValueChanged

        ' Not (A Or B) is True only when both the payment combo and the code box hold text.
        If Not (_cmbPagamenti.Text.Equals("") Or _txtCodCliente.Text.Equals("")) Then
            _bnInserisce.Text = _DG("00250513")
            _bnAnnulla.Text = _DG("00250514")
            Return
        End If

        ' VB's Not binds tighter than And, so this reads as payment filled and code empty.
        If Not _cmbPagamenti.Text.Equals("") And _txtCodCliente.Text.Equals("") Then
            _bnInserisce.Text = _DG("00250515")
            _bnAnnulla.Text = _DG("00250516")
            Return
        End If
        If _cmbPagamenti.Text.Equals("") And _txtDenominazione.Text.Equals("") Then
            _bnInserisce.Text = _DG("00250517")
            _bnAnnulla.Text = _DG("00250518")
            Return
        End If
    End Sub


    ''' <summary>
    ''' Esegue i controlli preliminari sui campi della gestione
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckIsEmptyForDelete() As Boolean
        Try
           
            If _txtCodCliente.Text.Equals("") Then
                Msg.Info(_DG("00250520") & vbCrLf & _DG("00250521"))
                Return True
            End If
           
        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Function
    ''' <summary>
    ''' Inserisci o aggiorna l'anagrafica
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub bnInserisce_Click(sender As System.Object, e As System.EventArgs) Handles _bnInserisce.Click

        Dim trans As SqlClient.SqlTransaction
        Dim cmd As SqlClient.SqlCommand = Nothing
        Try
            Dim errCode As Short

            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()

            'Controllo se sono vuoti
            If CheckIsEmpty() = False Then
                ' Controlli su campi scontistica
                If CheckScontisticaIsNumeric() = False Then
                    ' Exit Sub inside the Try still runs the Finally block, so the connection is
                    ' released even when validation fails.
                    Exit Sub
                End If
                trans = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)
                ' Comando:
                cmd = _conn.CreateCommand

                ' The same errCode goes to both calls in a branch and neither resets it, so a
                ' failure in the first step is still seen after the second runs.
                errCode = 0
                If _bnInserisce.Text = _DG("00250523") Then
                    ' InsertEmittente must come first: it stores the new issuer code from its
                    ' @code output in _codEmittente, which InsertEmittentiTagli sends for every
                    ' denomination.
                    InsertEmittente(cmd, trans, errCode)
                    '###############################################################'
                    'Inserimento associaizione tagli                                '
                    '###############################################################'
                    InsertEmittentiTagli(cmd, trans, errCode)

                ElseIf _bnInserisce.Text = _DG("00250524") Then
                    ' The update keys the issuer on _txtCodCliente but the denominations on
                    ' _codEmittente; both are filled by the property setter when an issuer is
                    ' loaded.
                    UpdateEmittente(cmd, trans, errCode)
                    '###############################################################'
                    'Inserimento associaizione tagli                                '
                    '###############################################################'
                    UpdateEmittentiTagli(cmd, trans, errCode)
                End If

                ' 0 goes on to commit; -2 means the insert touched no rows, its message is already
                ' shown, and the method returns without calling Commit or Rollback; any other code
                ' rolls back and shows a general error.
                Select Case errCode
                    Case 0
                    Case -2
                        Return
                    Case Else
                        trans.Rollback()
                        Msg.Err(_DG("88880505"), True)
                        Return

                End Select

                ' Only after a successful save are the fields, the denomination list and the
                ' issuer code reset and the captions set to keys 00250525 and 00250526.
                Clear(_txtDenominazione)
                _lstTagli.Items.Clear()
                _codEmittente = ""
                _bnInserisce.Text = _DG("00250525")
                _bnAnnulla.Text = _DG("00250526")
                ' Commit comes after the screen reset, so an exception in the reset skips the
                ' commit.
                trans.Commit()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' Always releases the form-wide _conn, including after the early returns above.
            KillConn(_conn)
        End Try

    End Sub
    ''' <summary>
    ''' Esegue l'inserimento di un emittente di buoni pasto
    ''' </summary>
    ''' <param name="cmd"></param>
    ''' <param name="trans"></param>
    ''' <remarks></remarks>
    Private Sub InsertEmittente(ByVal cmd As SqlClient.SqlCommand, ByVal trans As SqlClient.SqlTransaction, ByRef errCode As Short)
        Try
            ' preparo la query
            With cmd
                .CommandText = "SP_INSERT_EMITTENTIBUONIPASTO"
                .CommandType = CommandType.StoredProcedure
                .Transaction = trans

                AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                ' GetProgIdForCode runs its own command on _conn in the same transaction, stores
                ' the id in _iCount for InsertContatore, and returns it as text for the
                ' 8-character @progid.
                AddParameter(cmd, "@progid", ParameterDirection.Input, GetProgIdForCode(_conn, trans, errCode), SqlDbType.NChar, 8)
                AddParameter(cmd, "@cognome", ParameterDirection.Input, _txtCognome.Text, SqlDbType.NChar)
                AddParameter(cmd, "@nome", ParameterDirection.Input, _txtNome.Text, SqlDbType.VarChar)
                AddParameter(cmd, "@via", ParameterDirection.Input, _txtVia.Text, SqlDbType.VarChar)

                ' These checks run after some parameters are already on the command; since an
                ' exception ends the save with a rollback, the half-built command is never
                ' executed.
                If Trim(_txt_cap.Text) = String.Empty Then
                    Throw New Exception("Inserire Il Cap")
                End If

                If Trim(_txt_comune.Text) = String.Empty Then
                    Throw New Exception("Inserire Il Comune")
                End If

                If Trim(_txt_Prov.Text) = String.Empty Then
                    Throw New Exception("Inserire la Provincia")
                End If


                If _codComune = String.Empty Then
                    ' creaComune opens its own connection and passes Nothing as transaction, so
                    ' the new town is written outside this save's transaction.
                    AddParameter(cmd, "@codcomune", ParameterDirection.Input, creaComune(), SqlDbType.VarChar)
                Else
                    AddParameter(cmd, "@codcomune", ParameterDirection.Input, _codComune, SqlDbType.VarChar)
                End If

                AddParameter(cmd, "@telefono", ParameterDirection.Input, _txtTelefono.Text, SqlDbType.VarChar)
                AddParameter(cmd, "@tipologiapagamento", ParameterDirection.Input, _cmbPagamenti.Text, SqlDbType.NVarChar)
                AddParameter(cmd, "@fax", ParameterDirection.Input, _txtFax.Text, SqlDbType.VarChar)
                AddParameter(cmd, "@numerocellulare", ParameterDirection.Input, _txtCellulare.Text, SqlDbType.VarChar)
                AddParameter(cmd, "@mail", ParameterDirection.Input, _txtMail.Text, SqlDbType.VarChar)
                AddParameter(cmd, "@codfisc", ParameterDirection.Input, _txtCodFiscale.Text, SqlDbType.VarChar)
                AddParameter(cmd, "@piva", ParameterDirection.Input, _txtIva.Text, SqlDbType.VarChar)
                AddParameter(cmd, "@denominazione", ParameterDirection.Input, _txtDenominazione.Text, SqlDbType.NChar)
                AddParameter(cmd, "@nomebreve", ParameterDirection.Input, _txtNomeBreve.Text, SqlDbType.VarChar)
                AddParameter(cmd, "@IBAN", ParameterDirection.Input, _txtIBan.Text, SqlDbType.VarChar)
                AddParameter(cmd, "@IBANDESC", ParameterDirection.Input, _txtBanca.Text, SqlDbType.VarChar)
                AddParameter(cmd, "@web", ParameterDirection.Input, _txtWeb.Text, SqlDbType.VarChar)
                AddParameter(cmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit)
                If _txtSconto.Text.Equals("") Then
                    ' An empty discount box is sent as 0; CheckScontisticaIsNumeric has already
                    ' rejected any non-empty text that is not numeric.
                    AddParameter(cmd, "@sconto", ParameterDirection.Input, 0, SqlDbType.Float)
                Else
                    ' The text goes through SPCV before Double.Parse, which parses with the
                    ' current culture.
                    AddParameter(cmd, "@sconto", ParameterDirection.Input, Double.Parse(SPCV(_txtSconto.Text)), SqlDbType.Float)
                End If
                If _txtMaggiorazione.Text.Equals("") Then
                    AddParameter(cmd, "@maggiorazione", ParameterDirection.Input, 0, SqlDbType.Float)
                Else
                    AddParameter(cmd, "@maggiorazione", ParameterDirection.Input, Double.Parse(SPCV(_txtMaggiorazione.Text)), SqlDbType.Float)
                End If
                If _txtAliqSconto.Text.Equals("") Then
                    AddParameter(cmd, "@aliqsconto", ParameterDirection.Input, 0, SqlDbType.Float)
                Else
                    AddParameter(cmd, "@aliqsconto", ParameterDirection.Input, Double.Parse(SPCV(_txtAliqSconto.Text)), SqlDbType.Float)
                End If

                If _txtAliqMaggiorazione.Text.Equals("") Then
                    AddParameter(cmd, "@aliqmaggiorazione", ParameterDirection.Input, 0, SqlDbType.Float)
                Else
                    AddParameter(cmd, "@aliqmaggiorazione", ParameterDirection.Input, Double.Parse(SPCV(_txtAliqMaggiorazione.Text)), SqlDbType.Float)
                End If
                ' Output parameter for the new issuer code, as NChar(16), the same size used for
                ' @codEmittente elsewhere.
                Dim prt As SqlClient.SqlParameter = AddParameter(cmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                ' Eseguo la query
                Dim iRows As Integer = .ExecuteNonQuery
                ' The counter is written only when the insert reports affected rows; otherwise -2
                ' tells the caller to stop without rolling back.
                If iRows > 0 Then
                    InsertContatore(cmd)

                    ' prt is a held reference, so it keeps its Value after InsertContatore clears
                    ' the command's parameter collection, and the new code can still be read here.
                    _codEmittente = prt.Value.ToString

                Else
                    Msg.Err(_DG("88880503") & " EMITTENTIBUONIPASTO", True)
                    errCode = -2
                End If
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            errCode = -1
        End Try
    End Sub
    'Inserisce il valore del contatore 
    Private Sub InsertContatore(ByVal cmd As SqlClient.SqlCommand)
        With cmd
            .Parameters.Clear()
            .CommandText = "SP_INSERT_CONTATOREEMITTENTIBUONIPASTO"
            AddParameter(cmd, "@count", ParameterDirection.Input, _iCount.ToString, SqlDbType.Int)
            .ExecuteNonQuery()
        End With
    End Sub
    'Inserisce il valore del contatore 
    Private Sub InsertContatoreTagli(ByVal cmd As SqlClient.SqlCommand)
        With cmd
            .Parameters.Clear()
            .CommandText = "SP_INSERT_CONTATORETAGLIBUONIPASTO"
            AddParameter(cmd, "@count", ParameterDirection.Input, _iCount.ToString, SqlDbType.Int)
            .ExecuteNonQuery()
        End With
    End Sub
    ''' <summary>
    ''' Update Tabella Emittenti Buono pasto
    ''' </summary>
    ''' <param name="cmd"></param>
    ''' <param name="trans"></param>
    ''' <param name="errCode"></param>
    ''' <remarks></remarks>
    Private Sub UpdateEmittente(ByVal cmd As SqlClient.SqlCommand, ByVal trans As SqlClient.SqlTransaction, ByRef errCode As Short)

        Try
            ' preparo la query
            With cmd
                .CommandText = "SP_UPDATE_EMITTENTIBUONIPASTO"
                .CommandType = CommandType.StoredProcedure
                .Transaction = trans

                AddParameter(cmd, "@code", ParameterDirection.Input, _txtCodCliente.Text, SqlDbType.NChar)
                AddParameter(cmd, "@cognome", ParameterDirection.Input, _txtCognome.Text, SqlDbType.NChar)
                AddParameter(cmd, "@nome", ParameterDirection.Input, _txtNome.Text, SqlDbType.VarChar)
                AddParameter(cmd, "@via", ParameterDirection.Input, _txtVia.Text, SqlDbType.VarChar)

                If Trim(_txt_cap.Text) = String.Empty Then
                    Throw New Exception("Inserire Il Cap")
                End If

                If Trim(_txt_comune.Text) = String.Empty Then
                    Throw New Exception("Inserire Il Comune")
                End If

                If Trim(_txt_Prov.Text) = String.Empty Then
                    Throw New Exception("Inserire la Provincia")
                End If

                ' As on insert, a town typed by hand or edited after a pick has no code and is
                ' created on the fly before the update runs.
                If _codComune = String.Empty Then
                    AddParameter(cmd, "@codcomune", ParameterDirection.Input, creaComune(), SqlDbType.VarChar)
                Else
                    AddParameter(cmd, "@codcomune", ParameterDirection.Input, _codComune, SqlDbType.VarChar)
                End If
                AddParameter(cmd, "@telefono", ParameterDirection.Input, _txtTelefono.Text, SqlDbType.VarChar)
                AddParameter(cmd, "@tipologiapagamento", ParameterDirection.Input, _cmbPagamenti.Text, SqlDbType.NVarChar)
                AddParameter(cmd, "@fax", ParameterDirection.Input, _txtFax.Text, SqlDbType.VarChar)
                AddParameter(cmd, "@numerocellulare", ParameterDirection.Input, _txtCellulare.Text, SqlDbType.VarChar)
                AddParameter(cmd, "@mail", ParameterDirection.Input, _txtMail.Text, SqlDbType.VarChar)
                AddParameter(cmd, "@codfisc", ParameterDirection.Input, _txtCodFiscale.Text, SqlDbType.VarChar)
                AddParameter(cmd, "@piva", ParameterDirection.Input, _txtIva.Text, SqlDbType.VarChar)
                AddParameter(cmd, "@denominazione", ParameterDirection.Input, _txtDenominazione.Text, SqlDbType.NChar)
                AddParameter(cmd, "@nomebreve", ParameterDirection.Input, _txtNomeBreve.Text, SqlDbType.VarChar)
                AddParameter(cmd, "@IBAN", ParameterDirection.Input, _txtIBan.Text, SqlDbType.VarChar)
                AddParameter(cmd, "@IBANDESC", ParameterDirection.Input, _txtBanca.Text, SqlDbType.VarChar)
                AddParameter(cmd, "@web", ParameterDirection.Input, _txtWeb.Text, SqlDbType.VarChar)

                If _txtSconto.Text.Equals("") Then
                    AddParameter(cmd, "@sconto", ParameterDirection.Input, 0, SqlDbType.Float)
                Else
                    AddParameter(cmd, "@sconto", ParameterDirection.Input, Double.Parse(SPCV(_txtSconto.Text)), SqlDbType.Float)
                End If
                If _txtMaggiorazione.Text.Equals("") Then
                    AddParameter(cmd, "@maggiorazione", ParameterDirection.Input, 0, SqlDbType.Float)
                Else
                    AddParameter(cmd, "@maggiorazione", ParameterDirection.Input, Double.Parse(SPCV(_txtMaggiorazione.Text)), SqlDbType.Float)
                End If
                If _txtAliqSconto.Text.Equals("") Then
                    AddParameter(cmd, "@aliqsconto", ParameterDirection.Input, 0, SqlDbType.Float)
                Else
                    AddParameter(cmd, "@aliqsconto", ParameterDirection.Input, Double.Parse(SPCV(_txtAliqSconto.Text)), SqlDbType.Float)
                End If

                If _txtAliqMaggiorazione.Text.Equals("") Then
                    AddParameter(cmd, "@aliqmaggiorazione", ParameterDirection.Input, 0, SqlDbType.Float)
                Else
                    AddParameter(cmd, "@aliqmaggiorazione", ParameterDirection.Input, Double.Parse(SPCV(_txtAliqMaggiorazione.Text)), SqlDbType.Float)
                End If
                ' Eseguo la query
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            errCode = -1
        End Try

    End Sub
    ''' <summary>
    ''' Runs SP_SELECT_PROGID_EMITTENTIBUONIPASTO on the given connection and transaction and reads
    ''' its Int output. For an output of 17, _iCount becomes 17 and the method returns "17".
    ''' </summary>
    Private Function GetProgIdForCode(ByVal pConn As SqlClient.SqlConnection, _
                              ByVal trans As SqlClient.SqlTransaction, ByRef errCode As Short) As String

        Dim _cmd As SqlClient.SqlCommand = pConn.CreateCommand
        Dim prt As New SqlClient.SqlParameter

        Try
            ' preparo la query
            With _cmd

                .CommandText = "SP_SELECT_PROGID_EMITTENTIBUONIPASTO"
                .CommandType = CommandType.StoredProcedure
                .Transaction = trans

                ' The output parameter starts at 0 before execution.
                prt = AddParameter(_cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int)

                ' Eseguo la query
                .ExecuteNonQuery()

            End With

        Catch ex As Exception
            ' Errors are traced without a message and reported only through errCode -1; the
            ' caller's own Catch shows them.
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
        ' The read value is kept in _iCount for the counter call that follows the insert.
        _iCount = CInt(prt.Value)
       
        ' Ritorno il prId
        Return prt.Value.ToString

    End Function
    ''' <summary>
    ''' Same as GetProgIdForCode but for the denominations table, feeding _iCount for
    ''' InsertContatoreTagli.
    ''' </summary>
    Private Function GetProgIdTagliForCode(ByVal pConn As SqlClient.SqlConnection, _
                              ByVal trans As SqlClient.SqlTransaction, ByRef errCode As Short) As String

        Dim _cmd As SqlClient.SqlCommand = pConn.CreateCommand
        Dim prt As New SqlClient.SqlParameter

        Try
            ' preparo la query
            With _cmd

                .CommandText = "SP_SELECT_PROGID_TAGLIBUONIPASTO"
                .CommandType = CommandType.StoredProcedure
                .Transaction = trans

                prt = AddParameter(_cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int)

                ' Eseguo la query
                .ExecuteNonQuery()

            End With

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
        _iCount = CInt(prt.Value)

        ' Ritorno il prId
        Return prt.Value.ToString

    End Function

    ''' <summary>
    ''' Asks for confirmation before any connection is opened, then runs
    ''' SP_DELETE_EMITTENTIBUONIPASTO for _codEmittente without a transaction, and resets the form
    ''' on success.
    ''' </summary>
    Private Sub bnElimina_Click(sender As System.Object, e As System.EventArgs) Handles _bnElimina.Click
        ' non cancello ma storicizzo 
        If Not Msg.Question(_DG("88880544")) Then
            Exit Sub
        End If
        ' This local _conn hides the form-wide field, so the delete has no effect on the
        ' connection used by the save.
        Dim _conn As SqlClient.SqlConnection
        Dim _cmd As SqlClient.SqlCommand = Nothing
        Try

            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()

            ' The check reads _txtCodCliente; when it blocks, nothing is sent and the connection
            ' is released in Finally.
            If CheckIsEmptyForDelete() = False Then


                ' Comando: 
                _cmd = _conn.CreateCommand

                With _cmd
                    .CommandText = "SP_DELETE_EMITTENTIBUONIPASTO"
                    .CommandType = CommandType.StoredProcedure
                    ' @code NChar(16)
                    AddParameter(_cmd, "@code", ParameterDirection.Input, _codEmittente, SqlDbType.NChar)
                    .ExecuteNonQuery()
                End With

                ' Inserisci o aggiorni
                _bnInserisce.Text = _DG("00250527")
                ' Ripristina (se visibile)
                _bnAnnulla.Text = _DG("00250528")

                Clear(_txtDenominazione)
                _lstTagli.Items.Clear()
                _codEmittente = ""
                ' Rinfresco la struttura
                _structEmittente = Nothing
            End If


        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally
            KillConn(_conn)
        End Try

    End Sub

    
    ''' <summary>
    ''' Opens the generic search dialog modally with this form as caller and EMITTENTIBUONIPASTO as
    ''' table, and waits for it to close; no result is read in this handler.
    ''' </summary>
    Private Sub _bnRicerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click

        Try

            ' Invoca form di ricerca generalizzata 
            Dim frm As Z010_RicercaGeneralizzata = New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "EMITTENTIBUONIPASTO", _Enumerazioni.ValueCallerToReturned.EmittenteBuoniPasto, _Enumerazioni.ModalityQuery.EmittentiBuoniPastoForm, "")
            frm.ShowDialog(Me)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub
    'Aggiunge il nuovo taglio
    Private Sub _bnAggiungiTaglio_Click(sender As System.Object, e As System.EventArgs) Handles _bnAggiungiTaglio.Click
        Try

            Dim errCode As Short = 0
            If CheckInsertForLstAnaTagli(_txtNuovoTaglio.Text) Then
                ' IsNumeric follows the current culture, so the decimal separator accepted depends
                ' on regional settings.
                If IsNumeric(_txtNuovoTaglio.Text) Then
                    InsertIntoLstAnaTagli(_txtNuovoTaglio.Text, errCode)
                    ' A non-zero errCode from the database insert stops here, before the value
                    ' reaches the issuer's list.
                    If errCode <> 0 Then
                        Exit Sub
                    End If
                Else
                    Msg.Err(_DG("00250529"), True)
                    ' Focus returns to the box with its text kept, so the user can correct the
                    ' value.
                    Clear(_txtNuovoTaglio, False)
                    Exit Sub
                End If
            End If
            If CheckInsertForLstTagli(_txtNuovoTaglio.Text) Then
                InsertIntoLstTagli(_txtNuovoTaglio.Text)
                Exit Sub
            End If

            Msg.Err(_DG("88880580"), True)

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub
    'Controlla che il taglio non sia già presente
    Private Function CheckInsertForLstAnaTagli(ByVal obj As Object) As Boolean

        If _lstAnaTagli.Items.Contains(obj) Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Saves one new denomination on its own connection and ReadUncommitted transaction, separate
    ''' from any issuer save. It is committed straight away, so the denomination stays even if the
    ''' issuer is never saved, and only then shown in the master list.
    ''' </summary>
    Public Sub InsertIntoLstAnaTagli(ByVal obj As Object, ByRef errCode As Short)

        'Apro Connessione
        Dim trans As SqlClient.SqlTransaction
        Dim cConn As SqlClient.SqlConnection = Nothing
        Dim cmd As SqlClient.SqlCommand = Nothing
        Try
            If IsNothing(cConn) Then
                cConn = New SqlClient.SqlConnection
            End If
            cConn.ConnectionString = GestioneDB.CNS
            cConn.Open()
            trans = cConn.BeginTransaction(IsolationLevel.ReadUncommitted)

            ' Comando:
            cmd = cConn.CreateCommand

            'Inserisco nella tabella taglibuonipasto
            InsertIntoNometabellaTagli(cConn, cmd, trans, errCode)
            ' -2 means the insert affected no row; its message is already shown and the method
            ' leaves without Commit or Rollback, while other codes roll back and show a general
            ' error.
            Select Case errCode
                Case 0
                Case -2
                    Exit Sub
                Case Else
                    trans.Rollback()
                    Msg.Err(_DG("88880505"), True)
                    Return

            End Select
            trans.Commit()
            ' SuspendLayout and ResumeLayout wrap the single Add so the list box lays itself out
            ' once.
            _lstAnaTagli.SuspendLayout()
            _lstAnaTagli.Items.Add(obj)
            _lstAnaTagli.ResumeLayout()


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            KillConn(cConn)
        End Try
    End Sub
    ''' <summary>
    ''' Reads a new progressive id, inserts the value typed in _txtNuovoTaglio through
    ''' SP_INSERT_TAGLIBUONIPASTO, and writes the counter only when exactly one row is affected. Any
    ''' other count gives -2 and an exception gives -1.
    ''' </summary>
    Private Sub InsertIntoNometabellaTagli(ByVal cConn As SqlClient.SqlConnection, ByVal cmd As SqlClient.SqlCommand, _
                                      ByVal trans As SqlClient.SqlTransaction, ByRef errCode As Short)

        Try


            ' query
            With cmd
                .CommandText = "SP_INSERT_TAGLIBUONIPASTO"
                .CommandType = CommandType.StoredProcedure
                .Transaction = trans

                AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                AddParameter(cmd, "@progid", ParameterDirection.Input, GetProgIdTagliForCode(cConn, trans, errCode), SqlDbType.NChar, 8)
                ' The raw text is passed with type Float, leaving the conversion to ADO.NET;
                ' _bnAggiungiTaglio_Click has already required it to pass IsNumeric.
                AddParameter(cmd, "@importoTaglio", ParameterDirection.Input, _txtNuovoTaglio.Text, SqlDbType.Float)
                Dim prt As SqlClient.SqlParameter = AddParameter(cmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                ' Eseguo la query
                If .ExecuteNonQuery = 1 Then
                    ' Reuses this command inside the same transaction, sending the _iCount just
                    ' set by GetProgIdTagliForCode.
                    InsertContatoreTagli(cmd)
                Else
                    Msg.Err(_DG("88880503") & " TAGLIBUONIPASTO", True)
                    errCode = -2
                    Exit Sub
                End If
            End With
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
    End Sub
    'Controlla che il taglio non sia già presente
    Private Function CheckInsertForLstTagli(ByVal obj As Object) As Boolean

        If _lstTagli.Items.Contains(obj) Then
            Return False
        End If
        Return True
    End Function
    'Aggiunge il nuovo taglio
    Public Sub InsertIntoLstTagli(ByVal obj As Object)
        _lstTagli.SuspendLayout()
        _lstTagli.Items.Add(obj)
        _txtNuovoTaglio.Text = ""
        _lstTagli.ResumeLayout()
    End Sub
    'setta sul text box il nuovo taglio selezionato
    Private Sub _lstAnaTagli_Click(sender As Object, e As System.EventArgs) Handles _lstAnaTagli.Click
        Try
            If _lstAnaTagli.SelectedIndex <> -1 Then
                _txtNuovoTaglio.Text = _lstAnaTagli.Items(_lstAnaTagli.SelectedIndex).ToString
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the clicked denomination into _txtImportoTaglio, which is the value the remove button
    ''' looks for.
    ''' </summary>
    Private Sub _lstTagli_Click(sender As Object, e As System.EventArgs) Handles _lstTagli.Click
        Try
            If _lstTagli.SelectedIndex <> -1 Then
                _txtImportoTaglio.Text = _lstTagli.Items(_lstTagli.SelectedIndex).ToString
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Removes the item whose text equals _txtImportoTaglio; if none matches, the list is
    ''' unchanged. Only the list on screen changes here, and the database sees the list at the next
    ''' save.
    ''' </summary>
    Private Sub _bnRimuoviTaglio_Click(sender As Object, e As System.EventArgs) Handles _bnRimuoviTaglio.Click
        Try
            _lstTagli.Items.Remove(_txtImportoTaglio.Text)
            _txtImportoTaglio.Text = ""
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    'Inserisce i tagli associae all'emittente
    Private Sub InsertEmittentiTagli(ByVal cmd As SqlClient.SqlCommand, ByVal trans As SqlClient.SqlTransaction, ByRef errCode As Short)
        Try

            For Each taglio As Object In _lstTagli.Items

                With cmd
                    .Parameters.Clear()
                    .CommandText = "SP_INSERT_EMITTENTI_TAGLIBUONIPASTO"
                    .CommandType = CommandType.StoredProcedure
                    .Transaction = trans


                    AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                    AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                    AddParameter(cmd, "@codEmittente", ParameterDirection.Input, _codEmittente, SqlDbType.NChar, 16)
                    ' Each item's text is parsed as Double with the current culture before being
                    ' sent as @taglio.
                    AddParameter(cmd, "@taglio", ParameterDirection.Input, Double.Parse(taglio.ToString()), SqlDbType.Float)
                    AddParameter(cmd, "@barcode", ParameterDirection.Input, "", SqlDbType.NChar, 20)
                    AddParameter(cmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit)
                    .ExecuteNonQuery()
                End With
            Next

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
    End Sub
    'Aggiorna i tagli associati all'emittente
    Private Sub UpdateEmittentiTagli(ByVal cmd As SqlClient.SqlCommand, ByVal trans As SqlClient.SqlTransaction, ByRef errCode As Short)
        Try
            Dim index As Integer = 0
            For Each taglio As Object In _lstTagli.Items

                With cmd
                    .Parameters.Clear()
                    .CommandText = "SP_UPDATE_EMITTENTI_TAGLIBUONIPASTO"
                    .CommandType = CommandType.StoredProcedure
                    .Transaction = trans

                    
                    AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                    AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                    AddParameter(cmd, "@codEmittente", ParameterDirection.Input, _codEmittente, SqlDbType.NChar, 16)
                    AddParameter(cmd, "@taglio", ParameterDirection.Input, Double.Parse(taglio.ToString()), SqlDbType.Float)
                    AddParameter(cmd, "@barcode", ParameterDirection.Input, "", SqlDbType.NChar, 20)
                    AddParameter(cmd, "@index", ParameterDirection.Input, index, SqlDbType.Int)
                    .ExecuteNonQuery()
                End With
                ' The index advances only after a successful call, so it always matches the item's
                ' position in the list.
                index = index + 1
            Next

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
    End Sub
    ''' <summary>
    ''' Typing in one discount box empties the other three, so after a keystroke at most one of the
    ''' four holds a value. Emptying the box itself does not clear the others, because of the length
    ''' test.
    ''' </summary>
    Private Sub _txtSconto_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _txtSconto.KeyUp
        Try
            If _txtSconto.Text.Length > 0 Then
                ResetTextOnScontoTextBox(_txtSconto.Name)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Resets every TextBox placed directly in _gbSconti except the one whose Name is given; text
    ''' boxes nested deeper are not reached.
    ''' </summary>
    Private Sub ResetTextOnScontoTextBox(ByVal [except] As String)
        For Each c As Control In _gbSconti.Controls
            If c.GetType.ToString.Equals("System.Windows.Forms.TextBox") Then
                If Not c.Name.Equals([except]) Then
                    c.ResetText()
                End If
            End If
        Next
    End Sub
    Private Sub _txtAliqSconto_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _txtAliqSconto.KeyUp
        Try
            If _txtAliqSconto.Text.Length > 0 Then
                ResetTextOnScontoTextBox(_txtAliqSconto.Name)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub _txtAliqMaggiorazione_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _txtAliqMaggiorazione.KeyUp
        Try
            If _txtAliqMaggiorazione.Text.Length > 0 Then
                ResetTextOnScontoTextBox(_txtAliqMaggiorazione.Name)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub _txtMaggiorazione_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _txtMaggiorazione.KeyUp
        Try
            If _txtMaggiorazione.Text.Length > 0 Then
                ResetTextOnScontoTextBox(_txtMaggiorazione.Name)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Checks the text boxes in _gbSconti in control order and stops at the first one that holds
    ''' text that is not numeric: it shows that box's message, switches to tab 2, focuses the box
    ''' and returns False. Empty boxes pass and are later saved as 0.
    ''' </summary>
    Private Function CheckScontisticaIsNumeric() As Boolean
        For Each c As Control In _gbSconti.Controls
            If c.GetType.ToString.Equals("System.Windows.Forms.TextBox") Then
                If c.Text.Length > 0 And Not IsNumeric(c.Text) Then
                    Select Case c.Name
                        Case "_txtSconto"
                            Msg.Info(_DG("00250530"))
                            ' Changing the tab runs _tabAnagrafica_SelectedIndexChanged, which
                            ' focuses _txtSconto; the Clear call after it then moves focus to the
                            ' box that failed, so this order must be kept.
                            _tabAnagrafica.SelectedIndex = 2
                            Clear(_txtSconto, False)
                            Return False
                        Case "_txtMaggiorazione"
                            Msg.Info(_DG("00250531"))
                            _tabAnagrafica.SelectedIndex = 2
                            Clear(_txtMaggiorazione, False)
                            Return False
                        Case "_txtAliqSconto"
                            Msg.Info(_DG("00250532"))
                            _tabAnagrafica.SelectedIndex = 2
                            Clear(_txtAliqSconto, False)
                            Return False
                        Case "_txtAliqMaggiorazione"
                            Msg.Info(_DG("00250533"))
                            _tabAnagrafica.SelectedIndex = 2
                            Clear(_txtAliqMaggiorazione, False)
                            Return False
                    End Select
                End If
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Last issuer record loaded by the property setter; the delete sets it back to Nothing.
    ''' </summary>
    Private _structEmittente As _Strutture.EmittenteBuoniPasto
    ''' <summary>
    ''' Entry point for loading an issuer. Nothing happens when the code is empty, since a String
    ''' compared with Nothing treats it as "", or when it equals _codEmittente, so setting the same
    ''' issuer again keeps any edits on screen.
    ''' </summary>
    Public WriteOnly Property EmittenteBuoniPasto() As _Strutture.EmittenteBuoniPasto
        Set(ByVal value As _Strutture.EmittenteBuoniPasto)

            Try

                If value.codice <> Nothing AndAlso Not value.codice.Equals(_codEmittente) Then
                    'Carica le associazioni tagli - Emittente
                    Dim errCode As Short = 0
                    _codEmittente = value.codice
                    ' Carica Listbox Tagli
                    Me.LoadListBoxAnaTagli(errCode)
                    Me.LoadListBoxTagliEmittente(errCode)
                    If errCode <> 0 Then
                        Msg.Err(_DG("88880505"), True)
                        _codEmittente = ""
                        Clear(_txtDenominazione)
                        _lstTagli.Items.Clear()
                        Exit Property
                    End If

                    ' imposto la struttura corrente
                    _structEmittente = value
                    WriteTextValue(_txtCodCliente, value.codice)
                    WriteTextValue(_txtDenominazione, value.denominazione)
                    '
                    WriteTextValue(_txtCognome, value.cognome)
                    WriteTextValue(_txtNome, value.nome)

                    '
                    WriteTextValue(_txtVia, value.via)
                    ' The three town fields are trimmed before being shown, so padded database
                    ' values do not leave trailing spaces in the boxes.
                    _txt_cap.Text = Trim(value.cap)
                    ' With a code taken from the record, the save reuses it. creaComune runs only
                    ' after the town, CAP or province box is edited and the code is cleared.
                    _codComune = Trim(value.CodiceComune)
                    _txt_comune.Text = Trim(value.nomecomune)
                    _txt_Prov.Text = Trim(value.prov)
                    WriteTextValue(_txtTelefono, value.telefono)
                    ' A payment type missing from the combo's items is added first, because
                    ' SelectedItem can only select an item that is already in the list.
                    With _cmbPagamenti
                        If Not IsNothing(value.TipologiaPagamento) Then
                            If Not .Items.Contains(value.TipologiaPagamento) Then .Items.Add(value.TipologiaPagamento)
                            .SelectedItem = value.TipologiaPagamento
                        Else
                            .SelectedItem = ""
                        End If
                    End With


                    WriteTextValue(_txtFax, value.fax)
                    WriteTextValue(_txtCellulare, value.cellulare)
                    WriteTextValue(_txtMail, value.mail)
                    WriteTextValue(_txtCodFiscale, value.codfisc)
                    WriteTextValue(_txtIva, value.piva)

                    WriteTextValue(_txtNomeBreve, value.nomebreve)

                    WriteTextValue(_txtIBan, value.IBAN)
                    WriteTextValue(_txtBanca, value.IBANDESC)
                    WriteTextValue(_txtWeb, value.web)
                    ' Discount values arrive as strings and only the exact text "0" is left
                    ' unwritten: a value such as "0,00" would still be shown.
                    If Not value.Sconto.Equals("0") Then
                        WriteTextValue(_txtSconto, value.Sconto)
                    End If
                    If Not value.Maggiorazione.Equals("0") Then
                        WriteTextValue(_txtMaggiorazione, value.Maggiorazione)
                    End If
                    If Not value.AliqSconto.Equals("0") Then
                        WriteTextValue(_txtAliqSconto, value.AliqSconto)
                    End If
                    If Not value.AliqMaggiorazione.Equals("0") Then
                        WriteTextValue(_txtAliqMaggiorazione, value.AliqMaggiorazione)
                    End If

                    ' Captions move to keys 00250534 and 00250535 to mark that an existing issuer
                    ' is loaded.
                    _bnInserisce.Text = _DG("00250534")
                    _bnAnnulla.Text = _DG("00250535")
                End If

            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try

        End Set
    End Property

#End Region

#Region "Lista Comuni"
    ''' <summary>
    ''' Sets the town grid to a headerless, single-row, full-row selection layout with four columns
    ''' bound to DESCRIZIONE, CAP, CODICE and IDRIGA, the last two hidden. The picks also read a
    ''' PROV column, which is not defined here and has to come from the bound table through the
    ''' grid's automatic column generation.
    ''' </summary>
    Private Sub formattagrigliaRicercaComuni()
        Try
            With _dgv_ListaComuni
                'Nascondo gli header della griglia
                .RowHeadersVisible = False
                .ColumnHeadersVisible = False
                ' Designer columns are removed first, so only the columns built below remain
                ' before binding.
                .Columns.Clear()
                'Cambio colore di sfondo
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                'Seleziono solo una riga per volta 
                .MultiSelect = False
                'Cambio modalità di selezione ( di default è selezione di un elemento)
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            End With


            Dim DESCRIZIONE_COMUNE As New DataGridViewTextBoxColumn
            With DESCRIZIONE_COMUNE
                'Visibilità
                .Visible = True
                'HeaderText: il testo nell'intestazione della colonna
                .HeaderText = "Nome"
                'DataPropertyName: il nome della colonna nel DataSource
                .DataPropertyName = "DESCRIZIONE"
                'Name: il nome usato per riferirsi alla colonna tramite codice
                .Name = "DESCRIZIONE"
                'Width: la larghezza della colonna
                .Width = 120
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                'Formato stringa (come nel ToString del .Net Framework)
                .CellTemplate.Style.Format = ""
                'ReadOnly: la cella può essere modificata?
                .ReadOnly = True
                'ValueType: il tipo di valore contenuto nella cella
                'Questo valore deve coincidere con il tipo della colonna corrispondente nella Datatable
                'oppure, esso deve essere convertibile in quello della colonna 
                ' (per esempio, il tipo del valore può essere un numero e quello della colonna del DataSource una stringa)
                .ValueType = GetType(String)
            End With

            Dim CAP_COMUNE As New DataGridViewTextBoxColumn
            With CAP_COMUNE
                'Visibilità
                .Visible = True
                'HeaderText: il testo nell'intestazione della colonna
                .HeaderText = "CAP"
                'DataPropertyName: il nome della colonna nel DataSource
                .DataPropertyName = "CAP"
                'Name: il nome usato per riferirsi alla colonna tramite codice
                .Name = "CAP"
                'Width: la larghezza della colonna
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                'Formato stringa (come nel ToString del .Net Framework)
                .CellTemplate.Style.Format = ""
                'ReadOnly: la cella può essere modificata?
                .ReadOnly = True
                'ValueType: il tipo di valore contenuto nella cella
                'Questo valore deve coincidere con il tipo della colonna corrispondente nella Datatable
                'oppure, esso deve essere convertibile in quello della colonna 
                ' (per esempio, il tipo del valore può essere un numero e quello della colonna del DataSource una stringa)
                .ValueType = GetType(String)
            End With

            Dim COD_COMUNE As New DataGridViewTextBoxColumn
            With COD_COMUNE
                'Visibilità
                .Visible = False
                'HeaderText: il testo nell'intestazione della colonna
                .HeaderText = ""
                'DataPropertyName: il nome della colonna nel DataSource
                .DataPropertyName = "CODICE"
                'Name: il nome usato per riferirsi alla colonna tramite codice
                .Name = "CODICE"
                'Width: la larghezza della colonna
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                'Formato stringa (come nel ToString del .Net Framework)
                .CellTemplate.Style.Format = ""
                'ReadOnly: la cella può essere modificata?
                .ReadOnly = True
                'ValueType: il tipo di valore contenuto nella cella
                'Questo valore deve coincidere con il tipo della colonna corrispondente nella Datatable
                'oppure, esso deve essere convertibile in quello della colonna 
                ' (per esempio, il tipo del valore può essere un numero e quello della colonna del DataSource una stringa)
                .ValueType = GetType(String)
            End With

            Dim IDRIGA As New DataGridViewTextBoxColumn
            With IDRIGA
                'Visibilità
                .Visible = False
                'HeaderText: il testo nell'intestazione della colonna
                .HeaderText = ""
                'DataPropertyName: il nome della colonna nel DataSource
                .DataPropertyName = "IDRIGA"
                'Name: il nome usato per riferirsi alla colonna tramite codice
                .Name = "IDRIGA"
                'Width: la larghezza della colonna
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                'Formato stringa (come nel ToString del .Net Framework)
                .CellTemplate.Style.Format = ""
                'ReadOnly: la cella può essere modificata?
                .ReadOnly = True
                'ValueType: il tipo di valore contenuto nella cella
                'Questo valore deve coincidere con il tipo della colonna corrispondente nella Datatable
                'oppure, esso deve essere convertibile in quello della colonna 
                ' (per esempio, il tipo del valore può essere un numero e quello della colonna del DataSource una stringa)
                .ValueType = GetType(Long)
            End With

            'Aggiungo le colonne alla collection dell'oggetto GRID
            _dgv_ListaComuni.Columns.Add(DESCRIZIONE_COMUNE)
            _dgv_ListaComuni.Columns.Add(CAP_COMUNE)
            _dgv_ListaComuni.Columns.Add(COD_COMUNE)
            _dgv_ListaComuni.Columns.Add(IDRIGA)
            'imposto in modalità non ordinabili tutte le colonne della griglia
            For Each c As DataGridViewColumn In _dgv_ListaComuni.Columns
                c.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub
    ''' <summary>
    ''' Down arrow moves into the results without searching again; any other key drops the chosen
    ''' town code and searches again with the current text, so editing the town after a pick means a
    ''' new town will be created at save.
    ''' </summary>
    Private Sub _txt_comune_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _txt_comune.KeyUp
        Try
            Dim spostaSuGriglia As Boolean = False
            If e.KeyData = Keys.Down Then
                spostaSuGriglia = True
            Else
                _codComune = String.Empty
            End If
            LoadGridRicerca(spostaSuGriglia)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub LoadGridRicerca(ByVal spostaSuGriglia As Boolean)
        Dim griglia As DataGridView = Nothing
        Dim _conn As New SqlClient.SqlConnection
        Try
            griglia = _dgv_ListaComuni

            If spostaSuGriglia = True And griglia.Visible = True Then

                griglia.ClearSelection()
                ' The grid is made visible in this method only when the search returned rows,
                ' which is what makes row 0 available here.
                griglia.Rows(0).Cells(0).Selected = True
                griglia.Select()
                Exit Sub
            End If
            ' Old results are removed before each new search, so the grid never mixes two
            ' prefixes.
            TABELLACOMUNI.Rows.Clear()

            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()
            If _txt_comune.Text.Length > 0 And _txt_comune.Text.Equals("") = False Then
                ' imposto i parametri 
                Dim sqlParameters(0) As SqlClient.SqlParameter
                sqlParameters(0) = GetPar__IN("@prefx", _txt_comune.Text, SqlDbType.VarChar, 50)

                ' eseguo la query
                FillDataTableBySPInTransazione(_conn, Nothing, "SP_NEW_SELECT_COMUNE_BY_PREFISSO", sqlParameters, TABELLACOMUNI)
                If TABELLACOMUNI.Rows.Count > 0 Then
                    ' visualizzo la griglia
                    griglia.Visible = False
                    griglia.DataSource = TABELLACOMUNI
                    griglia.Visible = True
                    ' resetto la  selezione della griglia
                    griglia.ClearSelection()
                    Exit Sub
                Else
                    ' No match hides the grid, so a later Down arrow does not move into it.
                    griglia.Visible = False
                End If
            Else
                If IsNothing(griglia) = False Then
                    griglia.Visible = False
                    griglia = Nothing
                End If
            End If


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' The connection is opened even for empty text and released here in every case.
            KillConn(_conn)
        End Try
    End Sub
    ''' <summary>
    ''' Clicks on the header row give RowIndex -1 and are ignored. The row read is the grid's
    ''' current cell row, which the click has already moved to.
    ''' </summary>
    Private Sub _dgv_ListaComuni_CellMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgv_ListaComuni.CellMouseClick
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        Dim grigliaComuni As DataGridView = Nothing
        Try
            grigliaComuni = CType(sender, DataGridView)
            ' Setting Text from code does not raise KeyUp, so filling the town, CAP and province
            ' boxes here keeps the _codComune just read.
            _codComune = CStr(grigliaComuni.Item("CODICE", grigliaComuni.CurrentCell.RowIndex).Value)
            _txt_comune.Text = CStr(grigliaComuni.Item("DESCRIZIONE", grigliaComuni.CurrentCell.RowIndex).Value)
            _txt_cap.Text = CStr(grigliaComuni.Item("CAP", grigliaComuni.CurrentCell.RowIndex).Value)
            _txt_Prov.Text = CStr(grigliaComuni.Item("PROV", grigliaComuni.CurrentCell.RowIndex).Value)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally

            If Not IsNothing(grigliaComuni) Then
                grigliaComuni.Visible = False
                grigliaComuni = Nothing
                ' Hides the grid at once but clears its rows through BeginInvoke, after this click
                ' event has finished, so the rows are not removed while the grid is still handling
                ' the mouse click.
                BeginInvoke(New MethodInvoker(AddressOf TABELLACOMUNI.Rows.Clear))
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Enter picks the current row just as a mouse click does; other keys are left to the grid's
    ''' own navigation.
    ''' </summary>
    Private Sub _dgv_ListaComuniKeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _dgv_ListaComuni.KeyDown

        Dim grigliaComuni As DataGridView = Nothing
        Try
            If e.KeyData = Keys.Enter Then
                grigliaComuni = CType(sender, DataGridView)
                _codComune = CStr(grigliaComuni.Item("CODICE", grigliaComuni.CurrentCell.RowIndex).Value)
                _txt_comune.Text = CStr(grigliaComuni.Item("DESCRIZIONE", grigliaComuni.CurrentCell.RowIndex).Value)
                _txt_cap.Text = CStr(grigliaComuni.Item("CAP", grigliaComuni.CurrentCell.RowIndex).Value)
                _txt_Prov.Text = CStr(grigliaComuni.Item("PROV", grigliaComuni.CurrentCell.RowIndex).Value)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally

            If e.KeyData = Keys.Enter Then
                If Not IsNothing(grigliaComuni) Then
                    grigliaComuni.Visible = False
                    grigliaComuni = Nothing
                    ' Here the rows are cleared directly instead of through BeginInvoke.
                    TABELLACOMUNI.Rows.Clear()
                End If
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Any key in the CAP or province box drops the chosen town code, so a save after such an edit
    ''' creates a new town through creaComune.
    ''' </summary>
    Private Sub _txt_cap_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _txt_cap.KeyUp, _txt_Prov.KeyUp
        Try
            _codComune = String.Empty
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Function creaComune() As String

        Dim pConn As New SqlClient.SqlConnection
        Dim Codice As String = String.Empty

        Try
            pConn.ConnectionString = GestioneDB.CNS
            pConn.Open()
            ' imposto i parametri
            Dim sqlParams(3) As SqlClient.SqlParameter
            sqlParams(0) = GetPar_OUT("@codice", "", SqlDbType.VarChar, 5)
            sqlParams(1) = GetPar__IN("@descrizione", Trim(_txt_comune.Text), SqlDbType.VarChar, 50)
            sqlParams(2) = GetPar__IN("@cap", Trim(_txt_cap.Text), SqlDbType.VarChar, 5)
            sqlParams(3) = GetPar__IN("@prov", Trim(_txt_Prov.Text), SqlDbType.VarChar, 2)
            ' eseguo la query
            EseguiSPInTransazione(pConn, Nothing, "SP_INSERT_COMUNE_ON_FLY", sqlParams, 0)
            ' The output value is read only after the procedure has run.
            Codice = CType(sqlParams(0).Value, String)
        Catch ex As Exception
            Throw ex
        End Try
        Return Codice
    End Function

#End Region

    ''' <summary>
    ''' Moves focus to the first field of the selected tab: denomination on tab 0, denomination
    ''' amount on tab 1, discount on tab 2.
    ''' </summary>
    Private Sub _tabAnagrafica_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles _tabAnagrafica.SelectedIndexChanged
        Select Case _tabAnagrafica.SelectedIndex
            Case 0
                _txtDenominazione.Focus()
            Case 1
                _txtImportoTaglio.Focus()
            Case 2
                _txtSconto.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Looks up the bank description once the trimmed IBAN has at least 15 characters, passing the
    ''' 10 characters from the 6th on; with 15 characters that is characters 6 to 15. The lookup
    ''' runs only when the description is empty or Enter is pressed, so a description typed by hand
    ''' is kept.
    ''' </summary>
    Private Sub _txtIBan_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _txtIBan.KeyUp
        Try

            Select Case _txtIBan.Text.Trim.Length

                Case 0 To 13
                Case 14
                    ' Backspacing down to 14 characters clears the description, so the next
                    ' character typed brings the length back to 15 and triggers a fresh lookup.
                    If e.KeyCode = Keys.Back Then
                        _txtBanca.Text = ""
                        Exit Sub
                    End If
                Case Else
                    If _txtBanca.Text.Trim = "" Or e.KeyCode = Keys.Enter Then
                        _txtBanca.Text = DBG_COMMON.ARCHIVIO_BANCHE_AGENZIE_GetDescrizione_ByABICAB(Mid(_txtIBan.Text.Trim, 6, 10))
                    End If

            End Select
            

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

   
End Class
