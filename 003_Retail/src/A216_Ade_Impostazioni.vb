' Shows and saves the general ADE settings and the per-workstation enable flags. Load reads the
' settings through a stored procedure into the shared _VG_ADE_ variables, then copies those
' variables into the controls and fills the workstation grid. The two combos are bound to enum
' members, with each enum's Description as the shown text, and their change handlers show or hide
' the dependent fields. Save checks the inputs, writes one settings record and then one call per
' grid row on a single connection, reloads the shared variables, and closes the form. The form can
' be closed only through the exit path, which sets the _chiudi flag first.
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports System.IO
Imports TNSBelneza
Public Class A216_Ade_Impostazioni

#Region "Inizializzazioni"

    '-----------------------------------------------------------------------------------------------------------------------------------
    ' DICHIARAZIONE VARIABILI 
    '-----------------------------------------------------------------------------------------------------------------------------------
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A216_Ade_Impostazioni"
    Private Const MSGPREFX As String = "XXXX"       'This will prefix every line of msg written
    Private _contenitoreMDI As System.Windows.Forms.Form = Nothing
    Private _chiamante As Object = Nothing                          ' Form chiamante, nothing se nessuna     
    ''' <summary>
    ''' Added to the title height and border width passed to the scaling helper. The constructor
    ''' sets both offsets to 0 when the form has no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    ''' <summary>
    ''' Set to True only by _bnEsci_Click. While it is False, FormClosing cancels any close the user
    ''' starts.
    ''' </summary>
    Private _chiudi As Boolean = False

    ''' <summary>
    ''' The combo text comes from each member's Description, read through
    ''' eDocumentoLoader.descrizioneEnumerazione. _bnSalva_Click compares the member names ("NO",
    ''' "MM", "HH") as strings. MM takes an interval in minutes and HH takes an hour of the day.
    ''' </summary>
    Private Enum TimingInvii
        <System.ComponentModel.Description("Disabilitato")>
        NO
        <System.ComponentModel.Description("Immetti l'intervallo di invio in minuti nella casella a fianco")>
        MM
        <System.ComponentModel.Description("Immetti l' ora di ogni giorno nella casella a fianco")>
        HH
    End Enum
    Private Enum TipoServizio
        <System.ComponentModel.Description("Disabilitato")>
        NO
        <System.ComponentModel.Description("Invio Tramite Hosting")>
        HO
        <System.ComponentModel.Description("Invio Tramite PEC")>
        PE
    End Enum


    '-----------------------------------------------------------------------------------------------------------------------------------
    ' COSTRUTTORE
    '-----------------------------------------------------------------------------------------------------------------------------------
    Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        ' Any failure here is shown through Msg.Err and not rethrown, so the caller still receives
        ' the instance.
        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()
            ' Runs right after InitializeComponent so the grid exists. The columns must be in
            ' place, bound by DataPropertyName, before Load assigns the DataTable.
            formattagrigliaRighe()
            ' -------------------------------------------------------------------------------------------------------
            _chiamante = chiamante                                  ' Passaggio del chiamante alla Form
            _contenitoreMDI = contenitoreMDI                        ' Passaggio del container alla Form
            _offsetMDIX = offsetMDIX                                ' Passaggio del container alla Form
            _offsetMDIY = offsetMDIY                                ' Passaggio del container alla Form
            With Me
                ' 505 x 630 is the same design size given to RidimensionamentoForm below.
                .Width = 505
                .Height = 630
                .Font = New System.Drawing.Font(.Font.FontFamily, System.Convert.ToSingle(8.25D), .Font.Style)
                ' A form docked in an MDI container goes to the top-left corner. A free-standing
                ' form opens at (150, 40).
                If Not IsNothing(_contenitoreMDI) Then
                    .Location = New System.Drawing.Point(0, 0)      ' se la Form è aggattata a una MDI, posizionare l'angolo alto-sx
                Else
                    .Location = New System.Drawing.Point(150, 40)
                End If
                If Not IsNothing(._contenitoreMDI) Then              ' Se MDI "container" è valorizzato allora la Form "si aggancia" al contenitore MDI
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without an MDI parent, the offsets are zeroed so the scaling below adds no
                    ' MDI border space.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            '--- ridimensiona la FORM e tutti i controlli contenuti al variare della risoluzione e/o DPI del monitor
            '--- ATTENZIONE: il font deve essere messo a Nothing, in tutte le proprietà della FORM e dei controlli contenuti, altrimenti lo scaling si inchioda. L'eventuale
            ' variazione di FONT viene applicata via software da questa routine, qualora le risoluzioni a cui gira il programma dovessero richiederlo
            With Me
                ' Must run after the offsets are settled above, because they are summed into the
                ' title height and the border width. 1024 x 768 is the reference resolution and
                ' 505 x 630 the design size. The helper is disposed in Me_FormClosed.
                ._CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 505, 630)
            End With

            CaricaImmagini()                                        ' Caricamento delle immagini
            CaricaTesti()                                           ' Caricamento delle etichette

            If _VG_errMode = enErrorMode.eM_Debug Then
            End If

        Catch ex As System.Exception
            ' TraceErr builds the error text from the exception and the global error settings, and
            ' Msg.Err shows it.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
        End Try
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------------
    ' CARICAMENTO DELLE IMMAGINI 
    '-----------------------------------------------------------------------------------------------------------------------------------
    Private Sub CaricaImmagini()
        Try


        Catch ex As System.Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
        End Try
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------------
    ' CARICA ETICHETTE DELLE CONTROLS
    '-----------------------------------------------------------------------------------------------------------------------------------
    Private Sub CaricaTesti()
        Try


        Catch ex As System.Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
        End Try
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------------
    ' FORM CLOSING PER ELEMENTI NON SET DI CHIUSURA...Esempio Tasto X Chiudi
    '-----------------------------------------------------------------------------------------------------------------------------------
    Private Sub A216_Ade_Impostazioni_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' The close is cancelled unless _chiudi has been set, which happens only in _bnEsci_Click.
        ' The title-bar button therefore does nothing. Other close reasons, such as the MDI parent
        ' closing or a system shutdown, are let through.
        If _chiudi = False AndAlso e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Return
        End If
    End Sub

    ' -----------------------------------------------------------------------------------------------------------
    ' Disallocazione oggetti 
    '
    ' -----------------------------------------------------------------------------------------------------------
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        Try


        Catch ex As System.Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
        End Try
    End Sub

    ' -----------------------------------------------------------------------------------------------------------
    ' Disallocazione ulteriore oggetto
    '
    ' -----------------------------------------------------------------------------------------------------------
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Releases the scaling helper created in the constructor. This runs only after
            ' FormClosing has let the close through.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' A False result from Clean_GC is turned into an exception so it is reported through
            ' the same Msg.Err path.
            If Not F_Application.Clean_GC Then Throw New System.Exception("Error on cleaning GC.")

        Catch ex As System.Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' loadImpostazioni runs first and sets both combos and all setting controls. The grid is then
    ''' bound to the workstation table.
    ''' </summary>
    Private Sub A216_Ade_Impostazioni_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            loadImpostazioni()
            ' If listaPostazioni fails, it reports the error itself and returns a table with no
            ' rows, so the grid shows empty.
            _dgwListaPostazioni.DataSource = listaPostazioni()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' The service combo handler is attached only here, in Finally. The SelectedValue
            ' assignments made while loading therefore do not fire its reset logic, and the
            ' handler is attached even if loading failed. The timing handler also carries a
            ' Handles clause, so it is already connected during load, and this line adds a further
            ' subscription.
            AddHandler _cmbTipoServizio.SelectedValueChanged, AddressOf _cmbTipoServizio_SelectedValueChanged
            AddHandler _cmbTimingInvio.SelectedValueChanged, AddressOf _cmbTimingInvio_SelectedValueChanged
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the combo's list on every call from the enum values and their Descriptions, then
    ''' selects the given member. Errors go back to the caller.
    ''' </summary>
    Private Sub gestioneComboTipoServizio(selectedValue As TipoServizio)
        Try
            Dim dti As New Dictionary(Of TipoServizio, String)
            ' Enum.GetValues returns the members in value order, which here is declaration order:
            ' NO, HO, PE. That is the order shown in the list.
            For Each struct As TipoServizio In [Enum].GetValues(GetType(TipoServizio))
                dti.Add(struct, eDocumentoLoader.descrizioneEnumerazione(struct))
            Next

            With _cmbTipoServizio
                .DisplayMember = "Value"
                .ValueMember = "Key"
                ' BindingSource over the dictionary exposes KeyValuePair items. "Key" therefore
                ' makes SelectedValue the enum member, and "Value" shows the description.
                .DataSource = New BindingSource(dti, Nothing)
                ' Must come after DataSource, because the value is matched against the bound Key
                ' values. When the service handler is attached, this assignment can fire it.
                .SelectedValue = selectedValue
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Same as gestioneComboTipoServizio for the timing combo. The three members map to off,
    ''' interval in minutes, and hour of day.
    ''' </summary>
    Private Sub gestioneComboTimingInvii(selectedValue As TimingInvii)
        Try
            Dim dti As New Dictionary(Of TimingInvii, String)
            For Each struct As TimingInvii In [Enum].GetValues(GetType(TimingInvii))
                dti.Add(struct, eDocumentoLoader.descrizioneEnumerazione(struct))
            Next

            With _cmbTimingInvio
                .DisplayMember = "Value"
                .ValueMember = "Key"
                .DataSource = New BindingSource(dti, Nothing)
                .SelectedValue = selectedValue
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Runs the install batch file only if it exists on this PC; otherwise only an information
    ''' message is shown. Process.Start returns without waiting for the script to finish.
    ''' </summary>
    Private Sub _bnAvvia_Click(sender As Object, e As EventArgs) Handles _bnAvvia.Click
        Try
            Dim pFile As String = "C:\Progetti_Retail\BelnezaForADE\Install_TGSforAdE.bat"

            If System.IO.File.Exists(pFile) = False Then
                Msg.Info("Servizio Belneza CLoud non installato in questo PC.", True, 0)
                Return
            End If

            Dim pInfo As New System.Diagnostics.ProcessStartInfo
            ' ShellExecute must be on for the "runas" verb to apply. That verb asks Windows for
            ' elevation, and if the user declines, the resulting exception is caught below and
            ' shown.
            pInfo.UseShellExecute = True
            pInfo.FileName = pFile
            pInfo.WorkingDirectory = ""
            pInfo.Verb = "runas"
            Process.Start(pInfo)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of _bnAvvia_Click for the uninstall batch file. Both buttons are enabled only while
    ''' the service type is not NO (see _cmbTipoServizio_SelectedValueChanged).
    ''' </summary>
    Private Sub _BnArresta_Click(sender As Object, e As EventArgs) Handles _BnArresta.Click
        Try
            Dim pFile As String = "C:\Progetti_Retail\BelnezaForADE\Uninstal_TGSforAdE.bat"

            If System.IO.File.Exists(pFile) = False Then
                Msg.Info("Servizio Belneza CLoud non installato in questo PC.", True, 0)
                Return
            End If

            Dim pInfo As New System.Diagnostics.ProcessStartInfo
            pInfo.UseShellExecute = True
            pInfo.FileName = pFile
            pInfo.WorkingDirectory = ""
            pInfo.Verb = "runas"
            Process.Start(pInfo)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub
    Private Sub _bnSalva_Click(sender As Object, e As EventArgs) Handles _bnSalva.Click
        Try
            ' A service type other than "Disabilitato" requires a timing other than
            ' "Disabilitato". Exit Try leaves before the connection is opened, so nothing is
            ' written. Every later Exit Try runs before EseguiSPInTransazione, so a failed check never leaves a
            ' partial save. The comparisons use the enum member names ("NO", "PE", "HO", "MM",
            ' "HH") as text, so renaming a member of TipoServizio or TimingInvii changes what is
            ' saved.
            If _cmbTipoServizio.SelectedValue.ToString <> "NO" And _cmbTimingInvio.SelectedValue.ToString = "NO" Then
                Msg.Info("Impostare il timing per il servizio", True, 0)
                Exit Try
            End If
            ' When the product code flag is on, the code-type text must match the regex stored
            ' under "String35Type". Regex.IsMatch accepts a match anywhere in the text unless that
            ' pattern is anchored.
            If (_chkCodProdottoEnabled.Checked) Then
                If (Not IsValid(_txtXMLCodiceTipo.Text, _VG_ADE_dictOfRegex("String35Type"))) Then
                    Msg.Err("Con il flag ""Inserisci Codice Prodotto su File XML"" la struttura del campo Tipologia codice Prodotto nella sezione Generali non può essere vuoto o con caratteri non validi", True, 0)
                    Exit Try
                End If
            End If
            ' One connection serves the general settings call and every workstation call that
            ' follows. Each call passes Nothing as its transaction.
            Using cn As New SqlClient.SqlConnection(GestioneDB.CNS(0))
                cn.Open()
                ' PARs(26) declares 27 elements, indexes 0 to 26. Each index is filled once below.
                Dim PARs(26) As SqlClient.SqlParameter
                PARs(0) = GestioneDB.GetPar__IN("@ADE_stop", _chkAde_stop.Checked, SqlDbType.Bit, 0)
                ' True for HO and PE, False for NO.
                PARs(1) = GestioneDB.GetPar__IN("@ADE_serviceEnabled", IIf(_cmbTipoServizio.SelectedValue.ToString <> "NO", True, False), SqlDbType.Bit, 0)
                PARs(2) = GestioneDB.GetPar__IN("@ADE_forzaControlloPIVA", _chkAdeForzaPiva.Checked, SqlDbType.Bit, 0)
                ' Accepts 0 to 15 days. Text that CInt cannot convert throws, and the outer Catch
                ' reports it before anything is written.
                If CInt(_txtGGResponseSdIPA.Text) < 0 OrElse CInt(_txtGGResponseSdIPA.Text) > 15 Then Msg.Info("I Valori consentiti per i giorni di risposta SdI per la P.A. vanno da 0 a 15", True, 0) : Exit Try
                PARs(3) = GestioneDB.GetPar__IN("@ADE_ggResponseSdIPA", CInt(_txtGGResponseSdIPA.Text), SqlDbType.Int, 0)
                ' The accepted range here is also 0 to 15, as checked by the condition.
                If CInt(_txtGGResponseSdIPrivati.Text) < 0 OrElse CInt(_txtGGResponseSdIPrivati.Text) > 15 Then Msg.Info("I Valori consentiti per i giorni di risposta SdI per i Privati vanno da 0 a 10", True, 0) : Exit Try
                PARs(4) = GestioneDB.GetPar__IN("@ADE_ggResponseSdIPRIVATI", CInt(_txtGGResponseSdIPrivati.Text), SqlDbType.Int, 0)


                PARs(5) = GestioneDB.GetPar__IN("@ADE_generaFisicamenteFileXML", _chkGeneraFileXML.Checked, SqlDbType.Bit, 0)
                PARs(6) = GestioneDB.GetPar__IN("@ADE_generaFisicamenteFilePDF", _chkGeneraFilePDF.Checked, SqlDbType.Bit, 0)
                PARs(7) = GestioneDB.GetPar__IN("@ADE_generaXMLIndentato", _chkIndentaFileXML.Checked, SqlDbType.Bit, 0)
                ' Always sent as an empty string, whatever the form shows.
                PARs(8) = GestioneDB.GetPar__IN("@ADE_codiceNomeFileXML", String.Empty, SqlDbType.NVarChar, 3)
                PARs(9) = GestioneDB.GetPar__IN("@ADE_xsiFileXMLEnabled", _chkAddSchemaXsi.Checked, SqlDbType.Bit, 0)
                PARs(10) = GestioneDB.GetPar__IN("@ADE_xsiprefixSchemaFileXML", _txtSchemaXsi.Text.Trim, SqlDbType.NVarChar, 50)
                PARs(11) = GestioneDB.GetPar__IN("@ADE_xsiUriSchemaFileXML", _txtUriSchemaXsi.Text.Trim, SqlDbType.NVarChar, 400)
                PARs(12) = GestioneDB.GetPar__IN("@ADE_dsFileXMLEnabled", _chkAddSchemaDs.Checked, SqlDbType.Bit, 0)

                PARs(13) = GestioneDB.GetPar__IN("@ADE_dsprefixSchemaFileXML", _txtSchemaDs.Text.Trim, SqlDbType.NVarChar, 50)
                PARs(14) = GestioneDB.GetPar__IN("@ADE_dsUriSchemaFileXML", _txtUriSchemaDs.Text.Trim, SqlDbType.NVarChar, 400)
                ' PE gives 1, HO gives 2, and anything else keeps 0. These are the numbers
                ' loadImpostazioni decodes.
                Dim _tipologia As Byte = 0
                If _cmbTipoServizio.SelectedValue.ToString = "PE" Then _tipologia = 1
                If _cmbTipoServizio.SelectedValue.ToString = "HO" Then _tipologia = 2
                PARs(15) = GestioneDB.GetPar__IN("@ADE_service_tipologia", _tipologia, SqlDbType.TinyInt, 0)
                ' Two values encode the timing. _timingVal_mm is written to @ADE_timingMinuti, and
                ' _timingMinuti, which holds the hour, is written to @ADE_timingOraEsatta. MM with
                ' "15" sends (15, -1). HH with "7" sends (3, 7). NO sends (0, -1).
                Dim _timingMinuti As Integer = -1
                Dim _timingVal_mm As Integer = 0
                If _cmbTimingInvio.SelectedValue.ToString = "MM" Then
                    _timingVal_mm = CInt(_txtTiming.Text)
                    _timingMinuti = -1
                    ' Intervals under 3 minutes are refused before anything is written.
                    If _timingVal_mm < 3 Then Msg.Info("Il timing minimo in minuti impostabile è 3 minuti", True, 0) : Exit Try
                End If
                If _cmbTimingInvio.SelectedValue.ToString = "HH" Then
                    ' A fixed non-zero value is required because loadImpostazioni treats
                    ' @ADE_timingMinuti = 0 as disabled. Without it, an hour-of-day setting would
                    ' reload as off.
                    _timingVal_mm = 3
                    _timingMinuti = CInt(_txtTiming.Text)
                    ' The hour must be between 0 and 23. -1 is kept for interval mode.
                    If _timingMinuti < 0 OrElse _timingMinuti > 23 Then Msg.Info("Ora impostata non corretta", True, 0) : Exit Try
                End If
                PARs(16) = GestioneDB.GetPar__IN("@ADE_timingMinuti", _timingVal_mm, SqlDbType.Int, 0)
                PARs(17) = GestioneDB.GetPar__IN("@ADE_timingOraEsatta", _timingMinuti, SqlDbType.Int, 0)

                ' Only negative delays are refused; there is no upper bound.
                If CInt(_txtHHritardoInvio.Text) < 0 Then Msg.Info("Valore di ritardo invio file non corretto", True, 0) : Exit Try
                PARs(18) = GestioneDB.GetPar__IN("@ADE_HHritardoInvio", CInt(_txtHHritardoInvio.Text), SqlDbType.Int, 0)

                ' No range check is made. A non-numeric text makes CInt throw and stops the save.
                PARs(19) = GestioneDB.GetPar__IN("@ADE_OutOfRangeHH", CInt(_txtOutOfRangeHH.Text), SqlDbType.Int, 0)
                ' Output flag read right after the call. A value of 0 means the procedure did not
                ' save.
                PARs(20) = GestioneDB.GetPar_OUT("@esito", 0, SqlDbType.TinyInt, 0)
                ' The hosting URL is sent whatever the service type, even when its textbox is
                ' hidden.
                PARs(21) = GestioneDB.GetPar__IN("@ADE_linkHosting", _txtUriHosting.Text.Trim, SqlDbType.NVarChar, 1000)
                PARs(22) = GestioneDB.GetPar__IN("@ADE_ForzaPagamento", _chk_ForzaTipologiaPagamento.Checked, SqlDbType.Bit, 0)
                PARs(23) = GestioneDB.GetPar__IN("@CodProdottoEnabled", _chkCodProdottoEnabled.Checked, SqlDbType.Bit, 0)
                PARs(24) = GestioneDB.GetPar__IN("@CodProdottoOnDescrizioneEnabled", _chkCodProdottoOnDescrizioneEnabled.Checked, SqlDbType.Bit, 0)
                PARs(25) = GestioneDB.GetPar__IN("@CodiceTipo", _txtXMLCodiceTipo.Text.Trim, SqlDbType.NVarChar, 35)
                PARs(26) = GestioneDB.GetPar__IN("@risposteTramiteId", _chkRichiediEsitiTramiteID.Checked, SqlDbType.Bit, 0)
                GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_ADE_INSERT_IMPOSTAZIONI_GENERALI", PARs, 0)
                ' Throwing here skips the workstation loop and the reload. The error is shown by
                ' the outer Catch.
                If CByte(PARs(20).Value) = 0 Then Throw New Exception("Errore nel salvataggio delle impostazioni")
                ' Each grid row writes its flag by workstation code. Cells are read by column
                ' Name, so the Names set in formattagrigliaRighe must stay in step with these
                ' strings.
                For Each riga As DataGridViewRow In _dgwListaPostazioni.Rows
                    Dim PARs2(2) As SqlClient.SqlParameter
                    PARs2(0) = GestioneDB.GetPar__IN("@ADE_CODPOSTAZIONE", CStr(_dgwListaPostazioni.Item("CODPOSTAZIONE", riga.Index).Value), SqlDbType.NChar, 10)
                    PARs2(1) = GestioneDB.GetPar__IN("@ADE_ABILITATA", CBool(_dgwListaPostazioni.Item("ABILITA", riga.Index).Value), SqlDbType.Bit, 0)
                    ' This per-row output is not read, so a row the procedure refuses raises no
                    ' message.
                    PARs2(2) = GestioneDB.GetPar_OUT("@ESITO", 0, SqlDbType.TinyInt, 0)
                    GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_ADE_INSERT_POSTAZIONI", PARs2, 0)
                Next
            End Using
            ' Re-reads the saved values into the shared _VG_ADE_ variables so the rest of the
            ' program sees them. listaPostazioni is called for its side effect of refreshing the
            ' current workstation's flag; its table is not used.
            loadImpostazioni()
            listaPostazioni()
            ' Resets the controls before closing. Because the service handler is attached by now,
            ' rebinding its combo to NO runs that handler too.
            ripuliscicontrolli()
            Msg.Info("Impostazioni Salvate con Successo!", True, 0)
            ' Reuses the exit path so _chiudi is set before Close.
            _bnEsci_Click(Nothing, Nothing)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The flag must be set before Close, otherwise FormClosing cancels a close the user started.
    ''' </summary>
    Private Sub _bnEsci_Click(sender As Object, e As EventArgs) Handles _bnEsci.Click
        Try
            _chiudi = True
            Me.Close()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    '--- griglia postazioni

    Private Sub formattagrigliaRighe()
        ' Builds the three grid columns by hand. Their DataPropertyName values bind to the columns
        ' returned by SP_ADE_STORICO_SELECT_POSTAZIONI, and their Names are what _bnSalva_Click
        ' reads.
        Dim _clmUscitaAbilitato As DataGridViewCheckBoxColumn
        Dim _clmcodpostazione As DataGridViewTextBoxColumn
        Dim _clmDenominazione As DataGridViewTextBoxColumn
        Try
            With _dgwListaPostazioni
                ' Removes any columns added in the designer, so only the three below exist.
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.DarkGray
                .DefaultCellStyle.ForeColor = Color.Black
                .RowHeadersVisible = False
            End With

            ' Colonna DENOMINAZIONE
            '-----------

            _clmDenominazione = New DataGridViewTextBoxColumn
            With _clmDenominazione
                .HeaderText = "Postazione"
                ' DataPropertyName has to equal the DataTable column name, or the column stays
                ' empty after binding.
                .DataPropertyName = "DENOMINAZIONE"
                .Name = "DENOMINAZIONE"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With
            '-----------

            ' Colonna ABILITA
            '-----------
            _clmUscitaAbilitato = New DataGridViewCheckBoxColumn
            With _clmUscitaAbilitato
                .Visible = True
                .HeaderText = "Abilitata per la Notifica"
                .DataPropertyName = "ABILITA"
                .Name = "ABILITA"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' The only editable column. Its Boolean values are sent as @ADE_ABILITATA on save.
                .ReadOnly = False
                .ValueType = GetType(System.Boolean)
            End With

            ' Colonna CODPOSTAZIONE
            '-----------
            _clmcodpostazione = New DataGridViewTextBoxColumn
            With _clmcodpostazione
                ' Hidden, but it carries the key that save sends as @ADE_CODPOSTAZIONE.
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODPOSTAZIONE"
                .Name = "CODPOSTAZIONE"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            ' Add order fixes the display order: name, checkbox, then the hidden code.
            With _dgwListaPostazioni
                .Columns.Add(_clmDenominazione)
                .Columns.Add(_clmUscitaAbilitato)
                .Columns.Add(_clmcodpostazione)
            End With
        Catch ex As System.Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' A checkbox cell keeps its new state in edit mode until it loses focus. EndEdit commits the
    ''' click at once, so the bound value matches what the user sees. The column is taken from
    ''' CurrentCell.
    ''' </summary>
    Private Sub _dgwListaPostazioni_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles _dgwListaPostazioni.CellContentClick
        Try
            Dim datapropertyname As String = _dgwListaPostazioni.Columns(_dgwListaPostazioni.CurrentCell.ColumnIndex).DataPropertyName
            If datapropertyname = "ABILITA" Then
                _dgwListaPostazioni.EndEdit()
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Loads this company's workstations, using AppParameters.Azienda as a 3-character key. The
    ''' call also updates _VG_ADE_servicePostazioneEnabled from the row of the current workstation.
    ''' If no row matches, that global keeps its previous value.
    ''' </summary>
    Private Function listaPostazioni() As DataTable
        Dim TBT As New DataTable("T")
        Try
            Using cn As New SqlClient.SqlConnection(GestioneDB.CNS(0))
                cn.Open()
                Dim PARs(0) As SqlClient.SqlParameter
                PARs(0) = GestioneDB.GetPar__IN("@KEYAZ", AppParameters.Azienda, SqlDbType.NChar, 3)
                GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_ADE_STORICO_SELECT_POSTAZIONI", PARs, TBT)
            End Using
            For Each riga As DataRow In TBT.Rows
                ' Trim because the code comes back fixed-width (save sends it as NChar 10), while
                ' AppParameters.Postazione is compared unpadded.
                If CStr(riga("CODPOSTAZIONE")).Trim = AppParameters.Postazione Then
                    _VG_ADE_servicePostazioneEnabled = CBool(riga("ABILITA"))
                End If
            Next
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            ' Clear removes only rows, so the caller gets a table that may keep its columns but
            ' has no data.
            TBT.Clear()
        End Try
        Return TBT
    End Function

    ''' <summary>
    ''' Puts the controls back to their off/zero defaults. It is called after a successful save,
    ''' just before the form closes.
    ''' </summary>
    Private Sub ripuliscicontrolli()
        Try
            _chkAde_stop.Checked = False
            ' Rebinding the combo fires the timing handler, which hides the interval-only fields.
            gestioneComboTimingInvii(TimingInvii.NO)
            ' Detaches the grid from the workstation table.
            _dgwListaPostazioni.DataSource = Nothing
            _chkAdeForzaPiva.Checked = False
            _txtGGResponseSdIPrivati.Text = "0"
            _chkGeneraFileXML.Checked = False
            _chkGeneraFilePDF.Checked = False
            _chkIndentaFileXML.Checked = False
            _chkAddSchemaXsi.Checked = False
            _txtSchemaXsi.Text = String.Empty
            _txtUriSchemaXsi.Text = String.Empty
            _chkAddSchemaDs.Checked = False
            _txtSchemaDs.Text = String.Empty
            _txtUriSchemaDs.Text = String.Empty
            ' Fires the service handler, which again forces the timing combo to NO, disables the
            ' start and stop buttons, and hides the hosting fields.
            gestioneComboTipoServizio(TipoServizio.NO)
            _txtTiming.Text = "0"
            _txtHHritardoInvio.Text = "0"
            _txtOutOfRangeHH.Text = "0"
            _chk_ForzaTipologiaPagamento.Checked = False
            _chkCodProdottoEnabled.Checked = False
            _chkCodProdottoOnDescrizioneEnabled.Checked = False
            _txtXMLCodiceTipo.Text = String.Empty
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#Region "Metodi saveload"

    ''' <summary>
    ''' Calls SP_ADE_SELECT_IMPOSTAZIONI_GENERALI, which returns some values as output parameters
    ''' and the rest as the first row of a table. It then decodes the service type and timing into
    ''' the combos, copies the row into the shared _VG_ADE_ variables, and from those into the
    ''' controls. Errors go to the caller.
    ''' </summary>
    Private Sub loadImpostazioni()

        Try
            Dim TBT As New DataTable("T")
            Dim PARs(6) As SqlClient.SqlParameter
            Using cn As New SqlClient.SqlConnection(GestioneDB.CNS(0))
                cn.Open()
                PARs(0) = GestioneDB.GetPar_OUT("@ADE_service_tipologia", 0, SqlDbType.TinyInt, 0) 'output
                PARs(1) = GestioneDB.GetPar_OUT("@ADE_timingMinuti", 0, SqlDbType.Int, 0)      'output
                PARs(2) = GestioneDB.GetPar_OUT("@ADE_timingOraEsatta", 0, SqlDbType.Int, 0)   'output
                PARs(3) = GestioneDB.GetPar_OUT("@ADE_HHritardoInvio", 0, SqlDbType.Int, 0) 'output
                PARs(4) = GestioneDB.GetPar_OUT("@ADE_OutOfRangeHH", 0, SqlDbType.Int, 0)
                PARs(5) = GestioneDB.GetPar_OUT("@esito", 0, SqlDbType.TinyInt, 0)
                PARs(6) = GestioneDB.GetPar_OUT("@ADE_risposteTramiteId", False, SqlDbType.Bit, 0)
                GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_ADE_SELECT_IMPOSTAZIONI_GENERALI", PARs, TBT)
                ' @esito is checked inside the Using, so a failed read throws before any global or
                ' control is changed.
                If CByte(PARs(5).Value) = 0 Then Throw New Exception("Errore nel recupero delle impostazioni")
            End Using
            ' Stored globally. Only the values 0, 1 and 2 select a combo member below; any other
            ' value leaves the combo as it was.
            _VG_ADE_serviceType = CByte(PARs(0).Value)
            If _VG_ADE_serviceType = 1 Then
                gestioneComboTipoServizio(TipoServizio.PE)
                ' Label19 is shown and hidden together with the hosting URL textbox in every
                ' branch.
                _txtUriHosting.Visible = False
                Label19.Visible = False
                _chkRichiediEsitiTramiteID.Visible = False
            End If

            If _VG_ADE_serviceType = 2 Then
                gestioneComboTipoServizio(TipoServizio.HO)
                _txtUriHosting.Visible = True
                Label19.Visible = True
                _chkRichiediEsitiTramiteID.Visible = True
            End If
            If _VG_ADE_serviceType = 0 Then
                gestioneComboTipoServizio(TipoServizio.NO)
                _txtUriHosting.Visible = False
                Label19.Visible = False
                _chkRichiediEsitiTramiteID.Visible = False
            End If
            ' Interval mode is an hour of -1 with a non-zero minute value. For example (15, -1)
            ' shows MM with "15" and makes the delay and out-of-range fields visible.
            If CInt(PARs(2).Value) = -1 AndAlso CInt(PARs(1).Value) <> 0 Then
                _txtTiming.Text = CStr(CInt(PARs(1).Value))
                gestioneComboTimingInvii(TimingInvii.MM)
                _txtHHritardoInvio.Visible = True
                Label22.Visible = True
                Label3.Visible = True
                Label18.Visible = True
                _txtOutOfRangeHH.Visible = True
                Label5.Visible = True

            End If
            ' Hour mode is an hour of 0 or more with a non-zero minute value. For example (3, 7)
            ' shows HH with "7".
            If CInt(PARs(2).Value) > -1 AndAlso CInt(PARs(1).Value) <> 0 Then
                _txtTiming.Text = CStr(CInt(PARs(2).Value))
                gestioneComboTimingInvii(TimingInvii.HH)
                _txtHHritardoInvio.Visible = False
                Label22.Visible = False
                Label3.Visible = False
                Label18.Visible = False
                _txtOutOfRangeHH.Visible = False
                Label5.Visible = False
            End If
            ' A minute value of 0 always means disabled, whatever the hour holds. Being checked
            ' last, this branch wins over both cases above.
            If CInt(PARs(1).Value) = 0 Then
                _txtTiming.Text = "0"
                gestioneComboTimingInvii(TimingInvii.NO)
                _txtHHritardoInvio.Visible = False
                Label22.Visible = False
                Label3.Visible = False
                Label18.Visible = False
                _txtOutOfRangeHH.Visible = False
                Label5.Visible = False
            End If

            ' Filled in every mode, including when the fields are hidden.
            _txtHHritardoInvio.Text = CStr(CInt(PARs(3).Value))
            _txtOutOfRangeHH.Text = CStr(CInt(PARs(4).Value))
            _chkRichiediEsitiTramiteID.Checked = CBool(PARs(6).Value)
            ' Only the first row is used. With no rows, the globals keep their earlier values and
            ' the controls below are filled from them.
            For Each riga As DataRow In TBT.Rows
                _VG_ADE_stop = CBool(riga("ADE_stop"))
                _VG_ADE_serviceEnabled = CBool(riga("ADE_serviceEnabled"))
                _VG_ADE_forzaControlloPIVA = CBool(riga("ADE_forzaControlloPIVA"))
                _VG_ADE_ggResponseSdIPrivati = CInt(riga("ADE_ggResponseSdIPrivati"))
                _VG_ADE_ggResponseSdIPA = CInt(riga("ADE_ggResponseSdIPA"))
                _VG_ADE_generaFisicamenteFileXML = CBool(riga("ADE_generaFisicamenteFileXML"))
                _VG_ADE_generaFisicamenteFilePDF = CBool(riga("ADE_generaFisicamenteFilePDF"))
                _VG_ADE_generaXMLIndentato = CBool(riga("ADE_generaXMLIndentato"))
                _VG_ADE_xsiFileXMLEnabled = CBool(riga("ADE_xsiFileXMLEnabled"))
                _VG_ADE_xsiprefixSchemaFileXML = CStr(riga("ADE_xsiprefixSchemaFileXML"))
                _VG_ADE_xsiUriSchemaFileXML = CStr(riga("ADE_xsiUriSchemaFileXML"))
                _VG_ADE_dsFileXMLEnabled = CBool(riga("ADE_dsFileXMLEnabled"))
                _VG_ADE_dsprefixSchemaFileXML = CStr(riga("ADE_dsprefixSchemaFileXML"))
                _VG_ADE_dsUriSchemaFileXML = CStr(riga("ADE_dsUriSchemaFileXML"))
                _VG_ADE_linkHosting = CStr(riga("ADE_UriHosting"))
                ' Set to True whatever the stored row holds.
                _VG_ADE_ForzaPagamento = True ' default true
                _VG_ADE_CodProdottoEnabled = CBool(riga("ADE_CodiceProdottoAbilitato"))
                _VG_ADE_CodProdottoOnDescrizioneEnabled = CBool(riga("ADE_CodiceProdottoOnDescrAbilitato"))
                _VG_ADE_CodiceTipoCodProdottoOnXml = CStr(riga("ADE_codiceProdotto"))
                Exit For
            Next
            ' Controls are filled from the globals after the loop, not from the row directly, so
            ' the globals and the shown values match.
            _chkAde_stop.Checked = _VG_ADE_stop
            _chkAdeForzaPiva.Checked = _VG_ADE_forzaControlloPIVA
            _chkGeneraFilePDF.Checked = _VG_ADE_generaFisicamenteFilePDF
            _chkGeneraFileXML.Checked = _VG_ADE_generaFisicamenteFileXML
            _chkIndentaFileXML.Checked = _VG_ADE_generaXMLIndentato
            _chkAddSchemaXsi.Checked = _VG_ADE_xsiFileXMLEnabled
            _txtSchemaXsi.Text = _VG_ADE_xsiprefixSchemaFileXML
            _txtUriSchemaXsi.Text = _VG_ADE_xsiUriSchemaFileXML
            _chkAddSchemaDs.Checked = _VG_ADE_dsFileXMLEnabled
            _txtSchemaDs.Text = _VG_ADE_dsprefixSchemaFileXML
            _txtUriSchemaDs.Text = _VG_ADE_dsUriSchemaFileXML
            _txtGGResponseSdIPA.Text = CStr(_VG_ADE_ggResponseSdIPA)
            _txtGGResponseSdIPrivati.Text = CStr(_VG_ADE_ggResponseSdIPrivati)
            _txtUriHosting.Text = _VG_ADE_linkHosting
            _chkCodProdottoEnabled.Checked = _VG_ADE_CodProdottoEnabled 'codice tipo su xml su tag esplicito prodotto
            _chkCodProdottoOnDescrizioneEnabled.Checked = _VG_ADE_CodProdottoOnDescrizioneEnabled 'codice prodotto su tag descrizione
            _txtXMLCodiceTipo.Text = _VG_ADE_CodiceTipoCodProdottoOnXml 'descrizione prodotto
        Catch ex As Exception
            ' Passed back to Load or Save, whose Catch reports it.
            Throw ex
        End Try
    End Sub


#End Region


    ''' <summary>
    ''' Attached at the end of Load. Choosing NO also forces the timing to NO and zeroes its text.
    ''' This keeps the pair consistent with the first check in _bnSalva_Click, and the early return
    ''' skips the button enabling below.
    ''' </summary>
    Private Sub _cmbTipoServizio_SelectedValueChanged(sender As Object, e As EventArgs)
        Try
            If _cmbTipoServizio.SelectedValue = TipoServizio.NO Then
                gestioneComboTimingInvii(TimingInvii.NO)
                _txtTiming.Text = "0"
                _txtHHritardoInvio.Text = "0"
                _bnAvvia.Enabled = False
                _BnArresta.Enabled = False
                _txtHHritardoInvio.Visible = False
                Label22.Visible = False
                Label3.Visible = False
                Label18.Visible = False
                _txtOutOfRangeHH.Visible = False
                Label5.Visible = False
                _txtUriHosting.Visible = False
                Label19.Visible = False

                _chkRichiediEsitiTramiteID.Visible = False

                Return
            End If
            ' HO shows the hosting URL and the "esiti" checkbox. PE hides them. Both enable the
            ' start and stop buttons.
            If _cmbTipoServizio.SelectedValue = TipoServizio.HO Then
                _bnAvvia.Enabled = True
                _BnArresta.Enabled = True
                Label19.Visible = True
                _txtUriHosting.Visible = True
                _chkRichiediEsitiTramiteID.Visible = True
            Else
                _chkRichiediEsitiTramiteID.Visible = False
                _txtUriHosting.Visible = False
                Label19.Visible = False
                _bnAvvia.Enabled = True
                _BnArresta.Enabled = True
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Only interval mode (MM) uses the send delay and out-of-range hours, so those fields and
    ''' their labels are shown only for it. This matches the visibility set by loadImpostazioni.
    ''' </summary>
    Private Sub _cmbTimingInvio_SelectedValueChanged(sender As Object, e As EventArgs) Handles _cmbTimingInvio.SelectedValueChanged
        Try
            If _cmbTimingInvio.SelectedValue = TimingInvii.MM Then
                _txtHHritardoInvio.Visible = True
                Label22.Visible = True
                Label3.Visible = True
                Label18.Visible = True
                _txtOutOfRangeHH.Visible = True
                Label5.Visible = True
            Else
                _txtHHritardoInvio.Visible = False
                Label22.Visible = False
                Label3.Visible = False
                Label18.Visible = False
                _txtOutOfRangeHH.Visible = False
                Label5.Visible = False
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Wraps Regex.IsMatch. A match anywhere in the value counts unless the pattern is anchored,
    ''' and the ByRef value is not modified.
    ''' </summary>
    Private Function IsValid(ByRef value As String, pattern As String) As Boolean
        Try
            Return Regex.IsMatch(value, pattern)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

End Class
