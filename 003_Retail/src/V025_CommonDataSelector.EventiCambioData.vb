' Date picker form that keeps the selected date in VALORE and lets the user change it with 42 day
' buttons, 12 month buttons, a four-year window of year buttons, and today, previous-day and
' next-day shortcuts. The day, month, year and previous/next handlers keep the hours, minutes and
' seconds of the current selection. AggiornaMese and AggiornaAnno repaint the month and year
' buttons, resetting them all and then marking the one that matches VALORE. The constructor
' records the caller and the optional MDI container, builds the year window around the starting
' date and fills in the today button. On confirm, the date is written into the caller through a
' member chosen by the caller's runtime type name, and the form closes with an OK result.
Partial Public Class V025_CommonDataSelector
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Added to the title height and border width passed to the rescale helper in the constructor;
    ''' both are forced to 0 when no MDI container is given, so a standalone form gets no extra
    ''' offset.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    Private _valore As DateTime = Now

    ''' <summary>
    ''' Two passes: every month button is first reset to white, black and borderless, then only the
    ''' button whose number equals VALORE.Month gets pink, red and a 1-pixel border. Because of the
    ''' reset, exactly one month is marked after each call.
    ''' </summary>
    Private Sub AggiornaMese()
        Try
            If IsNothing(VALORE) Then Exit Sub
            Dim _bkColorOFF As Color = Color.White
            Dim _frColorOFF As Color = Color.Black
            Dim _bkColorON As Color = Color.LightPink
            Dim _frColorON As Color = Color.Red
            Dim bordoOFF As Integer = 0
            Dim bordoON As Integer = 1
            _btnMese1.BackColor = _bkColorOFF : _btnMese1.ForeColor = _frColorOFF : _btnMese1.FlatAppearance.BorderSize = bordoOFF
            _btnMese2.BackColor = _bkColorOFF : _btnMese2.ForeColor = _frColorOFF : _btnMese2.FlatAppearance.BorderSize = bordoOFF
            _btnMese3.BackColor = _bkColorOFF : _btnMese3.ForeColor = _frColorOFF : _btnMese3.FlatAppearance.BorderSize = bordoOFF
            _btnMese4.BackColor = _bkColorOFF : _btnMese4.ForeColor = _frColorOFF : _btnMese4.FlatAppearance.BorderSize = bordoOFF
            _btnMese5.BackColor = _bkColorOFF : _btnMese5.ForeColor = _frColorOFF : _btnMese5.FlatAppearance.BorderSize = bordoOFF
            _btnMese6.BackColor = _bkColorOFF : _btnMese6.ForeColor = _frColorOFF : _btnMese6.FlatAppearance.BorderSize = bordoOFF
            _btnMese7.BackColor = _bkColorOFF : _btnMese7.ForeColor = _frColorOFF : _btnMese7.FlatAppearance.BorderSize = bordoOFF
            _btnMese8.BackColor = _bkColorOFF : _btnMese8.ForeColor = _frColorOFF : _btnMese8.FlatAppearance.BorderSize = bordoOFF
            _btnMese9.BackColor = _bkColorOFF : _btnMese9.ForeColor = _frColorOFF : _btnMese9.FlatAppearance.BorderSize = bordoOFF
            _btnMese10.BackColor = _bkColorOFF : _btnMese10.ForeColor = _frColorOFF : _btnMese10.FlatAppearance.BorderSize = bordoOFF
            _btnMese11.BackColor = _bkColorOFF : _btnMese11.ForeColor = _frColorOFF : _btnMese11.FlatAppearance.BorderSize = bordoOFF
            _btnMese12.BackColor = _bkColorOFF : _btnMese12.ForeColor = _frColorOFF : _btnMese12.FlatAppearance.BorderSize = bordoOFF
            Select Case VALORE.Month
                Case 1 : _btnMese1.BackColor = _bkColorON : _btnMese1.ForeColor = _frColorON : _btnMese1.FlatAppearance.BorderSize = bordoON
                Case 2 : _btnMese2.BackColor = _bkColorON : _btnMese2.ForeColor = _frColorON : _btnMese2.FlatAppearance.BorderSize = bordoON
                Case 3 : _btnMese3.BackColor = _bkColorON : _btnMese3.ForeColor = _frColorON : _btnMese3.FlatAppearance.BorderSize = bordoON
                Case 4 : _btnMese4.BackColor = _bkColorON : _btnMese4.ForeColor = _frColorON : _btnMese4.FlatAppearance.BorderSize = bordoON
                Case 5 : _btnMese5.BackColor = _bkColorON : _btnMese5.ForeColor = _frColorON : _btnMese5.FlatAppearance.BorderSize = bordoON
                Case 6 : _btnMese6.BackColor = _bkColorON : _btnMese6.ForeColor = _frColorON : _btnMese6.FlatAppearance.BorderSize = bordoON
                Case 7 : _btnMese7.BackColor = _bkColorON : _btnMese7.ForeColor = _frColorON : _btnMese7.FlatAppearance.BorderSize = bordoON
                Case 8 : _btnMese8.BackColor = _bkColorON : _btnMese8.ForeColor = _frColorON : _btnMese8.FlatAppearance.BorderSize = bordoON
                Case 9 : _btnMese9.BackColor = _bkColorON : _btnMese9.ForeColor = _frColorON : _btnMese9.FlatAppearance.BorderSize = bordoON
                Case 10 : _btnMese10.BackColor = _bkColorON : _btnMese10.ForeColor = _frColorON : _btnMese10.FlatAppearance.BorderSize = bordoON
                Case 11 : _btnMese11.BackColor = _bkColorON : _btnMese11.ForeColor = _frColorON : _btnMese11.FlatAppearance.BorderSize = bordoON
                Case 12 : _btnMese12.BackColor = _bkColorON : _btnMese12.ForeColor = _frColorON : _btnMese12.FlatAppearance.BorderSize = bordoON
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Same reset-then-mark approach as AggiornaMese, but the match is made on button text, because
    ''' the four year buttons show a scrolling window rather than fixed values. If the selected year
    ''' is outside the window (for example, selection 2024 with the window scrolled to 2030–2033),
    ''' all four buttons stay unmarked.
    ''' </summary>
    Private Sub AggiornaAnno()
        Try
            If IsNothing(VALORE) Then Exit Sub
            Dim _bkColorOFF As Color = Color.White
            Dim _frColorOFF As Color = Color.Black
            Dim _bkColorON As Color = Color.LightPink
            Dim _frColorON As Color = Color.Red
            Dim bordoOFF As Integer = 0
            Dim bordoON As Integer = 1
            _btnAnno1.BackColor = _bkColorOFF : _btnAnno1.ForeColor = _frColorOFF : _btnAnno1.FlatAppearance.BorderSize = bordoOFF
            _btnAnno2.BackColor = _bkColorOFF : _btnAnno2.ForeColor = _frColorOFF : _btnAnno2.FlatAppearance.BorderSize = bordoOFF
            _btnAnno3.BackColor = _bkColorOFF : _btnAnno3.ForeColor = _frColorOFF : _btnAnno3.FlatAppearance.BorderSize = bordoOFF
            _btnAnno4.BackColor = _bkColorOFF : _btnAnno4.ForeColor = _frColorOFF : _btnAnno4.FlatAppearance.BorderSize = bordoOFF
            ' In a single-line If, every colon-separated statement belongs to the Then branch, so
            ' Exit Sub runs only on a match. The first matching button wins and the later checks
            ' are skipped.
            If _btnAnno1.Text = VALORE.Year.ToString Then _btnAnno1.BackColor = _bkColorON : _btnAnno1.ForeColor = _frColorON : _btnAnno1.FlatAppearance.BorderSize = bordoON : Exit Sub
            If _btnAnno2.Text = VALORE.Year.ToString Then _btnAnno2.BackColor = _bkColorON : _btnAnno2.ForeColor = _frColorON : _btnAnno2.FlatAppearance.BorderSize = bordoON : Exit Sub
            If _btnAnno3.Text = VALORE.Year.ToString Then _btnAnno3.BackColor = _bkColorON : _btnAnno3.ForeColor = _frColorON : _btnAnno3.FlatAppearance.BorderSize = bordoON : Exit Sub
            If _btnAnno4.Text = VALORE.Year.ToString Then _btnAnno4.BackColor = _bkColorON : _btnAnno4.ForeColor = _frColorON : _btnAnno4.FlatAppearance.BorderSize = bordoON
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' dataIniziale seeds both the year window and VALORE. It is declared ByRef, but this
    ''' constructor only reads it.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByRef dataIniziale As DateTime)
        Try
            InitializeComponent()
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX : _offsetMDIY = offsetMDIY
            With Me
                ' ****** CONFIGURAZIONE FORM *****
                .Width = 512
                .Height = 378
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                .Location = New Point(256, 195)
                ' Both zero assignments belong to the Else branch. Without an MDI container the
                ' form is a top-level window, and the MDI offsets are dropped before they reach
                ' the rescale helper.
                If Not IsNothing(._contenitoreMDI) Then .MdiParent = ._contenitoreMDI Else ._offsetMDIX = 0 : ._offsetMDIY = 0
            End With
            ' The helper is given the 1024x768 reference size and the form's design size of 512 by
            ' 378 (366 + 12). The MDI offsets are added to the title height and border width. The
            ' helper is disposed in Me_FormClosed.
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 512, 366 + 12)
            CaricaImmagini()
            CaricaTesti()
            If _VG_errMode = enErrorMode.eM_Debug Then
            End If

            '*** CONFIGURAZIONE SPECIALE FORM
            With Me
                ' The window starts one year before the start date. For example, 2024 gives 2023,
                ' 2024, 2025 and 2026. The Integer results become the button text through implicit
                ' conversion, and AggiornaAnno and the year handlers parse that text back.
                ._btnAnno1.Text = dataIniziale.Year - 1
                ._btnAnno2.Text = dataIniziale.Year - 0
                ._btnAnno3.Text = dataIniziale.Year + 1
                ._btnAnno4.Text = dataIniziale.Year + 2

                .VALORE = dataIniziale

                ' Calls the timer handler directly so the today button shows its text when the
                ' form opens, instead of staying blank until the first timer tick.
                ._timAggiornaDataAttuale_Tick(Nothing, Nothing)
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me
                ' ****** IMMAGINI DEI PULSANTI ******
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ' ****** FUNZIONE AUSILIARIA DI CARICAMENTO TESTI ******
    Private Sub CaricaTesti()
        Try
            With Me
                .Text = "   Selezione Data..."

            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    ' ****** GESTIONE EVENTI FORM *****
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Releases the rescale helper and clears the reference. If Clean_GC reports failure, an
    ''' exception is thrown on purpose so the shared error handler below reports it.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            If Not Clean_GC() Then
                Throw (New Exception("Error on cleaning GC."))
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ' ****** FUNZIONI AUSILIARIE FORM *****
    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            ' Closes without setting DialogResult to OK and without writing anything into the
            ' caller, so the caller's date is left as it was.
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ' **** PROPRIETA' DATE CHOOSER ****
    Private Sub GiornoCambiatoDaUtente(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btn1.Click, _btn2.Click, _btn3.Click, _btn4.Click, _btn5.Click, _btn6.Click, _btn7.Click, _btn8.Click, _btn9.Click, _btn10.Click, _
                                                                                                    _btn11.Click, _btn12.Click, _btn13.Click, _btn14.Click, _btn15.Click, _btn16.Click, _btn17.Click, _btn18.Click, _btn19.Click, _btn20.Click, _
                                                                                                    _btn21.Click, _btn22.Click, _btn23.Click, _btn24.Click, _btn25.Click, _btn26.Click, _btn27.Click, _btn28.Click, _btn29.Click, _btn30.Click, _
                                                                                                    _btn31.Click, _btn32.Click, _btn33.Click, _btn34.Click, _btn35.Click, _btn36.Click, _btn37.Click, _btn38.Click, _btn39.Click, _btn40.Click, _
                                                                                                    _btn41.Click, _btn42.Click
        Try
            If IsNothing(VALORE) Then Exit Sub
            With VALORE
                ' The button text is read as the day number, and year, month and time are kept;
                ' milliseconds are not carried over. For example, 2024-03-15 10:30:00 plus a
                ' button showing 7 gives 2024-03-07 10:30:00. Text that is not a number, or a day
                ' past the end of the month, throws and is reported by the outer handler.
                Me.VALORE = New DateTime(.Year, .Month, Integer.Parse(DirectCast(sender, Control).Text), .Hour, .Minute, .Second)
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub MeseCambiatoDaUtente(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnMese1.Click, _btnMese2.Click, _btnMese3.Click, _btnMese4.Click, _btnMese5.Click, _btnMese6.Click, _btnMese7.Click, _btnMese8.Click, _btnMese9.Click, _btnMese10.Click, _btnMese11.Click, _btnMese12.Click
        Try
            If IsNothing(VALORE) Then Exit Sub
            With VALORE
                Dim dataTemp As DateTime
                Try
                    ' Mid from position 9 drops the eight characters of "_btnMese", so
                    ' "_btnMese11" gives month 11. Renaming these buttons breaks the parse.
                    dataTemp = New DateTime(.Year, Integer.Parse(Mid(DirectCast(sender, Control).Name, 9)), .Day, .Hour, .Minute, .Second)
                Catch ex As Exception
                    ' Runs when the kept day does not exist in the chosen month. For example, 31
                    ' January moved to February fails and becomes 1 February, not the last day of
                    ' February.
                    dataTemp = New DateTime(.Year, Integer.Parse(Mid(DirectCast(sender, Control).Name, 9)), 1, .Hour, .Minute, .Second)
                End Try
                Me.VALORE = dataTemp
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub AnnoCambiatoDaUtente(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnAnno1.Click, _btnAnno2.Click, _btnAnno3.Click, _btnAnno4.Click
        Try
            If IsNothing(VALORE) Then Exit Sub
            With VALORE
                Dim dataTemp As DateTime
                Try
                    ' The year comes from the clicked button's text, while month, day and time are
                    ' kept.
                    dataTemp = New DateTime(Integer.Parse(DirectCast(sender, Control).Text), .Month, .Day, .Hour, .Minute, .Second)
                Catch ex As Exception
                    ' Only a day that is invalid in the new year reaches this fallback, in
                    ' practice 29 February. For example, 2024-02-29 moved to 2025 becomes
                    ' 2025-02-01.
                    dataTemp = New DateTime(Integer.Parse(DirectCast(sender, Control).Text), .Month, 1, .Hour, .Minute, .Second)
                End Try
                Me.VALORE = dataTemp
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Scrolls the whole window back one year without changing the selected date. The check on the
    ''' first button stops scrolling once it shows 1950. AggiornaAnno then re-marks the selected
    ''' year, or none if it has left the window.
    ''' </summary>
    Private Sub _btnMenoAnno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnMenoAnno.Click
        Try
            If Integer.Parse(_btnAnno1.Text) > 1950 Then
                _btnAnno1.Text = Integer.Parse(_btnAnno1.Text) - 1
                _btnAnno2.Text = Integer.Parse(_btnAnno2.Text) - 1
                _btnAnno3.Text = Integer.Parse(_btnAnno3.Text) - 1
                _btnAnno4.Text = Integer.Parse(_btnAnno4.Text) - 1
            End If
            AggiornaAnno()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnPiuAnno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnPiuAnno.Click
        Try
            ' The upper counterpart: scrolling stops when the last button shows 2050, so the first
            ' button never goes above 2047.
            If Integer.Parse(_btnAnno4.Text) < 2050 Then
                _btnAnno1.Text = Integer.Parse(_btnAnno1.Text) + 1
                _btnAnno2.Text = Integer.Parse(_btnAnno2.Text) + 1
                _btnAnno3.Text = Integer.Parse(_btnAnno3.Text) + 1
                _btnAnno4.Text = Integer.Parse(_btnAnno4.Text) + 1
            End If
            AggiornaAnno()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnNow.Click
        Try
            ' Takes the current clock time too, unlike the other handlers, which keep the time of
            ' the previous selection.
            VALORE = Now
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnPrecedente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnPrecedente.Click
        Try
            ' AddDays crosses month and year boundaries and keeps the time of day. For example, 1
            ' March 2024 becomes 29 February 2024. The selected year may then fall outside the
            ' year window.
            Me.VALORE = VALORE.AddDays(-1)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnSuccessivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnSuccessivo.Click
        Try
            Me.VALORE = VALORE.AddDays(+1)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Whenever the form or any listed button gets focus, focus is moved to the confirm button, so
    ''' Enter acts on confirm. _bnConferma is not in the list, so moving focus to it does not call
    ''' this handler again.
    ''' </summary>
    Private Sub FocusOnInvio(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus, _
                                                                    _btn1.GotFocus, _btn2.GotFocus, _btn3.GotFocus, _btn4.GotFocus, _btn5.GotFocus, _btn6.GotFocus, _btn7.GotFocus, _btn8.GotFocus, _btn9.GotFocus, _btn10.GotFocus, _
                                                                    _btn11.GotFocus, _btn12.GotFocus, _btn13.GotFocus, _btn14.GotFocus, _btn15.GotFocus, _btn16.GotFocus, _btn17.GotFocus, _btn18.GotFocus, _btn19.GotFocus, _btn20.GotFocus, _
                                                                    _btn21.GotFocus, _btn22.GotFocus, _btn23.GotFocus, _btn24.GotFocus, _btn25.GotFocus, _btn26.GotFocus, _btn27.GotFocus, _btn28.GotFocus, _btn29.GotFocus, _btn30.GotFocus, _
                                                                    _btn31.GotFocus, _btn32.GotFocus, _btn33.GotFocus, _btn34.GotFocus, _btn35.GotFocus, _btn36.GotFocus, _btn37.GotFocus, _btn38.GotFocus, _btn39.GotFocus, _btn40.GotFocus, _
                                                                    _btn41.GotFocus, _btn42.GotFocus, _
                                                                    _btnMenoAnno.GotFocus, _btnPiuAnno.GotFocus, _
                                                                    _btnMese1.GotFocus, _btnMese2.GotFocus, _btnMese3.GotFocus, _btnMese4.GotFocus, _btnMese5.GotFocus, _btnMese6.GotFocus, _btnMese7.GotFocus, _btnMese8.GotFocus, _btnMese9.GotFocus, _btnMese10.GotFocus, _btnMese11.GotFocus, _btnMese12.GotFocus, _
                                                                    _btnAnno1.GotFocus, _btnAnno2.GotFocus, _btnAnno3.GotFocus, _btnAnno4.GotFocus, _
                                                                    _btnNow.GotFocus, _btnPrecedente.GotFocus, _btnSuccessivo.GotFocus, _
                                                                    _bnAnnulla.GotFocus

        Try
            Me._bnConferma.Focus()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _timAggiornaDataAttuale_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _timAggiornaDataAttuale.Tick
        Try
            ' Rebuilds the label from Now on each tick, so the displayed day stays correct if the
            ' form stays open past midnight. The first line is "OGGI", and the second is the
            ' upper-case day name, the day number, the upper-case month name and the year.
            With Me._btnNow
                .Text = "OGGI" & vbCrLf & Me.GetNomeGiorno(Now.DayOfWeek).ToUpper & " " & Now.Day & " " & Me.GetNomeMese(Now.Month).ToUpper & " " & Now.Year
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _bnConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnConferma.Click
        Try
            ' The caller is chosen by comparing its full runtime type name as a string. Only an
            ' exact name matches, so a subclass or a renamed class falls through every branch. In
            ' that case nothing is handed back, but the form still closes with OK.
            Dim tipoChiamante As String = _chiamante.GetType.ToString
            If tipoChiamante = "Retail.A180_MapTouch" Then
                CType(_chiamante, A180_MapTouch).DATA_ATTUALE = Me.VALORE
            ElseIf tipoChiamante = "Retail.A183_MapTouch_Prenotazioni" Then
                CType(_chiamante, A183_MapTouch_Prenotazioni).DATA_PRENOTAZIONE = Me.VALORE
            ElseIf tipoChiamante = "Retail.A184_GestioneAsporto" Then
                CType(_chiamante, A184_GestioneAsporto).DATA_PRENOTAZIONE = Me.VALORE
            ElseIf tipoChiamante = "Retail.B026_MenuAnagrafica" Then
                CType(_chiamante, B026_MenuAnagrafica).ImpostaDataDaRemoto(Me.VALORE)
            ElseIf tipoChiamante = "Retail.Z030_SELRILIA_Console" Then
                ' For this caller and for the two callers that set _BufferRicevuto, a flag is set
                ' next to the date so the caller can tell that a value has arrived. The other
                ' callers get only the date, through a property or a method.
                CType(_chiamante, Z030_SELRILIA_Console).SELRILIA_BufferDataRicevuta = Me.VALORE
                CType(_chiamante, Z030_SELRILIA_Console)._SELRILIA_BufferRicevuto = True
            ElseIf tipoChiamante = "Retail.Z034_SELRILIA_Stampe" Then
                CType(_chiamante, Z034_SELRILIA_Stampe).RiceviDataDaRemoto(Me.VALORE)
            ElseIf tipoChiamante = "Retail.Z130_EXCELSIOR_Console" Then
                CType(_chiamante, Z130_EXCELSIOR_Console).EXCELSIOR_BufferDataRicevuta = Me.VALORE
            ElseIf tipoChiamante = "Retail.A048_Promozioni" Then
                CType(_chiamante, A048_Promozioni)._BufferData = Me.VALORE : CType(_chiamante, A048_Promozioni)._BufferRicevuto = True
            ElseIf tipoChiamante = "Retail.B040_DispositivoAzzurra" Then
                CType(_chiamante, B040_DispositivoAzzurra)._BufferData = Me.VALORE : CType(_chiamante, B040_DispositivoAzzurra)._BufferRicevuto = True
            ElseIf tipoChiamante = "Retail.A192_New_Ordini_Info_Ordini" Then
                CType(_chiamante, A192_New_Ordini_Info_Ordini).dataConsegna = Me.VALORE
            End If
            ' Reached only if the hand-back above did not throw, so a failed hand-back leaves the
            ' dialog open. The OK result tells a confirmation from a cancel or a close.
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

End Class
