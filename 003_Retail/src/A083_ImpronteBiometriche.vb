' Maintains biometric fingerprint records in a Windows Forms window: it lists them from the
' database, lets the user insert, update or delete one, and opens fidelity-card sales and movement
' reports for the selected record. Each database step runs a stored procedure through helper calls
' on a newly opened connection, which is handed to KillConn in Finally. Selecting a list row
' copies its columns into the edit fields and switches the form into update mode, which is held in
' _modalitaAggiornamento and _codiceImprontaInAggiornamento. Clearing the selection or finishing a
' write calls ResetForm, which returns the form to insert mode. The list is rebuilt after every
' successful write.
Imports System.Data.SqlClient

Public Class A083_ImpronteBiometriche

#Region " Codice generato da Progettazione Windows Form "

    ''' <summary>
    ''' Stores the caller, the MDI container and the offsets, sizes the window to 711 x 519, then
    ''' builds the rescaling helper, loads captions and fills the list. Any exception is reported
    ''' through Msg.Err rather than thrown, so the form can still open with only part of this setup
    ''' done.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        MyBase.New()

        Try
            'Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                'Setto la grandezza del form
                .Width = 711
                .Height = 519

                'Setto l'aspetto del form
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                .Location = New Point(0, 0)

                ' Without an MDI container the window is top-level and both offsets are zeroed, so
                ' the rescaler below adds nothing to the title height and border width.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI

                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' The rescaling helper receives the title height and border width, each increased by
            ' its MDI offset, and a final size of 711 x 519 that matches the dimensions set above.
            _CLSrescaleForm = New RidimensionamentoForm(Me,
                                                        1024,
                                                        768,
                                                        _VG_SCALING_titoloHeightFTW + _offsetMDIY,
                                                        _VG_SCALING_bordoWidthFTW + _offsetMDIX,
                                                        _VG_SCALING_bordoHeightFTW,
                                                        _VG_SCALING_offsetFonts,
                                                        _VG_SCALING_antisbordo,
                                                        711, 519)

            CaricaImmagini()
            CaricaTesti()

            If _VG_errMode = 144 Then
            End If
            ' Fills the list when the form opens. AggiornaListaImpronte reports its own errors and
            ' leaves the list empty on failure.
            AggiornaListaImpronte()

        Catch Err As Exception
            Msg.Err(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Rescaling helper created in the constructor and disposed in Me_FormClosed.
    ''' </summary>
    Dim _CLSrescaleForm As RidimensionamentoForm = Nothing

#End Region

#Region "Variabili private"

    Private Const NOMEFORM As String = "A083_ImpronteBiometriche"
    ''' <summary>
    ''' Prefix for every text key passed to _DG in this form. A key is the prefix followed by a
    ''' four-digit number, so "0036" &amp; "0001" gives "00360001".
    ''' </summary>
    Private Const MSGPREFX As String = "0036"

    'This are needed only to restart parent when this child is closing
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    Private _offsetMDIX As Decimal = 0 'offset given by MDI parent if it exists
    Private _offsetMDIY As Decimal = 0 'offset given by MDI parent if it exists

    ''' <summary>
    ''' True while a list row is selected. It makes _bnInserisce update instead of insert, and it is
    ''' required by deletion and by both report buttons.
    ''' </summary>
    Private _modalitaAggiornamento As Boolean = False
    Private _codiceImprontaInAggiornamento As String = ""

#End Region

    ''' <summary>
    ''' Both setters write the same ID text box. The write paths later parse that box and send only
    ''' a positive integer as the ID.
    ''' </summary>
    Public WriteOnly Property IDImprontaEsistente() As Integer
        Set(ByVal value As Integer)
            _txtIDImpronta.Text = value.ToString()
        End Set
    End Property

    Public WriteOnly Property IDImprontaNuova() As Integer
        Set(ByVal value As Integer)
            _txtIDImpronta.Text = value.ToString()
        End Set
    End Property

