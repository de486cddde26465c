''' <summary>
''' Lets the operator book takeaway orders and manage the ones already booked. A booking is built
''' from three pieces of form state: the date in _dataPrenotazione and the hour and minute in _ora
''' and _minuti. Each piece is mirrored in a label whenever it changes. The selector dialogs receive
''' this form, and the public write-only properties are the entry points through which date, time
''' and customer can be set from outside. Inserting calls SP_MAP_ASPORTO_INSERT and passes the
''' returned bill number to the caller, which must be an A010_Principale. The grid lists bookings
''' from SP_MAP_ASPORTO_SELECT, filtered by the text of _lblFiltro, and a timer reloads it only when
''' the data has changed.
''' </summary>
Public Class A184_GestioneAsporto

#Region "Property"
    ''' <summary>
    ''' Stores the date and rewrites _lblData as Italian text: day name, day, month name and year.
    ''' For example, a value with DayOfWeek Friday, Day 7 and Month 3 shows "Venerdì 7 Marzo"
    ''' followed by the year.
    ''' </summary>
    Public Property DATA_PRENOTAZIONE() As Date

        Get
            Return _dataPrenotazione
        End Get
        Set(ByVal value As Date)
            _dataPrenotazione = value

            _lblData.Text = GetNomeGiorno(value.DayOfWeek) &
                            " " & value.Day &
                            " " & GetNomeMese(value.Month) &
                            " " & value.Year
        End Set

    End Property
    ''' <summary>
    ''' Maps 1 to 12 to Italian month names. Any other number leaves the preset empty string, and so
    ''' does an error, since it is reported and swallowed.
    ''' </summary>
    Private Function GetNomeMese(ByVal numero As Byte) As String

        GetNomeMese = ""

        Try

            Select Case numero

                Case 1 : GetNomeMese = "Gennaio"
                Case 2 : GetNomeMese = "Febbraio"
                Case 3 : GetNomeMese = "Marzo"
                Case 4 : GetNomeMese = "Aprile"
                Case 5 : GetNomeMese = "Maggio"
                Case 6 : GetNomeMese = "Giugno"
                Case 7 : GetNomeMese = "Luglio"
                Case 8 : GetNomeMese = "Agosto"
                Case 9 : GetNomeMese = "Settembre"
                Case 10 : GetNomeMese = "Ottobre"
                Case 11 : GetNomeMese = "Novembre"
                Case 12 : GetNomeMese = "Dicembre"

            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode), True)
        End Try

    End Function
    ''' <summary>
    ''' DayOfWeek numbers Sunday as 0, which is why Domenica is Case 0. The enum value is narrowed
    ''' to Byte when passed in.
    ''' </summary>
    Private Function GetNomeGiorno(ByVal numero As Byte) As String

        GetNomeGiorno = ""

        Try

            Select Case numero

                Case 1 : GetNomeGiorno = "Lunedì"
                Case 2 : GetNomeGiorno = "Martedì"
                Case 3 : GetNomeGiorno = "Mercoledì"
                Case 4 : GetNomeGiorno = "Giovedi"
                Case 5 : GetNomeGiorno = "Venerdì"
                Case 6 : GetNomeGiorno = "Sabato"
                Case 0 : GetNomeGiorno = "Domenica"

            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode), True)
        End Try

    End Function
    Private Sub _lblData_Click(sender As Object, e As EventArgs) Handles _lblData.Click

        Try

            ' No result is read back here, so a chosen date reaches this form only through the
            ' form instance handed to the selector.
            Dim selector As New V025_CommonDataSelector(Me, Nothing, 0, 0, DATA_PRENOTAZIONE)
            selector.ShowDialog(Me)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode), True)
        End Try

    End Sub

#End Region

    Private Const NOMEFORM As String = "A184_GestioneAsporto"
    Private Const MSGPREFX As String = "XXXX"

    ''' <summary>
    ''' Created at the end of the constructor's layout step and disposed in FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' The offsets are forced to 0 when the form has no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing

    Private _DT_Asporto As DataTable = Nothing
    ''' <summary>
    ''' The initial value is replaced by today's date at midnight as soon as the constructor calls
    ''' ResetCampi.
    ''' </summary>
    Private _dataPrenotazione As Date = Now
    ''' <summary>
    ''' Booking hour, 0 to 23, and minute. The +/- buttons move in quarter hours, but ResetCampi can
    ''' leave any minute.
    ''' </summary>
    Private _ora As Byte = 0
    Private _minuti As Byte = 0

    ''' <summary>
    ''' Filled by the CODICE_CLIENTE setter and used to build the booking name label.
    ''' </summary>
    Private _bufferCliente As _Strutture.Cliente

