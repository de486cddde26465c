' Shows one calendar year as a 12-by-31 grid and lets the user pick a run of consecutive days. The
' user can drag across days, type a day count on a keypad dialog, or press the quick digit
' buttons. The selection is held twice: in _MATRICE_Periodo, one slot per day of the year, and in
' _dataDAL/_dataAL. INIZIALIZZA rebuilds the grid and the matrix from the dates, and
' VISUALIZZA_SELEZIONE repaints every day cell from the matrix and any drag in progress.
' GetDayByID and GetIDByDay convert between zero-based day-of-year positions and dates. Each
' committed change is pushed at once to the caller, cast to Z030_SELRILIA_Console, with the end
' passed as the day after the last selected one.
Imports System.ComponentModel
Partial Public Class Z033_SELRILIA_SelezionePeriodo
    ' ******************************************************************************
    ' SELRILIA FORM BASE
    ' Form di selezione base
    ' ******************************************************************************

    ' *** Definizioni per ridimensionare il form a runtime (da cancellare se non serve)
    Private _CLSrescaleForm As RidimensionamentoForm ' classe per ridimensionamento

    ' *** Eventuali altre variabili del form
    ' al di fuori di quelle che gestiscono le dimensioni 
    Const NOMEFORM As String = "Z033_SELRILIA_SelezionePeriodo"
    Const MSGPREFX As String = "????"


    ' *** Form contenitore MDI
    Private _contenitoreMDI As Form
    ''' <summary>
    ''' Cast to Z030_SELRILIA_Console on every commit.
    ''' </summary>
    Private _chiamante As Object

    ' *** Variabili indispensabili per il riposizionamento del form all'interno del
    '     del form MDI contenitore
    ' *** e per la gestione dei puntamenti dei controlli dinamici (se presenti)
    Private _offsetMDIX As Decimal
    Private _offsetMDIY As Decimal


    ''' <summary>
    ''' Selection map for the year in _anno: position 0 is 1 January and each later position is one
    ''' day on, up to 364 in a common year or 365 in a leap year. A 1 marks a selected day and a 0
    ''' an unselected one. INIZIALIZZA only sets 1s, so any code that changes the dates zeroes the
    ''' map first.
    ''' </summary>
    Private _MATRICE_Periodo As Short()
    ''' <summary>
    ''' Year shown by the grid, taken from _dataDAL in INIZIALIZZA; GetDayByID and GetIDByDay read
    ''' it for their leap-year test.
    ''' </summary>
    Private _anno As Integer
    ''' <summary>
    ''' Taken once at construction; the cell for this date shows a dot in place of its text.
    ''' </summary>
    Private _oggi As Date

    ''' <summary>
    ''' First and last selected day, both inclusive; the caller is instead given the day after
    ''' _dataAL as the end of the period.
    ''' </summary>
    Private _dataDAL As Date
    Private _dataAL As Date

    ''' <summary>
    ''' Keep the constructor's dates; _btnAnnulla_Click compares the current period with them and
    ''' restores them.
    ''' </summary>
    Private _dataDALbufferAnnulla As Date
    Private _dataALbufferAnnulla As Date

    ''' <summary>
    ''' Day-of-year positions of a mouse drag: _SEL_Start is where the button went down and
    ''' _SEL_Stop is the last valid cell entered. When _SEL_Start is -1 no drag is running, and
    ''' VISUALIZZA_SELEZIONE paints from the matrix alone.
    ''' </summary>
    Private _SEL_Start As Integer
    Private _SEL_Stop As Integer


    ''' <summary>
    ''' WithEvents lets the Handles clauses of the keypad handlers attach to each new instance
    ''' assigned here in _btnPerGiorni_Click.
    ''' </summary>
    Friend WithEvents _tastNum As V006_CommonKeypad
    ''' <summary>
    ''' Filled by the keypad events while its dialog is modal, and read after it closes.
    ''' </summary>
    Private _bufferTastierino As Decimal
    Private _bufferAnnulloTastierino As Boolean

    ''' <summary>
    ''' Digits typed on the quick buttons, kept as text; it is emptied again once it reaches three
    ''' digits.
    ''' </summary>
    Private stringaComposizioneVeloce As String

    ' ***
    ' ******************************************************************************

    ''' <summary>
    ''' dataDAL and dataAL are the first and the last selected day, both inclusive. They are also
    ''' kept as the period that the cancel button restores.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal dataDAL As Date, ByVal dataAL As Date)
        Try
            InitializeComponent()

            _chiamante = chiamante

            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' Design size on a 1024 by 768 base; without an MDI container the form is centred on
            ' that base at (37, 34).
            Dim myWidth As Integer = 950
            Dim myHeight As Integer = 700

            Dim myX As Integer = ((1024 - myWidth) / 2)
            Dim myY As Integer = ((768 - myHeight) / 2)

            With Me
                .Width = myWidth
                .Height = myHeight

                .Font = New Drawing.Font(.Font.FontFamily, CSng(8.25D), .Font.Style)

                If Not IsNothing(_contenitoreMDI) Then
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(myX, myY)
                End If
                ' Without a container the offsets are zeroed here, before RidimensionamentoForm
                ' below receives them, so a standalone form gets no MDI shift.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0D
                    ._offsetMDIY = 0D
                End If
            End With

            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, myWidth, myHeight)

            AddHandler Me.Deactivate, AddressOf Me_Deactivate
            AddHandler Me.Closing, AddressOf Me_Closing
            AddHandler Me.FormClosed, AddressOf Me_FormClosed

            CaricaImmagini()
            CaricaTesti()

            ' 366 slots (0 to 365) so that a leap year fits; in a common year the day loops stop
            ' at 364.
            ReDim _MATRICE_Periodo(365)
            _oggi = Now.Date
            ' -1 in both means no drag is in progress.
            _SEL_Start = -1
            _SEL_Stop = -1
            stringaComposizioneVeloce = ""

            _dataDAL = dataDAL
            _dataAL = dataAL
            ' Copies used by cancel to restore the opening period.
            _dataDALbufferAnnulla = dataDAL
            _dataALbufferAnnulla = dataAL

            ' Must come after _dataDAL is set, because it derives _anno from it and then fills the
            ' matrix, the label and the grid.
            INIZIALIZZA()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try

            With Me
            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

    Private Sub CaricaTesti()
        Try

            With Me
            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub


#Region "Controlli Utente"

    ''' <summary>
    ''' Closing needs no extra step to hand over the choice, since every commit has already been
    ''' passed to the caller.
    ''' </summary>
    Private Sub _btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click
        Try


            Me.Close()


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub


#End Region


#Region "Deactivate"
    Private Sub Me_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs)
        Try


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub


#End Region

#Region "Form Closing"


    Private Sub Me_Closing(ByVal sender As Object, ByVal e As CancelEventArgs)

        Try


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub



    ''' <summary>
    ''' Releases the rescaler once the form is closed. A False result from Clean_GC is turned into
    ''' an exception, so it is reported through Msg.Err like the other errors.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)

        Try

            ' *** CLASSE di RIDIMENSIONAMENTO automatico del form runtime (da cancellare se non serve) ***
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' *** (da cancellare se non serve) ***
            If Not Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub

