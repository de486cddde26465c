' Part of the receipt control that covers timer-driven display updates, several stored-procedure
' helpers and the handling of shifts (turni) with their price lists. Three timers run here: one
' shows SafePay totals and logs deposit changes, one makes the order-state indicator blink, and
' one switches the shift automatically by time of day. The current shift lives in
' _codTurnoOpzionato, _denTurnoOpzionato and _codListinoOpzionato. The Turno property,
' ValutaTurnoDefault and the shift timer all write those fields, and Turno's getter reads them
' back. The database helpers open a connection from CNS, run one stored procedure with a
' transaction variable set to Nothing, and release the connection through KillConn in Finally.
Imports System.Data.SqlClient
Imports System.Threading

Imports Microsoft.VisualBasic.CompilerServices

Imports Retail.GestioneErrori
Imports Retail.Msg
Imports Retail.DISPOSITIVO_RCH_MF
Imports Retail.GestioneDB
Imports Retail.Libreria_Impostazioni
Imports Retail.DISPOSITIVO_SafePay
Imports Retail.A014_CambioPreparazione
Imports Retail.Operatore
Imports Retail.AppParameters

Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Runs only the SafePay branch while _VG_SafePay_state is set, and only for diagnostic 3; any
    ''' other diagnostic value does nothing on that tick. When the state is off, each tick flips the
    ''' close-account button's visibility, so it blinks.
    ''' </summary>
    Private Sub _timerSafePay_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _timerSafePay.Tick
        Try
            If _VG_SafePay_state Then
                Select Case _VG_SafePay_diagnostic
                    Case 3
                        ' Device readings are divided by 100, so a reading of 1250 becomes 12.50.
                        ' A negative total ends the tick before the display or the event log is
                        ' touched.
                        Dim totale As Decimal = DISPOSITIVO_SafePay.SafePay_TOTALE() / 100
                        If totale < 0 Then
                            Return
                        End If
                        Dim deposito As Decimal = DISPOSITIVO_SafePay.SafePay_DEPOSITO() / 100
                        If deposito < 0 Then
                            Return
                        End If
                        ' A zero deposit leaves stringaDisplayGeneral as it was. The total appears
                        ' only with the SAFEPAY_VENDITA_VISUALIZZA_TOTALE permission, giving
                        ' "SafePay - Tot: 12.50 Dep: 3.00" with it and "Dep: 3.00" without it.
                        If deposito > 0 Then
                            Dim txtDisplay As String = IIf(Operatore._permessi.SAFEPAY_VENDITA_VISUALIZZA_TOTALE, "SafePay - Tot: " & Format(totale, "0.00") & " ", "") & "Dep: " & Format(deposito, "0.00")
                            stringaDisplayGeneral = txtDisplay
                        End If

                        ' The Static keeps the last logged deposit between ticks and starts at 0.
                        ' A first reading of 0 is therefore not logged, while any later change,
                        ' including a drop back to 0, writes one event.
                        Static oldDeposito As Decimal = 0
                        If deposito <> oldDeposito Then
                            DB_EVENTI_SQL_INSERT(590, -888, "Deposito aggiornato", "-888", deposito)
                            oldDeposito = deposito
                        End If
                End Select
            Else
                _btnChiudiConto.Visible = Not _btnChiudiConto.Visible
            End If

        Catch ex As Exception
            ' Errors are shown, but this handler does not stop the timer, unlike _TimerTurni_Tick.
            Msg.Err(TraceErr(ex, _VG_errRoot, String.Empty, String.Empty, _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Sends the selection filters and the price change to SP_LISTINI_MODIFICA_PREZZI, scoped by
    ''' Radice and Azienda. Nothing is returned, and failures are shown to the user rather than
    ''' rethrown, so the caller cannot tell whether prices changed.
    ''' </summary>
    Private Sub ModificaPrezziListino(ByVal modalitaSelezione As Integer, ByVal confezioniCollegate As Boolean, ByVal codiceSettore As String, ByVal codiceGruppo As String, ByVal codiceCategoria As String, ByVal codiceArticolo As String, ByVal codiceConfezione As String, ByVal codiceListino As String, ByVal modalitaVariazione As Integer, ByVal valoreVariazione As Decimal, ByVal arrotonda As Byte)

        Dim Conn As New SqlClient.SqlConnection
        Try
            Conn.ConnectionString = CNS
            Conn.Open()
            ' VB sizes arrays by upper bound, so this holds 14 parameters, indexes 0 to 13.
            Dim PARAMETERS(13) As SqlClient.SqlParameter

            PARAMETERS(0) = GetPar__IN("@key", Radice, SqlDbType.NChar, 3)
            PARAMETERS(1) = GetPar__IN("@keyaz", Azienda, SqlDbType.NChar, 3)
            PARAMETERS(2) = GetPar__IN("@modalitaSelezione", modalitaSelezione, SqlDbType.TinyInt)
            PARAMETERS(3) = GetPar__IN("@confezioniCollegate", confezioniCollegate, SqlDbType.Bit)
            PARAMETERS(4) = GetPar__IN("@codiceSettore", codiceSettore, SqlDbType.NChar, 16)
            PARAMETERS(5) = GetPar__IN("@codiceGruppo", codiceGruppo, SqlDbType.NChar, 16)
            PARAMETERS(6) = GetPar__IN("@codiceCategoria", codiceCategoria, SqlDbType.NChar, 16)
            PARAMETERS(7) = GetPar__IN("@codiceArticolo", codiceArticolo, SqlDbType.NChar, 16)
            PARAMETERS(8) = GetPar__IN("@codiceConfezione", codiceConfezione, SqlDbType.NChar, 16)
            PARAMETERS(9) = GetPar__IN("@codiceListino", codiceListino, SqlDbType.NChar, 16)
            PARAMETERS(10) = GetPar__IN("@modalitaVariazione", modalitaVariazione, SqlDbType.TinyInt)
            ' The Decimal variation is passed to the procedure as SQL Float.
            PARAMETERS(11) = GetPar__IN("@valoreVariazione", valoreVariazione, SqlDbType.Float)
            PARAMETERS(12) = GetPar__IN("@arrotonda", arrotonda, SqlDbType.TinyInt)
            ' The precision flag comes from the global setting, not from a parameter of this
            ' method.
            PARAMETERS(13) = GetPar__IN("@precisioneDecimali", _VG_PRECISIONEPREZZI_Attivo, SqlDbType.Bit)

            Dim Trans As SqlClient.SqlTransaction = Nothing
            EseguiSPInTransazione(Conn, Trans, "SP_LISTINI_MODIFICA_PREZZI", PARAMETERS)


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, String.Empty, String.Empty, _VG_errMode))
        Finally
            ' In Finally, so the connection is released even when Open or the procedure fails.
            KillConn(Conn)
        End Try

    End Sub

    ''' <summary>
    ''' Makes the indicator blink by alternating colours based on _idSC_CA. From DarkGray it moves
    ''' to Orange for 1 or DarkGreen for 2. From any other colour, state 1 goes back to DarkGray. So
    ''' state 1 blinks orange and gray, state 2 stays green, and 0 stays gray.
    ''' </summary>
    Private Sub _timerSpiaStatoComande_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _timerSpiaStatoComande.Tick
        Try

            If _lblspiaStatoComande.BackColor = Color.DarkGray Then
                Select Case CInt(_idSC_CA)
                    Case 0
                        _lblspiaStatoComande.BackColor = Color.DarkGray
                    Case 1
                        _lblspiaStatoComande.BackColor = Color.Orange
                    Case 2
                        _lblspiaStatoComande.BackColor = Color.DarkGreen
                End Select
            Else
                ' Values other than 0, 1 and 2 end up DarkGray in this branch; in the DarkGray
                ' branch they leave the colour unchanged.
                Select Case CInt(_idSC_CA)
                    Case 0
                        _lblspiaStatoComande.BackColor = Color.DarkGray
                    Case 1
                        _lblspiaStatoComande.BackColor = Color.DarkGray
                    Case 2
                        _lblspiaStatoComande.BackColor = Color.DarkGreen
                    Case Else
                        _lblspiaStatoComande.BackColor = Color.DarkGray
                End Select
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, String.Empty, String.Empty, _VG_errMode), True, 0)
        End Try

    End Sub
    Private Function VerificaBarcodeOperatorePresente(ByVal barcode As String) As Boolean

        Dim risultato As Boolean = False
        Dim Conn As New SqlClient.SqlConnection
        Try

            Conn.ConnectionString = CNS
            Conn.Open()

            Dim PARAMETERS(1) As SqlClient.SqlParameter
            PARAMETERS(0) = GetPar__IN("@barcode", barcode.Trim, SqlDbType.NVarChar, 100)
            PARAMETERS(1) = GetPar_OUT("@result", False, SqlDbType.Bit)
            Dim Trans As SqlClient.SqlTransaction = Nothing
            EseguiSPInTransazione(Conn, Trans, "SP_ISPRESENT_BARCODE_OPERATORE", PARAMETERS)

            ' The output parameter is read only after the procedure has run; any failure before
            ' this point leaves risultato False.
            risultato = PARAMETERS(1).Value

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, String.Empty, String.Empty, _VG_errMode))
        Finally
            KillConn(Conn)
        End Try
        Return risultato

    End Function
    Private Function SODEXOcheckIsUsedToday(ByVal codiceFidelity As String) As Boolean

        Dim risultato As Boolean = False
        Dim Conn As New SqlClient.SqlConnection
        Try

            Conn.ConnectionString = CNS
            Conn.Open()

            Dim PARAMETERS(1) As SqlClient.SqlParameter
            PARAMETERS(0) = GetPar__IN("@CODFIDELITYCARDS", codiceFidelity, SqlDbType.NChar, 16)
            PARAMETERS(1) = GetPar_OUT("@isUsedToday", False, SqlDbType.Bit)
            Dim Trans As SqlClient.SqlTransaction = Nothing
            EseguiSPInTransazione(Conn, Trans, "SP_SODEXO_CHECK_IS_USED_TODAY", PARAMETERS)

            risultato = PARAMETERS(1).Value

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, String.Empty, String.Empty, _VG_errMode))
        Finally
            KillConn(Conn)
        End Try
        Return risultato

    End Function

    ''' <summary>
    ''' Returns True when the account must stay blocked. The function value is preset to True, so an
    ''' exception, result -1 or result 0 all return True. Result 1 shows its message and falls
    ''' through to False, and any other result returns False without a message.
    ''' </summary>
    Private Function bloccaContoDaConsumi() As Boolean

        bloccaContoDaConsumi = True
        Try
            ' PRIMA DI BLOCCARE IL CONTO, DEVO DARE UNO SGUARDO A SE SONO NECESSARIE VARIAZIONI SU ARTICOLI VARIAZIONE PREZZO CLIENTE A VALORE 
            ' SVUOTATE E SE DEVO DARE DETRAZIONE CONSUMI ECC....
            VentilazioneVariazioneSuTotale(_matriceConti(_idCA).VARSUTOTAssoluta, _matriceConti(_idCA).VARCLIAssoluta, _VG_vendita_variazioneArticoliEsenti_DINAMICO(_matriceConti(_idCA).codiceCliente), _nuovaGestioneResi)

            ' Consumption totals use 4 decimals when price precision is active, otherwise 2.
            Dim esitoConsumi As Integer = gestioneConsumi(_idCA, IIf(_VG_PRECISIONEPREZZI_Attivo, 4, 2))
            Select Case esitoConsumi
                Case -1 : Msg.Err("Errore interno nella gestione dei consumi.", True, 0) : Exit Function ' se ho un errore uscire
                ' Alert type 1 shows a modal info box. Any other type shows a temporary message on
                ' the parent form, so this control must be hosted in an A010_Principale or the
                ' cast throws.
                Case 0, 1 : If _gestioneConsumiTypeAllert = 1 Then Msg.Info(_gestioneConsumiTextAllert, True, 0) Else CType(Me.ParentForm, A010_Principale).visualizzaMessaggioTemporaneo(_gestioneConsumiTextAllert, 3)
                    If esitoConsumi = 0 Then Exit Function
            End Select

            Return False

        Catch ex As Exception
            ' The exception is only traced here, not shown to the user, and the preset True is
            ' returned.
            TraceErr(ex, _VG_errRoot, String.Empty, String.Empty, _VG_errMode)
        End Try

    End Function

    ''' <summary>
    ''' The setter ignores Nothing. Otherwise it stores code, name and price list, shows the name in
    ''' _txtCodTurno and highlights the price list named by the second character of codlistino, e.g.
    ''' "L3" gives 3. A non-digit there makes CInt throw, and the error is shown. The getter builds
    ''' a new Turno from the three fields each time.
    ''' </summary>
    Public Property Turno() As _Strutture.Turno
        Set(ByVal value As _Strutture.Turno)
            Try
                If Not IsNothing(value) Then
                    _codTurnoOpzionato = value.codice
                    _denTurnoOpzionato = value.denominazione

                    _txtCodTurno.Text = _denTurnoOpzionato

                    _codListinoOpzionato = value.codlistino
                    evidenziaListinoSelezionato(CInt(Mid(value.codlistino, 2, 1)))
                End If
            Catch ex As Exception
                Msg.Err(TraceErr(ex, _VG_errRoot, String.Empty, String.Empty, _VG_errMode), True, 0)
            End Try
        End Set
        Get
            Return New _Strutture.Turno With {.codice = _codTurnoOpzionato, .denominazione = _denTurnoOpzionato, .codlistino = _codListinoOpzionato}
        End Get
    End Property

    Private Sub _txtCodTurno_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtCodTurno.Click
        Try
            ' Manual shift selection opens only when automatic shifts are not set to "SI".
            If _VG_CAMBIO_TURNO_AUTOMATICO <> "SI" Then
                Dim f As New B012_SelezioneTurno(Me, Nothing, 0, 0)
                With f
                    .ShowDialog(Me)
                    .Dispose()
                End With
                f = Nothing
            Else

                Info("LA FUNZIONALITA' E' DISABILITATA IN QUANTO SONO ATTIVI I TURNI AUTOMATICI.", True, 0)
            End If


            ' Focus is restored after either branch.
            REFOCUS(Nothing, Nothing)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, String.Empty, String.Empty, _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Starts from the fixed default price list, so that value is returned when no shifts exist or
    ''' an error is shown. A single shift row returns its list regardless of time. With several
    ''' rows, every matching row overwrites the result, so the last match in table order wins.
    ''' </summary>
    Private Function GetListinoDefaultTurno(Optional ByVal listinoPermanente As Boolean = False) As String
        GetListinoDefaultTurno = GetListinoDefaultFisso(False)
        Try
            ' Seconds are dropped, so times compare as minutes since midnight.
            Dim oraInserimentoComanda As New Date(Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, 0)
            Dim tabellaTurni As New DataTable("TURNI")
            If getTurni(tabellaTurni) Then
                If tabellaTurni.Rows.Count = 1 Then
                    Return CStr(tabellaTurni.Rows(0).Item("CODLISTINO"))
                End If
                For Each riga As DataRow In tabellaTurni.Rows

                    ' A start later than the end marks a shift crossing midnight. For example,
                    ' 22:00 to 06:00 is 1320 > 360; 23:30 (1410) and 05:00 (300) match, but the
                    ' bounds are strict, so exactly 22:00 or 06:00 do not.
                    If CDate(riga.Item("INIZIO")).Hour * 60 + CDate(riga.Item("INIZIO")).Minute > CDate(riga.Item("FINE")).Hour * 60 + CDate(riga.Item("FINE")).Minute Then
                        ' turno notturno
                        If (oraInserimentoComanda.Hour * 60 + oraInserimentoComanda.Minute > CDate(riga.Item("INIZIO")).Hour * 60 + CDate(riga.Item("INIZIO")).Minute Or oraInserimentoComanda.Hour * 60 + oraInserimentoComanda.Minute < CDate(riga.Item("FINE")).Hour * 60 + CDate(riga.Item("FINE")).Minute) Then
                            'dentro turno notturni
                            GetListinoDefaultTurno = CStr(riga.Item("CODLISTINO"))
                        End If
                    Else
                        ' Daytime shifts include both ends; a shift whose start equals its end
                        ' matches only that one minute.
                        If oraInserimentoComanda.Hour * 60 + oraInserimentoComanda.Minute >= CDate(riga.Item("INIZIO")).Hour * 60 + CDate(riga.Item("INIZIO")).Minute And oraInserimentoComanda.Hour * 60 + oraInserimentoComanda.Minute <= CDate(riga.Item("FINE")).Hour * 60 + CDate(riga.Item("FINE")).Minute Then
                            'dentro turno diurni
                            GetListinoDefaultTurno = CStr(riga.Item("CODLISTINO"))
                        End If
                    End If
                Next

            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, String.Empty, String.Empty, _VG_errMode), True, 0)
        End Try


    End Function

    ''' <summary>
    ''' Fills tabResult with the company's shifts and returns True only if at least one row came
    ''' back. Errors are rethrown to the caller after the connection is released.
    ''' </summary>
    Private Function getTurni(ByRef tabResult As DataTable) As Boolean
        ' devo valutare se c'è un turno gestito dagli orari
        Dim Conn As New SqlClient.SqlConnection
        Try
            getTurni = False
            Conn.ConnectionString = CNS
            Conn.Open()
            Dim PARAMETERS(0) As SqlClient.SqlParameter
            PARAMETERS(0) = GetPar__IN("@keyAz", Azienda, SqlDbType.NChar, 3)
            Dim Trans As SqlClient.SqlTransaction = Nothing
            FillDataTableBySPInTransazione(Conn, Trans, "SP_NEW_TURNI_SELECT_SU_SCONTRINO", PARAMETERS, tabResult)
            If tabResult.Rows.Count > 0 Then
                Return True
            End If


        Catch ex As Exception
            Throw ex
        Finally
            KillConn(Conn)
        End Try

    End Function
    ''' <summary>
    ''' Loads the default shift code and name for the current operator into the shift fields. It
    ''' does not change _codListinoOpzionato or the textbox, and it rethrows errors.
    ''' </summary>
    Private Sub ValutaTurnoDefault()
        Dim Conn As New SqlClient.SqlConnection
        Try
            Conn.ConnectionString = CNS
            Conn.Open()
            Dim PARAMETERS(4) As SqlClient.SqlParameter
            ' Radice and Azienda are uppercased before being sent.
            PARAMETERS(0) = GetPar__IN("@key", Radice.ToUpper, SqlDbType.NChar, 3)
            PARAMETERS(1) = GetPar__IN("@keyAz", Azienda.ToUpper, SqlDbType.NChar, 3)
            PARAMETERS(2) = GetPar_OUT("@codTurno", "", SqlDbType.NChar, 16)
            PARAMETERS(3) = GetPar_OUT("@denominazione", "", SqlDbType.VarChar, 100)
            PARAMETERS(4) = GetPar__IN("@utente", Operatore._codice, SqlDbType.NChar, 16)
            EseguiSPInTransazione(Conn, Nothing, "SP_NEW_TURNI_SELECT_PREDEFINITO", PARAMETERS)
            _codTurnoOpzionato = CStr(PARAMETERS(2).Value)
            _denTurnoOpzionato = CStr(PARAMETERS(3).Value)

        Catch ex As Exception
            Throw ex
        Finally
            KillConn(Conn)
        End Try

    End Sub

    ''' <summary>
    ''' Changes the shift automatically when the clock enters a different shift's time range. The
    ''' Static locAction flag makes a tick that starts while a previous one is still running return
    ''' at once.
    ''' </summary>
    Private Sub _TimerTurni_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _TimerTurni.Tick
        Try

            Static locAction As Boolean = False
            If locAction Then
                Return
            End If
            locAction = True
            Dim oraInserimentoComanda As New Date(Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, 0)
            Dim turnoSelezionato As _Strutture.Turno
            Dim tabellaTurni As New DataTable("TURNI")
            If getTurni(tabellaTurni) Then
                ' With a single shift there is nothing to switch to; the flag is cleared before
                ' returning so later ticks still run.
                If tabellaTurni.Rows.Count = 1 Then
                    locAction = False
                    Return

                End If
                For Each riga As DataRow In tabellaTurni.Rows

                    If CDate(riga.Item("INIZIO")).Hour * 60 + CDate(riga.Item("INIZIO")).Minute > CDate(riga.Item("FINE")).Hour * 60 + CDate(riga.Item("FINE")).Minute Then
                        ' turno notturno
                        If (oraInserimentoComanda.Hour * 60 + oraInserimentoComanda.Minute > CDate(riga.Item("INIZIO")).Hour * 60 + CDate(riga.Item("INIZIO")).Minute Or oraInserimentoComanda.Hour * 60 + oraInserimentoComanda.Minute < CDate(riga.Item("FINE")).Hour * 60 + CDate(riga.Item("FINE")).Minute) Then
                            'dentro turno notturni
                            If Turno.codice <> CStr(riga.Item("CODTURNO")) Then
                                ' The switch happens only for an account id from 1 to 5000 whose
                                ' grid has no rows, so the shift and price list never change under
                                ' an order that already has lines.
                                Select Case _idCA
                                    Case 1 To 5000
                                        Select Case _gridDataNEW.Rows.Count = 0
                                            Case True
                                                turnoSelezionato.codice = CStr(riga.Item("CODTURNO"))
                                                turnoSelezionato.denominazione = CStr(riga.Item("DENOMINAZIONE"))
                                                turnoSelezionato.codlistino = CStr(riga.Item("CODLISTINO"))
                                                ' Assigning Me.Turno already stores the price list
                                                ' and highlights it; the next two lines repeat that
                                                ' with the same value.
                                                Me.Turno = turnoSelezionato
                                                _codListinoOpzionato = Turno.codlistino
                                                evidenziaListinoSelezionato(CInt(Mid(Turno.codlistino, 2, 1)))

                                        End Select

                                End Select

                            End If
                        End If
                    Else
                        ' Same inclusive daytime test as in GetListinoDefaultTurno.
                        If oraInserimentoComanda.Hour * 60 + oraInserimentoComanda.Minute >= CDate(riga.Item("INIZIO")).Hour * 60 + CDate(riga.Item("INIZIO")).Minute And oraInserimentoComanda.Hour * 60 + oraInserimentoComanda.Minute <= CDate(riga.Item("FINE")).Hour * 60 + CDate(riga.Item("FINE")).Minute Then
                            'dentro turno diurni
                            If Turno.codice <> CStr(riga.Item("CODTURNO")) Then
                                Select Case _idCA
                                    Case 1 To 5000
                                        Select Case _gridDataNEW.Rows.Count = 0
                                            Case True
                                                turnoSelezionato.codice = CStr(riga.Item("CODTURNO"))
                                                turnoSelezionato.denominazione = CStr(riga.Item("DENOMINAZIONE"))
                                                turnoSelezionato.codlistino = CStr(riga.Item("CODLISTINO"))
                                                Me.Turno = turnoSelezionato
                                                _codListinoOpzionato = Turno.codlistino
                                                evidenziaListinoSelezionato(CInt(Mid(Turno.codlistino, 2, 1)))

                                        End Select
                                End Select
                            End If
                        End If
                    End If
                Next
            End If

            ' Cleared only on normal completion; on an error the catch disables the timer instead.
            locAction = False

        Catch ex As Exception
            _TimerTurni.Enabled = False
            Msg.Err(TraceErr(ex, _VG_errRoot, String.Empty, String.Empty, _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _txtConto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtConto.Click
        Try

            ' The Using block disposes the recent-sales dialog once it closes, and focus is then
            ' restored.
            Using f As New A217_VisualizzaUltimeVendite(Me, Nothing, 0, 0)
                f.ShowDialog(Me)
            End Using


            REFOCUS(Nothing, Nothing)


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, String.Empty, String.Empty, _VG_errMode), True, 0)
        End Try
    End Sub

End Class
