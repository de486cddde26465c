' Loads the touch map for one group of table buttons from the database, keeps it current on a
' timer, and turns user gestures on groups and buttons into database updates or group changes.
' Selecting a group always passes through CaricaPulsantiGruppo, which rebuilds the buttons and
' then calls AggiornaStatoPulsanti. Each timer tick reloads when DatiPulsantiGruppoCambiati
' reports a change, pushes fresh per-table state into _CTRLTouch and restyles the eight group
' buttons. _gruppoVisualizzato, _gruppoPredefinito, _matriceGruppi and _modalitaTotaleConti are
' shared by the handlers below. Every database helper opens its own SqlConnection and releases it
' in Finally.
Imports System.Data.SqlClient

Partial Public Class A180_MapTouch
    Inherits System.Windows.Forms.UserControl

    'DICHIARAZIONE VARIABILI GLOBALI


    'SEZIONE PUBLIC

    'EVENTI


    'SEZIONE PRIVATE

    'METODI

    Private Sub CaricaPulsantiGruppo(ByVal gruppo As Byte)
        Try
            ' The timer is stopped while the grid is cleared and rebuilt, so a tick cannot refresh
            ' or reload a half-filled button set; it is switched back on only after the first
            ' state update.
            _timerAggiorna.Enabled = False

            'CARICO DIRETTAMENTE I PULSANTI DA DB (E NON DALLA CACHE 'CAUSA GRANDE NUMERO' DI PULSANTI/GRUPPI...!)
            Dim DT_PulsantiTouch As DataTable = Get_DT_PulsantiTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, gruppo)
            ' Copy gives the field its own DataTable with the same schema and rows, separate from
            ' the local table used to build the buttons.
            _buffer_DT_PulsantiTouch = DT_PulsantiTouch.Copy
            _CTRLTouch.PULSANTI_CLEAR()

            ' A False result aborts the load through the Catch below, after the grid has already
            ' been cleared.
            If Not F_Application.Clean_GC Then Throw New Exception("Error on cleaning GC.")

            'VERIFICO SE ABBIAMO DEI DATI
            If Not IsNothing(DT_PulsantiTouch) Then
                ' The structure is declared once outside the loop; each field set below is
                ' reassigned on every row before PULSANTI_ADD, so no value carries over from the
                ' previous row.
                Dim pulsante As MapTouch.PULSANTE
                ' Row columns are read by position: 0 and 1 are the grid coordinates, 2 the table
                ' type, 4 the account number and 5 the caption; column 3 is not used here.
                For Each _Riga As DataRow In DT_PulsantiTouch.Rows
                    pulsante.label1 = ""
                    pulsante.label2 = _Riga(5)
                    pulsante.label3 = ""
                    pulsante.label4 = ""
                    pulsante.clockNumber = 0
                    ' The Parse calls receive the cell values through implicit string conversion,
                    ' so a DBNull or non-numeric cell throws and ends the whole load in the Catch.
                    pulsante.tipoTavolo = Byte.Parse(_Riga(2))
                    pulsante.postiOccupati = 0
                    pulsante.selezionato = False
                    pulsante.statoTavolo = 0
                    pulsante.numeroConto = Long.Parse(_Riga(4))
                    pulsante.codiceCliente = ""
                    pulsante.posX = Integer.Parse(_Riga(0))
                    pulsante.posY = Integer.Parse(_Riga(1))

                    ' Buttons are added in the row order returned by
                    ' SP_MAP_TOUCH_P_SELECT_PULSANTI.
                    _CTRLTouch.PULSANTI_ADD(pulsante)

                Next _Riga
            End If

            'PRIMO AGGIORNAMENTO STATO PULSANTI...!
            AggiornaStatoPulsanti()

            _timerAggiorna.Enabled = True

        Catch errZ As Exception
            'GESTIONE ERRORE PRINCIPALE...
            Msg.Err(TraceErr(errZ, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the periodic refresh only while the control is visible. When DatiPulsantiGruppoCambiati
    ''' reports a change, AggiornaStatoPulsanti runs twice in the same tick: once inside
    ''' CaricaPulsantiGruppo and once again here.
    ''' </summary>
    Private Sub _timerAggiorna_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _timerAggiorna.Tick
        Try
            ' Static keeps the countdown across ticks; it starts at 5 and is reset to 5 on every
            ' tick in which totals mode is off.
            Static Counter As Integer = 5

            If Me.Visible Then '<-- SE IL CONTROLLO NON E' VISIBILE NON FACCIO NULLA...!!!

                If _modalitaTotaleConti Then
                    ' Worked example: totals mode switched on with Counter at 5 gives ticks 1 to 5
                    ' counting down 4,3,2,1,0 with totals shown; on tick 6 the mode is cleared
                    ' before AggiornaStatoPulsanti, so that refresh shows normal captions again.
                    If Counter > 0 Then
                        Counter -= 1
                    Else
                        'LATO CLIENT...!
                        _modalitaTotaleConti = False
                        Counter = 5
                    End If
                Else
                    Counter = 5
                End If

                'VERIFICO SE VI SONO NUOVI PULSANTI...
                If DatiPulsantiGruppoCambiati() Then CaricaPulsantiGruppo(_gruppoVisualizzato)

                'AGGIORNO STATO PULSANTI...
                AggiornaStatoPulsanti()

                'AGGIORNO STATO GRUPPI...
                AggiornaStatoGruppi()

            Else
                'ALTRIMENTI VADO IN STAND-BY...

                DATA_ATTUALE = Now

                ' Hiding the control cancels totals mode and resets the countdown, so the next
                ' time it is shown the totals mode starts from a full count.
                _modalitaTotaleConti = False
                'LATO CLIENT...!

                Counter = 5

            End If
        Catch errZ As Exception
            'GESTIONE ERRORE PRINCIPALE...
            Msg.Err(TraceErr(errZ, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub

    ''' <summary>
    ''' Fetches per-table state for the _prenotazioniDAL to _prenotazioniAL period and may rewrite
    ''' column 2 before handing the table to the control. The operator setting takes precedence:
    ''' when it is on, totals mode is ignored and no event is raised. When neither applies, column 2
    ''' is passed through exactly as the procedure returned it.
    ''' </summary>
    Private Sub AggiornaStatoPulsanti()
        Try
            Dim DT_StatoPulsantiTouch As DataTable = Get_DT_StatoPulsantiTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, _prenotazioniDAL, _prenotazioniAL)

            Dim statoTavolo As Integer

            If _VG_RISTO_VisualizzaOperatoreDorbeno Then
                For y As Integer = 0 To DT_StatoPulsantiTouch.Rows.Count - 1

                    ' Column 5 holds the table status and column 0 the table name used to look up
                    ' its account; only statuses 2 and 3 get a value, all others get an empty
                    ' string.
                    statoTavolo = CInt(DT_StatoPulsantiTouch.Rows(y).Item(5))

                    If statoTavolo = 3 Or statoTavolo = 2 Then
                        DT_StatoPulsantiTouch.Rows(y)(2) = GetOperatoreContoDorbeno(CStr(DT_StatoPulsantiTouch.Rows(y).Item(0)))
                    Else
                        DT_StatoPulsantiTouch.Rows(y)(2) = ""
                    End If

                Next y
            Else
                'MODIFICO IL VALORE DELLA COLONNA L2:
                'SE LO STATUS DEL TAVOLO E' FATTURATO (2) - STAMPATO (3) - AGGIUNGO IL TOTALE CONTO
                If _modalitaTotaleConti Then
                    For y As Integer = 0 To DT_StatoPulsantiTouch.Rows.Count - 1

                        statoTavolo = CInt(DT_StatoPulsantiTouch.Rows(y).Item(5))

                        If statoTavolo = 3 Or statoTavolo = 2 Then
                            ' Format uses the current culture, so a total of 12.5 becomes "12.50
                            ' €" or "12,50 €" depending on the decimal separator; a table whose
                            ' account lookup fails shows "0.00 €", since GetTotaleContoDaScontrino
                            ' returns 0 then.
                            DT_StatoPulsantiTouch.Rows(y)(2) = Format(GetTotaleContoDaScontrino(CStr(DT_StatoPulsantiTouch.Rows(y).Item(0))), "0.00") & " €"
                        Else
                            DT_StatoPulsantiTouch.Rows(y)(2) = ""
                        End If

                    Next y

                    ' Raised on every refresh while totals mode is on, so listeners receive it
                    ' once per tick for up to five ticks.
                    RaiseEvent MAPTOUCH_Seleziona_Conto(1)

                End If
            End If

            ' Reached from every branch, so the control always receives the latest table,
            ' rewritten or not.
            _CTRLTouch.AGGIORNA_PROPRIETA(DT_StatoPulsantiTouch)

        Catch errZ As Exception
            'GESTIONE ERRORE PRINCIPALE...
            Msg.Err(TraceErr(errZ, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Marks each of the eight group buttons as active or idle from the list of groups returned for
    ''' the booking period, then restyles their fonts.
    ''' </summary>
    Private Sub AggiornaStatoGruppi()
        Try
            Dim DT_StatoGruppiTouch As DataTable = Get_DT_StatoGruppiTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, _prenotazioniDAL, _prenotazioniAL)

            Dim numeroGruppo As Integer
            ' Bounds 0 to 8 let the group number index the array directly; index 0 is never set.
            Dim statoGruppo(8) As Boolean

            For y As Integer = 0 To DT_StatoGruppiTouch.Rows.Count - 1

                numeroGruppo = CInt(DT_StatoGruppiTouch.Rows(y)(0))

                ' Group numbers outside 1 to 8 are ignored, and duplicates just set True again;
                ' example: rows 2 and 5 make groups 2 and 5 bold italic and the other six regular.
                If numeroGruppo > 0 And numeroGruppo < 9 Then statoGruppo(numeroGruppo) = True

            Next y

            ' CInt(True) is -1 in VB, so 3 And -1 gives 3 (Bold Or Italic) for a group with
            ' activity, and 3 And 0 gives 0 (Regular) for an idle one. A new Font is built only
            ' when the style changes.
            _GRUPPO01.T1_FONT = FontGruppo(_GRUPPO01.T1_FONT, statoGruppo(1))
            _GRUPPO02.T1_FONT = FontGruppo(_GRUPPO02.T1_FONT, statoGruppo(2))
            _GRUPPO03.T1_FONT = FontGruppo(_GRUPPO03.T1_FONT, statoGruppo(3))
            _GRUPPO04.T1_FONT = FontGruppo(_GRUPPO04.T1_FONT, statoGruppo(4))
            _GRUPPO05.T1_FONT = FontGruppo(_GRUPPO05.T1_FONT, statoGruppo(5))
            _GRUPPO06.T1_FONT = FontGruppo(_GRUPPO06.T1_FONT, statoGruppo(6))
            _GRUPPO07.T1_FONT = FontGruppo(_GRUPPO07.T1_FONT, statoGruppo(7))
            _GRUPPO08.T1_FONT = FontGruppo(_GRUPPO08.T1_FONT, statoGruppo(8))

        Catch errZ As Exception
            'GESTIONE ERRORE PRINCIPALE...
            Msg.Err(TraceErr(errZ, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' New Font(prototype, style) keeps the family and size of the current font and changes only
    ''' the style.
    ''' </summary>
    Private Function FontGruppo(ByVal fontAttuale As Font, ByVal attivo As Boolean) As Font
        Dim stile As FontStyle = CType(CInt(3 And CInt(attivo)), FontStyle)
        If fontAttuale.Style = stile Then Return fontAttuale
        Return New Font(fontAttuale, stile)
    End Function

    ''' <summary>
    ''' Returns 0 when the account number found for the table is not above 5000 or when any step
    ''' fails. The total itself comes from the parent form, so this works only when Parent is an
    ''' A010_Principale; a different parent or no parent throws and is reported through the Catch.
    ''' </summary>
    Private Function GetTotaleContoDaScontrino(ByVal nomeTavolo As String) As Decimal
        Dim risultato As Decimal = 0
        Try
            Dim numeroContoTrovato As Long = Get_NumeroContoByNomeTavolo(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, nomeTavolo)

            If numeroContoTrovato > 5000 Then
                risultato = CType(Parent, A010_Principale).GetTotaleConto(numeroContoTrovato)
            End If

        Catch errZ As Exception
            'GESTIONE ERRORE PRINCIPALE...
            Msg.Err(TraceErr(errZ, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
        Return risultato
    End Function

    ''' <summary>
    ''' Returns the trimmed description of the operator on the first CONTISCONTRINO row of the
    ''' table's account, or an empty string when no account above 5000 is found, no row exists or
    ''' the query fails.
    ''' </summary>
    Private Function GetOperatoreContoDorbeno(ByVal nomeTavolo As String) As String
        Dim risultato As String = ""
        Dim CNS As New SqlConnection

        Try

            Dim numeroContoTrovato As Long = Get_NumeroContoByNomeTavolo(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, nomeTavolo)

            ' The connection string is set and opened only in this branch; KillConn in Finally
            ' still runs when it was never opened.
            If numeroContoTrovato > 5000 Then
                CNS.ConnectionString = GestioneDB.CNS(0)

                CNS.Open()

                ' ORDER BY ID ASC with TOP 1 picks the lowest-ID row for the account, so the
                ' operator shown is the one on that earliest row.
                Dim myQuery As String = "SELECT TOP 1 RTRIM(dbo.GetDescrizioneOperatoreByCode(CODOPERATORE)) FROM CONTISCONTRINO WHERE IDCONTO = " & numeroContoTrovato & " ORDER BY ID ASC;"

                Dim ARG_RESULT As Object = Nothing

                GestioneDB.ExecCMDScalar(CNS, Nothing, myQuery, ARG_RESULT)

                ' When ARG_RESULT remains Nothing, the empty default is returned.
                If Not IsNothing(ARG_RESULT) Then
                    risultato = ARG_RESULT.ToString
                End If
            End If

        Catch errZ As Exception
            'GESTIONE ERRORE PRINCIPALE...
            Msg.Err(TraceErr(errZ, _VG_errRoot, "", "", _VG_errMode), True, 0)

        Finally
            GestioneDB.KillConn(CNS)

        End Try

        Return risultato

    End Function

    ''' <summary>
    ''' Handles all eight group buttons. The group number comes from characters 8 and 9 of the
    ''' sender's name: "_GRUPPO03" gives "03", so group 3. In programming mode a long click, or any
    ''' click on an empty group, opens the group editor; in use mode only groups with content react.
    ''' </summary>
    Private Sub GRUPPO_CLICKPLUS(ByVal sender As Object, ByVal e As System.EventArgs, ByVal longClick As Boolean) Handles _GRUPPO01.ClickPlus, _GRUPPO02.ClickPlus, _GRUPPO04.ClickPlus, _GRUPPO03.ClickPlus, _GRUPPO08.ClickPlus, _GRUPPO07.ClickPlus, _GRUPPO06.ClickPlus, _GRUPPO05.ClickPlus
        Try
            'IMPOSTO IL GRUPPO SELEZIONATO
            Dim numeroGruppo As Byte = CByte(Mid(DirectCast(sender, Control).Name, 8, 2))

            If _modalitaProgrammazione Then
                'SONO IN MODALITA' PROGRAMMAZIONE
                If longClick Then
                    'QUESTA FORM VISUALIZZA ANCHE IL GRUPPO
                    Dim Formx As A181_MapTouch_GestioneGruppo
                    ' The seventh argument is a Boolean comparison telling the editor whether this
                    ' group is the default one.
                    Formx = New A181_MapTouch_GestioneGruppo(Me, Nothing, 0, 0, numeroGruppo, _matriceGruppi(numeroGruppo), _gruppoPredefinito = numeroGruppo, _gruppoVisualizzato)
                    Formx.ShowDialog(Me)
                    'EVENTUALI ELIMINAZIONI DEL GRUPPO CORRENTE...
                    CaricaMatriceGruppiTouch()
                    ' The displayed group is checked rather than the clicked one, because the
                    ' editor may have removed the group currently on screen; when it did, the view
                    ' falls back to group 0 and is reloaded.
                    If _matriceGruppi(_gruppoVisualizzato) = "" Then
                        'SE NON VI SONO GRUPPI CARICATI PULISCO LA PAGINA (VUOTA)
                        _gruppoVisualizzato = 0
                        AggiornaVisualizzazioneGruppi()
                        CaricaPulsantiGruppo(_gruppoVisualizzato)
                    End If
                Else
                    'SE IL GRUPPO E' VUOTO GLI PERMETTO SUBITO L'AGGIUNTA...
                    If _matriceGruppi(numeroGruppo) <> "" Then
                        ' A short click on a filled group only switches the view, without opening
                        ' the editor.
                        _gruppoVisualizzato = numeroGruppo
                        AggiornaVisualizzazioneGruppi()
                        CaricaPulsantiGruppo(numeroGruppo)
                    Else
                        'QUESTA FORM NON VISUALIZZA IL GRUPPO..
                        Dim Formx As A181_MapTouch_GestioneGruppo
                        Formx = New A181_MapTouch_GestioneGruppo(Me, Nothing, 0, 0, numeroGruppo, _matriceGruppi(numeroGruppo), _gruppoPredefinito = numeroGruppo, _gruppoVisualizzato)
                        Formx.ShowDialog(Me)
                        'VERIFICO, SE NON E' STATO VISUALIZZATO GLI AGGIORNO
                        CaricaMatriceGruppiTouch()
                        ' The group matrix is reloaded before this check, so the view switches
                        ' only when the editor actually created content for the empty group.
                        If _matriceGruppi(numeroGruppo) <> "" Then
                            _gruppoVisualizzato = numeroGruppo
                            AggiornaVisualizzazioneGruppi()
                            CaricaPulsantiGruppo(numeroGruppo)
                        End If
                    End If
                End If

            Else
                'SONO IN MODALITA' UTILIZZO
                If _matriceGruppi(numeroGruppo) <> "" Then
                    ' In use mode a long click changes the default group instead of the view.
                    If longClick Then
                        ' The stored procedure runs only when the default actually changes, and
                        ' the local field is updated right after it so the refresh shows the new
                        ' default.
                        If _gruppoPredefinito <> numeroGruppo Then
                            'IMPOSTO IL GRUPPO PREDEFINITO
                            Set_GruppoTouch_predefinito(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, numeroGruppo)
                            'AGGIORNO LA VARIABILE DEL GRUPPO PREDEFINITO
                            _gruppoPredefinito = numeroGruppo
                            AggiornaVisualizzazioneGruppi()
                        End If
                    Else
                        ' A short click shows the group; the same three steps are used wherever
                        ' the view changes.
                        _gruppoVisualizzato = numeroGruppo
                        AggiornaVisualizzazioneGruppi()
                        CaricaPulsantiGruppo(_gruppoVisualizzato)
                    End If
                End If
            End If

        Catch errZ As Exception
            'GESTIONE ERRORE PRINCIPALE...
            Msg.Err(TraceErr(errZ, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Persists a dragged button: the current group plus oldX and oldY identify the stored record,
    ''' and the remaining arguments carry its new values. CByte throws OverflowException for
    ''' positions or seat counts above 255, which is reported through the Catch, and the database is
    ''' left unchanged.
    ''' </summary>
    Private Sub _CTRLTouch_PULSANTE_SPOSTATO(ByVal pulsanteNew As MapTouch.PULSANTE, ByVal oldX As Byte, ByVal oldY As Byte) Handles _CTRLTouch.PULSANTE_SPOSTATO
        Try
            'AGGIORNO SUL DB
            Update_PulsanteTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, _gruppoVisualizzato, oldX, oldY, pulsanteNew.tipoTavolo, CByte(pulsanteNew.postiOccupati), _
                                 pulsanteNew.numeroConto, pulsanteNew.label2, CByte(pulsanteNew.posX), CByte(pulsanteNew.posY))

        Catch errZ As Exception
            'GESTIONE ERRORE PRINCIPALE...
            Msg.Err(TraceErr(errZ, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the view to the next non-empty group in the chosen direction, wrapping around the
    ''' range 1 to 30. Nothing happens when group 0 is shown, when the direction is not 0 to 3, or
    ''' when no other group has content; the current group is never picked again.
    ''' </summary>
    Private Sub _CTRLTouch_MAGIC_SCROLL(ByVal direzione As Byte) Handles _CTRLTouch.MAGIC_SCROLL
        Try
            'IN BASE ALLA DIREZIONE (===ZOOM IN / ZOOM OUT===) RITORNO UN GRUPPO CON PULSANTI
            If _gruppoVisualizzato = 0 Then Return
            Select Case direzione
                Case 0, 2
                    ' Example with groups 2, 4 and 9 filled and group 4 shown: directions 0 or 2
                    ' pick group 2.
                    For gruppo As Integer = _gruppoVisualizzato - 1 To 1 Step -1
                        If _matriceGruppi(gruppo) <> "" Then
                            _gruppoVisualizzato = CByte(gruppo)
                            AggiornaVisualizzazioneGruppi()
                            CaricaPulsantiGruppo(CByte(gruppo))
                            Return
                        End If
                    Next gruppo

                    ' Wrap-around: if group 2 is shown, the downward search below it finds
                    ' nothing, so this loop scans from 30 down and stops at group 9.
                    For gruppo As Integer = 30 To _gruppoVisualizzato + 1 Step -1
                        If _matriceGruppi(gruppo) <> "" Then
                            _gruppoVisualizzato = CByte(gruppo)
                            AggiornaVisualizzazioneGruppi()
                            CaricaPulsantiGruppo(CByte(gruppo))
                            Return
                        End If
                    Next gruppo

                Case 1, 3
                    ' With group 4 shown, directions 1 or 3 pick group 9; with group 9 shown,
                    ' nothing lies above, so the next loop wraps to group 2.
                    For gruppo As Integer = _gruppoVisualizzato + 1 To 30
                        If _matriceGruppi(gruppo) <> "" Then
                            _gruppoVisualizzato = CByte(gruppo)
                            AggiornaVisualizzazioneGruppi()
                            CaricaPulsantiGruppo(CByte(gruppo))
                            Return
                        End If
                    Next gruppo

                    For gruppo As Integer = 1 To _gruppoVisualizzato - 1
                        If _matriceGruppi(gruppo) <> "" Then
                            _gruppoVisualizzato = CByte(gruppo)
                            AggiornaVisualizzazioneGruppi()
                            CaricaPulsantiGruppo(CByte(gruppo))
                            Return
                        End If
                    Next gruppo

            End Select

        Catch errZ As Exception
            'GESTIONE ERRORE PRINCIPALE...
            Msg.Err(TraceErr(errZ, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    ''' <summary>
    ''' Opens the button editor for the displayed group, forwarding the fourteen shape flags from
    ''' the control unchanged. Nothing happens when group 0 is shown, and after the dialog closes
    ''' the group is always reloaded, whatever the editor did.
    ''' </summary>
    Private Sub _CTRLTouch_INSERISCI_MODIFICA_PULSANTE(ByVal inAggiornamento As Boolean, ByVal pulsante As MapTouch.PULSANTE, _
                                                      ByVal forma_01_OK As Boolean, ByVal forma_02_OK As Boolean, ByVal forma_03_OK As Boolean, ByVal forma_04_OK As Boolean, _
                                                      ByVal forma_05_OK As Boolean, ByVal forma_06_OK As Boolean, ByVal forma_07_OK As Boolean, ByVal forma_08_OK As Boolean, _
                                                      ByVal forma_09_OK As Boolean, ByVal forma_10_OK As Boolean, ByVal forma_11_OK As Boolean, ByVal forma_12_OK As Boolean, _
                                                      ByVal forma_13_OK As Boolean, ByVal forma_14_OK As Boolean) _
                                                      Handles _CTRLTouch.INSERISCI_MODIFICA_PULSANTE
        Try
            If _gruppoVisualizzato = 0 Then Return

            Dim Formx As A182_MapTouch_GestionePulsante
            Formx = New A182_MapTouch_GestionePulsante(Me, Nothing, 0, 0, _gruppoVisualizzato, inAggiornamento, pulsante, forma_01_OK, forma_02_OK, forma_03_OK, forma_04_OK, _
                                                       forma_05_OK, forma_06_OK, forma_07_OK, forma_08_OK, forma_09_OK, forma_10_OK, forma_11_OK, forma_12_OK, _
                                                       forma_13_OK, forma_14_OK)
            Formx.ShowDialog(Me)

            'AGGIORNO IL GRUPPO VISUALIZZATO (AGGIUNTO/MODIFICATO PULSANTE...)
            CaricaPulsantiGruppo(_gruppoVisualizzato)

        Catch errZ As Exception
            'GESTIONE ERRORE PRINCIPALE...
            Msg.Err(TraceErr(errZ, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Any button click closes the instant message if it is showing; no other action is taken.
    ''' </summary>
    Private Sub _CTRLTouch_PULSANTE_CLICK(ByVal pulsante As MapTouch.PULSANTE) Handles _CTRLTouch.PULSANTE_CLICK
        Try
            'AL CLICK SUL PULSANTE NON FACCIO NULLA IN GENERE....! -- SE VI E' UN'ADDIZIONE DATI NELLA MAPPA
            'LA NASCONDO AL CLICK SU QUALUNQUE PULSANTE.

            If _lblMessaggioIstantaneo.Visible Then _pbp_S05_Click(Nothing, Nothing) ' <-- CHIUDE IL MESSAGGIO ISTANTANEO SE APERTO SOPRA ALLA FORM


        Catch errZ As Exception
            'GESTIONE ERRORE PRINCIPALE...
            Msg.Err(TraceErr(errZ, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Forwards a double click to _pbp_T02_Click with Nothing as sender and arguments, so that
    ''' handler must not rely on them.
    ''' </summary>
    Private Sub _CTRLTouch_PULSANTE_DOUBLECLICK() Handles _CTRLTouch.PULSANTE_DOUBLECLICK
        Try
            'CALL pbp_T02_Click
            _pbp_T02_Click(Nothing, Nothing)

        Catch errZ As Exception
            'GESTIONE ERRORE PRINCIPALE...
            Msg.Err(TraceErr(errZ, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    ''' <summary>
    ''' Fills the named table from SP_MAP_TOUCH_G_SELECT_GRUPPI with the client and company codes,
    ''' each sent as a 3-character NChar.
    ''' </summary>
    Private Function Get_DT_GruppiTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String) As DataTable
        ' The return table is created before the Try, so a failed connection or procedure still
        ' gives the caller a DataTable instead of Nothing.
        Get_DT_GruppiTouch = New DataTable("GRUPPI_TOUCH")

        Dim CNS As New SqlConnection

        Try
            CNS.ConnectionString = GestioneDB.CNS(0)

            CNS.Open()

            Dim vDbPar(1) As SqlParameter
            vDbPar(0) = GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            vDbPar(1) = GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)

            FillDataTableBySPInTransazione(CNS, Nothing, "SP_MAP_TOUCH_G_SELECT_GRUPPI", vDbPar, Get_DT_GruppiTouch)

        Catch errZ As Exception
            'GESTIONE ERRORE PRINCIPALE...
            Msg.Err(TraceErr(errZ, _VG_errRoot, "", "", _VG_errMode), True, 0)

        Finally
            ' Releases the connection on both the success and the error path.
            GestioneDB.KillConn(CNS)

        End Try

    End Function

    ''' <summary>
    ''' Stores the default group through SP_MAP_TOUCH_G_SET_PREDEFINITO; errors are reported, not
    ''' rethrown, so the caller updates _gruppoPredefinito even when the save fails.
    ''' </summary>
    Private Sub Set_GruppoTouch_predefinito(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte)
        Dim CNS As New SqlConnection

        Try
            CNS.ConnectionString = GestioneDB.CNS(0)
            CNS.Open()

            Dim vDbPar(2) As SqlParameter
            vDbPar(0) = GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            vDbPar(1) = GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            ' The group number is sent as TinyInt, matching the Byte range 0 to 255.
            vDbPar(2) = GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)

            EseguiSPInTransazione(CNS, Nothing, "SP_MAP_TOUCH_G_SET_PREDEFINITO", vDbPar, 0)

        Catch errZ As Exception
            'GESTIONE ERRORE PRINCIPALE...
            Msg.Err(TraceErr(errZ, _VG_errRoot, "", "", _VG_errMode), True, 0)

        Finally
            GestioneDB.KillConn(CNS)

        End Try

    End Sub

    ''' <summary>
    ''' Reads the buttons of one group from SP_MAP_TOUCH_P_SELECT_PULSANTI; on any error the caller
    ''' receives the empty table created below.
    ''' </summary>
    Private Function Get_DT_PulsantiTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte) As DataTable
        Get_DT_PulsantiTouch = New DataTable("PULSANTI_TOUCH")

        Dim CNS As New SqlConnection

        Try
            CNS.ConnectionString = GestioneDB.CNS(0)

            CNS.Open()

            Dim vDbPar(2) As SqlParameter
            vDbPar(0) = GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            vDbPar(1) = GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            vDbPar(2) = GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)

            FillDataTableBySPInTransazione(CNS, Nothing, "SP_MAP_TOUCH_P_SELECT_PULSANTI", vDbPar, Get_DT_PulsantiTouch)

        Catch errZ As Exception
            'GESTIONE ERRORE PRINCIPALE...
            Msg.Err(TraceErr(errZ, _VG_errRoot, "", "", _VG_errMode), True, 0)

        Finally
            GestioneDB.KillConn(CNS)

        End Try

    End Function

    ''' <summary>
    ''' Reads the per-table state for the booking period, which AggiornaStatoPulsanti then edits in
    ''' place and passes to _CTRLTouch.
    ''' </summary>
    Private Function Get_DT_StatoPulsantiTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal prenotazioniDal As DateTime, ByVal prenotazioniAl As DateTime) As DataTable
        Get_DT_StatoPulsantiTouch = New DataTable("PULSANTI_TOUCH")

        Dim CNS As New SqlConnection

        Try
            CNS.ConnectionString = GestioneDB.CNS(0)

            CNS.Open()

            Dim vDbPar(3) As SqlParameter
            vDbPar(0) = GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            vDbPar(1) = GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            ' SmallDateTime rounds to the minute and covers only 1900 to 2079, so dates outside
            ' that range make the call fail and return an empty table.
            vDbPar(2) = GetPar__IN("@PRENOTAZIONI_DAL", prenotazioniDal, SqlDbType.SmallDateTime, 0)
            vDbPar(3) = GetPar__IN("@PRENOTAZIONI_AL", prenotazioniAl, SqlDbType.SmallDateTime, 0)

            FillDataTableBySPInTransazione(CNS, Nothing, "SP_MAP_TOUCH_P_SELECT_PROPRIETA_PULSANTI", vDbPar, Get_DT_StatoPulsantiTouch)

        Catch errZ As Exception
            'GESTIONE ERRORE PRINCIPALE...
            Msg.Err(TraceErr(errZ, _VG_errRoot, "", "", _VG_errMode), True, 0)

        Finally
            GestioneDB.KillConn(CNS)

        End Try

    End Function

    ''' <summary>
    ''' Returns the active groups for the booking period; AggiornaStatoGruppi reads only column 0 of
    ''' each row as the group number.
    ''' </summary>
    Private Function Get_DT_StatoGruppiTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal prenotazioniDal As DateTime, ByVal prenotazioniAl As DateTime) As DataTable
        Get_DT_StatoGruppiTouch = New DataTable("GRUPPI_TOUCH")

        Dim CNS As New SqlConnection

        Try
            CNS.ConnectionString = GestioneDB.CNS(0)

            CNS.Open()

            Dim vDbPar(3) As SqlParameter
            vDbPar(0) = GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            vDbPar(1) = GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            vDbPar(2) = GetPar__IN("@PRENOTAZIONI_DAL", prenotazioniDal, SqlDbType.SmallDateTime, 0)
            vDbPar(3) = GetPar__IN("@PRENOTAZIONI_AL", prenotazioniAl, SqlDbType.SmallDateTime, 0)

            ' An empty result leaves all eight group buttons in the regular font on the next
            ' refresh.
            FillDataTableBySPInTransazione(CNS, Nothing, "SP_MAP_TOUCH_G_SELECT_GRUPPI_ATTIVI", vDbPar, Get_DT_StatoGruppiTouch)

        Catch errZ As Exception
            'GESTIONE ERRORE PRINCIPALE...
            Msg.Err(TraceErr(errZ, _VG_errRoot, "", "", _VG_errMode), True, 0)

        Finally
            GestioneDB.KillConn(CNS)

        End Try

    End Function


End Class