#Region "Private Sub ...."

    Private Sub CaricaImmagini()
        Try
            With Me

            End With
        Catch Err As Exception
            Msg.Err(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Fills every caption and column header from _DG using MSGPREFX keys. The header order here
    ''' must match the sub-item order built in AggiornaListaImpronte.
    ''' </summary>
    Private Sub CaricaTesti()
        Try
            With Me
                .Text = "   " & _DG(MSGPREFX & "0001") '"Impronte Biometriche"
                ._bnInserisce.Text = _DG(MSGPREFX & "0002") '"Inserisce"
                ._bnElimina.Text = _DG(MSGPREFX & "0003") '"Elimina"
                ._grbFidelity.Text = _DG(MSGPREFX & "0004") '"Fidelity"
                ._grbAccesso.Text = _DG(MSGPREFX & "0005") '"Accesso"
                ._lblIDImpronta.Text = _DG(MSGPREFX & "0006") '"Id Impronta:"
                ._lblDenominazione.Text = _DG(MSGPREFX & "0007") '"Denominazione Impronta"
                ._bnAnnulla.Text = _DG(MSGPREFX & "0008") '"Annulla"
                ._lblDenominazioneCliente.Text = _DG(MSGPREFX & "0009")
                ._lblDataUltimoMovimento.Text = _DG(MSGPREFX & "0010")
                ._txtMovimentoMassimo.Text = _DG(MSGPREFX & "0011")
                ._txtMovimentoCorrenteGiornaliero.Text = _DG(MSGPREFX & "0012")
                ._lblMovimentoCorrenteGiornaliero.Text = _DG(MSGPREFX & "0013")
                ._txtMovimentoCorrente.Text = _DG(MSGPREFX & "0014")
                ._txtMovimentoMassimoGiornaliero.Text = _DG(MSGPREFX & "0015")
                ._lblMovimentoMassimoGiornaliero.Text = _DG(MSGPREFX & "0016")
                ._lblCodiceFidelity.Text = _DG(MSGPREFX & "0017")
                ._lblMovimentoMassimo.Text = _DG(MSGPREFX & "0018")
                ._lblMovimentoCorrente.Text = _DG(MSGPREFX & "0019")
                ._lblConfermaPassword.Text = _DG(MSGPREFX & "0020")
                ._lblAccessoUtente.Text = _DG(MSGPREFX & "0021")
                ._lblAccessoPassword.Text = _DG(MSGPREFX & "0022")
                ._bnVenditeCF.Text = _DG(MSGPREFX & "0023") '"Stampa Vendite"
                ._bnMovimentiCF.Text = _DG(MSGPREFX & "0024") '"Stampa Movimenti"

                .ColumnHeader1.Text = _DG(MSGPREFX & "0031") '"CODICE IMPRONTA"
                .ColumnHeader2.Text = _DG(MSGPREFX & "0032") '"ID IMPRONTA"
                .ColumnHeader3.Text = _DG(MSGPREFX & "0033") '"DENOMINAZIONE"
                .ColumnHeader4.Text = _DG(MSGPREFX & "0034") '"CODFIDELITYCARDS"
                .ColumnHeader5.Text = _DG(MSGPREFX & "0035") '"MOVIMENTOMASSIMO"
                .ColumnHeader6.Text = _DG(MSGPREFX & "0036") '"MOVIMENTOCORRENTE"
                .ColumnHeader7.Text = _DG(MSGPREFX & "0037") '"MOVIMENTOMASSIMOGIORNALIERO"
                .ColumnHeader8.Text = _DG(MSGPREFX & "0038") '"MOVIMENTOCORRENTEGIORNALIERO"
                .ColumnHeader9.Text = _DG(MSGPREFX & "0039") '"DATAULTIMOMOVIMENTO"
                .ColumnHeader10.Text = _DG(MSGPREFX & "0040") '"ACCESSOUTENTE"
                .ColumnHeader11.Text = _DG(MSGPREFX & "0041") '"ACCESSOPASSWORD"
                .ColumnHeader12.Text = _DG(MSGPREFX & "0042") '"DATAULTIMOAGGIORNAMENTO"
                .ColumnHeader13.Text = _DG(MSGPREFX & "0043") '"ELIMINATO"

            End With
        Catch Err As Exception
            Msg.Err(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
        Catch Err As Exception
            Msg.Err(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Disposes the rescaler and calls F_Application.Clean_GC. A False result is turned into an
    ''' exception so that it is reported like any other error.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            If Not F_Application.Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch Err As Exception
            Msg.Err(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            ' Closing raises FormClosed, which releases the rescaler.
            Me.Close()
        Catch Err As Exception
            Msg.Err(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the list from SP_IMPRONTEBIOMETRICHE_SELECT_FULL, called with no parameters and a
    ''' Nothing transaction. The list is cleared before the Try, so a failed query leaves it empty;
    ''' the error is reported and the connection goes to KillConn in Finally.
    ''' </summary>
    Private Sub AggiornaListaImpronte()

        Dim Conn As New SqlConnection
        Dim dr As SqlDataReader = Nothing

        _lstImpronte.Items.Clear()

        Try

            Conn.ConnectionString = CNS(0)
            Conn.Open()

            Dim tn As SqlTransaction = Nothing
            Dim cmd As String = "SP_IMPRONTEBIOMETRICHE_SELECT_FULL"
            Dim par() As SqlClient.SqlParameter = Nothing
            FillReaderBySPInTransazione(Conn, tn, cmd, par, dr)

            Dim lvItem As ListViewItem
            While dr.Read
                lvItem = New ListViewItem()
                ' Reader columns 1 and 2 are swapped so the list shows the ID before the name.
                ' Sub-item indexes then run 0 code, 1 ID, 2 name, 3 fidelity code and so on up to
                ' 12, and _lstImpronte_SelectedIndexChanged reads them by exactly these indexes.
                lvItem.SubItems(0).Text = dr(0).ToString  'CODICEIMPRONTA

                lvItem.SubItems.Add(dr(2).ToString) 'IDIMPRONTA
                lvItem.SubItems.Add(dr(1).ToString) 'DENOMINAZIONE
                lvItem.SubItems.Add(dr(3).ToString) 'CODFIDELITYCARDS
                lvItem.SubItems.Add(dr(4).ToString)  'MOVIMENTOMASSIMO
                lvItem.SubItems.Add(dr(5).ToString)  'MOVIMENTOCORRENTE
                lvItem.SubItems.Add(dr(6).ToString)  'MOVIMENTOMASSIMOGIORNALIERO
                lvItem.SubItems.Add(dr(7).ToString)  'MOVIMENTOCORRENTEGIORNALIERO
                lvItem.SubItems.Add(dr(8).ToString)  'DATAULTIMOMOVIMENTO
                lvItem.SubItems.Add(dr(9).ToString)  'ACCESSOUTENTE
                ' The password is displayed masked. Its real text is kept in the sub-item Tag,
                ' which is where the selection handler reads it back.
                Dim pwdSubItem As ListViewItem.ListViewSubItem = lvItem.SubItems.Add("********")  'ACCESSOPASSWORD
                pwdSubItem.Tag = dr(10).ToString
                lvItem.SubItems.Add(dr(11).ToString)  'DATAULTIMOAGGIORNAMENTO
                lvItem.SubItems.Add(dr(12).ToString)  'ELIMINATO

                _lstImpronte.Items.Add(lvItem)
            End While

        Catch Err As Exception
            Msg.Err(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(Conn)
        End Try

    End Sub

    ''' <summary>
    ''' Switches the insert button caption between key 0501 (update) and 0502 (insert), then records
    ''' the mode. The flag is assigned after the caption, so if _DG throws, the mode stays as it
    ''' was.
    ''' </summary>
    Private Sub ModalitaAggiornaInserisci(ByVal aggiorna As Boolean)
        Try
            If aggiorna Then
                _bnInserisce.Text = _DG(MSGPREFX & "0501")
            Else
                _bnInserisce.Text = _DG(MSGPREFX & "0502")
            End If
            _modalitaAggiornamento = aggiorna
        Catch Err As Exception
            Msg.Err(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' With a row selected, enters update mode and copies sub-items 1 to 10 into the fields. Both
    ''' password boxes take the Tag value, so the confirmation check passes if they are left
    ''' unchanged. With nothing selected, it resets to insert mode.
    ''' </summary>
    Private Sub _lstImpronte_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstImpronte.SelectedIndexChanged
        Try
            'inserisce nuovamente il codice se cliccata una riga del listview desiderata
            If _lstImpronte.SelectedIndices.Count > 0 Then

                ModalitaAggiornaInserisci(True)
                ' The first column holds the record code, which is kept as the key for update and
                ' delete.
                _codiceImprontaInAggiornamento = _lstImpronte.SelectedItems(0).Text
                _txtCodiceImpronta.Text = _codiceImprontaInAggiornamento
                _txtIDImpronta.Text = _lstImpronte.SelectedItems(0).SubItems(1).Text
                _txtDenominazione.Text = _lstImpronte.SelectedItems(0).SubItems(2).Text
                _cmbCodiceFidelity.Text = _lstImpronte.SelectedItems(0).SubItems(3).Text
                _txtMovimentoMassimo.Text = _lstImpronte.SelectedItems(0).SubItems(4).Text
                _txtMovimentoCorrente.Text = _lstImpronte.SelectedItems(0).SubItems(5).Text
                _txtMovimentoMassimoGiornaliero.Text = _lstImpronte.SelectedItems(0).SubItems(6).Text
                _txtMovimentoCorrenteGiornaliero.Text = _lstImpronte.SelectedItems(0).SubItems(7).Text
                _txtDataUltimoMovimento.Text = _lstImpronte.SelectedItems(0).SubItems(8).Text
                _txtAccessoUtente.Text = _lstImpronte.SelectedItems(0).SubItems(9).Text
                _txtAccessoPassword.Text = CStr(_lstImpronte.SelectedItems(0).SubItems(10).Tag)
                _txtConfermaPassword.Text = CStr(_lstImpronte.SelectedItems(0).SubItems(10).Tag)

            Else
                'annullo le informazioni inserite
                ResetForm()
            End If

        Catch Err As Exception
            Msg.Err(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the form to insert mode. It clears the record key and the text fields, and puts "0"
    ''' in the four movement fields so that ControlloDati's numeric checks pass if they are left
    ''' untouched.
    ''' </summary>
    Private Sub ResetForm()
        ModalitaAggiornaInserisci(False)

        _codiceImprontaInAggiornamento = ""
        _txtCodiceImpronta.Text = _codiceImprontaInAggiornamento
        _txtIDImpronta.Text = String.Empty
        _txtDenominazione.Text = String.Empty
        _cmbCodiceFidelity.Text = String.Empty
        _txtMovimentoMassimo.Text = "0"
        _txtMovimentoCorrente.Text = "0"
        _txtMovimentoMassimoGiornaliero.Text = "0"
        _txtMovimentoCorrenteGiornaliero.Text = "0"
        _txtDataUltimoMovimento.Text = String.Empty
        _txtAccessoUtente.Text = String.Empty
        _txtAccessoPassword.Text = String.Empty
        _txtConfermaPassword.Text = String.Empty
        _cmbDenominazioneCliente.Text = String.Empty
    End Sub

    Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        Try
            Dim IDImpronta As Integer
            If Not _modalitaAggiornamento Then


                If Not ControlloDati() Then Exit Sub

                ' ID rule shared by every write path: numeric text above zero is used, and
                ' anything else becomes -1. For example "25" gives 25, while "", "0" or "-3" give
                ' -1. AndAlso lets Integer.Parse run only on numeric text.
                IDImpronta = -1
                If IsNumeric(_txtIDImpronta.Text) AndAlso Integer.Parse(_txtIDImpronta.Text) > 0 Then
                    IDImpronta = Integer.Parse(_txtIDImpronta.Text)
                End If

                If VerificaIDGiaAssegnato(IDImpronta, "") Then
                    Msg.Info(_DG(MSGPREFX & "0503"), True, 0)
                    Exit Sub
                End If

                InserisceImpronta()

            Else

                'in_modo_aggiornamento
                If Not ControlloDati() Then Exit Sub

                IDImpronta = -1
                If IsNumeric(_txtIDImpronta.Text) AndAlso Integer.Parse(_txtIDImpronta.Text) > 0 Then
                    IDImpronta = Integer.Parse(_txtIDImpronta.Text)
                End If

                If VerificaIDGiaAssegnato(IDImpronta, _codiceImprontaInAggiornamento) Then  'gli passo il codice associato al record di impronta i caso di aggiornamento
                    Msg.Info(_DG(MSGPREFX & "0505"), True, 0) 'ID IMPRONTA GIA' ASSEGNATO A UNA IMPRONTA - AGGIORNAMENTO NON POSSIBILE."
                    Exit Sub
                End If

                AggiornaImpronta()
            End If

        Catch Err As Exception
            Msg.Err(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Checks in this order: name not empty, the four movement fields numeric, password equal to
    ''' its confirmation. The first failure shows its message and returns False. The result starts
    ''' as True, so an exception inside the checks is reported and the function still returns True.
    ''' </summary>
    Private Function ControlloDati() As Boolean
        ControlloDati = True
        Try

            If _txtDenominazione.Text = String.Empty Then
                Msg.Info(_DG(MSGPREFX & "0507"), True, 0)
                Return False
            End If

            If Not IsNumeric(_txtMovimentoMassimo.Text) Then
                Msg.Info(_DG(MSGPREFX & "0509"), True, 0)
                Return False
            End If

            If Not IsNumeric(_txtMovimentoCorrente.Text) Then
                Msg.Info(_DG(MSGPREFX & "0511"), True, 0)
                Return False
            End If

            If Not IsNumeric(_txtMovimentoMassimoGiornaliero.Text) Then
                Msg.Info(_DG(MSGPREFX & "0513"), True, 0)
                Return False
            End If

            If Not IsNumeric(_txtMovimentoCorrenteGiornaliero.Text) Then
                Msg.Info(_DG(MSGPREFX & "0515"), True, 0)
                Return False
            End If

            ' Plain string comparison, so two empty boxes pass and an empty password is accepted.
            If _txtAccessoPassword.Text <> _txtConfermaPassword.Text Then
                Msg.Info(_DG(MSGPREFX & "0517"), True, 0)
                Return False
            End If

        Catch Err As Exception
            Msg.Err(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
        Return ControlloDati
    End Function

    Private Function VerificaIDGiaAssegnato(ByVal IDImpronta As Integer, ByVal eccezione As String) As Boolean
        Dim Conn As New SqlConnection
        Dim sp As SqlClient.SqlParameter()
        VerificaIDGiaAssegnato = True
        Try
            Conn.ConnectionString = CNS(0)
            Conn.Open()

            ReDim sp(2)
            sp(0) = GetPar__IN("@IDimpronta", IDImpronta, SqlDbType.Int, 0)
            sp(1) = GetPar__IN("@eccezione", eccezione, SqlDbType.NChar, 16)
            sp(2) = GetPar_OUT("@result", True, SqlDbType.Bit, 0)

            Dim tn As SqlTransaction = Nothing
            EseguiSPInTransazione(Conn, tn, "SP_IMPRONTEBIOMETRICHE_ISIDPRESENT", sp, 0)

            If Not IsDBNull(sp(2).Value) Then
                ' The bit value converts to Boolean through its text form, "True" or "False".
                VerificaIDGiaAssegnato = CBool(sp(2).Value.ToString)
            End If

        Catch Err As Exception
            Msg.Err(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(Conn)
        End Try
    End Function

    ''' <summary>
    ''' Sends the edited fields to SP_IMPRONTEBIOMETRICHE_UPDATE, keyed by
    ''' _codiceImprontaInAggiornamento, then resets the form and reloads the list; those two steps
    ''' run only if the procedure call does not throw. The movement texts are parsed with
    ''' Decimal.Parse after ControlloDati has accepted them, and they are passed as Float
    ''' parameters.
    ''' </summary>
    Private Sub AggiornaImpronta()

        Dim Conn As New SqlConnection

        Try

            Dim IDImpronta As Integer

            Conn.ConnectionString = CNS(0)
            Conn.Open()

            Dim sp(9) As SqlClient.SqlParameter   'definisco un array contenente i parametri che fornisco in Input
            sp(0) = GetPar__IN("@codImpronta", _codiceImprontaInAggiornamento, SqlDbType.NChar, 16)
            sp(1) = GetPar__IN("@denominazione", _txtDenominazione.Text, SqlDbType.NVarChar, 50)

            IDImpronta = -1
            If IsNumeric(_txtIDImpronta.Text) AndAlso Integer.Parse(_txtIDImpronta.Text) > 0 Then
                IDImpronta = Integer.Parse(_txtIDImpronta.Text)
            End If

            sp(2) = GetPar__IN("@IDimpronta", IDImpronta, SqlDbType.Int, 0)
            sp(3) = GetPar__IN("@fidelity", _cmbCodiceFidelity.Text, SqlDbType.NVarChar, 50)
            sp(4) = GetPar__IN("@movMassimo", Decimal.Parse(_txtMovimentoMassimo.Text), SqlDbType.Float, 0)
            sp(5) = GetPar__IN("@movCorrente", Decimal.Parse(_txtMovimentoCorrente.Text), SqlDbType.Float, 0)
            sp(6) = GetPar__IN("@movMassimoG", Decimal.Parse(_txtMovimentoMassimoGiornaliero.Text), SqlDbType.Float, 0)
            sp(7) = GetPar__IN("@movCorrenteG", Decimal.Parse(_txtMovimentoCorrenteGiornaliero.Text), SqlDbType.Float, 0)
            sp(8) = GetPar__IN("@utente", _txtAccessoUtente.Text, SqlDbType.NVarChar, 100)
            sp(9) = GetPar__IN("@password", _txtAccessoPassword.Text, SqlDbType.NVarChar, 100)

            Dim tn As SqlTransaction = Nothing
            EseguiSPInTransazione(Conn, tn, "SP_IMPRONTEBIOMETRICHE_UPDATE", sp, 0)

            ResetForm()
            AggiornaListaImpronte()

        Catch Err As Exception
            Msg.Err(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(Conn)
        End Try
    End Sub

    Private Sub InserisceImpronta()
        Dim Conn As New SqlConnection
        Try

            Conn.ConnectionString = CNS(0)
            Conn.Open()

            Dim sp(10) As SqlClient.SqlParameter   'definisco un array contenente i parametri che fornisco in Input
            sp(0) = GetPar__IN("@key", AppParameters.Radice.ToUpper(), SqlDbType.NChar, 3)
            sp(1) = GetPar__IN("@keyaz", AppParameters.Azienda.ToUpper(), SqlDbType.NChar, 3)
            sp(2) = GetPar__IN("@denominazione", _txtDenominazione.Text, SqlDbType.NVarChar, 50)

            Dim IDImpronta As Integer = -1
            If IsNumeric(_txtIDImpronta.Text) AndAlso Integer.Parse(_txtIDImpronta.Text) > 0 Then
                IDImpronta = Integer.Parse(_txtIDImpronta.Text)
            End If

            sp(3) = GetPar__IN("@IDimpronta", IDImpronta, SqlDbType.Int, 0)
            sp(4) = GetPar__IN("@fidelity", _cmbCodiceFidelity.Text, SqlDbType.NVarChar, 50)
            sp(5) = GetPar__IN("@movMassimo", Decimal.Parse(_txtMovimentoMassimo.Text), SqlDbType.Float, 0)
            sp(6) = GetPar__IN("@movCorrente", Decimal.Parse(_txtMovimentoCorrente.Text), SqlDbType.Float, 0)
            sp(7) = GetPar__IN("@movMassimoG", Decimal.Parse(_txtMovimentoMassimoGiornaliero.Text), SqlDbType.Float, 0)
            sp(8) = GetPar__IN("@movCorrenteG", Decimal.Parse(_txtMovimentoCorrenteGiornaliero.Text), SqlDbType.Float, 0)
            sp(9) = GetPar__IN("@utente", _txtAccessoUtente.Text, SqlDbType.NVarChar, 100)
            sp(10) = GetPar__IN("@password", _txtAccessoPassword.Text, SqlDbType.NVarChar, 100)

            Dim tn As SqlTransaction = Nothing
            EseguiSPInTransazione(Conn, tn, "SP_IMPRONTEBIOMETRICHE_INSERT", sp, 0)

            ResetForm()
            AggiornaListaImpronte()

        Catch Err As Exception
            Msg.Err(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(Conn)
        End Try
    End Sub

    ''' <summary>
    ''' Deletion needs a selected record: in insert mode it shows message 0519 and stops. Otherwise
    ''' SP_IMPRONTEBIOMETRICHE_DELETE receives the selected code, then the form is reset and the
    ''' list reloaded.
    ''' </summary>
    Private Sub _bnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        If Not _modalitaAggiornamento Then
            Msg.Info(_DG(MSGPREFX & "0519"), True, 0)
            Exit Sub
        End If

        Dim Conn As New SqlConnection
        Try
            Conn.ConnectionString = CNS(0)
            Conn.Open()
            Dim sp(0) As SqlClient.SqlParameter
            sp(0) = GetPar__IN("@codImpronta", _codiceImprontaInAggiornamento, SqlDbType.NChar, 16)

            Dim tn As SqlTransaction = Nothing
            EseguiSPInTransazione(Conn, tn, "SP_IMPRONTEBIOMETRICHE_DELETE", sp, 0)

            ResetForm()
            AggiornaListaImpronte()

        Catch Err As Exception
            Msg.Err(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(Conn)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the fidelity codes each time the drop-down opens, filtered by the current client
    ''' name passed as a VarChar 100 parameter. The leading empty item lets the user choose no code.
    ''' Items are the raw reader values, not trimmed strings.
    ''' </summary>
    Private Sub _cmbCodiceFidelity_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbCodiceFidelity.DropDown
        Dim Conn As New SqlConnection
        Dim dr As SqlDataReader = Nothing

        _cmbCodiceFidelity.Items.Clear()
        _cmbCodiceFidelity.Items.Add("")

        Try
            Conn.ConnectionString = CNS(0)
            Conn.Open()

            Dim sp(0) As SqlClient.SqlParameter
            sp(0) = GetPar__IN("@denominazioneCliente", _cmbDenominazioneCliente.Text, SqlDbType.VarChar, 100)

            Dim tn As SqlTransaction = Nothing
            FillReaderBySPInTransazione(Conn, tn, "SP_IMPRONTEBIOMETRICHE_SELECT_BARCODEFIDELITY", sp, dr)

            While dr.Read
                _cmbCodiceFidelity.Items.Add(dr.Item(0))
            End While

        Catch Err As Exception
            Msg.Err(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(Conn)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads client names each time the drop-down opens, using no parameters. Names are trimmed
    ''' before they are added, and an empty first item lets the user clear the choice. The chosen
    ''' text becomes the filter for the fidelity drop-down.
    ''' </summary>
    Private Sub _cmbDenominazioneCliente_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbDenominazioneCliente.DropDown
        Dim Conn As New SqlConnection
        Dim dr As SqlDataReader = Nothing

        _cmbDenominazioneCliente.Items.Clear()
        _cmbDenominazioneCliente.Items.Add("")

        Try
            Conn.ConnectionString = CNS(0)
            Conn.Open()

            Dim tn As SqlTransaction = Nothing
            Dim cmd As String = "SP_SELECT_DENOMINAZIONE_CLIENTI"
            Dim par() As SqlClient.SqlParameter = Nothing
            FillReaderBySPInTransazione(Conn, tn, cmd, par, dr)

            While dr.Read
                _cmbDenominazioneCliente.Items.Add(dr(0).ToString.Trim)
            End While

        Catch Err As Exception
            Msg.Err(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(Conn)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the fidelity sales report only when a fidelity code is set, a record is selected and
    ''' the ID text is a positive integer; otherwise it returns without a message. The report covers
    ''' 1 January 1990 up to now with every other filter empty, so only the fidelity code and the
    ''' fingerprint ID narrow it.
    ''' </summary>
    Private Sub _bnVenditeCF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnVenditeCF.Click
        Try
            Dim nonAbilitato As Boolean = (_cmbCodiceFidelity.Text = String.Empty) Or (Not _modalitaAggiornamento)
            Dim param As Integer
            ' param is 1 only for a positive integer ID, so the CInt below receives text that has
            ' already been checked.
            If IsNumeric(_txtIDImpronta.Text) AndAlso Integer.Parse(_txtIDImpronta.Text) > 0 Then
                param = 1
            Else
                param = 0
            End If
            If nonAbilitato Or param = 0 Then
                Exit Sub
            End If

            Dim Reporter As New ReportViewer(_Enumerazioni.Report.STATISTICA_VENDITE_FIDELITY)

            Reporter.Azienda = ""
            Reporter.DataInizioVendita = New Date(1990, 1, 1, 0, 0, 0)
            Reporter.DataFineVendita = Now
            Reporter.codSettore = ""
            Reporter.codGruppo = ""
            Reporter.codCategoria = ""
            Reporter.codProdotto = ""
            Reporter.codPostazione = ""
            Reporter.codCliente = ""
            Reporter.codFornitore = ""
            Reporter.codOperatore = ""
            Reporter.codAliquotaiva = ""
            Reporter.codReparto = ""
            Reporter.codTurno = ""
            Reporter.codScontrino = ""
            Reporter.descProdotto = ""
            Reporter.codFidelity = _cmbCodiceFidelity.Text
            Reporter.idImpronta = CInt(_txtIDImpronta.Text)
            Reporter.tipoArchivioSelezionato = 0


            ' The wait cursor is shown only while Visible is set to True and is restored
            ' immediately after.
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Reporter.Visible = True
            Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch Err As Exception
            Msg.Err(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same gating and filters as _bnVenditeCF_Click but opens the fidelity movements
    ''' report. tipoArchivioSelezionato is not set here.
    ''' </summary>
    Private Sub _bnMovimentiCF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnMovimentiCF.Click
        Try

            Dim nonAbilitato As Boolean = (_cmbCodiceFidelity.Text = String.Empty) Or (Not _modalitaAggiornamento)
            Dim param As Integer
            If IsNumeric(_txtIDImpronta.Text) AndAlso Integer.Parse(_txtIDImpronta.Text) > 0 Then
                param = 1
            Else
                param = 0
            End If
            If nonAbilitato Or param = 0 Then
                Exit Sub
            End If


            Dim Reporter As New ReportViewer(_Enumerazioni.Report.STATISTICA_MOVIMENTI_FIDELITY)

            Reporter.Azienda = ""
            Reporter.DataInizioVendita = New Date(1990, 1, 1, 0, 0, 0)
            Reporter.DataFineVendita = Now
            Reporter.codSettore = ""
            Reporter.codGruppo = ""
            Reporter.codCategoria = ""
            Reporter.codProdotto = ""
            Reporter.codPostazione = ""
            Reporter.codCliente = ""
            Reporter.codFornitore = ""
            Reporter.codOperatore = ""
            Reporter.codAliquotaiva = ""
            Reporter.codReparto = ""
            Reporter.codTurno = ""
            Reporter.codScontrino = ""
            Reporter.descProdotto = ""
            Reporter.codFidelity = _cmbCodiceFidelity.Text
            Reporter.idImpronta = CInt(_txtIDImpronta.Text)

            ' The wait cursor covers only the assignment of Visible.
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Reporter.Visible = True
            Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch Err As Exception
            Msg.Err(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

#End Region


End Class