#Region "F-Class: INIT"

    ''' <summary>
    ''' Builds the form, fixes its size and position, prepares rescaling, resets the booking fields,
    ''' loads the grid and only then starts the refresh timer. The timer therefore always compares
    ''' against a table that has already been loaded.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        MyBase.New()

        Try

            InitializeComponent()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ''***********************
            ''   CARICAMENTO CONTROLRESCALE BIG
            ''***********************
            With Me
                ' Design size 924x630, which is also passed to the rescaler as the form's base
                ' size against a 1024x768 reference.
                .Width = 924
                .Height = 630
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                .Location = New System.Drawing.Point(50, 69)
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without an MDI parent the offsets are zeroed, so the rescaler gets only the
                    ' standard title and border sizes.
                    _offsetMDIX = 0 : _offsetMDIY = 0
                End If
            End With
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768,
                _VG_SCALING_titoloHeightFTW + _offsetMDIY,
                _VG_SCALING_bordoWidthFTW + _offsetMDIX,
                _VG_SCALING_bordoHeightFTW,
                _VG_SCALING_offsetFonts,
                _VG_SCALING_antisbordo,
                924, 630)
            CaricaImmagini()
            CaricaTesti()

            If _VG_errMode = enErrorMode.eM_Debug Then

            End If


            'Carica dati iniziali
            ResetCampi()

            _DT_Asporto = Nothing
            ' First load; the filter is whatever text _lblFiltro holds at this point.
            _DT_Asporto = Get_DT_Asporto(AppParameters.Radice.ToUpper(), AppParameters.Azienda.ToUpper())
            _dgvAsporto.DataSource = _DT_Asporto

            _timerAggiorna.Enabled = True

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode), True)
        End Try

    End Sub
    Private Sub CaricaImmagini()

        Try

            With Me
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode), True)
        End Try

    End Sub
    Private Sub CaricaTesti()

        Try

            With Me
                .Text = "   Gestione Asporto"

            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode), True)
        End Try

    End Sub
    Private Sub Me_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode), True)
        End Try

    End Sub
    Private Sub Me_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try

            ' Releases the rescaler created in the constructor.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' A failed GC cleanup is turned into an exception so it goes through the same error
            ' report as other failures.
            If Not F_Application.Clean_GC Then Throw New Exception("Error on cleaning GC.")


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode), True)
        End Try

    End Sub

#End Region

    Private Sub bnAnnulla_Click(sender As Object, e As EventArgs) Handles _bnAnnulla.Click
        Try
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode), True)
        End Try
    End Sub

