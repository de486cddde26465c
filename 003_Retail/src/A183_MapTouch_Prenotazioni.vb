' Shows and edits table bookings for a touch table map. A grid lists the rows returned by a stored
' procedure under one of three filters. The form lets the operator enter a booking, seat walk-in
' customers on the table picked on the map, assign, seat, move or delete listed rows, and print
' table cards or a report. Each database step opens its own connection from GestioneDB.CNS, runs
' one stored procedure and closes it in a Finally block; after each change the grid is reloaded
' through Get_DT_Prenotazioni and rebound. The map's table arrives as _pulsante in the
' constructor, and seating and bill changes are pushed back to the calling form, which must be an
' A180_MapTouch.
Imports System.Drawing.Printing
Public Class A183_MapTouch_Prenotazioni
    ''' <summary>
    ''' Rescaler created in the constructor from this form, the sizes 1024x768 and 924x630 and the
    ''' MDI offsets; it is disposed and cleared when the form closes.
    ''' </summary>
    Dim _CLSrescaleForm As RidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "A183_MapTouch_Prenotazioni" 'IMPOSTARE SEMPRE IL NOME DELLA FORM AL NOME DELLA CLASSE
    Private Const MSGPREFX As String = "XXXX" 'PREFISSO X KILL

    'GESTIONE PASSAGGIO DATI TRA FORM
    Dim _contenitoreMDI As Form = Nothing
    ''' <summary>
    ''' Each DirectCast to A180_MapTouch reads this field; if the caller is of another type, those
    ''' actions throw and end in the Catch message.
    ''' </summary>
    Dim _chiamante As Object = Nothing 'oggetto contenente il riferimento alla form chiamante, in modo da poter eseguire azioni da QUA verso QUELLA
    Dim _offsetMDIX As Decimal = 0 'offset x della form nel MDI parent
    Dim _offsetMDIY As Decimal = 0 'offset y della form nel MDI parent
    Dim _numeroGruppo As Byte = 1 'il numero del gruppo degli oggetti della mappa che si vuole visualizzare
    ''' <summary>
    ''' Read for selezionato and label2 by the table actions; label2 is the table number written to
    ''' the database, and GetOGGETTIMAPPE may replace a Nothing label with an empty string.
    ''' </summary>
    Dim _pulsante As MapTouch.PULSANTE 'pulsante cliccato per aprire la form
    ''' <summary>
    ''' Last loaded booking rows, bound to the grid; the timer compares this table with a fresh
    ''' query to decide whether to rebind.
    ''' </summary>
    Dim _DT_Prenotazioni As DataTable = Nothing
    ''' <summary>
    ''' Range given by the caller and used only for printing: it is passed to SP_MAP_STAMPE and to
    ''' the report as dataInizio and dataFine. The grid query does not read it.
    ''' </summary>
    Dim _prenotazioniDAL As DateTime = Now
    Dim _prenotazioniAL As DateTime = Now
    ''' <summary>
    ''' Date part of a new booking; the time comes from _ora and _minuti, and the two are joined
    ''' only in _btnInserisciPrenotazione_Click.
    ''' </summary>
    Dim _dataPrenotazione As DateTime = Now
    ''' <summary>
    ''' Hour 0-23 and minute of a new booking; the step buttons move minutes in quarters, while ORE
    ''' and MINUTI accept any Byte.
    ''' </summary>
    Dim _ora As Byte = 0
    Dim _minuti As Byte = 0

    Public Property DATA_PRENOTAZIONE() As DateTime
        Get
            Return _dataPrenotazione
        End Get
        Set(ByVal value As DateTime)
            _dataPrenotazione = value
            ' Builds the Italian label from the day-of-week and month names. DayOfWeek and Month
            ' convert implicitly to the Byte parameters, so a Saturday in March reads "Sabato
            ' <day> Marzo <year>". The time of day is kept only in the stored value.
            _lblData.Text = GetNomeGiorno(value.DayOfWeek()) + " " + value.Day.ToString() + " " + GetNomeMese(value.Month()) + " " + value.Year.ToString()
        End Set
    End Property


    ''' <summary>
    ''' Maps month numbers 1-12 to their Italian names; any other number leaves the empty string.
    ''' </summary>
    Private Function GetNomeMese(ByVal numero As Byte) As String
        Dim descrizione As String = ""
        Try
            Select Case numero
                Case 1
                    descrizione = "Gennaio"
                Case 2
                    descrizione = "Febbraio"
                Case 3
                    descrizione = "Marzo"
                Case 4
                    descrizione = "Aprile"
                Case 5
                    descrizione = "Maggio"
                Case 6
                    descrizione = "Giugno"
                Case 7
                    descrizione = "Luglio"
                Case 8
                    descrizione = "Agosto"
                Case 9
                    descrizione = "Settembre"
                Case 10
                    descrizione = "Ottobre"
                Case 11
                    descrizione = "Novembre"
                Case 12
                    descrizione = "Dicembre"
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
        Return descrizione
    End Function

    ''' <summary>
    ''' Numbering follows DayOfWeek, with Sunday as 0 and Saturday as 6, so the setter can pass
    ''' value.DayOfWeek directly; a number above 6 returns an empty string.
    ''' </summary>
    Private Function GetNomeGiorno(ByVal numero As Byte) As String
        Dim descrizione As String = ""
        Try
            Select Case numero
                Case 1
                    descrizione = "Lunedì"
                Case 2
                    descrizione = "Martedì"
                Case 3
                    descrizione = "Mercoledì"
                Case 4
                    descrizione = "Giovedi"
                Case 5
                    descrizione = "Venerdì"
                Case 6
                    descrizione = "Sabato"
                Case 0
                    descrizione = "Domenica"
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
        Return descrizione
    End Function

    Private Sub _lblData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblData.Click
        Try
            ' The selector receives this form and the current date; DATA_PRENOTAZIONE is the
            ' public property on this form that refreshes the date label whenever it is set.
            Dim SELETTORE As New V025_CommonDataSelector(Me, Nothing, 0, 0, DATA_PRENOTAZIONE)
            SELETTORE.ShowDialog(Me)
            SELETTORE.Dispose()
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the form for one map group and one clicked table button; PRENO_DAL and PRENO_AL only
    ''' set the print range.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal numeroGruppo As Byte, ByVal pulsante As MapTouch.PULSANTE, ByVal PRENO_DAL As DateTime, ByVal PRENO_AL As DateTime)
        Try
            InitializeComponent()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                ' Fixed design size and position; the same 924x630 size is passed to the rescaler
                ' below.
                .Width = 924
                .Height = 630
                .Font = New Font(.Font.FontFamily, System.Convert.ToSingle(8.25D), .Font.Style)
                .Location = New Point(37, 34)

                'se è stata chiamata nel contenitore MDI...
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    'se non è stata chiamata nel contenitore MDI...
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If

                ' Title height and border width are increased by the MDI offsets, so this call
                ' must come after the offsets are final.
                _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 924, 630)

            End With

            CaricaImmagini()
            CaricaTesti()

            If _VG_errMode = enErrorMode.eM_Debug Then
            End If

            With Me
                ' Group and table must be stored before Get_DT_Prenotazioni below, which reads
                ' both to build its filter.
                ._numeroGruppo = numeroGruppo
                ._pulsante = pulsante
                ' The single-table filter needs a table selected on the map, so it is disabled
                ' when none is.
                _rdbSoloTavoloSelezionato.Enabled = _pulsante.selezionato
            End With

            ' Clears the entry fields, then runs the first grid load; the timer is started only
            ' after the first table is bound.
            ResetCampiPrenotazione()
            _DT_Prenotazioni = Nothing
            _DT_Prenotazioni = Get_DT_Prenotazioni(Retail.AppParameters.Radice.ToUpper, Retail.AppParameters.Azienda.ToUpper)
            _dgvPrenotazioni.DataSource = _DT_Prenotazioni
            _timerAggiorna.Enabled = True

            ' The print range is stored last; the grid load above does not depend on it.
            _prenotazioniDAL = PRENO_DAL
            _prenotazioniAL = PRENO_AL
            ' The delete-all button shows only for operators allowed to delete tables; the grid's
            ' delete column checks the same permission on each click.
            _btnFORMAT.Visible = Retail.Operatore._permessi.RISTO_ELIMINA_TAVOLO
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    Private Sub CaricaImmagini()

        Try
            With Me
            End With
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaTesti()

        Try
            With Me
                .Text = "   Prenotazioni Tavolo"
            End With
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' The rescaler is released first; a false result from Clean_GC is turned into an
            ' exception so it reaches the error message.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            If Not F_Application.Clean_GC Then Throw New Exception("Error on cleaning GC.")
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click

        Try
            Me.Close()
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Restores the defaults for a new booking: blank name and client code, 2 people, today's date
    ''' and a time two hours ahead on the hour.
    ''' </summary>
    Private Sub ResetCampiPrenotazione()
        Try
            _lblNomePrenotazione.Text = ""
            _lblCodiceClienteNoto.Text = ""
            _lblPersone.Text = 2
            DATA_PRENOTAZIONE = Now.Date
            ' Two hours ahead of the current hour, wrapping past midnight: at 23:10 this gives 1,
            ' at 21:50 it gives 23. The date stays today in both cases.
            _ora = (Now.Hour + 2) Mod 24
            _minuti = 0
            ' Minutes always show two digits and the hour has no padding, so 9 and 0 give "9:00".
            _lblOrario.Text = _ora.ToString + ":" + Format(_minuti, "00")

        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    Private Sub _lblNomePrenotazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblNomePrenotazione.Click
        Dim SELETTORE As V014_CommonKeyboard

        Try
            ' The keyboard gets the current text as its start value and the label itself as its
            ' target; the caller form is passed as owner instead of this one.
            SELETTORE = New V014_CommonKeyboard(_chiamante, Nothing, 0, 0, _lblNomePrenotazione.Text, "", _lblNomePrenotazione)
            SELETTORE.ShowDialog()
            SELETTORE.Dispose()
            ' Focus moves to the insert button once the name has been entered.
            _btnInserisciPrenotazione.Focus()
            SELETTORE = Nothing

        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Numeric keypad used for the person count here and in _btnInserimentoDiretto_Click; its
    ''' events only fill the two buffers below, which the caller reads after ShowDialog returns.
    ''' </summary>
    Friend WithEvents _tastNum As V006_CommonKeypad
    Private _bufferTastierino As Decimal
    Private _bufferAnnulloTastierino As Boolean
    ''' <summary>
    ''' Keeps the confirmed value. The click handlers reset the buffer to 0 before opening the
    ''' keypad, so 0 afterwards means either nothing was confirmed or 0 was entered.
    ''' </summary>
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try
            _bufferTastierino = valore
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        Try
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Flags a cancel so the caller keeps the current value unchanged.
    ''' </summary>
    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            _bufferAnnulloTastierino = True
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub _lblPersone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblPersone.Click
        Try
            _bufferTastierino = 0
            _bufferAnnulloTastierino = False
            ' The keypad starts from the label's value; CInt throws if the label holds no number,
            ' and the Catch reports it.
            _tastNum = New V006_CommonKeypad(Me.ParentForm, "Numero persone", CInt(_lblPersone.Text), False, False, False, 0, True)
            _tastNum.ShowDialog()
            _tastNum = Nothing

            If Not _bufferAnnulloTastierino Then
                ' A zero count becomes 1, and a cancel keeps the old text. A fractional value is
                ' shown as typed and is converted to Byte only when the booking is inserted.
                If _bufferTastierino = 0 Then _bufferTastierino = 1
                _lblPersone.Text = _bufferTastierino.ToString
            End If
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Steps the time forward by a quarter hour: 10:45 becomes 11:00 and 23:45 wraps to 0:00. A
    ''' minute value not on a quarter, possible through MINUTI, snaps to :00 of the same hour.
    ''' </summary>
    Private Sub _btnIncOrario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnIncOrario.Click
        Try
            Select Case _minuti
                Case 0
                    _minuti = 15
                Case 15
                    _minuti = 30
                Case 30
                    _minuti = 45
                Case 45
                    _minuti = 0
                    If _ora = 23 Then
                        _ora = 0
                    Else
                        _ora += 1
                    End If

                Case Else
                    _minuti = 0
            End Select
            _lblOrario.Text = _ora.ToString + ":" + Format(_minuti, "00")


        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Steps back by a quarter hour: 11:00 becomes 10:45 and 0:00 wraps to 23:45. Off-quarter
    ''' minutes snap to :00 of the same hour, so 10:20 gives 10:00.
    ''' </summary>
    Private Sub _btnDecOrario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnDecOrario.Click
        Try
            Select Case _minuti
                Case 0
                    _minuti = 45
                    If _ora = 0 Then
                        _ora = 23
                    Else
                        _ora -= 1
                    End If
                Case 15
                    _minuti = 0
                Case 30
                    _minuti = 15
                Case 45
                    _minuti = 30
                Case Else
                    _minuti = 0
            End Select
            _lblOrario.Text = _ora.ToString + ":" + Format(_minuti, "00")

        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub _lblOrario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblOrario.Click
        Try
            ' The selector receives this form and the current hour and minute; ORE and MINUTI are
            ' the public setters on this form that update the fields and the label.
            Dim SELETTORE As New V021_CommonTimeSelector2(Me, Nothing, 0, 0, _ora, _minuti)
            SELETTORE.ShowDialog(Me)
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Validates and stores one booking, then closes the form.
    ''' </summary>
    Private Sub _btnInserisciPrenotazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnInserisciPrenotazione.Click

        Try
            ' A name is required; a blank or spaces-only name stops here with a message.
            If _lblNomePrenotazione.Text.Trim = "" Then
                Msg.Info("Inserire il nome di chi prenota")
                Exit Sub
            End If
            ' The date comes from DATA_PRENOTAZIONE and the time from _ora and _minuti, with
            ' seconds at 0. Today with 20 and 30 gives today at 20:30, which is rejected if that
            ' moment has already passed.
            Dim dataPrenotazione As New DateTime(DATA_PRENOTAZIONE.Year, DATA_PRENOTAZIONE.Month, DATA_PRENOTAZIONE.Day, _ora, _minuti, 0)
            If dataPrenotazione < Now() Then
                Msg.Info("Impossibile effettuare prenotazioni retroattive")
                Exit Sub
            End If

            ' With a table selected on the map, the row is stored with state 1 and that table
            ' number; otherwise it gets state 0 and no table, and the grid's column 5 can later
            ' assign one to it.
            Dim STATO As Integer = 0
            Dim numeroTavolo As String = ""
            If _pulsante.selezionato Then
                STATO = 1
                numeroTavolo = _pulsante.label2
            End If
            ' The persons label text converts implicitly to the Byte parameter, and the booking
            ' time is also passed as opening and closing time.
            Insert_Prenotazione(Retail.AppParameters.Radice.ToUpper, Retail.AppParameters.Azienda.ToUpper, dataPrenotazione, _lblNomePrenotazione.Text, _lblCodiceClienteNoto.Text, _lblPersone.Text, numeroTavolo, STATO, dataPrenotazione, dataPrenotazione)
            ResetCampiPrenotazione()
            _DT_Prenotazioni = Nothing
            _DT_Prenotazioni = Get_DT_Prenotazioni(Retail.AppParameters.Radice.ToUpper, Retail.AppParameters.Azienda.ToUpper)
            _dgvPrenotazioni.DataSource = _DT_Prenotazioni
            Me.Close()
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' Seats walk-in customers on the map's selected table without a name. The button that raised
    ''' the event is identified by its Name, and the X button asks for the count on the keypad,
    ''' starting at 5.
    ''' </summary>
    Private Sub _btnInserimentoDiretto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim STATO As Integer = 2
            Dim numeroTavolo As String = ""
            ' A table must be selected before any count is used.
            If Not _pulsante.selezionato Then
                Msg.Info("Selezionare prima un tavolo dalla mappa")
                Exit Sub
            End If
            numeroTavolo = _pulsante.label2
            Select Case CType(sender, Control).Name
                Case "_btn1Diretto"
                    InserimentoDiretto(1)
                Case "_btn2Diretti"
                    InserimentoDiretto(2)
                Case "_btn3Diretti"
                    InserimentoDiretto(3)
                Case "_btn4Diretti"
                    InserimentoDiretto(4)
                Case "_btnXDiretti"
                    _bufferTastierino = 0
                    _bufferAnnulloTastierino = False
                    _tastNum = New V006_CommonKeypad(Me.ParentForm, "Numero persone", 5, False, False, False, 0, True)
                    _tastNum.ShowDialog()
                    _tastNum = Nothing

                    If Not _bufferAnnulloTastierino Then
                        If _bufferTastierino = 0 Then _bufferTastierino = 1
                        ' Convert.ToByte rounds a fractional count to a whole number and throws
                        ' above 255; the Catch reports that error.
                        InserimentoDiretto(Convert.ToByte(_bufferTastierino))
                    End If
            End Select
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Stores an immediate state 2 row for the selected table, named CLIENTE GENERICO and timed
    ''' now. It then tells the caller to reset that table's bill and set the cover count, and closes
    ''' the form.
    ''' </summary>
    Private Sub InserimentoDiretto(ByVal numeroPersone As Byte)
        Try
            Dim stato As Integer = 2
            Dim numeroTavolo As String = _pulsante.label2
            ' A busy table stops the insert. Check_Tavolo_Libero also answers false when its query
            ' fails, so an error shows the same "occupied" message.
            If Not Check_Tavolo_Libero(Retail.AppParameters.Radice.ToUpper, Retail.AppParameters.Azienda.ToUpper, numeroTavolo) Then
                Msg.Info("Il tavolo risulta già occupato")
                Exit Sub
            End If
            Insert_Prenotazione(Retail.AppParameters.Radice.ToUpper, Retail.AppParameters.Azienda.ToUpper, Now, "CLIENTE GENERICO", "", numeroPersone, numeroTavolo, stato, Now, Now)
            ' Both calls need the caller to be an A180_MapTouch. They run even when
            ' Insert_Prenotazione has reported an error, because it does not rethrow.
            DirectCast(_chiamante, A180_MapTouch).GeneraEvento_MAPTOUCH_Reset_Conto(numeroTavolo)
            DirectCast(_chiamante, A180_MapTouch).ImpostaCopertiSuScontrino(numeroPersone)
            Me.Close()
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the grid rows from SP_MAP_STATO_TAVOLI_SELECT under the radio filter. On an error the
    ''' message is shown and the table is returned empty or as far as it was filled.
    ''' </summary>
    Private Function Get_DT_Prenotazioni(ByVal codiceCliente As String, ByVal codiceAzienda As String) As DataTable
        Dim cn As New SqlClient.SqlConnection
        Dim dt As New DataTable("PRENOTAZIONI")
        Try
            ' The defaults 0 and an empty string are sent when no filter applies. The current-map
            ' option sends only the group number, and the single-table option sends only the table
            ' number.
            Dim FILTRO_GRUPPOTOUCH As Byte = 0
            Dim FILTRO_NUMEROTAVOLO As String = ""
            If _rdbMappaCorrente.Checked Then
                FILTRO_GRUPPOTOUCH = _numeroGruppo
            ElseIf _rdbSoloTavoloSelezionato.Checked Then
                FILTRO_NUMEROTAVOLO = _pulsante.label2
            End If
            cn.ConnectionString = GestioneDB.CNS
            cn.Open()
            ' VB array bounds are inclusive, so PAR(3) holds four parameters.
            Dim PAR(3) As SqlClient.SqlParameter
            PAR(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            PAR(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            PAR(2) = GestioneDB.GetPar__IN("@FILTRO_GRUPPOTOUCH", FILTRO_GRUPPOTOUCH, SqlDbType.TinyInt)
            PAR(3) = GestioneDB.GetPar__IN("@FILTRO_NUMEROTAVOLO", FILTRO_NUMEROTAVOLO, SqlDbType.NVarChar, 50)
            GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_MAP_STATO_TAVOLI_SELECT", PAR, dt)
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        Finally
            ' The connection is closed on success and on failure alike.
            GestioneDB.KillConn(cn)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Writes one row through SP_MAP_STATO_TAVOLI_INSERT. Errors are reported here and not
    ''' rethrown, so callers go on with their next step.
    ''' </summary>
    Private Sub Insert_Prenotazione(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal dataPrenotazione As DateTime, ByVal nomePrenotazione As String, ByVal codCliente As String, ByVal postiPrenotati As Byte, ByVal numeroTavolo As String, ByVal statoPrenotazione As Byte, ByVal dataApertura As DateTime, ByVal dataChiusura As DateTime)
        Dim cn As New SqlClient.SqlConnection
        Try

            cn.ConnectionString = GestioneDB.CNS
            cn.Open()
            Dim PAR(9) As SqlClient.SqlParameter
            PAR(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            PAR(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            ' SmallDateTime stores values to the minute, so the seconds of Now used by direct
            ' seating are rounded away.
            PAR(2) = GestioneDB.GetPar__IN("@DATAPRENOTAZIONE", dataPrenotazione, SqlDbType.SmallDateTime)
            PAR(3) = GestioneDB.GetPar__IN("@NOMEPRENOTAZIONE", nomePrenotazione, SqlDbType.VarChar, 100)
            ' The client code takes up to 16 characters and is blank when no known client was
            ' picked.
            PAR(4) = GestioneDB.GetPar__IN("@CODCLIENTE", codCliente, SqlDbType.NChar, 16)
            PAR(5) = GestioneDB.GetPar__IN("@POSTIPRENOTATI", postiPrenotati, SqlDbType.TinyInt)
            PAR(6) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
            PAR(7) = GestioneDB.GetPar__IN("@STATOPRENOTAZIONE", statoPrenotazione, SqlDbType.TinyInt)
            PAR(8) = GestioneDB.GetPar__IN("@DATAAPERTURA", dataApertura, SqlDbType.SmallDateTime)
            PAR(9) = GestioneDB.GetPar__IN("@DATACHIUSURA", dataChiusura, SqlDbType.SmallDateTime)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_MAP_STATO_TAVOLI_INSERT", PAR, 0)
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Gives a table number to an existing row by its ID; it is used for state 0 rows stored
    ''' without a table.
    ''' </summary>
    Private Sub Assegna_tavolo(ByVal ID As Int64, ByVal numeroTavolo As String)
        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS
            cn.Open()
            Dim PAR(1) As SqlClient.SqlParameter
            PAR(0) = GestioneDB.GetPar__IN("@ID", ID, SqlDbType.BigInt)
            PAR(1) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_MAP_STATO_TAVOLI_ASSEGNA_TAVOLO", PAR, 0)
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Passes the row ID and its table to SP_MAP_STATO_TAVOLI_OCCUPA_TAVOLO when a booked row is
    ''' seated.
    ''' </summary>
    Private Sub Occupa_tavolo(ByVal ID As Int64, ByVal numeroTavolo As String)
        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS
            cn.Open()
            Dim PAR(1) As SqlClient.SqlParameter
            PAR(0) = GestioneDB.GetPar__IN("@ID", ID, SqlDbType.BigInt)
            PAR(1) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_MAP_STATO_TAVOLI_OCCUPA_TAVOLO", PAR, 0)
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Moves an existing row to another table number; each caller decides beforehand whether the
    ''' target must be free.
    ''' </summary>
    Private Sub Sposta_tavolo(ByVal ID As Int64, ByVal numeroTavolo As String)
        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS
            cn.Open()
            Dim PAR(1) As SqlClient.SqlParameter
            PAR(0) = GestioneDB.GetPar__IN("@ID", ID, SqlDbType.BigInt)
            PAR(1) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_MAP_STATO_TAVOLI_SPOSTA_TAVOLO", PAR, 0)
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes one row by ID; for rows with an open bill, callers reset that bill on the caller
    ''' form first.
    ''' </summary>
    Private Sub Elimina_Prenotazione(ByVal ID As Int64)
        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS
            cn.Open()
            Dim PAR(0) As SqlClient.SqlParameter
            PAR(0) = GestioneDB.GetPar__IN("@ID", ID, SqlDbType.BigInt)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_MAP_STATO_TAVOLI_ELIMINA_PRENOTAZIONE", PAR, 0)
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    Private Function Check_Tavolo_Libero(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal numeroTavolo As String) As Boolean
        Dim cn As New SqlClient.SqlConnection
        Dim tavoloLibero As Boolean = False
        Try

            cn.ConnectionString = GestioneDB.CNS
            cn.Open()
            Dim PAR(3) As SqlClient.SqlParameter
            PAR(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            PAR(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            PAR(2) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
            ' Output parameter seeded with False; its value is read after the procedure has run.
            PAR(3) = GestioneDB.GetPar_OUT("@OK", False, SqlDbType.Bit)
            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_MAP_STATO_TAVOLI_CHECK_TAVOLO_LIBERO", PAR, 0)
            If PAR(3).Value Then tavoloLibero = True

        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.KillConn(cn)
        End Try
        Return tavoloLibero
    End Function

    ''' <summary>
    ''' Columns 5, 6 and 7 act as commands on the clicked row, and the row's state chooses what each
    ''' one does; single and double clicks are both bound here. Header clicks (row -1) are ignored,
    ''' and clicks on other columns do nothing.
    ''' </summary>
    Private Sub _dgvPrenotazioni_CellMouseClickDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgvPrenotazioni.CellMouseClick, _dgvPrenotazioni.CellMouseDoubleClick

        Try
            If e.RowIndex < 0 Then Exit Sub

            ' Row values are read by column name: Column9 is the ID, Column13 the state, Column3
            ' the people count used as covers and Column14 the client code.
            Dim ID As Int64 = CLng(_dgvPrenotazioni.Rows(e.RowIndex).Cells("Column9").Value)
            Dim STATO As Byte = CByte(_dgvPrenotazioni.Rows(e.RowIndex).Cells("Column13").Value)
            Dim numero As Integer = CInt(_dgvPrenotazioni.Rows(e.RowIndex).Cells("Column3").Value)
            Dim CLIENTE As String = CStr(_dgvPrenotazioni.Rows(e.RowIndex).Cells("Column14").Value)

            Dim indiceColonna As Integer = e.ColumnIndex
            Select Case e.ColumnIndex
                ' Column 5: a state 0 row receives the table selected on the map, and a state 1
                ' row is seated on its own table.
                Case 5
                    Select Case STATO
                        Case 0
                            Dim numeroTavolo As String = ""
                            If Not _pulsante.selezionato Then
                                Msg.Info("Selezionare prima un tavolo dalla mappa")
                                Exit Sub
                            End If
                            numeroTavolo = _pulsante.label2
                            Assegna_tavolo(ID, numeroTavolo)
                            _DT_Prenotazioni = Nothing
                            _DT_Prenotazioni = Get_DT_Prenotazioni(Retail.AppParameters.Radice.ToUpper, Retail.AppParameters.Azienda.ToUpper)
                            _dgvPrenotazioni.DataSource = _DT_Prenotazioni
                        Case 1
                            'cerco occupare
                            Dim DATAPRENOTAZIONE As DateTime = CDate(_dgvPrenotazioni.Rows(e.RowIndex).Cells("Column10").Value)
                            Dim DATAINIZIO As DateTime
                            ' The service day starts at 06:00. A booking at 01:30 belongs to the
                            ' previous day's 06:00 start, while one at 06:00 or later belongs to
                            ' its own day. Both branches build 06:00, and the early branch then
                            ' steps back one day.
                            If DATAPRENOTAZIONE.Hour >= 6 Then
                                DATAINIZIO = New DateTime(DATAPRENOTAZIONE.Year, DATAPRENOTAZIONE.Month, DATAPRENOTAZIONE.Day, 6, 0, 0)
                            Else
                                DATAINIZIO = New DateTime(DATAPRENOTAZIONE.Year, DATAPRENOTAZIONE.Month, DATAPRENOTAZIONE.Day, 6, 0, 0)
                                DATAINIZIO = DateAdd(DateInterval.Day, -1, DATAINIZIO)
                            End If
                            ' The booking's service-day start is compared with the current
                            ' service-day start, found by the same 06:00 rule. Only bookings whose
                            ' service day is the current one can be seated;
                            ' any other date stops with a message.
                            Dim ADESSO As DateTime = Now
                            Dim INIZIOOGGI As New DateTime(ADESSO.Year, ADESSO.Month, ADESSO.Day, 6, 0, 0)
                            If ADESSO.Hour < 6 Then INIZIOOGGI = DateAdd(DateInterval.Day, -1, INIZIOOGGI)
                            If INIZIOOGGI <> DATAINIZIO Then
                                Msg.Info("La prenotazione non è per oggi")
                                Exit Sub
                            End If
                            ' Seating uses the table stored on the row (Column4), not the one
                            ' selected on the map, and that table must be free.
                            Dim numeroTavolo As String = CStr(_dgvPrenotazioni.Rows(e.RowIndex).Cells("Column4").Value)
                            If Not Check_Tavolo_Libero(Retail.AppParameters.Radice.ToUpper, Retail.AppParameters.Azienda.ToUpper, numeroTavolo) Then
                                Msg.Info("Il tavolo risulta già occupato")
                                Exit Sub
                            End If
                            ' After the row is marked seated, the caller clears that table's bill,
                            ' sets covers from Column3 and, when the row has a client code,
                            ' selects that client.
                            Occupa_tavolo(ID, numeroTavolo)
                            DirectCast(_chiamante, A180_MapTouch).GeneraEvento_MAPTOUCH_Reset_Conto(numeroTavolo)
                            DirectCast(_chiamante, A180_MapTouch).ImpostaCopertiSuScontrino(numero)
                            If CLIENTE.Trim <> "" Then DirectCast(_chiamante, A180_MapTouch).GeneraEvento_MAPTOUCH_Seleziona_Cliente(CLIENTE)
                            _DT_Prenotazioni = Nothing
                            _DT_Prenotazioni = Get_DT_Prenotazioni(Retail.AppParameters.Radice.ToUpper, Retail.AppParameters.Azienda.ToUpper)
                            _dgvPrenotazioni.DataSource = _DT_Prenotazioni
                        Case Else
                            'Non deve mai arrivare qua
                    End Select
                ' Column 6 moves a row to the map's selected table; state 0 rows are ignored.
                Case 6
                    Select Case STATO
                        Case 0
                            Exit Sub
                        Case 1
                            Dim numeroTavolo As String = ""
                            If Not _pulsante.selezionato Then
                                Msg.Info("Selezionare prima un tavolo dalla mappa")
                                Exit Sub
                            End If
                            numeroTavolo = _pulsante.label2
                            ' A state 1 row is moved after confirmation, without checking whether
                            ' the target table is free.
                            If Msg.Question("Spostare la prenotazione attuale al tavolo " & numeroTavolo & "?") Then
                                Sposta_tavolo(ID, numeroTavolo)
                                _DT_Prenotazioni = Nothing
                                _DT_Prenotazioni = Get_DT_Prenotazioni(Retail.AppParameters.Radice.ToUpper, Retail.AppParameters.Azienda.ToUpper)
                                _dgvPrenotazioni.DataSource = _DT_Prenotazioni
                            End If
                        ' State 2: the target must be free. After confirmation, the bills of the
                        ' old table (Column4) and of the new one are both reset before the row
                        ' moves.
                        Case 2
                            Dim numeroTavolo As String = ""
                            If Not _pulsante.selezionato Then
                                Msg.Info("Selezionare prima un tavolo dalla mappa")
                                Exit Sub
                            End If
                            numeroTavolo = _pulsante.label2
                            If Not Check_Tavolo_Libero(Retail.AppParameters.Radice.ToUpper, Retail.AppParameters.Azienda.ToUpper, numeroTavolo) Then
                                Msg.Info("Il tavolo risulta già occupato")
                                Exit Sub
                            End If
                            If Msg.Question("Spostare la prenotazione attuale al tavolo " & numeroTavolo & "?" & vbCrLf & "(Il conto associato al tavolo attuale verrà azzerato)") Then
                                DirectCast(_chiamante, A180_MapTouch).GeneraEvento_MAPTOUCH_Reset_Conto(CStr(_dgvPrenotazioni.Rows(e.RowIndex).Cells("Column4").Value))
                                DirectCast(_chiamante, A180_MapTouch).GeneraEvento_MAPTOUCH_Reset_Conto(numeroTavolo)
                                Sposta_tavolo(ID, numeroTavolo)
                                _DT_Prenotazioni = Nothing
                                _DT_Prenotazioni = Get_DT_Prenotazioni(Retail.AppParameters.Radice.ToUpper, Retail.AppParameters.Azienda.ToUpper)
                                _dgvPrenotazioni.DataSource = _DT_Prenotazioni
                            End If
                        Case Else
                            'Non deve mai arrivare qua
                    End Select
                Case 7
                    ' Column 7 deletes, and is allowed only for operators with the table-delete
                    ' permission.
                    If Retail.Operatore._permessi.RISTO_ELIMINA_TAVOLO = False Then
                        Msg.Info("Utente non abilitato.")
                        Exit Sub
                    End If

                    Select Case STATO
                        ' A state 0 or 1 row is deleted after one confirmation.
                        Case 0, 1
                            If Msg.Question("Eliminare definitivamente la prenotazione?") Then
                                Elimina_Prenotazione(ID)
                                _DT_Prenotazioni = Nothing
                                _DT_Prenotazioni = Get_DT_Prenotazioni(Retail.AppParameters.Radice.ToUpper, Retail.AppParameters.Azienda.ToUpper)
                                _dgvPrenotazioni.DataSource = _DT_Prenotazioni
                            End If

                        ' A state 2 row first has its table's bill reset on the caller, then is
                        ' deleted.
                        Case 2
                            If Msg.Question("Eliminare definitivamente il conto del tavolo?") Then
                                DirectCast(_chiamante, A180_MapTouch).GeneraEvento_MAPTOUCH_Reset_Conto(CStr(_dgvPrenotazioni.Rows(e.RowIndex).Cells("Column4").Value))
                                Elimina_Prenotazione(ID)
                                _DT_Prenotazioni = Nothing
                                _DT_Prenotazioni = Get_DT_Prenotazioni(Retail.AppParameters.Radice.ToUpper, Retail.AppParameters.Azienda.ToUpper)
                                _dgvPrenotazioni.DataSource = _DT_Prenotazioni
                            End If


                    End Select
                Case Else
                    'NULLA
            End Select

        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' After one confirmation, deletes each row the grid shows and resets the bill of each state 2
    ''' row; an empty grid stops at once.
    ''' </summary>
    Private Sub _btnFORMAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnFORMAT.Click

        Try
            If _dgvPrenotazioni.RowCount = 0 Then Exit Sub

            If Msg.Question("SI CONFERMA L'ELIMINAZIONE DI TUTTE LE PRENOTAZIONI E TUTTI I CONTI APERTI PRESENTI?" & vbCrLf & "ATTENZIONE! L'OPERAZIONE NON E' REVERSIBILE.") = False Then
                Exit Sub
            End If

            ' Each pass deletes row 0 and reloads the grid, so the loop ends when the
            ' filtered query comes back empty, or when row 0 is still the same row as in the
            ' previous pass. Only rows visible under the current filter are
            ' removed.
            Dim ultimoID As Nullable(Of Int64) = Nothing
            While _dgvPrenotazioni.RowCount > 0

                Dim ID As Int64 = CLng(_dgvPrenotazioni.Rows(0).Cells("Column9").Value)
                If ultimoID.HasValue AndAlso ultimoID.Value = ID Then Exit While
                ultimoID = ID
                ' A state outside 0-2 skips the delete, so the next pass sees the same ID and the
                ' loop ends.
                Dim STATO As Byte = CByte(_dgvPrenotazioni.Rows(0).Cells("Column13").Value)
                Select Case STATO
                    Case 0, 1, 2
                        If STATO = 2 Then DirectCast(_chiamante, A180_MapTouch).GeneraEvento_MAPTOUCH_Reset_Conto(CStr(_dgvPrenotazioni.Rows(0).Cells("Column4").Value))
                        Elimina_Prenotazione(ID)
                        _DT_Prenotazioni = Nothing
                        _DT_Prenotazioni = Get_DT_Prenotazioni(Retail.AppParameters.Radice.ToUpper, Retail.AppParameters.Azienda.ToUpper)
                        _dgvPrenotazioni.DataSource = _DT_Prenotazioni
                    Case Else
                        'Non deve mai arrivare qua
                End Select
            End While
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Queries once to compare with the held table. Only when dataTablesAreEqual reports a
    ''' difference is the query run again and the result rebound, so unchanged data leave the grid
    ''' as it is.
    ''' </summary>
    Private Sub _timerAggiorna_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _timerAggiorna.Tick
        Try
            If GestioneDB.dataTablesAreEqual(_DT_Prenotazioni, Get_DT_Prenotazioni(Retail.AppParameters.Radice.ToUpper, Retail.AppParameters.Azienda.ToUpper)) Then
                'identici, non fare nulla
                Exit Sub
            End If
            _DT_Prenotazioni = Nothing
            _DT_Prenotazioni = Get_DT_Prenotazioni(Retail.AppParameters.Radice.ToUpper, Retail.AppParameters.Azienda.ToUpper)
            _dgvPrenotazioni.DataSource = _DT_Prenotazioni
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnClienteNoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnClienteNoto.Click
        Try
            ' The client picker opens only with the sell-to-clients permission; otherwise the
            ' click does nothing. It receives this form, whose NOME_PRENOTAZIONE and
            ' CODICE_CLIENTE are the public setters for the name and the code.
            If Retail.Operatore._permessi.VENDITA_VENDITAACLIENTI = True Then
                Dim SELETTORE As New B015_SelezioneCliente(Me, Nothing, 0, 0, False, "")
                SELETTORE.ShowDialog(Me)
            End If

        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Public WriteOnly Property NOME_PRENOTAZIONE() As String
        Set(ByVal value As String)
            ' The name is trimmed before it is shown and later inserted.
            _lblNomePrenotazione.Text = value.Trim
        End Set
    End Property
    Public WriteOnly Property CODICE_CLIENTE() As String
        Set(ByVal value As String)
            ' The code is kept as given and sent as @CODCLIENTE on insert.
            _lblCodiceClienteNoto.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Reuses the timer's compare-and-reload with the new filter. Switching options raises
    ''' CheckedChanged on both the old and the new button, so the check can run twice.
    ''' </summary>
    Private Sub FiltroCambiato(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rdbNessunFiltro.CheckedChanged, _rdbMappaCorrente.CheckedChanged, _rdbSoloTavoloSelezionato.CheckedChanged
        Try
            _timerAggiorna_Tick(Nothing, Nothing)
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Public WriteOnly Property ORE() As Byte
        Set(ByVal value As Byte)
            ' No range check: any Byte is shown, and a value above 23 throws when the booking
            ' DateTime is built at insert.
            _ora = value
            _lblOrario.Text = _ora.ToString + ":" + Format(_minuti, "00")
        End Set
    End Property

    Public WriteOnly Property MINUTI() As Byte
        Set(ByVal value As Byte)
            ' No range check here either: a value above 59 throws when the booking DateTime is
            ' built, and off-quarter values are snapped by the step buttons.
            _minuti = value
            _lblOrario.Text = _ora.ToString + ":" + Format(_minuti, "00")
        End Set
    End Property

    ''' <summary>
    ''' Loads the print rows once, then either prints one card per row on a chosen system printer or
    ''' opens a report over all the rows.
    ''' </summary>
    Private Sub _bn_Anteprima_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_Anteprima.Click
        Try

            Dim DattabelladellOggetto As DataTable = GetOGGETTIMAPPE() 'questa table contiene la prenotazione per ogni pulsante prenotato
            ' Cards need the place-card option and a non-blank printer. With the bookings option,
            ' or with no printer chosen, the report branch runs instead, and in the second case it
            ' uses the place-card template.
            If _rb_prenotazioni.Checked = False And Not _cmbStampantiDiSistema.Text.Trim = "" Then


                If Not IsNothing(DattabelladellOggetto) Then
                    If DattabelladellOggetto.Rows.Count > 0 Then
                        For Each RIGADELLPULSANTEprenotato As DataRow In DattabelladellOggetto.Rows
                            Dim _matriceDiStringheDaStampare As String() = Nothing

                            ' Each line grows the array by one slot and then fills that last slot;
                            ' every text goes through UniformaStringa with width 36, giving eleven
                            ' lines per card.
                            GestioneMatrici.aggiungiElementoMatriceStringhe(_matriceDiStringheDaStampare)
                            _matriceDiStringheDaStampare(UBound(_matriceDiStringheDaStampare)) = GestioneStringhe.UniformaStringa("  TAVOLO : " & RIGADELLPULSANTEprenotato("NUMEROTAVOLO"), 36, True)
                            GestioneMatrici.aggiungiElementoMatriceStringhe(_matriceDiStringheDaStampare)
                            _matriceDiStringheDaStampare(UBound(_matriceDiStringheDaStampare)) = GestioneStringhe.UniformaStringa("_______________________________________________________", 36, True)  'riga di scontrino
                            GestioneMatrici.aggiungiElementoMatriceStringhe(_matriceDiStringheDaStampare)
                            _matriceDiStringheDaStampare(UBound(_matriceDiStringheDaStampare)) = GestioneStringhe.UniformaStringa("             RISERVATO              ", 36, True)  'riga di scontrino
                            GestioneMatrici.aggiungiElementoMatriceStringhe(_matriceDiStringheDaStampare)
                            _matriceDiStringheDaStampare(UBound(_matriceDiStringheDaStampare)) = GestioneStringhe.UniformaStringa("   ", 36, True)  'riga di scontrino
                            GestioneMatrici.aggiungiElementoMatriceStringhe(_matriceDiStringheDaStampare)
                            _matriceDiStringheDaStampare(UBound(_matriceDiStringheDaStampare)) = GestioneStringhe.UniformaStringa("   ", 36, True)  'riga di scontrino
                            GestioneMatrici.aggiungiElementoMatriceStringhe(_matriceDiStringheDaStampare)
                            _matriceDiStringheDaStampare(UBound(_matriceDiStringheDaStampare)) = GestioneStringhe.UniformaStringa("  Sig. : " & RIGADELLPULSANTEprenotato("NOMEPRENOTAZIONE"), 36, True) 'scritta fissa
                            GestioneMatrici.aggiungiElementoMatriceStringhe(_matriceDiStringheDaStampare)
                            _matriceDiStringheDaStampare(UBound(_matriceDiStringheDaStampare)) = GestioneStringhe.UniformaStringa("  per    " & RIGADELLPULSANTEprenotato("POSTIPRENOTATI") & " Persone", 36, True) 'riga di scontrino
                            GestioneMatrici.aggiungiElementoMatriceStringhe(_matriceDiStringheDaStampare)

                            ' The time shows the hour without padding and two-digit minutes, for
                            ' example 20:05 or 9:00.
                            Dim dataprenotazione As DateTime = CDate(RIGADELLPULSANTEprenotato("DATAPRENOTAZIONE"))
                            Dim STRINGAPRENOTAZIONE As String = dataprenotazione.Hour & ":" & Format(dataprenotazione.Minute, "00")
                            _matriceDiStringheDaStampare(UBound(_matriceDiStringheDaStampare)) = GestioneStringhe.UniformaStringa("  Alle   " & STRINGAPRENOTAZIONE, 36, True) 'ScRITTA FISSA
                            GestioneMatrici.aggiungiElementoMatriceStringhe(_matriceDiStringheDaStampare)
                            _matriceDiStringheDaStampare(UBound(_matriceDiStringheDaStampare)) = GestioneStringhe.UniformaStringa("   ", 36, True)  'riga di scontrino
                            GestioneMatrici.aggiungiElementoMatriceStringhe(_matriceDiStringheDaStampare)
                            _matriceDiStringheDaStampare(UBound(_matriceDiStringheDaStampare)) = GestioneStringhe.UniformaStringa("_______________________________________________________", 36, True)   'riga di scontrino
                            GestioneMatrici.aggiungiElementoMatriceStringhe(_matriceDiStringheDaStampare)
                            _matriceDiStringheDaStampare(UBound(_matriceDiStringheDaStampare)) = GestioneStringhe.UniformaStringa("   ", 36, True) 'riga di scontrino

                            ' Each row is printed through its own StampanteSistema in Arial 16
                            ' bold, disposed by Using after printing.
                            Using Stampante As New StampanteSistema(_cmbStampantiDiSistema.Text, "Arial", 16, FontStyle.Bold, _matriceDiStringheDaStampare)
                                Stampante.Stampa()
                            End Using
                        Next
                    End If
                End If
            Else
                ' Three report parameters: the range given to the constructor and the owner name.
                Dim _arrayparam(2) As _Strutture.ParametroReport
                _arrayparam(0).NomeCampo = "dataInizio" 'CHIAVE
                _arrayparam(0).Valore = _prenotazioniDAL
                _arrayparam(1).NomeCampo = "dataFine" 'CHIAVE
                _arrayparam(1).Valore = _prenotazioniAL

                _arrayparam(2).NomeCampo = "nomeRagioneSociale" 'CHIAVE
                _arrayparam(2).Valore = AppParameters.Proprietario
                Dim DATASET_lordo As New DataSet("SETDATI")
                ' The table from GetOGGETTIMAPPE goes into the dataset as is; a new table is
                ' loaded on each click, so it does not already belong to another dataset.
                DATASET_lordo.Tables.Add(DattabelladellOggetto)
                Dim RPT As New NuovaReportViewer
                Dim _sFile_da_Aprire As String = ""
                Dim _sStampante As String = ""

                ' The template follows the option: a bookings list or place cards.
                If _rb_prenotazioni.Checked Then
                    _sFile_da_Aprire = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\Mappa_stampe_prenotazioni.rpt"
                Else
                    _sFile_da_Aprire = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\Mappa_stampe_segnaposti.rpt"
                End If

                ' An empty printer name is passed to the viewer.
                RPT.VisualizzaReport(_sFile_da_Aprire, _arrayparam, DATASET_lordo, _sStampante)
                RPT.ShowDialog(Me)
                RPT.Dispose()

            End If


        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Function GetOGGETTIMAPPE() As DataTable
        Dim cn As New SqlClient.SqlConnection
        Dim dt As New DataTable("RPT_STAMPA_MAPPE")
        Try
            cn.ConnectionString = GestioneDB.CNS
            cn.Open()
            Dim PAR(7) As SqlClient.SqlParameter
            PAR(0) = GestioneDB.GetPar__IN("@kcli", AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            PAR(1) = GestioneDB.GetPar__IN("@kazi", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            PAR(2) = GestioneDB.GetPar__IN("@dal", _prenotazioniDAL, SqlDbType.SmallDateTime)
            PAR(3) = GestioneDB.GetPar__IN("@al", _prenotazioniAL, SqlDbType.SmallDateTime)
            If _rb_prenotazioni.Checked Then
                PAR(4) = GestioneDB.GetPar__IN("@tipoStampa", 1, SqlDbType.Int)
            Else
                PAR(4) = GestioneDB.GetPar__IN("@tipoStampa", 2, SqlDbType.Int)
            End If

            If _rdbMappaCorrente.Checked Then
                PAR(5) = GestioneDB.GetPar__IN("@filtro", 1, SqlDbType.Int)
            ElseIf _rdbSoloTavoloSelezionato.Checked Then
                PAR(5) = GestioneDB.GetPar__IN("@filtro", 2, SqlDbType.Int)
            Else
                PAR(5) = GestioneDB.GetPar__IN("@filtro", 3, SqlDbType.Int)
            End If


            ' A Nothing table label is replaced by an empty string on _pulsante itself, so later
            ' reads also see the empty string.
            If IsNothing(_pulsante.label2) Then
                _pulsante.label2 = ""
            End If

            PAR(6) = GestioneDB.GetPar__IN("@tavolo", _pulsante.label2, SqlDbType.NVarChar, 50)
            ' The table and the group are sent whatever filter is chosen.
            PAR(7) = GestioneDB.GetPar__IN("@mappa", _numeroGruppo, SqlDbType.TinyInt)
            GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_MAP_STAMPE", PAR, dt)
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.KillConn(cn)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Refills the printer list with a blank first entry, so the default choice is no printer.
    ''' Errors are traced and rethrown to the caller.
    ''' </summary>
    Private Sub caricaListaStampantiInstallate()
        Try
            _cmbStampantiDiSistema.Text = ""
            _cmbStampantiDiSistema.Items.Clear()
            _cmbStampantiDiSistema.Items.Add("")
            For i As Integer = 0 To PrinterSettings.InstalledPrinters.Count - 1
                _cmbStampantiDiSistema.Items.Add(PrinterSettings.InstalledPrinters(i).ToString)
            Next
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Throw ex
        End Try
    End Sub

    Private Sub _rb_prenotazioni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rb_prenotazioni.CheckedChanged
        Try
            ' The printer list shows only for place cards and is reloaded each time it appears,
            ' which resets the choice to blank.
            _cmbStampantiDiSistema.Visible = Not _rb_prenotazioni.Checked
            If _cmbStampantiDiSistema.Visible Then caricaListaStampantiInstallate()

        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

End Class
