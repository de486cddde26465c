' Edit form for a newsstand article. A scanned barcode or the search dialog picks a record, and
' the form saves it back through a stored procedure. The barcode field is the entry point.
' Pressing Enter splits the scan, looks it up, and then either loads one article through the
' ArticoloEdicola setter or lists the matches in the grid, where a click loads the chosen row.
' Loading an article enables the save button, and while that button is enabled the barcode lookups
' are skipped. Save checks the inputs, runs the update inside a transaction, and then resets the
' form. Lookup and save share one connection object, which is opened and then killed on each call.
Imports System.ComponentModel

Public Class A050_AnagraficaEdicola

    ''' <summary>
    ''' Created at the end of the constructor and disposed in FormClosed, where the field is also
    ''' set back to Nothing.
    ''' </summary>
    Dim _CLSrescaleForm As RidimensionamentoForm = Nothing
    Const NOMEFORM As String = "A050_AnagraficaEdicola"
    Const MSGPREFX As String = "0006"
    Dim _contenitoreMDI As Form = Nothing
    Dim _chiamante As Form = Nothing
    ''' <summary>
    ''' MDI offsets passed to the rescaler. They are forced to zero when there is no MDI container.
    ''' </summary>
    Dim _offsetMDIX As Decimal = 0
    Dim _offsetMDIY As Decimal = 0
    Dim _ds As DataSet
    Dim _da As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' One connection shared by the save and the barcode lookup. Each user first sets
    ''' ConnectionString from CNS, then opens the connection, and finally hands it to
    ''' GestioneDB.KillConn.
    ''' </summary>
    Dim _conn As SqlClient.SqlConnection
    Dim _codArticolo As String
    Dim _iFormato As Integer

    ''' <summary>
    ''' The grid is formatted right after InitializeComponent, before the caller and MDI state are
    ''' stored. Any exception in setup is traced and reported through Msg.Err rather than
    ''' propagated, so the form can still open partly initialised.
    ''' </summary>
    Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        'Cattura eventuali errori in fase di inizializzazione
        Try

            Me.InitializeComponent()
            formattaGriglia()
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            With Me
                .Width = 704
                .Height = 630
                .Font = New System.Drawing.Font(Me.Font.FontFamily, CType(8.25D, Single), Me.Font.Style)
                .Location = New System.Drawing.Point(0, 0)
                ' Without an MDI container the form is top-level, so both offsets are reset and
                ' the rescaler below receives only the global scaling values.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' Rescales from a 1024x768 reference layout, using the form's design size of 704x630
            ' as set just above.
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 704, 630)
            'Aggiorna dimensione e testi interfaccia
            CaricaImmagini()
            CaricaTesti()

            If _VG_errMode = enErrorMode.eM_Debug Then
            End If
            _ds = New DataSet
            ' The sale price label and text box are shown only when the user's permissions include
            ' ARTICOLI_PREZZOVENDITA. They stay hidden otherwise, but they are still validated and
            ' saved.
            _lblPrzVendita.Visible = _permessi.ARTICOLI_PREZZOVENDITA
            _txtPrezzoVendita.Visible = _permessi.ARTICOLI_PREZZOVENDITA
            _dgv_lista.DataSource = Nothing
            ' Focus goes to the barcode box, so a scanner's input and its trailing Enter reach the
            ' KeyPress handler.
            _txtCodiceABarre.Select()
        Catch ex As Exception
            If Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)) Then

            End If
        End Try
    End Sub


    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            If Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)) Then

            End If
        End Try
    End Sub


    ''' <summary>
    ''' Each caption is looked up through _DG by the "0006" prefix plus a four-digit suffix. For
    ''' example, the window title uses "00060001" and is padded with three leading spaces.
    ''' </summary>
    Private Sub CaricaTesti()
        Try
            With Me
                .Text = "   " & _DG(MSGPREFX + "0001")
                ._gbGeneral.Text = _DG(MSGPREFX + "0002")
                ._lblTitolo.Text = _DG(MSGPREFX + "0003")
                ._lblSottotitolo.Text = _DG(MSGPREFX + "0004")
                ._lblubicazione.Text = _DG(MSGPREFX + "0005")
                ._lblPermanenza.Text = _DG(MSGPREFX + "0006")
                ._gbRifCodici.Text = _DG(MSGPREFX + "0007")
                ._lblCodiceBarre.Text = _DG(MSGPREFX + "0008")
                ._lblAddon.Text = _DG(MSGPREFX + "0009")
                ._lblCodiceInforete.Text = _DG(MSGPREFX + "0010")
                ._gbDetails.Text = _DG(MSGPREFX + "0011")
                ._lblImmagine.Text = _DG(MSGPREFX + "0012")
                ._bnImmagine.Text = _DG(MSGPREFX + "0013")
                ._gbInfo.Text = _DG(MSGPREFX + "0014")
                ._lblInfo.Text = _DG(MSGPREFX + "0015")
                ._gbParametri.Text = _DG(MSGPREFX + "0016")
                ._lblCodFornitore.Text = _DG(MSGPREFX + "0017")
                ._lblPrzVendita.Text = _DG(MSGPREFX + "0018")
                ._lblAgio.Text = _DG(MSGPREFX + "0019")
                ._lblPrzAcquisto.Text = _DG(MSGPREFX + "0020")
                ._gbData.Text = _DG(MSGPREFX + "0021")
                ._lbldata.Text = _DG(MSGPREFX + "0022")
                ._gbGiacenza.Text = _DG(MSGPREFX + "0024")
                ._lblGiacInizio.Text = _DG(MSGPREFX + "0025")
                ._lblGiacFine.Text = _DG(MSGPREFX + "0026")
                ._bnInserisci.Text = _DG(MSGPREFX + "0027")
                ._bnElimina.Text = _DG(MSGPREFX + "0028")
                ._bnRicerca.Text = _DG(MSGPREFX + "0029")
                ._bnAnnulla.Text = _DG(MSGPREFX + "0030")
            End With
        Catch ex As Exception
            If Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)) Then

            End If
        End Try
    End Sub


    ''' <summary>
    ''' Runs on any close request, including the one from the cancel button. If any text box or
    ''' combo box holds text, the user must confirm. Answering no cancels the close, and answering
    ''' yes clears every input before the form closes.
    ''' </summary>
    Private Sub AnagraficaEdicola_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

            If CheckSomeTextIsNotEmpty() Then
                If Not Msg.Question(_DG("88880516") & vbNewLine & _DG("88880517")) Then
                    e.Cancel = True
                Else
                    Clear(_txtDenominazione)
                End If
            End If

        Catch ex As Exception
            If Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)) Then

            End If
        End Try
    End Sub


    ''' <summary>
    ''' Releases the rescaler and asks F_Application.Clean_GC to collect. A False result becomes an
    ''' exception, which is reported like any other error here.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            'Dispose degli elementi personalizzati
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' Clean_GC signals failure through its return value, so it is turned into an exception
            ' to reach the common error report.
            If Not F_Application.Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            If Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)) Then

            End If

        End Try
    End Sub


    ''' <summary>
    ''' Works as a reset when any input holds text and as a close button when the form is empty.
    ''' After a confirmed reset, the save button is disabled again, which re-enables barcode
    ''' lookups, and the grid is unbound.
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            If CheckSomeTextIsNotEmpty() Then
                If Msg.Question(_DG("88880514") & vbNewLine & _DG("88880515")) Then
                    Clear(_txtDenominazione)
                    _bnInserisci.Enabled = False
                    _bnAnnulla.Text = _DG("00060505")
                    _dgv_lista.DataSource = Nothing
                    _txtCodiceABarre.Select()
                End If
            Else
                Me.Close()
            End If
        Catch ex As Exception
            If Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)) Then

            End If
        End Try
    End Sub


    ''' <summary>
    ''' Calls ClearInput on the whole form unless clean is False, then moves focus to startObject.
    ''' The validators pass False so the user's input stays and the cursor lands on the offending
    ''' field.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        If clean Then
            ClearInput(Me)
        End If
        startObject.Focus()
    End Sub

    ''' <summary>
    ''' Splits the path on backslashes and stops at the first segment that exactly and
    ''' case-sensitively equals one of four folder names, giving 1 to 4. For example, a path
    ''' containing the segment GRANDE gives 4, while one containing "grande" or none of the names
    ''' leaves _iFormato unchanged. The string literals are converted to Integer on assignment.
    ''' </summary>
    Private Sub SetFormatoImmagine(ByVal path As String)
        Try
            Dim Pezzi() As String
            Pezzi = path.Split("\"c)
            For i As Integer = 0 To Pezzi.GetUpperBound(0)
                If Pezzi(i).Equals("PICCOLA") Then
                    _iFormato = "1"
                    Exit For
                ElseIf Pezzi(i).Equals("MEDIAORIZZONTALE") Then
                    _iFormato = "2"
                    Exit For
                ElseIf Pezzi(i).Equals("MEDIAVERTICALE") Then
                    _iFormato = "3"
                    Exit For
                ElseIf Pezzi(i).Equals("GRANDE") Then
                    _iFormato = "4"
                    Exit For
                End If
            Next
        Catch ex As Exception
            If Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)) Then

            End If
        End Try
    End Sub


    ''' <summary>
    ''' Fills every input from a loaded article and stores its key in _codArticolo. It then enables
    ''' the save button, which also stops further barcode lookups until the form is reset.
    ''' </summary>
    WriteOnly Property ArticoloEdicola() As _Strutture.Articolo_Edicola
        Set(ByVal value As _Strutture.Articolo_Edicola)
            Try
                _codArticolo = value.CodiceArticolo
                WriteTextValue(_txtDenominazione, value.Titolo)
                WriteTextValue(_txtSottotitolo, value.Sottotitolo)
                WriteTextValue(_txtUbicazione, value.Ubicazione)
                WriteTextValue(_txtPermanenza, value.Permanenza)
                ' A blank or whitespace-only barcode is written trimmed, so the box ends up empty
                ' rather than holding spaces. Non-blank values are written unchanged.
                If Trim(value.Barcode) = "" Then
                    WriteTextValue(_txtCodiceABarre, Trim(value.Barcode))
                Else
                    WriteTextValue(_txtCodiceABarre, value.Barcode)
                End If
                If Trim(value.BarcodeUscita) = "" Then
                    WriteTextValue(_TxtUscita, Trim(value.BarcodeUscita))
                Else
                    WriteTextValue(_TxtUscita, value.BarcodeUscita)
                End If
                WriteTextValue(_txtCodiceInforete, value.CodiceInforete)
                WriteTextValue(_txtImmagine, value.ImmagineArticolo)
                WriteTextValue(_txtCodicetestata, value.CodiceTestata)
                WriteTextValue(_txtPrezzoVendita, value.PrezzoVendita)
                WriteTextValue(_txtPrezzoAcquisto, value.PrezzoAcquisto)
                ' Assigning the publication date to the picker throws if the value is outside the
                ' control's MinDate to MaxDate range. The Catch below then reports it and leaves
                ' the remaining fields unset.
                _dtpData.Value = value.DataPubblicazione
                WriteTextValue(_txtGiacInizio, value.GiacenzaIniziale)
                WriteTextValue(_txtGiacFine, value.GiacenzaAttuale)
                WriteTextValue(_txtNotes, value.Annotazione)
                _bnInserisci.Enabled = True
                _bnAnnulla.Text = _DG("00060501")
            Catch ex As Exception
                If Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)) Then

                End If
            End Try
        End Set
    End Property


    ''' <summary>
    ''' Returns True after a message and refocusing when the network code field is empty. When it
    ''' holds text, or when an exception occurs, the function ends without a Return and yields
    ''' False.
    ''' </summary>
    Private Function CheckIsEmptyForDelete() As Boolean
        Try
            If _txtCodiceInforete.Text.Equals("") Then
                Msg.Info(_DG("00060502") & vbNewLine & _DG("00060503"))
                Clear(_txtDenominazione, False)
                Return True
            End If
        Catch ex As Exception
            If Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)) Then

            End If
        End Try
    End Function


    ''' <summary>
    ''' Returns True as soon as any TextBox or ComboBox holds text. The match is on the exact type
    ''' name, so subclasses of those controls are not counted. Controls inside a group box are
    ''' checked one level deep, and any top-level control that is not a group box triggers a scan of
    ''' all top-level controls. An exception falls through to the default False.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
            For Each c As System.Windows.Forms.Control In Me.Controls
                If c.GetType.ToString().Equals("System.Windows.Forms.GroupBox") Then
                    For Each ctrl As System.Windows.Forms.Control In c.Controls
                        If (ctrl.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or ctrl.GetType().ToString().Equals("System.Windows.Forms.ComboBox")) AndAlso ctrl.Text <> "" Then
                            Return True
                        End If
                    Next

                Else
                    For Each ctrl As System.Windows.Forms.Control In Me.Controls
                        If (ctrl.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or ctrl.GetType().ToString().Equals("System.Windows.Forms.ComboBox")) AndAlso ctrl.Text <> "" Then
                            Return True
                        End If
                    Next
                End If
            Next
            Return False
        Catch ex As Exception
            If Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)) Then

            End If
        End Try
    End Function


    ''' <summary>
    ''' Clears the form and returns it to lookup mode before opening the generalized search modally
    ''' with this form as the caller. The search is keyed to the newsstand articles table and the
    ''' ArticoloEdicola return kind. The dialog is disposed once it closes.
    ''' </summary>
    Private Sub _bnRicerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click
        Try
            Clear(_txtDenominazione)
            _bnInserisci.Enabled = False
            _bnAnnulla.Text = _DG("00060505")
            _dgv_lista.DataSource = Nothing
            _txtCodiceABarre.Select()
            Dim ricerca As Z010_RicercaGeneralizzata = New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "ARTICOLI_EDICOLA", _Enumerazioni.ValueCallerToReturned.ArticoloEdicola, _Enumerazioni.ModalityQuery.AnaArticoliEdicolaForm, "")
            ricerca.ShowDialog(Me)
            ricerca.Dispose()
            _txtCodiceABarre.Focus()

        Catch ex As Exception
            If Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)) Then
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Lets the user pick a bitmap or JPEG, starting in the IMGTOUCH folder under the application
    ''' path. The image path is cleared first, so cancelling the dialog leaves it empty.
    ''' </summary>
    Private Sub _bnImmagine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnImmagine.Click
        Try
            _txtImmagine.Text = ""
            With _OpenFile
                ' The file dialog can change the process working directory, so the current
                ' directory is saved here and restored after the dialog closes.
                Dim MyCurDir As String = System.IO.Directory.GetCurrentDirectory
                .Filter = "File bitmap (.bmp)|*.bmp|JPEG(*.jpg)|*.jpg"
                .InitialDirectory = AppParameters.Path & "\IMGTOUCH"
                .Multiselect = False
                .Title = _DG("00060506")
                If .ShowDialog() = DialogResult.OK Then
                    _txtImmagine.Text = .FileName
                End If
                System.IO.Directory.SetCurrentDirectory(MyCurDir)
            End With
        Catch ex As Exception
            If Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)) Then
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Checks only the direct TextBox and ComboBox children of group boxes, in control order. It
    ''' stops at the first empty required field, shows that field's message and focuses it. Only the
    ''' seven names listed are required, so fields such as subtitle, location or notes may stay
    ''' empty.
    ''' </summary>
    Private Function CheckIsEmpty() As Boolean
        Try

            For Each c As System.Windows.Forms.Control In Me.Controls
                If c.GetType.ToString().Equals("System.Windows.Forms.GroupBox") Then
                    For Each ctrl As System.Windows.Forms.Control In c.Controls
                        If (ctrl.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or ctrl.GetType().ToString().Equals("System.Windows.Forms.ComboBox")) AndAlso ctrl.Text = "" Then
                            Select Case ctrl.Name
                                Case "_txtDenominazione"
                                    Msg.Info(_DG("00060507"))
                                    Clear(ctrl, False)
                                    Return True
                                Case "_txtPermanenza"
                                    Msg.Info(_DG("00060509"))
                                    Clear(ctrl, False)
                                    Return True
                                Case "_txtCodiceInforete"
                                    Msg.Info(_DG("00060511"))
                                    Clear(ctrl, False)
                                    Return True
                                Case "_txtCodicetestata"
                                    Msg.Info(_DG("00060513"))
                                    Clear(ctrl, False)
                                    Return True

                                Case "_txtPrezzoVendita"
                                    Msg.Info(_DG("00060515"))
                                    Clear(ctrl, False)
                                    Return True
                                Case "_txtGiacInizio"
                                    Msg.Info(_DG("00060517"))
                                    Clear(ctrl, False)
                                    Return True
                                Case "_txtGiacFine"
                                    Msg.Info(_DG("00060519"))
                                    Clear(ctrl, False)
                                    Return True
                            End Select
                        End If
                    Next

                End If
            Next
            Return False
        Catch ex As Exception
            If Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)) Then

            End If
        End Try
    End Function

    ''' <summary>
    ''' Only the sale price is checked with IsNumeric, among the TextBox and ComboBox children of
    ''' group boxes. An empty sale price also fails IsNumeric, but CheckIsEmpty has already caught
    ''' that case when Save runs.
    ''' </summary>
    Private Function CheckIsNotNumeric() As Boolean
        Try
            For Each c As System.Windows.Forms.Control In Me.Controls
                If c.GetType.ToString().Equals("System.Windows.Forms.GroupBox") Then
                    For Each ctrl As System.Windows.Forms.Control In c.Controls
                        If (ctrl.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or ctrl.GetType().ToString().Equals("System.Windows.Forms.ComboBox")) AndAlso Not IsNumeric(ctrl.Text) Then
                            Select Case ctrl.Name
                                Case "_txtPrezzoVendita"
                                    Msg.Info(_DG("00060521"))
                                    Clear(ctrl, False)
                                    Return True
                            End Select
                        End If
                    Next

                End If
            Next
            Return False
        Catch ex As Exception
            If Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)) Then

            End If
        End Try
    End Function


    ''' <summary>
    ''' The connection is opened before validation and killed in Finally on every path. That
    ''' includes the Exit Sub paths, because Finally still runs when a Try block is left early.
    ''' </summary>
    Private Sub _bnInserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisci.Click
        Dim mainCmd As SqlClient.SqlCommand = Nothing
        Dim trans As SqlClient.SqlTransaction
        Try
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If
            _conn.ConnectionString = CNS
            _conn.Open()

            If Not CheckIsEmpty() Then
                If Not CheckIsNotNumeric() Then

                    Dim errCode As Integer = 0
                    ' The transaction uses ReadUncommitted isolation. It is committed only inside
                    ' UpdateArticolo, when the procedure reports affected rows.
                    trans = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)
                    mainCmd = _conn.CreateCommand
                    ' The update runs only when the button's caption equals the text for key
                    ' "00060523". With any other caption, nothing is executed before Finally kills
                    ' the connection.
                    If _bnInserisci.Text = _DG("00060523") Then
                        Try
                            UpdateArticolo(mainCmd, trans, errCode)
                            ' A non-zero errCode means UpdateArticolo already reported the
                            ' problem, so the inputs are kept for correction. On success, the key,
                            ' inputs and grid are reset for the next scan.
                            If errCode <> 0 Then
                                Exit Sub
                            Else
                                _codArticolo = ""
                                Clear(_txtDenominazione)
                                _dgv_lista.DataSource = Nothing
                            End If
                        Catch exSQL As SqlClient.SqlException
                            Msg.Err(_DG("88880535"))
                            Exit Sub
                        Catch ex As Exception
                            Msg.Err(_DG("88880535"))
                            Exit Sub
                        End Try
                    End If
                End If
            End If

        Catch ex As Exception
            If Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)) Then
            End If
        Finally
            GestioneDB.KillConn(_conn)
        End Try
    End Sub


    ''' <summary>
    ''' Builds the parameters for SP_UPDATE_ARTICOLI_EDICOLA from the inputs and executes it on the
    ''' given transaction. Rows affected above zero commits the transaction, disables save and
    ''' clears _codArticolo. Zero rows, or any exception (including price parsing), sets errCode to
    ''' -1 without committing.
    ''' </summary>
    Private Sub UpdateArticolo(ByVal pCmd As SqlClient.SqlCommand, ByVal trans As SqlClient.SqlTransaction, ByRef errCode As Integer)
        Dim data As String
        Try
            With pCmd
                .Transaction = trans
                .CommandText = "SP_UPDATE_ARTICOLI_EDICOLA"
                .CommandType = CommandType.StoredProcedure
                AddParameter(pCmd, "@codArticolo", ParameterDirection.Input, _codArticolo, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codInforete", ParameterDirection.Input, _txtCodiceInforete.Text, SqlDbType.NVarChar, 150)
                AddParameter(pCmd, "@titolo", ParameterDirection.Input, _txtDenominazione.Text, SqlDbType.VarChar, 50)
                AddParameter(pCmd, "@sottotitolo", ParameterDirection.Input, _txtSottotitolo.Text, SqlDbType.VarChar, 80)
                AddParameter(pCmd, "@ubicazione", ParameterDirection.Input, _txtUbicazione.Text, SqlDbType.VarChar, 30)
                AddParameter(pCmd, "@barcode", ParameterDirection.Input, _txtCodiceABarre.Text, SqlDbType.NChar, 20)
                AddParameter(pCmd, "@barcodeUscita", ParameterDirection.Input, _TxtUscita.Text, SqlDbType.NChar, 5)
                AddParameter(pCmd, "@immagine", ParameterDirection.Input, _txtImmagine.Text, SqlDbType.VarChar, 255)
                ' The format code is derived only when an image path is set; otherwise 0 is sent.
                If Not _txtImmagine.Text.Equals("") Then
                    SetFormatoImmagine(_txtImmagine.Text)
                    AddParameter(pCmd, "@formato", ParameterDirection.Input, _iFormato, SqlDbType.Int, 0)
                Else
                    AddParameter(pCmd, "@formato", ParameterDirection.Input, 0, SqlDbType.Int, 0)
                End If
                AddParameter(pCmd, "@annotazioni", ParameterDirection.Input, _txtNotes.Text, SqlDbType.NVarChar, 255)
                ' Both prices are normalised by SPCV and then parsed with Double.Parse. The
                ' purchase price is not checked beforehand, so text that will not parse throws
                ' here and takes the errCode -1 path.
                AddParameter(pCmd, "@prezzovendita", ParameterDirection.Input, Double.Parse(SPCV(_txtPrezzoVendita.Text)), SqlDbType.Float, 0)
                AddParameter(pCmd, "@prezzoacquisto", ParameterDirection.Input, Double.Parse(SPCV(_txtPrezzoAcquisto.Text)), SqlDbType.Float, 0)
                AddParameter(pCmd, "@dataPubblicazione", ParameterDirection.Input, getDataPubblicazione(), SqlDbType.NChar, 8)
                AddParameter(pCmd, "@codazienda", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 16)
                data = getDataPubblicazione()
                If .ExecuteNonQuery > 0 Then
                    trans.Commit()
                    _bnInserisci.Enabled = False
                    _bnAnnulla.Text = _DG("00060524")
                    _codArticolo = ""
                Else
                    Msg.Err(_DG("88880504") & " ARTICOLI")
                    errCode = -1
                End If
            End With
        Catch ex As Exception
            If Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)) Then
            End If
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Builds an eight-character yyyyMMdd string to match the NChar(8) parameter. Single-digit
    ''' months and days are zero-padded, so month 3 and day 7 append "0307" after the four-digit
    ''' year.
    ''' </summary>
    Function getDataPubblicazione() As String
        Dim valore As String = _dtpData.Value.Year.ToString
        Dim dato As String

        dato = _dtpData.Value.Month.ToString
        If dato.Length < 2 Then dato = "0" + dato
        valore &= dato

        dato = _dtpData.Value.Day.ToString
        If dato.Length < 2 Then dato = "0" + dato
        valore &= dato

        Return valore
    End Function


    ''' <summary>
    ''' Acts only on Enter, which is marked handled. Scans longer than 13 characters are split into
    ''' a 13-character barcode plus an issue code. Lookups run only while the save button is
    ''' disabled, meaning no article is loaded yet.
    ''' </summary>
    Private Sub _txtCodiceABarre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtCodiceABarre.KeyPress
        Try
            Dim errCode As Short = 0
            Dim _Lunghezza As Long
            Dim barcode As String

            If e.KeyChar = ControlChars.Cr Then 'controllo pressione invio
                e.Handled = True
                barcode = _txtCodiceABarre.Text.Trim()
                _Lunghezza = Len(_txtCodiceABarre.Text.Trim())
                ' An 18-character scan keeps characters 14 to 18 as a five-character issue code,
                ' and a 15-character scan keeps characters 14 and 15. Any other length over 13,
                ' for example 16, clears both fields and stops. Scans of 13 characters or fewer
                ' pass through, and the issue box keeps whatever it held.
                If _Lunghezza > 13 Then
                    _txtCodiceABarre.Text = _txtCodiceABarre.Text.Trim().Substring(0, 13)
                    If _Lunghezza = 18 Then
                        _TxtUscita.Text = barcode.Substring(13, 5)
                    ElseIf _Lunghezza = 15 Then
                        _TxtUscita.Text = barcode.Substring(13, 2)
                    Else
                        _txtCodiceABarre.Text = ""
                        _TxtUscita.Text = ""
                        Msg.Info("barcode di lunghezza non Standard")
                        Exit Sub
                    End If
                End If

                If _bnInserisci.Enabled = False Then
                    Dim resCode As String = ""
                    ' And does not short-circuit, and its operands are evaluated left to right.
                    ' CheckBarcode therefore runs first and fills resCode through ByRef before
                    ' resCode is compared. No rows with an empty code and errCode 0 means nothing
                    ' was found; a non-zero errCode is escalated as an exception.
                    If CheckBarcode(resCode, _txtCodiceABarre.Text, _TxtUscita.Text, errCode).Rows.Count = 0 And resCode = "" Then
                        Select Case errCode
                            Case 0
                                _txtCodiceABarre.Text = ""
                                _TxtUscita.Text = ""
                                Msg.Info("Nessun Articolo Trovato con questo BarCode")
                                Exit Sub
                            Case Else
                                Throw New Exception
                        End Select
                    ElseIf resCode <> "" And CheckBarcode(resCode, _txtCodiceABarre.Text, _TxtUscita.Text, errCode).Rows.Count = 0 Then
                        ArticoloEdicola = GetArticoloFromCode(resCode, errCode)
                        Select Case errCode
                            Case 0
                            Case Else
                                Throw New Exception
                        End Select
                    Else
                        ' Otherwise the rows are bound to the grid for the user to pick from. The
                        ' key column is hidden, then formattaGriglia rebuilds the columns. This
                        ' branch queries the procedure once more.
                        _dgv_lista.DataSource = CheckBarcode(resCode, _txtCodiceABarre.Text, _TxtUscita.Text, errCode)
                        _dgv_lista.Columns().Item("CODARTICOLO").Visible = False
                        formattaGriglia()
                        Select Case errCode
                            Case 0
                            Case Else
                                Throw New Exception
                        End Select
                    End If
                End If
            End If
            _txtCodiceABarre.Focus()

        Catch ex As Exception
            If Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)) Then

            End If
        End Try
    End Sub


    ''' <summary>
    ''' Creates a search form only to call its lookup by code, then drops the reference. errCode is
    ''' never assigned here, so the caller's check sees the value it passed in.
    ''' </summary>
    Private Function GetArticoloFromCode(ByVal code As String, ByRef errCode As Short) As _Strutture.Articolo_Edicola

        Dim ricerca As Z010_RicercaGeneralizzata = New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "", _Enumerazioni.ValueCallerToReturned.Settore, _Enumerazioni.ModalityQuery.General, "")
        Dim articolo As _Strutture.Articolo_Edicola
        articolo = ricerca.GetArticolo_EdicolaFromCode(code)
        ricerca = Nothing
        Return articolo

    End Function

    Private Function CheckBarcode(ByRef codarticolo As String, ByVal barcode As String, ByVal uscita As String, ByRef errCode As Short) As DataTable
        Dim mainCmd As SqlClient.SqlCommand = Nothing
        Dim Da As SqlClient.SqlDataAdapter = Nothing
        Dim Dt As DataTable = New DataTable("Lista")

        Try
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If
            _conn.ConnectionString = CNS
            _conn.Open()

            Dim pResult As SqlClient.SqlParameter = Nothing
            mainCmd = _conn.CreateCommand

            With mainCmd
                .CommandText = "SELECT_ARTICOLO_EDICOLA_BY_BARCODE_USCITA"
                .CommandType = CommandType.StoredProcedure
                AddParameter(mainCmd, "@codeBarcode", ParameterDirection.Input, barcode, SqlDbType.NChar, 20)
                AddParameter(mainCmd, "@uscita", ParameterDirection.Input, uscita, SqlDbType.NChar, 5)
                pResult = AddParameter(mainCmd, "@codinforete", ParameterDirection.Output, "", SqlDbType.NVarChar, 150)
            End With
            Da = New SqlClient.SqlDataAdapter(mainCmd)
            Da.Fill(Dt)
            ' The output value is read only after Fill has executed the command. Fill opens and
            ' closes a closed connection itself but leaves an open one open.
            codarticolo = pResult.Value.Trim
        Catch ex As Exception
            If Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)) Then

            End If
            ' On failure the caller gets errCode -1 and a table that may be empty or partly
            ' filled. codarticolo keeps its previous value if the exception came before the output
            ' was read.
            errCode = -1
        Finally
            ' The shared connection is handed to GestioneDB.KillConn after every call. ConnectionString
            ' can only be set while a connection is closed, and the next lookup or save sets it
            ' again on the same object.
            GestioneDB.KillConn(_conn)
        End Try
        Return Dt
    End Function


    ''' <summary>
    ''' Rebuilds the grid's six read-only columns from scratch. Each column is bound to a result-set
    ''' field through DataPropertyName, with a fixed width and alignment.
    ''' </summary>
    Private Sub formattaGriglia()
        Try
            With _dgv_lista
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
                .RowHeadersVisible = False
                .ForeColor = System.Drawing.Color.Black
            End With

            'Created Columns
            Dim GRId_column As New DataGridViewTextBoxColumn
            ' Hidden key column. The grid click handler reads it by the name CODARTICOLO to load
            ' the selected article.
            With GRId_column
                .Visible = False
                .HeaderText = "CODARTICOLO"
                .DataPropertyName = "CODARTICOLO"
                .Name = "CODARTICOLO"
                .Width = .MinimumWidth
                .HeaderCell().Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate().Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate().Style.Format = "" 'default
                .ReadOnly = True
            End With

            Dim GRData_column As New DataGridViewTextBoxColumn
            With GRData_column
                .HeaderText = "DATA"
                .DataPropertyName = "DATAPUBBLICAZIONE"
                .Name = "DATAPUBBLICAZIONE"
                .Width = 80
                .HeaderCell().Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate().Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate().Style.Format = "" 'default
                .ReadOnly = True
            End With

            Dim GRTitolo_column As New DataGridViewTextBoxColumn
            With GRTitolo_column
                .HeaderText = "TITOLO"
                .DataPropertyName = "TITOLO"
                .Name = "TITOLO"
                .Width = 170
                .HeaderCell().Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate().Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate().Style.Format = "" 'default
                .ReadOnly = True
            End With

            Dim GRSottotitolo_column As New DataGridViewTextBoxColumn
            With GRSottotitolo_column
                .HeaderText = "SOTTOTITOLO"
                .DataPropertyName = "SOTTOTITOLO"
                .Name = "SOTTOTITOLO"
                .Width = 100
                .HeaderCell().Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate().Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate().Style.Format = "" 'default
                .ReadOnly = True
            End With

            Dim GRBarcodeU_column As New DataGridViewTextBoxColumn
            With GRBarcodeU_column
                .HeaderText = "BCUSCITA"
                .DataPropertyName = "BARCODEUSCITA"
                .Name = "BARCODEUSCITA"
                .Width = 80
                .HeaderCell().Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate().Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate().Style.Format = "" 'default
                .ReadOnly = True
            End With

            Dim GRPrezzoV_column As New DataGridViewTextBoxColumn
            With GRPrezzoV_column
                .HeaderText = "VENDITA"
                .DataPropertyName = "PREZZOVENDITA"
                .Name = "PREZZOVENDITA"
                .Width = 60
                .HeaderCell().Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate().Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate().Style.Format = "" 'default
                .ReadOnly = True
            End With

            ' The columns are added in display order: hidden key, date, title, subtitle, issue
            ' barcode, sale price.
            _dgv_lista.Columns.Add(GRId_column)
            _dgv_lista.Columns.Add(GRData_column)
            _dgv_lista.Columns.Add(GRTitolo_column)
            _dgv_lista.Columns.Add(GRSottotitolo_column)
            _dgv_lista.Columns.Add(GRBarcodeU_column)
            _dgv_lista.Columns.Add(GRPrezzoV_column)

        Catch ex As Exception
            If Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)) Then

            End If
        End Try
    End Sub


    ''' <summary>
    ''' Hit-tests the click so that only clicks on data cells load an article. Clicks on headers or
    ''' empty grid space leave clickedCell as Nothing and exit.
    ''' </summary>
    Private Sub _dgv_lista_Mouse_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _dgv_lista.MouseClick
        Dim hti As DataGridView.HitTestInfo = _dgv_lista.HitTest(e.X, e.Y)
        Dim clickedCell As DataGridViewCell = Nothing
        Dim errCode As Short = 0
        Try
            If hti.Type = DataGridViewHitTestType.Cell Then
                ' The key is taken from the hidden CODARTICOLO cell of the clicked row, whichever
                ' column was actually clicked.
                clickedCell = _dgv_lista.Rows(hti.RowIndex).Cells("CODARTICOLO")
            End If

            If IsNothing(clickedCell) Then Exit Sub

            ' Loading through the ArticoloEdicola setter enables the save button. Further barcode
            ' scans are then ignored until the form is reset.
            ArticoloEdicola = GetArticoloFromCode(clickedCell.Value, errCode)
            Select Case errCode
                Case 0
                Case Else
                    Throw New Exception
            End Select
        Catch ex As Exception
            If Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)) Then

            End If
        Finally
        End Try
    End Sub

End Class