#Region "PRENOTAZIONE"
    ''' <summary>
    ''' Clears name and customer code and sets the date to today. The time defaults to now plus 10
    ''' minutes, carried into the hour.
    ''' </summary>
    Private Sub ResetCampi()

        Try

            _lblNomePrenotazione.Text = ""
            _lblCodiceClienteNoto.Text = ""

            DATA_PRENOTAZIONE = Now.Date

            ' Example: at 14:55 this gives 65, so the hour becomes 15 and the minutes 5, shown as
            ' "15:05". At 23:52 it gives 62, the hour wraps to 0 and the minutes become 2, while
            ' DATA_PRENOTAZIONE stays on today.
            _minuti = Now.Minute + 10

            If _minuti >= 60 Then
                _ora = Now.Hour + 1
                If _ora = 24 Then _ora = 0
                _minuti = _minuti Mod 60
            Else
                _ora = Now.Hour
            End If

            ' The hour is not padded and the minutes are, e.g. "9:05".
            _lblOrario.Text = _ora.ToString & ":" & Format(_minuti, "00")
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode), True)
        End Try

    End Sub

    Private Sub _timerAggiorna_Tick(sender As Object, e As EventArgs) Handles _timerAggiorna.Tick
        Try

            ' Reads the bookings and leaves the grid untouched when they match the current table.
            ' The grid is rebound only when the data changed.
            If GestioneDB.dataTablesAreEqual(_DT_Asporto, Get_DT_Asporto(AppParameters.Radice.ToUpper(), AppParameters.Azienda.ToUpper())) Then Exit Sub

            _DT_Asporto = Nothing
            _DT_Asporto = Get_DT_Asporto(AppParameters.Radice.ToUpper(), AppParameters.Azienda.ToUpper())
            _dgvAsporto.DataSource = _DT_Asporto
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode), True)
        End Try
    End Sub
    Private Sub _lblFiltro_Click(sender As Object, e As EventArgs) Handles _lblFiltro.Click

        Try

            ' The keyboard receives _lblFiltro itself and edits its text. The new filter takes
            ' effect on the next reload, e.g. the next timer tick that finds different data.
            Dim selector As New V014_CommonKeyboard(_chiamante, Nothing, 0, 0, _lblFiltro.Text, "", _lblFiltro)
            With selector
                .ShowDialog() : .Dispose() : _btnInserisci.Focus()
            End With
            selector = Nothing
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode), True)
        End Try
    End Sub
    Private Sub _lblNomePrenotazione_Click(sender As Object, e As EventArgs) Handles _lblNomePrenotazione.Click
        Try

            Dim selector As New V014_CommonKeyboard(_chiamante, Nothing, 0, 0, _lblNomePrenotazione.Text, "", _lblNomePrenotazione)
            With selector
                .ShowDialog() : .Dispose() : _btnInserisci.Focus()
            End With
            selector = Nothing
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Steps forward a quarter hour; 45 rolls to the next hour and 23:45 becomes 0:00 on the same
    ''' date. A minute off the quarters, e.g. 14:37, snaps to 14:00 without changing the hour.
    ''' </summary>
    Private Sub _btnIncOrario_Click(sender As Object, e As EventArgs) Handles _btnIncOrario.Click

        Try

            Select Case _minuti

                Case 0 : _minuti = 15
                Case 15 : _minuti = 30
                Case 30 : _minuti = 45
                Case 45
                    _minuti = 0
                    If _ora = 23 Then
                        _ora = 0
                    Else
                        _ora = _ora + 1
                    End If
                Case Else : _minuti = 0

            End Select

            _lblOrario.Text = _ora.ToString & ":" & Format(_minuti, "00")
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Steps back a quarter hour; 0:00 becomes 23:45 on the same date. Off-quarter minutes such as
    ''' 14:37 snap to 14:00, just as with the increment.
    ''' </summary>
    Private Sub _btnDecOrario_Click(sender As Object, e As EventArgs) Handles _btnDecOrario.Click

        Try

            Select Case _minuti

                Case 0 : _minuti = 45
                    If _ora = 0 Then
                        _ora = 23
                    Else
                        _ora = _ora - 1
                    End If
                Case 15 : _minuti = 0
                Case 30 : _minuti = 15
                Case 45 : _minuti = 30
                Case Else : _minuti = 0

            End Select

            _lblOrario.Text = _ora.ToString & ":" & Format(_minuti, "00")

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode), True)
        End Try

    End Sub

    Private Sub _lblOrario_Click(sender As Object, e As EventArgs) Handles _lblOrario.Click
        Try

            ' Opens with the current hour and minute as the starting values.
            Dim pop As New V021_CommonTimeSelector2(Me, Nothing, 0, 0, _ora, _minuti)
            pop.ShowDialog(Me)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Lets outside code set the hour; the label is refreshed and no range check is made here.
    ''' </summary>
    Public WriteOnly Property ORE() As Byte

        Set(value As Byte)
            _ora = value
            _lblOrario.Text = _ora.ToString & ":" & Format(_minuti, "00")
        End Set

    End Property

    ''' <summary>
    ''' Same for the minutes: any Byte is accepted and shown padded to two digits.
    ''' </summary>
    Public WriteOnly Property MINUTI() As Byte

        Set(value As Byte)
            _minuti = value
            _lblOrario.Text = _ora.ToString & ":" & Format(_minuti, "00")
        End Set

    End Property

    Private Sub _btnClienteNoto_Click(sender As Object, e As EventArgs) Handles _btnClienteNoto.Click
        Try

            ' Without the sell-to-customers permission, the click does nothing.
            If Operatore._permessi.VENDITA_VENDITAACLIENTI = True Then
                Dim selector As New B015_SelezioneCliente(Me, Nothing, 0, 0, False)
                selector.ShowDialog(Me)
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode), True)
        End Try
    End Sub
    Public WriteOnly Property NOME_PRENOTAZIONE() As String

        Set(value As String)

        End Set

    End Property
    ''' <summary>
    ''' Shows the code, loads the full customer by that code and builds the name label from trimmed
    ''' name, street, town and phone fields. Any failure is rethrown to whoever set the property.
    ''' </summary>
    Public WriteOnly Property CODICE_CLIENTE() As String

        Set(value As String)
            _lblCodiceClienteNoto.Text = value

            Try

                Dim SELECTOR As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "CLIENTI", _Enumerazioni.ValueCallerToReturned.Cliente, _Enumerazioni.ModalityQuery.General)
                _bufferCliente = SELECTOR.getfullclientebycode(value)
                SELECTOR = Nothing
                _lblNomePrenotazione.Text = _bufferCliente.denominazione.Trim & " via " & _bufferCliente.via.Trim & " comune " & _bufferCliente.nomecomune.Trim & " tel " & _bufferCliente.telefono.Trim

            Catch ex As Exception
                Throw ex
            End Try

        End Set

    End Property

    Private Sub _btnInserisci_Click(sender As Object, e As EventArgs) Handles _btnInserisci.Click
        Try

            ' A name is required; a known customer fills it through CODICE_CLIENTE.
            If _lblNomePrenotazione.Text.Trim = "" Then
                Msg.Info("Inserire il nome di chi prenota", True)
                Exit Sub
            End If

            ' Seconds are always 0, so the booking falls on a whole minute.
            Dim dataOra As Date = New Date(DATA_PRENOTAZIONE.Year, DATA_PRENOTAZIONE.Month, DATA_PRENOTAZIONE.Day, _ora, _minuti, 0)
            ' 70 seconds of grace let the current minute through. At 10:00:50, a 10:00 booking is
            ' accepted because the cutoff is 9:59:40, while a 9:59 booking is rejected.
            Dim dataAdesso As Date = Now.AddSeconds(-70)

            If dataOra < dataAdesso Then
                Msg.Info("Impossibile effettuare prenotazioni retroattive", True)
                Exit Sub
            End If

            Dim statoPrenotazione As Integer = 0
            Dim NUMEROCONTO As Long

            ' The booking status is always 0 here; it is narrowed to the Byte parameter.
            NUMEROCONTO = Insert_Prenotazione(AppParameters.Radice.ToUpper(), AppParameters.Azienda.ToUpper(), dataOra, _lblNomePrenotazione.Text, _lblCodiceClienteNoto.Text, statoPrenotazione)

            ' -1 means no bill came back (Insert_Prenotazione has shown the error), so the form
            ' stays open with its fields for another try.
            If NUMEROCONTO = -1 Then Exit Sub

            ' The caller resets the bill with the returned number, then selects the customer if a
            ' code was chosen.
            CType(_chiamante, A010_Principale).A180_MapTouch1_MAPTOUCH_Reset_Conto(NUMEROCONTO)

            If _lblCodiceClienteNoto.Text.Trim <> "" Then CType(_chiamante, A010_Principale).A180_MapTouch1_MAPTOUCH_Seleziona_Cliente(_lblCodiceClienteNoto.Text.Trim)

            ' Fields and grid are refreshed before the form closes.
            ResetCampi()

            _DT_Asporto = Nothing
            _DT_Asporto = Get_DT_Asporto(AppParameters.Radice.ToUpper(), AppParameters.Azienda.ToUpper())
            _dgvAsporto.DataSource = _DT_Asporto

            Me.Close()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode), True)
        End Try
    End Sub
    Private Function Get_DT_Asporto(ByVal codiceCliente As String, ByVal codiceAzienda As String) As DataTable

        Get_DT_Asporto = New DataTable("ASPORTO")

        Dim conn As New SqlClient.SqlConnection

        Try

            conn.ConnectionString = GestioneDB.CNS()
            conn.Open()

            Dim SQLA_parameters(2) As SqlClient.SqlParameter

            SQLA_parameters(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            SQLA_parameters(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            SQLA_parameters(2) = GestioneDB.GetPar__IN("@filtro", _lblFiltro.Text, SqlDbType.NVarChar, 200)

            GestioneDB.FillDataTableBySPInTransazione(conn, Nothing, "SP_MAP_ASPORTO_SELECT", SQLA_parameters, Get_DT_Asporto)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode), True)
        Finally
            ' Runs on success and failure, so the connection opened above is always handed to
            ' KillConn.
            GestioneDB.KillConn(conn)
        End Try

    End Function
    Private Function Insert_Prenotazione(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal dataPrenotazione As Date, ByVal nomePrenotazione As String, ByVal codCliente As String, ByVal statoPrenotazione As Byte) As Long

        Insert_Prenotazione = -1

        Dim conn As New SqlClient.SqlConnection

        Try

            conn.ConnectionString = GestioneDB.CNS()
            conn.Open()

            Dim SQLA_parameters(6) As SqlClient.SqlParameter

            SQLA_parameters(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            SQLA_parameters(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            SQLA_parameters(2) = GestioneDB.GetPar__IN("@DATAPRENOTAZIONE", dataPrenotazione, SqlDbType.SmallDateTime, 0)
            SQLA_parameters(3) = GestioneDB.GetPar__IN("@NOMEPRENOTAZIONE", nomePrenotazione, SqlDbType.VarChar, 100)
            SQLA_parameters(4) = GestioneDB.GetPar__IN("@CODCLIENTE", codCliente, SqlDbType.NChar, 16)
            SQLA_parameters(5) = GestioneDB.GetPar__IN("@STATOPRENOTAZIONE", statoPrenotazione, SqlDbType.TinyInt, 0)
            SQLA_parameters(6) = GestioneDB.GetPar_OUT("@NUMEROCONTO", 0, SqlDbType.BigInt)

            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_MAP_ASPORTO_INSERT", SQLA_parameters, 0)

            If Not IsDBNull(SQLA_parameters(6).Value) Then Insert_Prenotazione = CType(SQLA_parameters(6).Value, Long)


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode), True)
        Finally
            GestioneDB.KillConn(conn)
        End Try

    End Function

    ''' <summary>
    ''' Deletes a booking by ID. Errors are reported but not returned, so the caller continues
    ''' either way.
    ''' </summary>
    Private Sub Elimina_Prenotazione(ByVal ID As Long)

        Dim conn As New SqlClient.SqlConnection

        Try

            conn.ConnectionString = GestioneDB.CNS()
            conn.Open()

            Dim SQLA_parameters(0) As SqlClient.SqlParameter

            SQLA_parameters(0) = GestioneDB.GetPar__IN("@ID", ID, SqlDbType.BigInt, 0)

            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_MAP_ASPORTO_ELIMINA_PRENOTAZIONE", SQLA_parameters, 0)


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode), True)
        Finally
            GestioneDB.KillConn(conn)
        End Try

    End Sub

    ''' <summary>
    ''' Single and double clicks share this logic. Header rows, where RowIndex is negative, are
    ''' ignored.
    ''' </summary>
    Private Sub _dgvAsporto_CellMouseClickDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles _dgvAsporto.CellMouseDoubleClick, _dgvAsporto.CellMouseClick
        Try

            If e.RowIndex < 0 Then Exit Sub

            ' Column0 holds the bill number and Column9 the booking ID; both cell values are
            ' implicitly converted to Long.
            Dim NUMEROCONTO As Long = _dgvAsporto.Rows(e.RowIndex).Cells("Column0").Value
            Dim ID As Long = _dgvAsporto.Rows(e.RowIndex).Cells("Column9").Value

            Select Case e.ColumnIndex

                ' Column index 4 is the delete button column.
                Case 4 'BOTTONE ELIMINA

                    If Msg.Question("Eliminare definitivamente la prenotazione?", True) Then

                        Dim contoAttivo As Object = CType(_chiamante, A010_Principale).SCONTRINO_GetIdContoAttivo

                        ' The order is fixed: reset the bill in the caller, delete the booking,
                        ' reload the grid, then select the same bill again.
                        CType(_chiamante, A010_Principale).A180_MapTouch1_MAPTOUCH_Reset_Conto(NUMEROCONTO)

                        Elimina_Prenotazione(ID)

                        _DT_Asporto = Nothing
                        _DT_Asporto = Get_DT_Asporto(AppParameters.Radice.ToUpper(), AppParameters.Azienda.ToUpper())
                        _dgvAsporto.DataSource = _DT_Asporto

                        CType(_chiamante, A010_Principale).A180_MapTouch1_MAPTOUCH_Seleziona_Conto(NUMEROCONTO)

                    End If

                Case Else
                    ' A click on any other column selects the booking's bill in the caller and
                    ' closes the form.
                    CType(_chiamante, A010_Principale).A180_MapTouch1_MAPTOUCH_Seleziona_Conto(NUMEROCONTO)
                    Me.Close()

            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode), True)
        End Try
    End Sub

#End Region

End Class
