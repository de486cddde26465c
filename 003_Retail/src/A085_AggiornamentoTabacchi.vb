' Lists the update files the database reports, shows each file's records filtered by status, lets
' the user reset records to pending, runs the price update through a stored procedure, and prints
' a report of one update's records. The constructor sizes the columns, attaches the form to the
' MDI container, sets up rescaling and texts, then loads the update list. Selecting an update
' parses its date back out of the list text, stores it in dataFileAgg and reloads that update's
' records. The filter checkboxes and the run button refresh through the selection handler, while
' the reset buttons call the record reload directly. Every database method opens its own
' connection and releases it through GestioneDB.KillConn in a Finally block.
Imports System.Data.SqlClient
Public Class A085_AggiornamentoTabacchi

    ' Ridimensionmento del form
    Dim _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A085_AggiornamentoTabacchi"
    Private Const MSGPREFX As String = "0003"
    ' Form contenitore (MDI)
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    ''' <summary>
    ''' Offsets of the MDI container, added to the title height and border width passed to the
    ''' rescaler; forced to zero when the form has no container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' One entry per row of the update list, filled in the same loop as the list items, so entry i
    ''' matches list item i.
    ''' </summary>
    Private Structure Aggiornamento
        Dim data As DateTime
        Dim nomeFile As String
        Dim effettuato As Boolean
    End Structure
    Private INTESTAZIONE_MESSAGGI As String = Localizzazione._DG("00030501")
    Private RICHIESTA_MESSAGGI As String = Localizzazione._DG("00030502")
    ''' <summary>
    ''' Reset to Nothing before each reload and grown by one slot per row read.
    ''' </summary>
    Private _matriceAggiornamenti() As Aggiornamento