#End Region


#Region "Funzioni"

    ''' <summary>
    ''' Rebuilds the twelve month rows, greys the impossible days, marks the days from _dataDAL to
    ''' _dataAL in the matrix, writes the period label and repaints the grid. It only sets 1s in the
    ''' matrix, so callers other than the constructor zero the matrix first.
    ''' </summary>
    Private Sub INIZIALIZZA()

        Try
            ' valoreGiorniBisestile is 0 in a leap year and 1 otherwise; 365 minus it is the last
            ' valid position, 365 or 364.
            Dim valoreGiorniBisestile As Integer
            Dim giornoAnalisi As Date
            Dim posizioneInArrayAnalisi As Integer

            ' *** Ricavo l'anno di ambito
            _anno = _dataDAL.Year

            ' Inizializzazione giorno bisestile    
            valoreGiorniBisestile = IIf(Date.IsLeapYear(_anno), 0, 1)

            ' Codice di riempimento
            With _dgvStagioni
                With .Rows
                    ' Each row has 32 values: column 0 holds _anno and the month abbreviation, and
                    ' columns 1 to 31 are one per day. The month length goes in its last-day
                    ' column, and VISUALIZZA_SELEZIONE later overwrites the text of every real day
                    ' cell.
                    .Clear()
                    .Add(_anno & " GEN", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "31")
                    ' February gets 29 in column 29 in a leap year, and 28 in column 28 otherwise.
                    If Date.IsLeapYear(_anno) Then
                        .Add(_anno & " FEB", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "29", "", "")
                    Else
                        .Add(_anno & " FEB", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "28", "", "", "")
                    End If

                    .Add(_anno & " MAR", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "31")
                    .Add(_anno & " APR", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "30", "")
                    .Add(_anno & " MAG", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "31")
                    .Add(_anno & " GIU", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "30", "")
                    .Add(_anno & " LUG", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "31")
                    .Add(_anno & " AGO", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "31")
                    .Add(_anno & " SET", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "30", "")
                    .Add(_anno & " OTT", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "31")
                    .Add(_anno & " NOV", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "30", "")
                    .Add(_anno & " DIC", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "31")

                End With

                ' *** Coloro le aree non utilizzabili

                ' Giorni di febbraio
                If Not Date.IsLeapYear(_anno) Then
                    ' This light grey marks cells with no date: February 29 in a common year,
                    ' February 30 and 31, and day 31 of April, June, September and November (rows
                    ' 3, 5, 8 and 10). VISUALIZZA_SELEZIONE never repaints these cells. The three
                    ' mouse handlers skip any cell with exactly this back colour, so the value
                    ' must match in every place it is used.
                    .Item(29, 1).Style.BackColor = Color.FromArgb(255, 224, 224, 224)
                End If
                .Item(30, 1).Style.BackColor = Color.FromArgb(255, 224, 224, 224)
                .Item(31, 1).Style.BackColor = Color.FromArgb(255, 224, 224, 224)

                ' Giorni di aprile
                .Item(31, 3).Style.BackColor = Color.FromArgb(255, 224, 224, 224)

                ' Giorni di giugno
                .Item(31, 5).Style.BackColor = Color.FromArgb(255, 224, 224, 224)

                ' Giorni di settembre
                .Item(31, 8).Style.BackColor = Color.FromArgb(255, 224, 224, 224)

                ' Giorni di novembre
                .Item(31, 10).Style.BackColor = Color.FromArgb(255, 224, 224, 224)

            End With

            ' *** Imposta la matrice dei periodi
            For posizioneInArrayAnalisi = 0 To (365 - valoreGiorniBisestile)

                ' Calcolo la data corrispondente a questa posizione
                giornoAnalisi = GetDayByID(posizioneInArrayAnalisi, _anno)

                ' Both bounds are inclusive. Days of the range past 31 December fall outside
                ' _anno, so only the part inside the year is marked. Example: 10 to 14 March sets
                ' positions 68 to 72 in a common year, where 1 March is 59.
                If giornoAnalisi >= _dataDAL And giornoAnalisi <= _dataAL Then
                    _MATRICE_Periodo(posizioneInArrayAnalisi) = 1
                End If
            Next

            ' *** Aggiorna label del periodo
            If _dataDAL <> _dataAL Then
                ' The count is inclusive: 1 to 10 March gives a DateDiff of 9, plus 1, so the
                ' label says 10 Giorni. When the two dates are equal, the singular form is used.
                _lblPeriodo.Text = "DAL " & GetDataStandard(_dataDAL, 0) & " AL " & GetDataStandard(_dataAL, 0) & " ( " & DateDiff(DateInterval.Day, _dataDAL, _dataAL) + 1 & " Giorni )"
            Else
                _lblPeriodo.Text = "IL " & GetDataStandard(_dataDAL, 0) & " ( " & "1 Giorno )"
            End If

            ' *** Visualizza le selezioni precedenti
            VISUALIZZA_SELEZIONE()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Repaints every real day cell from scratch. It sets the colour from the drag or the matrix,
    ''' the weekday text, the day number at the edges of a selected run, and a dot for today. It
    ''' runs after any change to the matrix or to _SEL_Start/_SEL_Stop.
    ''' </summary>
    Private Sub VISUALIZZA_SELEZIONE()
        Dim valoreGiorniBisestile As Integer
        Dim giornoAnalisi As Date
        Dim posizioneInArrayAnalisi As Integer

        Try

            ' Inizializzazione giorno bisestile        
            valoreGiorniBisestile = IIf(Date.IsLeapYear(_anno), 0, 1)

            ' ************************************************
            ' ***  COLORO I GIORNI SELEZIONATI PRECEDENTEMENTE 
            ' ***
            For posizioneInArrayAnalisi = 0 To (365 - valoreGiorniBisestile)

                ' Calcolo la data corrispondente a questa posizione
                giornoAnalisi = GetDayByID(posizioneInArrayAnalisi, _anno)

                ' The cell is addressed as (column = day of month, row = month - 1), matching the
                ' layout built in INIZIALIZZA.
                With _dgvStagioni.Item(giornoAnalisi.Day, giornoAnalisi.Month - 1)

                    If _SEL_Start <> -1 Then
                        ' Case A To B only matches when A <= B, so the two cases together paint
                        ' the dragged span yellow whichever way the mouse moved. A drag back from
                        ' position 20 to 15 skips the first case and matches the second.
                        Select Case posizioneInArrayAnalisi
                            ' giorni tra gli estremi
                            Case _SEL_Start To _SEL_Stop
                                .Style.BackColor = Color.Yellow
                                .Style.ForeColor = Color.Black
                            Case _SEL_Stop To _SEL_Start
                                .Style.BackColor = Color.Yellow
                                .Style.ForeColor = Color.Black
                                ' tutti gli altri
                            Case Else
                                .Style.BackColor = GetBackColorByValue(_MATRICE_Periodo(posizioneInArrayAnalisi), giornoAnalisi)
                                .Style.ForeColor = GetForeColorByValue(_MATRICE_Periodo(posizioneInArrayAnalisi), giornoAnalisi)
                        End Select
                    Else
                        .Style.BackColor = GetBackColorByValue(_MATRICE_Periodo(posizioneInArrayAnalisi), giornoAnalisi)
                        .Style.ForeColor = GetForeColorByValue(_MATRICE_Periodo(posizioneInArrayAnalisi), giornoAnalisi)
                    End If

                    ' Ora setto i valori nei campi di output
                    Select Case giornoAnalisi.DayOfWeek
                        ' DayOfWeek runs from 0 for Sunday to 6 for Saturday; each cell first gets
                        ' its weekday abbreviation.
                        Case 1
                            .Value = "L "
                        Case 2
                            .Value = "Ma "
                        Case 3
                            .Value = "Me "
                        Case 4
                            .Value = "G "
                        Case 5
                            .Value = "V "
                        Case 6
                            .Value = "S "
                        Case 0
                            .Value = "D "
                    End Select

                    ' *** Se è selezionato visualizzo anche il numero del giorno
                    If _MATRICE_Periodo(posizioneInArrayAnalisi) > 0 Then
                        ' Inside a run of 1s only the first and last day show their number, found
                        ' by comparing with the neighbours before and after. With positions 10 to
                        ' 14 set, 10 differs from 9 and 14 differs from 15, while 11 to 13 keep
                        ' the weekday text. The first and last positions of the year show the
                        ' number without a neighbour check, which keeps the index inside the
                        ' array.
                        Select Case posizioneInArrayAnalisi
                            Case 0, (365 - valoreGiorniBisestile)
                                .Value = giornoAnalisi.Day
                            Case Else
                                ' caso centrale
                                If _MATRICE_Periodo(posizioneInArrayAnalisi) <> _MATRICE_Periodo(posizioneInArrayAnalisi - 1) Then
                                    ' primo elemento valorizzato
                                    .Value = giornoAnalisi.Day
                                ElseIf _MATRICE_Periodo(posizioneInArrayAnalisi) <> _MATRICE_Periodo(posizioneInArrayAnalisi + 1) Then
                                    ' ultimo elemento valorizzato
                                    .Value = giornoAnalisi.Day
                                End If
                        End Select
                    End If

                    ' *** Se è oggi visualizzo un particolare
                    If giornoAnalisi = _oggi Then
                        ' The dot for today replaces whatever text was set above, including a day
                        ' number.
                        .Value = "●"
                    End If

                End With
            Next


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Turns a zero-based day-of-year position into a date in anno by matching it against
    ''' cumulative month ends; from the February end onward, every range shifts down one in a common
    ''' year. Example: position 59 becomes 60 after the increment, which falls in March (60 to 90)
    ''' as day 1 in a common year and in February as day 29 in a leap year. A position outside the
    ''' year leaves cnt at 0 and returns the default Date value, 1 January of year 1.
    ''' </summary>
    Private Function GetDayByID(ByVal id As Integer, ByVal anno As Integer) As Date
        Dim restituzione As New Date

        Dim cnt As Integer
        Dim giorno As Integer = 0
        ' The leap test below reads _anno while the date is built from anno; every call in this
        ' form passes _anno.
        Dim valoreGiorniBisestile As Integer

        ' ***
        ' *** Inizializzazione giorno bisestile    
        ' ***
        valoreGiorniBisestile = IIf(Date.IsLeapYear(_anno), 0, 1)


        'Utilizzo CNT per conoscere il MESE dell'id inserito in input
        id += 1

        ' Nella CNT ho il MESE ed in GIORNO metto il giorno dell'ID selezionato
        cnt = 0

        giorno = 0

        Try

            ' *** Cerco il mese ed il giorno dell'id selezionato
            Select Case id
                Case 1 To 31
                    cnt = 1
                    giorno = id
                Case 32 To (60 - valoreGiorniBisestile)
                    cnt = 2
                    giorno = id - 31
                Case 61 - valoreGiorniBisestile To (91 - valoreGiorniBisestile)
                    cnt = 3
                    giorno = id - (60 - valoreGiorniBisestile)
                Case 92 - valoreGiorniBisestile To (121 - valoreGiorniBisestile)
                    cnt = 4
                    giorno = id - (91 - valoreGiorniBisestile)
                Case 122 - valoreGiorniBisestile To (152 - valoreGiorniBisestile)
                    cnt = 5
                    giorno = id - (121 - valoreGiorniBisestile)
                Case 153 - valoreGiorniBisestile To (182 - valoreGiorniBisestile)
                    cnt = 6
                    giorno = id - (152 - valoreGiorniBisestile)
                Case 183 - valoreGiorniBisestile To (213 - valoreGiorniBisestile)
                    cnt = 7
                    giorno = id - (182 - valoreGiorniBisestile)
                Case 214 - valoreGiorniBisestile To (244 - valoreGiorniBisestile)
                    cnt = 8
                    giorno = id - (213 - valoreGiorniBisestile)
                Case 245 - valoreGiorniBisestile To (274 - valoreGiorniBisestile)
                    cnt = 9
                    giorno = id - (244 - valoreGiorniBisestile)
                Case 275 - valoreGiorniBisestile To (305 - valoreGiorniBisestile)
                    cnt = 10
                    giorno = id - (274 - valoreGiorniBisestile)
                Case 306 - valoreGiorniBisestile To (335 - valoreGiorniBisestile)
                    cnt = 11
                    giorno = id - (305 - valoreGiorniBisestile)
                Case 336 - valoreGiorniBisestile To (366 - valoreGiorniBisestile)
                    cnt = 12
                    giorno = id - (335 - valoreGiorniBisestile)
            End Select

            ' cnt is still 0 only when no month range matched.
            If cnt <> 0 Then
                restituzione = New Date(anno, cnt, giorno)
            End If


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

        ' ***

        Return restituzione
    End Function
    ''' <summary>
    ''' Inverse of GetDayByID for a day and month of _anno: day - 1 plus the days before the month,
    ''' less one from March on in a common year. Example: 1 March gives 0 + 60 - 1 = 59 in a common
    ''' year and 60 in a leap year. Callers pass the grid column as the day and row + 1 as the
    ''' month, and only for cells that are not grey.
    ''' </summary>
    Private Function GetIDByDay(ByVal giorno As Integer, ByVal mese As Integer) As Integer
        Dim restituzione As Integer = -1

        ' Here cnt holds the leap correction, 0 in a leap year and 1 otherwise, not a month.
        Dim cnt As Integer

        ' ***
        ' *** Inizializzazione giorno bisestile    
        ' ***
        cnt = IIf(Date.IsLeapYear(_anno), 0, 1)


        Try

            ' *** Calcolo l'id del giorno e del mese selezionati
            Select Case mese
                Case 1
                    restituzione = giorno - 1
                Case 2
                    restituzione = giorno - 1 + 31
                Case 3
                    restituzione = giorno - 1 + 60 - cnt
                Case 4
                    restituzione = giorno - 1 + 91 - cnt
                Case 5
                    restituzione = giorno - 1 + 121 - cnt
                Case 6
                    restituzione = giorno - 1 + 152 - cnt
                Case 7
                    restituzione = giorno - 1 + 182 - cnt
                Case 8
                    restituzione = giorno - 1 + 213 - cnt
                Case 9
                    restituzione = giorno - 1 + 244 - cnt
                Case 10
                    restituzione = giorno - 1 + 274 - cnt
                Case 11
                    restituzione = giorno - 1 + 305 - cnt
                Case 12
                    restituzione = giorno - 1 + 335 - cnt
            End Select

            ' A result above 365 becomes -1, the same value that marks no drag in
            ' _SEL_Start/_SEL_Stop; a month outside 1 to 12 also keeps -1.
            If restituzione > 365 Then
                restituzione = -1
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try


        Return restituzione
    End Function


    ''' <summary>
    ''' Text colour of a day cell: unselected days are black and unselected Sundays white; selected
    ''' days are white and selected Sundays red. Any other matrix value keeps the yellow default.
    ''' </summary>
    Private Function GetForeColorByValue(ByVal value As Integer, ByVal data As Date) As Color
        Dim restituzione As Color = Color.Yellow

        Try

            Select Case value

                Case 0 ' Non presente

                    If data.DayOfWeek = DayOfWeek.Sunday Then
                        restituzione = Color.White
                    Else
                        restituzione = Color.Black
                    End If

                Case 1 ' Selezionata

                    If data.DayOfWeek = DayOfWeek.Sunday Then
                        restituzione = Color.Red
                    Else
                        restituzione = Color.White
                    End If

            End Select

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

        Return restituzione
    End Function

    ''' <summary>
    ''' Background of a day cell: unselected days are white and unselected Sundays red, while
    ''' selected days are blue on every weekday. Any other value gives yellow, the same colour as
    ''' the drag span.
    ''' </summary>
    Private Function GetBackColorByValue(ByVal value As Integer, ByVal data As Date) As Color
        Dim restituzione As Color = Color.Yellow

        Try

            Select Case value

                Case 0 ' Non presente

                    If data.DayOfWeek = DayOfWeek.Sunday Then
                        restituzione = Color.Red
                    Else
                        restituzione = Color.White
                    End If

                Case 1 ' Selezionata

                    If data.DayOfWeek = DayOfWeek.Sunday Then
                        restituzione = Color.Blue
                    Else
                        restituzione = Color.Blue
                    End If

            End Select

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

        Return restituzione
    End Function

