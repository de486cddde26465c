' Runs a Windows Forms screen that inserts, updates and deletes carrier records through SQL Server
' stored procedures and loads a record chosen in a search dialog. The Vettore property fills the
' fields and keeps the record. The caption of _bnInserisce then decides whether a click inserts or
' updates. Insert, delete and the town lookup share one connection field that is opened and killed
' within each call. A sequence number from GetProgIdForCode is kept in _iCount, so the counter
' update can follow a successful insert. Captions come from _DG message keys built on the form's
' own prefix.
Imports System.Data.SqlClient
Imports System.ComponentModel

Public Class A044_Vettori

    ''' <summary>
    ''' Rescales controls and fonts from the 558x443 design size. It is created in the constructor
    ''' and disposed in FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "A044_Vettori"
    Private Const MSGPREFX As String = "0072"

    Private _contenitoreMDI As Form = Nothing   'verrà valorizzato con il form MDI Parent
    Private _chiamante As Form = Nothing
    ''' <summary>
    ''' Pixel offsets of the MDI container. They are added to the title and border sizes given to
    ''' the rescaler and are forced to 0 when the form has no MDI parent.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' The last record loaded through Vettore. Delete reads its Codice, not the code text box.
    ''' </summary>
    Private _artVettore As _Strutture.Vettore

    Private _ds As DataSet
    Private _da As SqlDataAdapter
    Private _conn As SqlConnection
    ''' <summary>
    ''' Number returned by SP_SELECT_PROGID_VETTORI during an insert. It is sent to
    ''' SP_INSERT_CONTATOREVETTORI only after that insert affects exactly one row.
    ''' </summary>
    Private _iCount As Integer

    ''' <summary>
    ''' The order matters: InitializeComponent must create the controls before the size, font and
    ''' captions are set. Any exception is reported through Msg.Err rather than rethrown, so the
    ''' form can still open partly set up.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, _
                    ByVal contenitoreMDI As Form, _
                    ByVal offsetMDIX As Decimal, _
                    ByVal offsetMDIY As Decimal)

        Dim fattoreW As Decimal

        Try
            ' Chiamata richiesta dalla finestra di progettazione.
            InitializeComponent()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                '----------- IMPOSTO SIZE DEL FORM ------------
                .Width = 558
                .Height = 443
                '----------- IMPOSTO FONT DEL FORM ------------
                fattoreW = 8.25
                .Font = New System.Drawing.Font(.Font.FontFamily, fattoreW, .Font.Style)
                '-------------- IMPOSTO PARENT ----------------
                .Location = New Point(0, 0)
                ' With no MDI container the form is a plain top-level window. The offsets are
                ' zeroed here so the rescaler call below gets only the global title and border
                ' values.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' Built after the offsets are final, with 1024x768 as the reference screen. If the
            ' constructor fails before this line, the field stays Nothing.
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 558, 443)

            CaricaImmagini()
            CaricaTesti()

            If _VG_errMode = enErrorMode.eM_Debug Then

            End If

            _ds = New DataSet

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

    ''' <summary>
    ''' Every visible caption is looked up with _DG from keys that start with MSGPREFX. Changing a
    ''' key changes the text shown, not the logic. The mode checks elsewhere compare against other
    ''' keys.
    ''' </summary>
    Private Sub CaricaTesti()
        Try
            With Me
                .Text = "   " & _DG("00720001")

                ._gbAnagrafica.Text = _DG("00720002")
                ._lblCodice.Text = _DG("00720003")
                ._lblDenominazione.Text = _DG("00720004")
                ._lblCognome.Text = _DG("00720005")
                ._lblNome.Text = _DG("00720006")
                ._lblNomeBreve.Text = _DG("00720007")

                ._gbRecapiti.Text = _DG("00720008")
                ._lblVia.Text = _DG("00720009")
                ._lblComune.Text = _DG("00720010")
                ._lblTelefono.Text = _DG("00720011")
                ._lblFax.Text = _DG("00720012")
                ._lblCellulare.Text = _DG("00720013")
                ._lblMail.Text = _DG("00720014")

                ._gbDatiFiscali.Text = _DG("00720015")
                ._lblPartitaIva.Text = _DG("00720016")
                ._lblCodiceFiscale.Text = _DG("00720017")

                ._gbCosti.Text = _DG("00720018")
                ._lblTariffaVettore.Text = _DG("00720019")

                ._bnInserisce.Text = _DG("00720020")
                ._bnElimina.Text = _DG("00720021")
                ._bnRicerca.Text = _DG("00720022")
                ._bnAnnulla.Text = _DG("00720023")

            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    Private Sub Vettori_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            ' Confirmation is asked only when the insert button shows the caption for key 00720516
            ' and at least one field holds text. Otherwise the form closes without a question.
            If _bnInserisce.Text = _DG("00720516") And CheckSomeTextIsNotEmpty() Then
                ' A negative answer sets Cancel, so the form stays open with its data intact.
                If Not Msg.Question(_DG("88880516") & vbCrLf & _DG("88880517"), True, 0) Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Runs after Closing has allowed the close. It releases the rescaler and asks
    ''' F_Application.Clean_GC to collect. A False result is turned into an exception so it is
    ''' reported like any other error.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            If F_Application.Clean_GC() = False Then Throw New Exception("Error on cleaning GC.")
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            ' With data in the fields this button clears them after confirmation and restores the
            ' default captions. With every field empty it closes the form instead, which also
            ' fires the Closing check.
            If CheckSomeTextIsNotEmpty() Then
                'chiede conferma prima di pulire la maschera
                If Msg.Question(_DG("88880514") & vbCrLf & _DG("88880515"), True, 0) Then
                    Clear(Me._txtDenominazione)
                    _bnInserisce.Text = _DG("00720514")
                    _bnAnnulla.Text = _DG("00720515")
                End If
            Else
                Me.Close()
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' With clean False the fields are left alone and only focus moves, as the validators do to
    ''' point at the faulty field. The combo text is reset on its own after ClearInput.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        If clean Then
            ClearInput(Me)
            Me._cmbComune.Text = ""
        End If
        ' startObject is late-bound, so any object with a Focus method works. The callers always
        ' pass a control.
        startObject.Focus()
    End Sub

    ''' <summary>
    ''' Esegue un controllo per verificare che almeno una delle caselle siano diverse dal testo vuoto.
    ''' </summary>
    ''' <returns>
    ''' TRUE se uno dei campi è diverso dal testo vuoto altrimenti FALSE.
    ''' </returns>
    ''' <remarks></remarks>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
            For Each c As Control In Me.Controls
                ' Types are matched by exact full name, so classes derived from TextBox or
                ' ComboBox are not counted. Group boxes are searched one level deep. Any other
                ' top-level control triggers a scan of all top-level text boxes and combos. On an
                ' exception the function falls through and returns False.
                If c.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each ctrl As Control In c.Controls
                        If ctrl.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or _
                            ctrl.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If Not ctrl.Text = "" Then Return True
                        End If
                    Next
                Else
                    For Each ctrlForm As Control In Me.Controls
                        If ctrlForm.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or _
                            ctrlForm.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If Not ctrlForm.Text = "" Then Return True
                        End If
                    Next
                End If
            Next
            Return False
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Function

    Private Function GetProgIdForCode(ByVal pConn As SqlConnection) As String
        Dim SPcommand As SqlCommand = pConn.CreateCommand
        Dim param As New SqlParameter
        Try
            With SPcommand
                .CommandText = "SP_SELECT_PROGID_VETTORI"
                .CommandType = CommandType.StoredProcedure

                ' The output parameter replaces the one created above. Its value is read only
                ' after ExecuteNonQuery returns.
                param = OLD_FUNCTION.AddParameter(SPcommand, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            ' The error is shown and then rethrown. The insert stops in its own Catch, and Finally
            ' still closes the connection.
            Throw
        End Try
        ' The same output value feeds _iCount, used later for the counter update, and the @progid
        ' string.
        _iCount = param.Value
        Return param.Value.ToString
    End Function

    ''' <summary>
    ''' Returns True and shows a message when no code is present, meaning no record is loaded. When
    ''' a code exists, or on an exception, it returns the default False and the caller goes ahead.
    ''' </summary>
    Private Function CheckIsEmptyForDelete() As Boolean
        Try
            ' Focus goes to _txtDenominazione without clearing, so any data already typed is kept.
            If _txtCodice.Text.Equals("") Then
                Msg.Info(_DG("00720501") & vbCrLf & _DG("00720502"), True, 0)
                Clear(Me._txtDenominazione, False)
                Return True
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Function

    ''' <summary>
    ''' Scans the children of each top-level control, but only _txtDenominazione is required. For
    ''' example, an empty Cognome with a filled Denominazione returns False and the insert goes
    ''' ahead.
    ''' </summary>
    Private Function CheckIsEmpty() As Boolean
        Try
            For Each contenitore As Control In Me.Controls
                For Each c As Control In contenitore.Controls
                    If c.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or _
                        c.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                        If c.Text = "" Then
                            Select Case c.Name
                                Case "_txtDenominazione"
                                    Msg.Info(_DG("00720504"), True, 0)
                                    Clear(c, False)
                                    Return True
                            End Select
                        End If
                    End If
                Next
            Next
            Return False
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Function

    ''' <summary>
    ''' One button serves two modes, picked by comparing its caption with _DG keys 00720505 (insert)
    ''' and 00720506 (update). With any other caption it only opens and closes the connection.
    ''' </summary>
    Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        Dim cmd As SqlCommand = Nothing

        ' Runs before the connection opens. A non-numeric carrier tariff stops both insert and
        ' update.
        If CheckIsNotNumeric() Then Exit Sub

        Try
            ' _conn is shared by insert, delete and the town lookup. SqlConnection rejects a new
            ' ConnectionString while open, so every user hands it to GestioneDB.KillConn in Finally
            ' before the next one reassigns it.
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                ' The required-field check runs after the connection is open. Its Exit Sub still
                ' passes through Finally, so KillConn releases the connection.
                If _bnInserisce.Text = _DG("00720505") Then
                    If CheckIsEmpty() Then Exit Sub

                    .CommandText = "SP_INSERT_VETTORI"
                    .CommandType = CommandType.StoredProcedure

                    ' Radice and Azienda are sent upper-cased as 3-character NChar keys.
                    AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                    AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                    ' The sequence number is fetched here, during parameter building. If it fails,
                    ' the rethrow aborts the insert before SP_INSERT_VETTORI runs.
                    AddParameter(cmd, "@progid", ParameterDirection.Input, GetProgIdForCode(_conn), SqlDbType.NChar, 8)
                    AddParameter(cmd, "@denominazione", ParameterDirection.Input, _txtDenominazione.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@cognome", ParameterDirection.Input, _txtCognome.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@nome", ParameterDirection.Input, _txtNome.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@via", ParameterDirection.Input, _txtVia.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@nomecomune", ParameterDirection.Input, _cmbComune.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@telefono", ParameterDirection.Input, _txtTelefono.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@fax", ParameterDirection.Input, _txtFax.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@cellulare", ParameterDirection.Input, _txtCellulare.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@mail", ParameterDirection.Input, _txtMail.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@codfisc", ParameterDirection.Input, _txtCodiceFiscale.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@piva", ParameterDirection.Input, _txtPartitaIva.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@nomebreve", ParameterDirection.Input, _txtNomeBreve.Text, SqlDbType.VarChar, 0)
                    ' An empty tariff is sent as 0. Otherwise the text goes through SPCV and then
                    ' Double.Parse, which uses the current culture. CheckIsNotNumeric has already
                    ' rejected text that is not numeric.
                    If _txtTariffaVettore.Text.Equals("") Then
                        AddParameter(cmd, "@tariffavettore", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                    Else
                        AddParameter(cmd, "@tariffavettore", ParameterDirection.Input, Double.Parse(SPCV(_txtTariffaVettore.Text)), SqlDbType.Float, 0)
                    End If
                    AddParameter(cmd, "@eliminato", ParameterDirection.Input, 0, SqlDbType.Bit, 0)
                    ' Success means exactly one affected row. Only then is the counter stored, so
                    ' a failed insert does not advance it.
                    If .ExecuteNonQuery() = 1 Then
                        .Parameters.Clear()
                        .CommandText = "SP_INSERT_CONTATOREVETTORI"
                        ' Clearing the parameters keeps CommandType as StoredProcedure, so the
                        ' same command object can call the counter procedure with the saved
                        ' _iCount.
                        .Parameters.Add(New SqlClient.SqlParameter("@count", _iCount.ToString))
                        .ExecuteNonQuery()

                        Clear(Me._txtDenominazione)
                    Else
                        Msg.Err(_DG("88880503") & " VETTORI", True, 0)
                    End If
                ElseIf _bnInserisce.Text = _DG("00720506") Then
                    ' An update needs a loaded code. Without one the user is warned and nothing is
                    ' written.
                    If CheckIsEmptyForDelete() Then Exit Sub

                    .CommandText = "SP_UPDATE_VETTORI"
                    .CommandType = CommandType.StoredProcedure

                    ' Unlike delete, update takes the code from the text box, so it follows what
                    ' is shown in _txtCodice.
                    AddParameter(cmd, "@code", ParameterDirection.Input, _txtCodice.Text, SqlDbType.NChar, 0)
                    AddParameter(cmd, "@denominazione", ParameterDirection.Input, _txtDenominazione.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@cognome", ParameterDirection.Input, _txtCognome.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@nome", ParameterDirection.Input, _txtNome.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@via", ParameterDirection.Input, _txtVia.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@nomecomune", ParameterDirection.Input, Me._cmbComune.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@telefono", ParameterDirection.Input, _txtTelefono.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@fax", ParameterDirection.Input, _txtFax.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@cellulare", ParameterDirection.Input, _txtCellulare.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@mail", ParameterDirection.Input, _txtMail.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@codfisc", ParameterDirection.Input, _txtCodiceFiscale.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@piva", ParameterDirection.Input, _txtPartitaIva.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@nomebreve", ParameterDirection.Input, _txtNomeBreve.Text, SqlDbType.VarChar, 0)
                    If _txtTariffaVettore.Text.Equals("") Then
                        AddParameter(cmd, "@tariffavettore", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                    Else
                        AddParameter(cmd, "@tariffavettore", ParameterDirection.Input, Double.Parse(SPCV(_txtTariffaVettore.Text)), SqlDbType.Float, 0)
                    End If
                    AddParameter(cmd, "@eliminato", ParameterDirection.Input, 0, SqlDbType.Bit, 0)
                    ' After a one-row update the fields are cleared and the captions switch to
                    ' keys 00720507 and 00720508, which moves the button out of update mode.
                    If .ExecuteNonQuery() = 1 Then
                        Clear(Me._txtDenominazione)
                        _bnInserisce.Text = _DG("00720507")
                        _bnAnnulla.Text = _DG("00720508")
                    Else
                        Msg.Err(_DG("88880504") & " VETTORI", True, 0)
                    End If
                End If
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Only _txtTariffaVettore is checked. Any other non-numeric field inside a group box passes.
    ''' Empty text counts as valid, and on an exception the function returns False.
    ''' </summary>
    Private Function CheckIsNotNumeric() As Boolean
        Try
            For Each c As Control In Me.Controls
                If c.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each ctrl As Control In c.Controls
                        If ctrl.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or _
                            ctrl.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then

                            If Not IsNumeric(ctrl.Text) And Not ctrl.Text = "" Then
                                Select Case ctrl.Name
                                    Case "_txtTariffaVettore"
                                        Msg.Info(_DG("00720509"), True, 0)
                                        Clear(ctrl, False)
                                        Return True
                                End Select
                            End If
                        End If
                    Next
                End If
            Next
            Return False
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Function

    Private Sub _bnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        Dim cmd As SqlCommand = Nothing

        ' The guard looks at _txtCodice, but the key sent is _artVettore.Codice. The two match
        ' only while the text box still holds the loaded record's code.
        If CheckIsEmptyForDelete() Then Exit Sub

        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()

            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_DELETE_VETTORI"
                .CommandType = CommandType.StoredProcedure

                AddParameter(cmd, "@code", ParameterDirection.Input, _artVettore.Codice, SqlDbType.NChar, 0)

                ' The affected-row count is not checked. The captions and the cleared fields below
                ' are set whenever no exception occurs.
                .ExecuteNonQuery()
            End With
            _bnInserisce.Text = _DG("00720507")
            _bnAnnulla.Text = _DG("00720511")
            Clear(Me._txtDenominazione)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' The search dialog gets this form as caller, the "VETTORI" table name and the Vettore return
    ''' kind.
    ''' </summary>
    Private Sub _bnRicerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click
        Try
            Dim _ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "VETTORI", _Enumerazioni.ValueCallerToReturned.Vettore, _Enumerazioni.ModalityQuery.General, "")

            _ricerca.ShowDialog(Me)
            ' ShowDialog blocks until the dialog closes. Anything it hands back to this form must
            ' arrive before Dispose runs.
            _ricerca.Dispose()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Loads a record into the form and switches the button captions to keys 00720512 and 00720513.
    ''' The insert button then no longer shows the insert caption, so the next click follows the
    ''' other branch.
    ''' </summary>
    Public WriteOnly Property Vettore() As _Strutture.Vettore
        Set(ByVal value As _Strutture.Vettore)
            Try
                _artVettore = value 'serve per l'eliminazione

                WriteTextValue(Me._txtCodice, value.Codice)

                WriteTextValue(Me._txtDenominazione, value.Denominazione)

                WriteTextValue(Me._txtCognome, value.cognome)
                WriteTextValue(Me._txtNome, value.nome)

                WriteTextValue(Me._txtVia, value.Via)

                With Me._cmbComune
                    If Not IsNothing(value.Comune) Then
                        ' A town not yet in the list is added first so that SelectedItem can
                        ' select it. The list may be empty because CaricaListaComuni has not run
                        ' yet.
                        If Not .Items.Contains(value.Comune) Then .Items.Add(value.Comune)
                        .SelectedItem = value.Comune
                    Else
                        .Text = ""
                    End If
                End With
                WriteTextValue(Me._txtTelefono, value.Telefono)
                WriteTextValue(Me._txtFax, value.Fax)
                WriteTextValue(Me._txtCellulare, value.Cellulare)
                WriteTextValue(Me._txtMail, value.Mail)

                WriteTextValue(Me._txtCodiceFiscale, value.CodiceFiscale)
                WriteTextValue(Me._txtPartitaIva, value.PIVA)
                WriteTextValue(Me._txtNomeBreve, value.NomeBreve)
                WriteTextValue(Me._txtTariffaVettore, value.tariffavettore)

                _bnInserisce.Text = _DG("00720512")
                _bnAnnulla.Text = _DG("00720513")
            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Reloads the list each time it opens, filtered by whatever is currently typed in the combo.
    ''' </summary>
    Private Sub _cmbComune_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbComune.DropDown
        CaricaListaComuni(Me._cmbComune)
    End Sub

    ''' <summary>
    ''' Replaces free text with the first database match. Items(0) is the blank entry added by
    ''' CaricaListaComuni, so Items(1) is the first real row. For example, with two matching rows
    ''' Count is 3 and the first match is taken. With none, Count is 1 and the text is cleared.
    ''' </summary>
    Private Sub _cmbComune_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbComune.LostFocus
        If Not _cmbComune.Text = "" Then
            CaricaListaComuni(Me._cmbComune)
            If _cmbComune.Items.Count > 1 Then
                _cmbComune.Text = _cmbComune.Items(1)
            Else
                _cmbComune.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Carica la lista dei comuni.
    ''' </summary>
    ''' <param name="cmbLista">Lista di comuni.</param>
    Private Sub CaricaListaComuni(ByRef cmbLista As ComboBox)
        Dim cmd As SqlCommand = Nothing
        Dim dr As SqlDataReader

        Try
            ' Uses the shared _conn. The Finally block must kill it, or the next user's
            ' ConnectionString assignment would hit an open connection.
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd

                .CommandText = "SP_SELECT_COMUNE"
                .CommandType = CommandType.StoredProcedure

                ' The current combo text is sent as @prefx, up to 100 characters, so the list
                ' depends on what was typed before the call.
                AddParameter(cmd, "@prefx", ParameterDirection.Input, cmbLista.Text, SqlDbType.NVarChar, 100)
                dr = .ExecuteReader
                ' The old items are cleared only after ExecuteReader succeeds. If the query
                ' throws, the previous list stays.
                cmbLista.Items.Clear()
                ' A blank first entry lets the user pick no town. The LostFocus handler relies on
                ' it to skip index 0.
                cmbLista.Items.Add("")
                While dr.Read
                    If Not IsNothing(dr.Item(0)) Then cmbLista.Items.Add(dr.Item(0))
                End While
                dr.Close()
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(_conn)
        End Try

    End Sub


End Class