#Region " Codice generato da Progettazione Windows Form "


    Public Sub New(ByVal chiamante As System.Windows.Forms.Form, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        MyBase.New()
        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            ' Widths are set in code after InitializeComponent, so they replace whatever the
            ' designer assigned.
            ColumnHeader1.Width = 150
            ColumnHeader2.Width = 255
            ColumnHeader3.Width = 175


            ColumnHeader4.Width = 85
            ColumnHeader5.Width = 80
            ' A width of 0 hides the column; headers 6 and 8 are widened only when _VG_errMode is
            ' 144.
            ColumnHeader6.Width = 0
            ColumnHeader7.Width = 120
            ColumnHeader8.Width = 0
            ColumnHeader9.Width = 120
            ColumnHeader10.Width = 175

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY




            With Me
                .Width = 836
                .Height = 501

                ' New Decimal(825, 0, 0, False, 2) is 825 with two decimal places, i.e. 8.25, so
                ' the font keeps its family and style at size 8.25.
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(New Decimal(825, 0, 0, False, 2)), .Font.Style)

                .Location = New Point(0, 0)

                ' Setto il parent se esiste
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without a container both offsets drop to zero before the rescaler below
                    ' reads them.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If

                ' NON SPOSTO IL FORM DELLE OFFSET MDI !!!!!
            End With

            ' The rescaler gets a 1024x768 reference size and the 836x501 design size, with the
            ' MDI offsets added to the global title height and border width. It has to exist by
            ' the time the form closes, because Me_FormClosed disposes it without checking for
            ' Nothing.
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, (_VG_SCALING_titoloHeightFTW + Me._offsetMDIY), (_VG_SCALING_bordoWidthFTW + Me._offsetMDIX), _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 836, 501)

            ' Caricamento immagini 
            CaricaImmagini()

            ' Caricamento testi
            CaricaTesti()

            ' When _VG_errMode equals 144 the two zero-width columns get 150 pixels and become
            ' visible.
            If _VG_errMode = 144 Then
                ColumnHeader6.Width = 150
                ColumnHeader8.Width = 150
            End If

            Me.Refresh()

            ' Loaded last, after the texts; a failure is caught below and shown, and rows added
            ' before the failure stay in the list.
            AggiornaListaAggiornamenti()

        Catch Exc As Exception
            Call Msg.Err(GestioneErrori.TraceErr(Exc, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub CaricaImmagini()

        Try

            With Me

            End With


        Catch Exc As Exception
            Call Msg.Err(GestioneErrori.TraceErr(Exc, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Assigns localized captions to the form and its controls through Localizzazione._DG; the form
    ''' title gets three leading spaces.
    ''' </summary>
    Private Sub CaricaTesti()
        Try
            With Me
                .Text = "   " + Localizzazione._DG("00030001")

                ._grbFiltri.Text = Localizzazione._DG("00030002")
                ._btnImpostaTuttiDaEseguire.Text = Localizzazione._DG("00030003")
                ._btnImpostaRecordDaEseguire.Text = Localizzazione._DG("00030004")
                ._lblElencoRecords.Text = Localizzazione._DG("00030005")
                ._lblElencoFiles.Text = Localizzazione._DG("00030006")
                ._btnRichiamaAggiornamento.Text = Localizzazione._DG("00030007")
                ._btnChiudi.Text = Localizzazione._DG("00030008")

                ._chkAggiornati.Text = Localizzazione._DG("00030009")
                ._chkNonPresenti.Text = Localizzazione._DG("00030010")
                ._chkNonRiusciti.Text = Localizzazione._DG("00030011")
                ._chkDaEseguire.Text = Localizzazione._DG("00030012")


            End With


        Catch Exc As Exception
            Call Msg.Err(GestioneErrori.TraceErr(Exc, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub


    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try


        Catch Exc As Exception
            Call Msg.Err(GestioneErrori.TraceErr(Exc, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    ''' <summary>
    ''' Runs after the form has closed: releases the rescaler, then calls F_Application.Clean_GC and
    ''' turns a False result into an exception so it is reported through Msg.Err.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Libero il ridimensionamentoo
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' Cancello le variabili Globali
            If Not (F_Application.Clean_GC) Then
                Throw (New Exception("Error on cleaning GC."))
            End If

        Catch Exc As Exception
            Call Msg.Err(GestioneErrori.TraceErr(Exc, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


#End Region

    ''' <summary>
    ''' Closing the form leads to Me_FormClosed, which does the cleanup.
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click
        Try

            Me.Close()

        Catch Exc As Exception
            Call Msg.Err(GestioneErrori.TraceErr(Exc, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the update list from SP_AGGTAB_ELENCA_AGGIORNAMENTI_DISPONIBILI, where reader
    ''' column 0 is the date, 1 the file name and 2 the done flag. Both the array and the ListView
    ''' are emptied first so a reload does not duplicate rows. Errors are traced and rethrown to the
    ''' caller, and the connection is released in Finally either way.
    ''' </summary>
    Private Function AggiornaListaAggiornamenti()
        Dim _trovato As Boolean = False
        Dim cn As New SqlConnection
        Dim dtr As SqlDataReader = Nothing
        Dim cmd As SqlCommand

        ' SVUOTO VARIABILI
        _matriceAggiornamenti = Nothing

        _lsvAggiornamenti.Items.Clear()

        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            Dim _arrSqlParameter() As System.Data.SqlClient.SqlParameter

            ReDim _arrSqlParameter(0)
            _arrSqlParameter(0) = GestioneDB.GetPar_OUT("@aggNecessario", False, SqlDbType.Bit, 0)
            Call GestioneDB.FillReaderBySPInTransazione(cn, Nothing, "SP_AGGTAB_ELENCA_AGGIORNAMENTI_DISPONIBILI", _arrSqlParameter, dtr)

            While dtr.Read()
                ' Grows the array by one slot; the With block below then fills that new last slot,
                ' found through UBound.
                aggiungiElementoMatriceAggiornamenti(_matriceAggiornamenti)

                With _matriceAggiornamenti(UBound(_matriceAggiornamenti))
                    ' The date is parsed from the value's string form, and the list text below
                    ' comes from DateTime.ToString in the current culture; the selection handlers
                    ' later parse that text back.
                    .data = DateTime.Parse(dtr(0))
                    .nomeFile = dtr(1).ToString
                    .effettuato = Boolean.Parse(dtr(2))
                End With
                Dim nuovo As New ListViewItem
                ' Without this the item's own style would override the per-subitem colours of the
                ' status column.
                nuovo.UseItemStyleForSubItems = False
                nuovo.SubItems(0).Text = DateTime.Parse(dtr(0)).ToString
                nuovo.SubItems.Add(dtr(1).ToString)

                ' False shows the not-done label in red, True the done label in green; a value
                ' that is not a valid Boolean string makes Boolean.Parse throw and stops the load.
                Select Case Boolean.Parse(dtr(2))
                    Case False
                        nuovo.SubItems.Add(Localizzazione._DG("00030504"), Color.Red, Color.White, _lsvAggiornamenti.Font)
                    Case True
                        nuovo.SubItems.Add(Localizzazione._DG("00030503"), Color.Green, Color.White, _lsvAggiornamenti.Font)
                End Select


                _lsvAggiornamenti.Items.Add(nuovo)
            End While

            Return _trovato

        Catch Exc As Exception
            Call GestioneErrori.TraceErr(Exc, _VG_errRoot, "", "", _VG_errMode)
            Throw Exc
        Finally
            Call GestioneDB.KillConn(cn)
        End Try
    End Function
    ''' <summary>
    ''' Date of the last selected update; set only while a row is selected and read by the print
    ''' handler and GetDatiForStampa, so it keeps its value after the selection is cleared.
    ''' </summary>
    Private dataFileAgg As DateTime
    ''' <summary>
    ''' Handles selection in the update list and is also called with Nothing arguments as a refresh.
    ''' With a row selected it parses the date from the first column, stores it in dataFileAgg and
    ''' reloads the records; with none it clears the records and disables the bulk reset and print
    ''' buttons.
    ''' </summary>
    Private Sub _lsvAggiornamenti_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lsvAggiornamenti.SelectedIndexChanged
        Try

            If _lsvAggiornamenti.SelectedIndices.Count > 0 Then
                Dim dataFile As String

                dataFile = _lsvAggiornamenti.SelectedItems(0).Text

                ' Any braces are removed first; the rest must be a date DateTime.Parse accepts in
                ' the current culture, as the list loader wrote it.
                dataFile = Replace(dataFile, "{", "")
                dataFile = Replace(dataFile, "}", "")

                dataFileAgg = DateTime.Parse(dataFile)

                AggiornaListaRecordAggiornamenti(dataFileAgg)

                _btnImpostaTuttiDaEseguire.Enabled = True
                _bn_stampa_aggiornamento.Enabled = True
            Else
                _lsvRecordAggiornamenti.Items.Clear()
                _btnImpostaTuttiDaEseguire.Enabled = False
                _bn_stampa_aggiornamento.Enabled = False
            End If

        Catch Exc As Exception

            Call Msg.Err(GestioneErrori.TraceErr(Exc, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub

    ''' <summary>
    ''' Reloads the records of one update date from
    ''' SP_AGGTAB_ELENCA_RECORD_AGGIORNAMENTI_DISPONIBILI, showing reader columns 1, 2, 4, 5, 6 and
    ''' 7 plus a status label chosen from column 3. The wait cursor is restored in Finally even when
    ''' the query fails.
    ''' </summary>
    Private Function AggiornaListaRecordAggiornamenti(ByVal dataAggiornamento As DateTime)
        ' Impostazione cursore
        Cursor.Current = Cursors.WaitCursor

        Dim _trovato As Boolean = False
        Dim cn As New SqlConnection
        Dim dtr As SqlDataReader = Nothing
        Dim cmd As SqlCommand

        _lsvRecordAggiornamenti.Items.Clear()
        ' Called after clearing so the single-record reset button is disabled while nothing is
        ' selected.
        _lsvRecordAggiornamenti_SelectedIndexChanged(Nothing, Nothing)


        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            Dim _arrSqlParameter() As System.Data.SqlClient.SqlParameter

            ReDim _arrSqlParameter(0)
            ' The date is sent as SmallDateTime, a SQL Server type with one-minute precision.
            _arrSqlParameter(0) = GestioneDB.GetPar__IN("@data", dataAggiornamento, SqlDbType.SmallDateTime, 0)
            Call GestioneDB.FillReaderBySPInTransazione(cn, Nothing, "SP_AGGTAB_ELENCA_RECORD_AGGIORNAMENTI_DISPONIBILI", _arrSqlParameter, dtr)

            While dtr.Read()
                Dim nuovo As New ListViewItem
                nuovo.UseItemStyleForSubItems = False
                nuovo.SubItems(0).Text = dtr(1).ToString
                nuovo.SubItems.Add(dtr(2).ToString)
                ' Reader columns 4 and 6 are drawn in red on white.
                nuovo.SubItems.Add(dtr(4).ToString, Color.Red, Color.White, _lsvRecordAggiornamenti.Font)
                nuovo.SubItems.Add(dtr(5).ToString)
                nuovo.SubItems.Add(dtr(6).ToString, Color.Red, Color.White, _lsvRecordAggiornamenti.Font)
                nuovo.SubItems.Add(dtr(7).ToString)

                ' Status codes 0, 4, 6 and 10 each map to a label and colour and are added only
                ' when their checkbox is ticked; a row with status 6, for example, appears in red
                ' only if _chkNonRiusciti is checked. Any other code is always added with the
                ' fallback label, whatever the filters.
                Select Case dtr(3).ToString
                    Case "0"
                        If _chkDaEseguire.Checked Then
                            nuovo.SubItems.Add(Localizzazione._DG("00030505"), Color.Blue, Color.White, _lsvRecordAggiornamenti.Font)

                            _lsvRecordAggiornamenti.Items.Add(nuovo)
                        End If
                    Case "4"
                        If _chkNonPresenti.Checked Then
                            nuovo.SubItems.Add(Localizzazione._DG("00030506"), Color.Black, Color.White, _lsvRecordAggiornamenti.Font)

                            _lsvRecordAggiornamenti.Items.Add(nuovo)
                        End If
                    Case "6"
                        If _chkNonRiusciti.Checked Then
                            nuovo.SubItems.Add(Localizzazione._DG("00030507"), Color.Red, Color.White, _lsvRecordAggiornamenti.Font)

                            _lsvRecordAggiornamenti.Items.Add(nuovo)
                        End If
                    Case "10"
                        If _chkAggiornati.Checked Then
                            nuovo.SubItems.Add(Localizzazione._DG("00030508"), Color.Green, Color.White, _lsvRecordAggiornamenti.Font)

                            _lsvRecordAggiornamenti.Items.Add(nuovo)
                        End If
                    Case Else

                        nuovo.SubItems.Add(Localizzazione._DG("00030509"), Color.Red, Color.White, _lsvRecordAggiornamenti.Font)
                        _lsvRecordAggiornamenti.Items.Add(nuovo)
                End Select

            End While

            Return _trovato

        Catch Exc As Exception
            Call GestioneErrori.TraceErr(Exc, _VG_errRoot, "", "", _VG_errMode)
            Throw Exc
        Finally
            Call GestioneDB.KillConn(cn)

            ' Ripristino cursore
            Cursor.Current = Cursors.Default

        End Try
    End Function

    ''' <summary>
    ''' Any filter change reruns the selection handler, which queries the database again; the
    ''' checkboxes are applied while rows are read, not to the items already shown.
    ''' </summary>
    Private Sub StatoFiltriCambiato(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chkAggiornati.CheckedChanged, _chkDaEseguire.CheckedChanged, _chkNonPresenti.CheckedChanged, _chkNonRiusciti.CheckedChanged
        Try
            _lsvAggiornamenti_SelectedIndexChanged(Nothing, Nothing)
        Catch Exc As Exception
            Call Msg.Err(GestioneErrori.TraceErr(Exc, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Resets every record of the selected update to pending, then reloads that update's records;
    ''' without a selected update nothing happens.
    ''' </summary>
    Private Sub _btnImpostaTuttiDaEseguire_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnImpostaTuttiDaEseguire.Click
        Try
            If _lsvAggiornamenti.SelectedIndices.Count > 0 Then
                Dim dataFile As String
                Dim dataFileDate As DateTime

                dataFile = _lsvAggiornamenti.SelectedItems(0).Text

                dataFile = Replace(dataFile, "{", "")
                dataFile = Replace(dataFile, "}", "")

                dataFileDate = DateTime.Parse(dataFile)

                ' The reset has to finish before the reload so the list shows the new states.
                ReimpostaRecordsDelFileComeDaEseguire(dataFileDate)

                AggiornaListaRecordAggiornamenti(dataFileDate)
            End If

        Catch Exc As Exception

            Call Msg.Err(GestioneErrori.TraceErr(Exc, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub

    ''' <summary>
    ''' Calls SP_AGGTAB_RESET_STATO_RECORDS_IN_DATA for the file date; errors are traced and
    ''' rethrown to the button handler, which shows them.
    ''' </summary>
    Private Sub ReimpostaRecordsDelFileComeDaEseguire(ByVal dataDelFile As DateTime)
        Dim cn As New SqlConnection

        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            Dim _arrSqlParameter() As System.Data.SqlClient.SqlParameter
            ReDim _arrSqlParameter(0)
            _arrSqlParameter(0) = GestioneDB.GetPar__IN("@data", dataDelFile, SqlDbType.SmallDateTime, 0)
            Call GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_AGGTAB_RESET_STATO_RECORDS_IN_DATA", _arrSqlParameter, 0)

        Catch Exc As Exception

            Call GestioneErrori.TraceErr(Exc, _VG_errRoot, "", "", _VG_errMode)
            Throw Exc

        Finally

            Call GestioneDB.KillConn(cn)

        End Try
    End Sub

    ''' <summary>
    ''' Keeps the single-record reset button enabled only while a record is selected; also called
    ''' with Nothing arguments after the record list is cleared.
    ''' </summary>
    Private Sub _lsvRecordAggiornamenti_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lsvRecordAggiornamenti.SelectedIndexChanged
        Try

            If _lsvRecordAggiornamenti.SelectedIndices.Count > 0 Then
                _btnImpostaRecordDaEseguire.Enabled = True
            Else
                _btnImpostaRecordDaEseguire.Enabled = False
            End If

        Catch Exc As Exception

            Call Msg.Err(GestioneErrori.TraceErr(Exc, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub

    ''' <summary>
    ''' Needs both an update and a record selected. The record code is the selected record's first
    ''' column, which the loader fills from reader column 1; a record without an update selected is
    ''' ignored.
    ''' </summary>
    Private Sub _btnImpostaRecordDaEseguire_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnImpostaRecordDaEseguire.Click
        Try
            Dim dataFileDate As DateTime
            ' Prelevo data del file
            If _lsvAggiornamenti.SelectedIndices.Count > 0 Then
                Dim dataFile As String

                dataFile = _lsvAggiornamenti.SelectedItems(0).Text
                dataFile = Replace(dataFile, "{", "")
                dataFile = Replace(dataFile, "}", "")
                dataFileDate = DateTime.Parse(dataFile)

                ' Prelevo codice artFor
                If _lsvRecordAggiornamenti.SelectedIndices.Count > 0 Then
                    Dim codiceArtFor As String

                    codiceArtFor = _lsvRecordAggiornamenti.SelectedItems(0).Text


                    ' Reimposto il record da eseguire
                    ReimpostaRecordSelezionatoDelFileComeDaEseguire(dataFileDate, codiceArtFor)

                    AggiornaListaRecordAggiornamenti(dataFileDate)

                End If
            End If


        Catch Exc As Exception

            Call Msg.Err(GestioneErrori.TraceErr(Exc, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub

    ''' <summary>
    ''' Resets one record of the given date, matched by the code sent as VarChar of length 50,
    ''' through SP_AGGTAB_RESET_STATO_RECORD_IN_DATA_WITH_CODE.
    ''' </summary>
    Private Sub ReimpostaRecordSelezionatoDelFileComeDaEseguire(ByVal dataDelFile As DateTime, ByVal codiceArtFor As String)
        Dim cn As New SqlConnection

        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            Dim _arrSqlParameter() As System.Data.SqlClient.SqlParameter
            ReDim _arrSqlParameter(1)
            _arrSqlParameter(0) = GestioneDB.GetPar__IN("@data", dataDelFile, SqlDbType.SmallDateTime, 0)
            _arrSqlParameter(1) = GestioneDB.GetPar__IN("@codArtFor", codiceArtFor, SqlDbType.VarChar, 50)
            Call GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_AGGTAB_RESET_STATO_RECORD_IN_DATA_WITH_CODE", _arrSqlParameter, 0)

        Catch Exc As Exception

            Call GestioneErrori.TraceErr(Exc, _VG_errRoot, "", "", _VG_errMode)
            Throw Exc

        Finally

            Call GestioneDB.KillConn(cn)

        End Try
    End Sub


    ''' <summary>
    ''' Runs the price update only when SP_AGGTAB_CTRL_RECORD_AGG reports pending records, and shows
    ''' a confirmation on success. Afterwards the records of the selected update are reloaded
    ''' whether or not the update ran, so changed states appear.
    ''' </summary>
    Private Sub _btnRichiamaAggiornamento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnRichiamaAggiornamento.Click

        Try

            ' Visualizzazione cursore di attesa
            Cursor.Current = Cursors.WaitCursor

            ' Verifico se vi sono record con stato "da eseguire"
            If ControllaRecordAggiornamentiPresenti() Then

                If AggiornaPrezzi() Then
                    ' Visualizzazione cursore normale
                    Cursor.Current = Cursors.Default

                    Msg.Info(Localizzazione._DG("00030512"), True, 0)
                Else
                    ' Visualizzazione cursore normale
                    Cursor.Current = Cursors.Default
                End If
            End If

            _lsvAggiornamenti_SelectedIndexChanged(Nothing, Nothing)

        Catch Exc As Exception

            Call Msg.Err(GestioneErrori.TraceErr(Exc, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub

    Private Function ControllaRecordAggiornamentiPresenti() As Boolean
        Dim _recordAggiornamentiPresenti As Boolean = False
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            Dim _arrSqlParameter() As System.Data.SqlClient.SqlParameter
            ReDim _arrSqlParameter(0)
            _arrSqlParameter(0) = GestioneDB.GetPar_OUT("@recordAggPresenti", False, SqlDbType.Bit, 0)
            Call GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_AGGTAB_CTRL_RECORD_AGG", _arrSqlParameter, 0)

            ' The Bit output is read after the procedure has run; a DBNull value keeps the default
            ' False.
            If Not IsDBNull(_arrSqlParameter(0).Value) Then _recordAggiornamentiPresenti = _arrSqlParameter(0).Value

            Return _recordAggiornamentiPresenti

        Catch Exc As Exception
            Call Msg.Err(GestioneErrori.TraceErr(Exc, _VG_errRoot, "", "", _VG_errMode), True, 0)
            ' Any failure here is shown and then reads as "no pending records". The caller then
            ' skips the price update.
            Return False
        Finally
            Call GestioneDB.KillConn(cn)
        End Try
    End Function

    ''' <summary>
    ''' Runs SP_AGGTAB_AGGIORNA_PREZZI with no parameters; True means only that no exception was
    ''' raised.
    ''' </summary>
    Private Function AggiornaPrezzi() As Boolean
        Dim _aggiornato As Boolean = False
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            Call GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_AGGTAB_AGGIORNA_PREZZI", Nothing, 0)

            Return True
        Catch Exc As Exception
            Call Msg.Err(GestioneErrori.TraceErr(Exc, _VG_errRoot, "", "", _VG_errMode), True, 0)
            ' On failure the error is shown. The caller then skips the success message and
            ' just resets the cursor.
            Return False
        Finally
            Call GestioneDB.KillConn(cn)
        End Try
    End Function


    ''' <summary>
    ''' Grows the array by one slot and keeps the existing entries. From Nothing it becomes a single
    ''' element with upper bound 0; with three elements (upper bound 2) it is redimensioned to upper
    ''' bound 3, four elements.
    ''' </summary>
    Private Sub aggiungiElementoMatriceAggiornamenti(ByRef matriceOggetti() As Aggiornamento)
        Try
            Dim _upperBound As Integer = 0
            If Not IsNothing(matriceOggetti) Then
                _upperBound = UBound(matriceOggetti) + 1
            End If
            ReDim Preserve matriceOggetti(_upperBound)

        Catch Exc As Exception
            Throw Exc
        End Try
    End Sub

    ''' <summary>
    ''' Removes the element at indiceElemento by shifting later ones down one place and shrinking
    ''' the array. With four elements, removing index 1 copies 2 into 1 and 3 into 2, then truncates
    ''' to upper bound 2. A Nothing array or an out-of-range index leaves it unchanged; removing the
    ''' only element sets the array to Nothing.
    ''' </summary>
    Private Sub rimuoviElementoMatriceAggiornamenti(ByRef matriceOggetti() As Aggiornamento, ByVal indiceElemento As Integer)
        Try
            If IsNothing(matriceOggetti) Then Exit Sub
            If (indiceElemento < 0 Or indiceElemento > UBound(matriceOggetti)) Then Exit Sub

            If UBound(matriceOggetti) > 0 Then

                For index As Integer = indiceElemento To (UBound(matriceOggetti) - 1)
                    matriceOggetti(index) = matriceOggetti(index + 1)
                Next

                ReDim Preserve matriceOggetti(UBound(matriceOggetti) - 1)
            Else
                matriceOggetti = Nothing
            End If

        Catch Exc As Exception
            Throw Exc
        End Try
    End Sub

    ''' <summary>
    ''' Prints the records of the update in dataFileAgg: start and end sale dates are both that
    ''' date, the company name comes from AppParameters.Proprietario and the depot is fixed to
    ''' "Tutte". The data goes in a DataSet named SETDATI and the viewer is shown modally over this
    ''' form.
    ''' </summary>
    Private Sub _bn_stampa_aggiornamento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_stampa_aggiornamento.Click
        Try
            Dim _arrParametriReport(3) As _Strutture.ParametroReport
            _arrParametriReport(0).NomeCampo = "dataInizioVendita"
            _arrParametriReport(0).Valore = Me.dataFileAgg.ToString
            _arrParametriReport(1).NomeCampo = "dataFineVendita"
            _arrParametriReport(1).Valore = Me.dataFileAgg.ToString
            _arrParametriReport(2).NomeCampo = "nomeRagioneSociale"
            _arrParametriReport(2).Valore = AppParameters.Proprietario
            _arrParametriReport(3).NomeCampo = "depositoAzienda"
            _arrParametriReport(3).Valore = "Tutte"

            ' Dataset di trasporto
            Dim _dsReport As New DataSet("SETDATI")
            _dsReport.Tables.Add(GetDatiForStampa())

            Dim viewer As New NuovaReportViewer

            Dim _percorso_report_Std = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\Agg_Tabacchi.rpt"
            viewer.VisualizzaReport(_percorso_report_Std, _arrParametriReport, _dsReport, "")
            viewer.ShowDialog(Me)
            Exit Sub


        Catch Exc As Exception
            Call Msg.Err(GestioneErrori.TraceErr(Exc, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Fetches the same rows as the record list, without the status checkbox filters, into a
    ''' DataTable named RPT_AGG_TABACCHI.
    ''' </summary>
    Private Function GetDatiForStampa() As DataTable


        Dim cn As New SqlConnection
        Dim cmd As SqlCommand = Nothing
        Dim dt As New DataTable("RPT_AGG_TABACCHI")
        Dim da As SqlDataAdapter = Nothing
        Try
            If IsNothing(cn) Then cn = New SqlConnection
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            cmd = cn.CreateCommand
            With cmd
                ' A CommandTimeout of 0 lets the query run with no time limit.
                .CommandTimeout = 0
                .CommandText = "SP_AGGTAB_ELENCA_RECORD_AGGIORNAMENTI_DISPONIBILI"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
                OLD_FUNCTION.AddParameter(cmd, "@data", ParameterDirection.Input, Me.dataFileAgg, SqlDbType.SmallDateTime, 0)


            End With
            da = New SqlDataAdapter(cmd)
            da.Fill(dt)

            Return dt

        Catch ex As Exception
            ' Errors are traced and rethrown to the print handler, which shows them; the
            ' connection is released in Finally.
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try


    End Function

End Class