#End Region


    ''' <summary>
    ''' Starts a drag: any earlier drag is dropped, then a valid day cell becomes both ends of the
    ''' new span. A press on the label column, a header or a grey cell leaves _SEL_Start at -1, so
    ''' the following release commits nothing.
    ''' </summary>
    Private Sub _dgvStagioni_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgvStagioni.CellMouseDown



        Try

            _SEL_Start = -1
            _SEL_Stop = _SEL_Start

            Select Case e.ColumnIndex
                Case 1 To 31
                    Select Case e.RowIndex
                        Case 0 To 11
                            If _dgvStagioni.Item(e.ColumnIndex, e.RowIndex).Style.BackColor <> Color.FromArgb(255, 224, 224, 224) Then
                                _SEL_Start = GetIDByDay(e.ColumnIndex, e.RowIndex + 1)
                                _SEL_Stop = _SEL_Start

                            End If
                    End Select
            End Select

            VISUALIZZA_SELEZIONE()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub

    ''' <summary>
    ''' Runs for every cell the pointer enters, whether a button is pressed or not, and moves
    ''' _SEL_Stop and the hover label. With no press, _SEL_Start is -1, so the repaint shows no
    ''' yellow span, and the next mouse down overwrites the stray stop.
    ''' </summary>
    Private Sub _dgvStagioni_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles _dgvStagioni.CellMouseEnter



        Try

            _lblDataCursore.Text = ""

            Select Case e.ColumnIndex
                Case 1 To 31
                    Select Case e.RowIndex
                        Case 0 To 11
                            If _dgvStagioni.Item(e.ColumnIndex, e.RowIndex).Style.BackColor <> Color.FromArgb(255, 224, 224, 224) Then
                                _SEL_Stop = GetIDByDay(e.ColumnIndex, e.RowIndex + 1)

                                ' ***
                                VISUALIZZA_SELEZIONE()

                                ' Shows the weekday name, day number and month name of the hovered
                                ' day, built from the same position through GetDayByID.
                                _lblDataCursore.Text = GetNomeGiorno(GetDayByID(_SEL_Stop, _anno).DayOfWeek, 0) & " " & GetDayByID(_SEL_Stop, _anno).Day & " " & GetNomeMese(GetDayByID(_SEL_Stop, _anno).Month, 0)

                            End If
                    End Select
            End Select

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub

    ''' <summary>
    ''' Commits the dragged span. The released cell only has to be a valid day; the end of the span
    ''' is _SEL_Stop, the last valid cell entered. The matrix is zeroed and refilled, the dates and
    ''' label are rewritten and the caller is told, then the drag state is cleared and the grid
    ''' repainted.
    ''' </summary>
    Private Sub _dgvStagioni_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgvStagioni.CellMouseUp
        Dim flagStart As Boolean


        Try

            flagStart = False

            Select Case e.ColumnIndex
                Case 1 To 31
                    Select Case e.RowIndex
                        Case 0 To 11
                            If _dgvStagioni.Item(e.ColumnIndex, e.RowIndex).Style.BackColor <> Color.FromArgb(255, 224, 224, 224) Then

                                If _SEL_Start <> -1 Then

                                    ' Verifica se l'ordine delle date viene invertito
                                    If _SEL_Start <= _SEL_Stop Then
                                        Dim ciclo As Integer

                                        For ciclo = _SEL_Start To _SEL_Stop
                                            If Not flagStart Then
                                                ' *** la prima volta annullo tutta la matrice
                                                For ciclo2 = 0 To 365
                                                    _MATRICE_Periodo(ciclo2) = 0
                                                Next
                                                flagStart = True
                                            End If

                                            _MATRICE_Periodo(ciclo) = 1
                                        Next


                                        ' GetDayByID builds both dates in _anno, so a drag never
                                        ' selects days outside the displayed year.
                                        _dataDAL = GetDayByID(_SEL_Start, _anno)
                                        _dataAL = GetDayByID(_SEL_Stop, _anno)

                                        ' *** Aggiorna label del periodo
                                        If _dataDAL <> _dataAL Then
                                            ' Here the count comes from the positions; it equals
                                            ' the DateDiff count INIZIALIZZA shows for the same
                                            ' range.
                                            _lblPeriodo.Text = "DAL " & GetDataStandard(_dataDAL, 0) & " AL " & GetDataStandard(_dataAL, 0) & " ( " & _SEL_Stop - _SEL_Start + 1 & " Giorni )"
                                        Else
                                            _lblPeriodo.Text = "IL " & GetDataStandard(_dataDAL, 0) & " ( " & "1 Giorno )"
                                        End If

                                        ' The caller must be a Z030_SELRILIA_Console or this cast
                                        ' throws. By then the matrix, the dates and the label are
                                        ' already updated, so the form and the caller disagree.
                                        CType(_chiamante, Z030_SELRILIA_Console).SELRILIA_DATA_DAL(False) = _dataDAL
                                        CType(_chiamante, Z030_SELRILIA_Console).SELRILIA_DATA_AL(False) = _dataAL.AddDays(1)
                                    Else
                                        Dim ciclo As Integer

                                        For ciclo = _SEL_Stop To _SEL_Start
                                            If Not flagStart Then
                                                ' *** la prima volta annullo tutta la matrice
                                                For ciclo2 = 0 To 365
                                                    _MATRICE_Periodo(ciclo2) = 0
                                                Next
                                                flagStart = True
                                            End If

                                            _MATRICE_Periodo(ciclo) = 1
                                        Next


                                        _dataAL = GetDayByID(_SEL_Start, _anno)
                                        _dataDAL = GetDayByID(_SEL_Stop, _anno)

                                        ' *** Aggiorna label del periodo
                                        If _dataDAL <> _dataAL Then
                                            _lblPeriodo.Text = "DAL " & GetDataStandard(_dataDAL, 0) & " AL " & GetDataStandard(_dataAL, 0) & " ( " & _SEL_Start - _SEL_Stop + 1 & " Giorni )"
                                        Else
                                            _lblPeriodo.Text = "IL " & GetDataStandard(_dataDAL, 0) & " ( " & "1 Giorno )"
                                        End If

                                        CType(_chiamante, Z030_SELRILIA_Console).SELRILIA_DATA_DAL(False) = _dataDAL
                                        CType(_chiamante, Z030_SELRILIA_Console).SELRILIA_DATA_AL(False) = _dataAL.AddDays(1)

                                    End If

                                End If
                            End If
                    End Select
            End Select

            ' Runs for every release, committed or not, so a drag released on a grey cell or the
            ' label column is simply dropped.
            _SEL_Start = -1
            _SEL_Stop = _SEL_Start

            VISUALIZZA_SELEZIONE()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub

    ''' <summary>
    ''' Leaving the grid drops the drag in progress and removes the yellow span.
    ''' </summary>
    Private Sub _dgvStagioni_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _dgvStagioni.MouseLeave


        Try

            _SEL_Start = -1
            _SEL_Stop = _SEL_Start

            VISUALIZZA_SELEZIONE()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub

    Private Sub _dgvStagioni_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _dgvStagioni.SelectionChanged


        Try

            ' The grid's own selection is cleared on every change, so its highlight never covers
            ' the colours set by VISUALIZZA_SELEZIONE.
            _dgvStagioni.ClearSelection()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

    ''' <summary>
    ''' Restores the period the form was opened with. If nothing changed, it only closes the form.
    ''' Otherwise it rebuilds the grid, tells the caller and stays open, so a second press then
    ''' closes it.
    ''' </summary>
    Private Sub _btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAnnulla.Click
        Dim ricerca As Integer

        Try
            ' *** Se sono uguali alla richiesta originale esco senza aggiornare
            ' *** CheckSum ***
            If _dataDAL = _dataDALbufferAnnulla And _dataAL = _dataALbufferAnnulla Then
                Me.Close()
                Exit Sub
            End If

            ' *** Annullo i dati visualizzati
            For ricerca = 0 To 365

                ' *** Setto nella matrice il dato
                _MATRICE_Periodo(ricerca) = 0

            Next
            ' The matrix was zeroed first because INIZIALIZZA only adds 1s; the restored dates
            ' then drive the rebuild.
            _dataDAL = _dataDALbufferAnnulla
            _dataAL = _dataALbufferAnnulla

            ' *** Inizializzazione FORM
            INIZIALIZZA()


            ' Same exclusive end as a drag commit: the caller gets the day after the last selected
            ' one.
            CType(_chiamante, Z030_SELRILIA_Console).SELRILIA_DATA_DAL(False) = _dataDAL
            CType(_chiamante, Z030_SELRILIA_Console).SELRILIA_DATA_AL(False) = _dataAL.AddDays(1)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub


#Region "Tastierino numerico"

    ''' <summary>
    ''' Asks for a number of days on the keypad, prefilled with the current inclusive count, and
    ''' applies it from _dataDAL. ShowDialog blocks until the keypad closes, and meanwhile its
    ''' valoreConfermato and annullamento events fill the two buffers.
    ''' </summary>
    Private Sub _btnPerGiorni_Click(sender As Object, e As EventArgs) Handles _btnPerGiorni.Click
        ' ***
        Try


            ' *** Mostra dialog di scelta NR di giorni

            ' *** Resetta il tastierino per la ricezione dal controllo esterno
            _bufferTastierino = Nothing
            ' Both buffers are reset before each dialog; _bufferTastierino was just set to
            ' Nothing, which is 0 for a Decimal, so if no value is confirmed the > 0 test below
            ' fails.
            _bufferAnnulloTastierino = False

            ' inserimento numero di giorni
            _tastNum = New V006_CommonKeypad(Me.ParentForm, "Inserire il numero dei Giorni...", DateDiff(DateInterval.Day, _dataDAL, _dataAL) + 1, False, True, False, 2, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            ' *** Intercetta il valore di ritorno per l'immissione dei dati
            If Not _bufferAnnulloTastierino And _bufferTastierino > 0 Then
                ' The Decimal is converted to the Integer parameter of ImpostaPerGiorni.
                ImpostaPerGiorni(_bufferTastierino)
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    ' *** TASTIERINO

    ''' <summary>
    ''' ricezione dati provienienti dalla tastiera
    ''' </summary>
    ''' <param name="valore"></param>
    ''' <param name="inPercentuale"></param>
    ''' <param name="suSingolo"></param>
    ''' <remarks></remarks>
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        ' Only the value is kept; _btnPerGiorni_Click acts on it after ShowDialog returns.
        Try

            ' ricezione del valore impostato
            _bufferTastierino = valore

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' visualizza il valore sullo sfondo
    ''' </summary>
    ''' <param name="valore"></param>
    ''' <param name="inPercentuale"></param>
    ''' <param name="suSingolo"></param>
    ''' <remarks></remarks>
    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Immissione dati annullata
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            ' Marks the dialog as cancelled so that a value confirmed earlier in the same dialog
            ' is not applied.
            _bufferAnnulloTastierino = True
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Relabels the quick buttons with the digits typed so far as a prefix, so each button shows
    ''' the count it would set: after 1 they read x 11 to x 19 and x 10. _btnX0 and _btnRET are
    ''' hidden while nothing is typed, so no count starts with 0 and there is nothing to delete.
    ''' </summary>
    Private Sub AggiornaTastierinoDinamico(ByVal strNum As String)

        Try

            _btnX0.Visible = Len(strNum) > 0
            _btnRET.Visible = Len(strNum) > 0

            _btnX1.Text = "x " & strNum & "1"
            _btnX2.Text = "x " & strNum & "2"
            _btnX3.Text = "x " & strNum & "3"
            _btnX4.Text = "x " & strNum & "4"
            _btnX5.Text = "x " & strNum & "5"
            _btnX6.Text = "x " & strNum & "6"
            _btnX7.Text = "x " & strNum & "7"
            _btnX8.Text = "x " & strNum & "8"
            _btnX9.Text = "x " & strNum & "9"
            _btnX0.Text = "x " & strNum & "0"


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub

    ''' <summary>
    ''' Each digit is appended and the whole string is applied at once through ImpostaPerGiorni, so
    ''' typing 1 then 2 sets a one-day period and then a twelve-day one. The cases match the control
    ''' Name, so renaming a button in the designer stops its case from matching.
    ''' </summary>
    Private Sub TastiTastierinoNumerico_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnX0.Click, _btnX1.Click, _btnX2.Click, _btnX3.Click, _btnX4.Click, _btnX5.Click, _btnX6.Click, _btnX7.Click, _btnX8.Click, _btnX9.Click, _btnRET.Click
        ' ***


        Try

            ' *** TASTI NUMERICI

            Select Case CType(sender, Control).Name

                Case "_btnX1"
                    stringaComposizioneVeloce &= 1
                    ImpostaPerGiorni(stringaComposizioneVeloce)
                Case "_btnX2"
                    stringaComposizioneVeloce &= 2
                    ImpostaPerGiorni(stringaComposizioneVeloce)
                Case "_btnX3"
                    stringaComposizioneVeloce &= 3
                    ImpostaPerGiorni(stringaComposizioneVeloce)
                Case "_btnX4"
                    stringaComposizioneVeloce &= 4
                    ImpostaPerGiorni(stringaComposizioneVeloce)
                Case "_btnX5"
                    stringaComposizioneVeloce &= 5
                    ImpostaPerGiorni(stringaComposizioneVeloce)
                Case "_btnX6"
                    stringaComposizioneVeloce &= 6
                    ImpostaPerGiorni(stringaComposizioneVeloce)
                Case "_btnX7"
                    stringaComposizioneVeloce &= 7
                    ImpostaPerGiorni(stringaComposizioneVeloce)
                Case "_btnX8"
                    stringaComposizioneVeloce &= 8
                    ImpostaPerGiorni(stringaComposizioneVeloce)
                Case "_btnX9"
                    stringaComposizioneVeloce &= 9
                    ImpostaPerGiorni(stringaComposizioneVeloce)
                Case "_btnX0"
                    stringaComposizioneVeloce &= 0
                    ImpostaPerGiorni(stringaComposizioneVeloce)


            End Select

            ' *** Aggiorno la visualizzazione della stringa
            AggiornaTastierinoDinamico(stringaComposizioneVeloce)

            ' After the third digit the string starts over, so the next press begins a new count;
            ' the period set by the third digit stays in place.
            If Len(stringaComposizioneVeloce) = 3 Then

                stringaComposizioneVeloce = ""

                AggiornaTastierinoDinamico(stringaComposizioneVeloce)

            End If

            If Len(stringaComposizioneVeloce) > 0 Then
                ' _btnRET has no case in the Select above, so it only shortens the string; the
                ' period already applied is not recalculated.
                If CType(sender, Control).Name = "_btnRET" Then
                    ' *** cancella ultimo carattere
                    stringaComposizioneVeloce = GestioneStringhe.RimuoviUltimoCarattere(stringaComposizioneVeloce)

                End If

                ' *** Aggiorno la visualizzazione della stringa
                AggiornaTastierinoDinamico(stringaComposizioneVeloce)

            End If

            ' ***

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try


    End Sub

#End Region


    ''' <summary>
    ''' Imposta il periodo a un numero di giorni a partire da _dataDAL (estremi inclusi) e lo comunica
    ''' al chiamante con la fine esclusiva, come la selezione sulla griglia. Un numero minore di 1 non cambia nulla.
    ''' </summary>
    Private Sub ImpostaPerGiorni(ByVal giorni As Integer)
        Dim ciclo As Integer
        Try
            If giorni < 1 Then Exit Sub

            ' *** Annullo la selezione precedente
            For ciclo = 0 To 365
                _MATRICE_Periodo(ciclo) = 0
            Next

            ' Example: _dataDAL 10 March and 7 days give _dataAL 16 March, and the caller receives
            ' 17 March. INIZIALIZZA then takes _anno from _dataDAL again. A count that crosses 31
            ' December therefore marks only the days up to year end, while the label counts them
            ' all: 28 December plus 10 days ends on 6 January, with a label of 10 days and four
            ' marked cells.
            _dataAL = _dataDAL.AddDays(giorni - 1)

            ' *** Ricalcola matrice, etichetta e griglia
            INIZIALIZZA()

            CType(_chiamante, Z030_SELRILIA_Console).SELRILIA_DATA_DAL(False) = _dataDAL
            CType(_chiamante, Z030_SELRILIA_Console).SELRILIA_DATA_AL(False) = _dataAL.AddDays(1)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnDomani_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnDomani.Click
        ' ***
        Try

            ' ***
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
End Class
