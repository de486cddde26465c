' Adds table-level actions to the touch table map: a two-tap table move, freeing a table, stepping
' or picking the displayed date, and reprinting historical order tickets. The move keeps its
' pending source in _tavoloSorgente, _statoTavoloSorgente and _personeTavoloSorgente between
' clicks. RESET_SORGENTE clears them and is wired to most other toolbar buttons, so pressing any
' of those cancels a half-done move. The host is told about account resets, selections, client
' changes and split moves through the events declared below. The reprint path runs from the
' _pbp_T10 button to the search form, then through valoreConfermato to InviaStampaComandeSTORICO,
' which fills a table from a stored procedure and sends it to Plancia._Comanda.
Imports System.Data.SqlClient

Partial Public Class A180_MapTouch
    Inherits System.Windows.Forms.UserControl

#Region "Membri Privati"

#End Region

#Region "Membri Pubblici"

#End Region

#Region "Eventi"

    ''' <summary>
    ''' Signatures of the events this control raises; account identifiers travel as Long, client
    ''' codes as String.
    ''' </summary>
    Public Delegate Sub MAPTOUCH_ChiudiEventHandler()
    Public Delegate Sub MAPTOUCH_Reset_ContoEventHandler(ByVal numeroConto As Long)
    Public Delegate Sub MAPTOUCH_Richiesta_LoginEventHandler()
    Public Delegate Sub MAPTOUCH_Seleziona_ClienteEventHandler(ByVal codiceCliente As String)
    Public Delegate Sub MAPTOUCH_Seleziona_ContoEventHandler(ByVal numeroConto As Long)
    Public Delegate Sub MAPTOUCH_Sposta_Tavolo_SPLITEventHandler(ByVal idContoSorg As Long, ByVal idContoDest As Long)
    Public Delegate Sub MAPTOUCH_Stampa_precontoEventHandler(ByVal numeroConto As Long)

#End Region

#Region "Metodi"

    ''' <summary>
    ''' Works in two taps: the first tap, with no source pending, only records the selected table
    ''' and exits; the next tap treats the selection as the destination and performs the move.
    ''' </summary>
    Private Sub _pbp_S05_Click(sender As Object, e As EventArgs) Handles _pbp_S05.Click
        Try

            ' An empty string means no source has been recorded yet.
            If _tavoloSorgente = "" Then

                Dim SEL As MapTouch.PULSANTE
                SEL = _CTRLTouch.GET_SELEZIONATO()

                If Not SEL.selezionato Then
                    Msg.Info("Selezionare il tavolo da spostare")
                    Exit Sub
                End If

                Select Case SEL.statoTavolo
                    ' Unassigned or free tables cannot be a move source, so nothing is stored and
                    ' the next tap is again read as a source choice.
                    Case MapTouch.STATI_TAVOLO.NON_ASSEGNATO, MapTouch.STATI_TAVOLO.RISTORATIVO_INOCCUPAZIONE
                        Msg.Info("Tavolo vuoto")
                        Exit Sub
                    Case Else
                        ' Stores the table name from label2, its state and its occupied seats,
                        ' then shows the instant message label until RESET_SORGENTE hides it.
                        _tavoloSorgente = SEL.label2
                        _statoTavoloSorgente = SEL.statoTavolo
                        _personeTavoloSorgente = SEL.postiOccupati
                        _lblMessaggioIstantaneo.Visible = True
                        Exit Sub
                End Select

            End If

            Dim DEST As MapTouch.PULSANTE
            DEST = _CTRLTouch.GET_SELEZIONATO()

            If Not DEST.selezionato Then
                Msg.Info("Selezionare il tavolo di destinazione")
                Exit Sub
            End If

            Dim tavoloDestinazione As String = DEST.label2

            ' Picking the same table only shows a message, then falls through to RESET_SORGENTE,
            ' so the user must choose the source again.
            If tavoloDestinazione = _tavoloSorgente Then
                Msg.Info("Destinazione e sorgente non possono coincidere")
            Else
                Select Case _statoTavoloSorgente
                    ' For states 1 and 5, only the booking/occupancy is moved, with False as the
                    ' third argument, and no account rows are touched; declining the question
                    ' still clears the source below.
                    Case 1, 5
                        If Msg.Question("Spostare la prenotazione del tavolo " & _tavoloSorgente & " al tavolo " & tavoloDestinazione & "?") Then
                            Sposta_Prenotazione_Occupazione(_tavoloSorgente, tavoloDestinazione, False)
                        End If
                    ' For states 2 and 3, all three lookups run before the mode check, so both
                    ' account ids are read while the source table still holds its account.
                    Case 2, 3
                        Dim tavoloLibero As Boolean = Check_Tavolo_Libero(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, tavoloDestinazione)
                        Dim idContoSorg As Long = Get_NumeroContoByNomeTavolo(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, _tavoloSorgente)
                        Dim idContoDest As Long = Get_NumeroContoByNomeTavolo(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, tavoloDestinazione)

                        ' Without split mode, the destination must be free. The steps then run in
                        ' order: reset any destination account, move every row from the source
                        ' account to the destination account, reset the source, move the occupancy
                        ' with True, and select the destination account.
                        If Not _VG_RISTO_SpostaTavoloSPLIT Then
                            If Not tavoloLibero Then
                                Msg.Info("Il tavolo risulta già occupato")
                                ' This exit skips RESET_SORGENTE, so the source stays pending and
                                ' the user can tap another destination.
                                Exit Sub
                            End If
                            GeneraEvento_MAPTOUCH_Reset_Conto(tavoloDestinazione)
                            RETRANSFERALLROWS(idContoSorg, idContoDest)
                            GeneraEvento_MAPTOUCH_Reset_Conto(_tavoloSorgente)
                            Sposta_Prenotazione_Occupazione(_tavoloSorgente, tavoloDestinazione, True)
                            RaiseEvent MAPTOUCH_Seleziona_Conto(idContoDest)
                            ' A client is reselected only when the trigger string holds something
                            ' besides spaces.
                            If TRIGGERSpostamentoCliente.Trim() <> "" Then
                                GeneraEvento_MAPTOUCH_Seleziona_Cliente(TRIGGERSpostamentoCliente)
                            End If
                        Else
                            ' In split mode, InserimentoDiretto runs on the destination only when
                            ' it is free. The map then closes, and the host receives both account
                            ' ids to carry out the split.
                            If tavoloLibero Then
                                InserimentoDiretto(DEST.label2, 1, True)
                            End If
                            RaiseEvent MAPTOUCH_Chiudi()
                            RaiseEvent MAPTOUCH_Sposta_Tavolo_SPLIT(idContoSorg, idContoDest)
                        End If
                End Select
            End If

            ' Reached after every completed second tap, including the same-table case and a
            ' refused question; the early exits above skip it.
            RESET_SORGENTE(Nothing, Nothing)

        Catch ex As Exception
            ' An exception also skips the reset, so the recorded source survives an error.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    Private Sub _pbp_S06_Click(sender As Object, e As EventArgs) Handles _pbp_S06.Click
        Try
            RaiseEvent MAPTOUCH_Richiesta_Login()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Handles fifteen button clicks, _pbp_S06 among them, so login requests, date steps and table
    ''' freeing all cancel a pending move. It also leaves multi-selection mode when that is on.
    ''' </summary>
    Private Sub RESET_SORGENTE(sender As Object, e As EventArgs) Handles _pbp_T07_Check.Click, _pbp_S04.Click, _pbp_S06.Click, _pbp_S03.Click, _pbp_S02.Click, _pbp_S01.Click, _pbp_T05.Click, _pbp_T04.Click, _pbp_T03.Click, _pbp_T02.Click, _pbp_T01.Click, _pbp_T09.Click, _pbp_T08.Click, _pbp_T07.Click, _pbp_T10.Click
        Try
            If _CTRLTouch.SELEZIONE_MULTIPLA_TRG Then
                Multiselezione(False)
            End If
            _tavoloSorgente = ""
            _statoTavoloSorgente = 0
            _lblMessaggioIstantaneo.Visible = False
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Generazione evento MAPTOUCH_Reset_Conto per rilevamento tavoli da liberare come conseguenza dello spostamento
    ''' </summary>
    ''' <param name="nomeTavolo"></param>
    ''' <remarks></remarks>
    Public Sub GeneraEvento_MAPTOUCH_Reset_Conto(ByVal nomeTavolo As String)
        Try
            Dim _IDconto As Long = Get_NumeroContoByNomeTavolo(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, nomeTavolo)
            ' Only account ids above 5000 raise the event; for example, 5001 raises it and 4999 is
            ' silently ignored.
            If _IDconto > 5000 Then
                RaiseEvent MAPTOUCH_Reset_Conto(_IDconto)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    Public Sub ImpostaCopertiSuScontrino(ByVal numeroCoperti As Integer)
        Try
            ' Assumes the control sits directly on an A010_Principale; with any other parent the
            ' cast throws and the error is shown as a message.
            CType(Parent, A010_Principale).SCONTRINO_ImpostaCoperti(numeroCoperti)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    Public Sub GeneraEvento_MAPTOUCH_Seleziona_Cliente(ByVal codiceCliente As String)
        Try
            RaiseEvent MAPTOUCH_Seleziona_Cliente(codiceCliente)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    Private Sub _pbp_T08_Click(sender As Object, e As EventArgs) Handles _pbp_T08.DoubleClick, _pbp_T08.Click
        Try
            ' Both Click and DoubleClick are handled, so a double tap fires both events and steps
            ' back two days; the button also clears a pending move through RESET_SORGENTE.
            DATA_ATTUALE = DATA_ATTUALE.AddDays(-1)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    Private Sub _pbp_T09_Click(sender As Object, e As EventArgs) Handles _pbp_T09.DoubleClick, _pbp_T09.Click
        Try
            ' Mirrors _pbp_T08: a double tap moves forward two days.
            DATA_ATTUALE = DATA_ATTUALE.AddDays(+1)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    Private Sub _lblData_Click(sender As Object, e As EventArgs) Handles _lblData.Click, _lblLED_OGGI.Click
        Dim Sel As V025_CommonDataSelector
        Try
            ' Opens a modal date selector seeded with the current DATA_ATTUALE and disposes it
            ' once it closes.
            Sel = New V025_CommonDataSelector(Me, Nothing, Nothing, Nothing, DATA_ATTUALE)
            Sel.ShowDialog(Me)
            Sel.Dispose()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    Private Sub _pbp_T07_Click(sender As Object, e As EventArgs) Handles _pbp_T07.Click
        Try

            Dim SEL As MapTouch.PULSANTE

            'Choose Sorgente
            SEL = _CTRLTouch.GET_SELEZIONATO

            ' Freeing needs a selected table; the tap also runs RESET_SORGENTE, since _pbp_T07 is
            ' in its handler list.
            If Not SEL.selezionato Then
                Msg.Info("Selezionare il tavolo da liberare")
                Exit Sub
            End If

            Select Case SEL.statoTavolo
                Case MapTouch.STATI_TAVOLO.NON_ASSEGNATO, MapTouch.STATI_TAVOLO.RISTORATIVO_INOCCUPAZIONE
                    Msg.Info("Tavolo libero")
                    Exit Sub
                ' Booked-only tables hold no open account, so they are reported as already free.
                Case MapTouch.STATI_TAVOLO.PRENOTATO, MapTouch.STATI_TAVOLO.INOCCUPAZIONE_CONPRENOTAZIONE 'PRENO SU TAVOLO O PRENOTATO: IL TAVOLO E' SEMPRE LIBERO
                    Msg.Info("Tavolo libero")
                    Exit Sub
                Case Else
                    If Msg.Question("Liberare il tavolo?") Then
                        ' The reset event goes out before the booking is concluded, and the
                        ' account id is looked up again by table name for the database call.
                        GeneraEvento_MAPTOUCH_Reset_Conto(SEL.label2)
                        Dim dbConto As Long = Get_NumeroContoByNomeTavolo(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, SEL.label2)
                        Concludi_Prenotazione(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, dbConto)
                    End If

            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Both branches deselect every table first; the label turns red in multi-selection mode and
    ''' lime otherwise.
    ''' </summary>
    Private Sub Multiselezione(ByVal stato As Boolean)
        Try

            If stato Then
                _CTRLTouch.SELEZIONE_MULTIPLA_TRG = True
                _CTRLTouch.DESELEZIONA_TUTTO()
                _lblMessaggioIstantaneo.BackColor = Color.Red
            Else
                _CTRLTouch.SELEZIONE_MULTIPLA_TRG = False
                _CTRLTouch.DESELEZIONA_TUTTO()
                _lblMessaggioIstantaneo.BackColor = Color.Lime
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

#End Region

    Private Sub _pbp_T10_Click(sender As Object, e As EventArgs) Handles _pbp_T10.Click
        Try

            '################################################################
            '#CONTROLLO PRESENZA TAVOLO SELEZIONATO
            '################################################################
            Dim conto As Integer
            Dim SEL As MapTouch.PULSANTE
            SEL = _CTRLTouch.GET_SELEZIONATO()
            If Not SEL.selezionato Then
                Msg.Info("Selezionare un tavolo")
                Exit Sub
            Else
                ' The account number is held in an Integer here but passed to the parameter typed
                ' as BigInt.
                conto = SEL.numeroConto
            End If

            Dim postazione As String = AppParameters.Postazione             'POSTAZIONE CORRENTE
            Dim p(1) As SqlParameter                                        'SQL_PARAM DA PASSARE A FORM.RICERCA
            p(0) = GestioneDB.GetPar__IN("@idConto", conto, SqlDbType.BigInt, 0)
            ' The workstation code is sent as NChar(10) alongside the account, for the search form
            ' to use.
            p(1) = GestioneDB.GetPar__IN("@codPostazione", postazione, SqlDbType.NChar, 10)

            '################################################################
            '#RICERCA SOLO SE NON E' GIA' APERTO
            '################################################################

            If IsNothing(_frmRicerca) Then

                'SETTO MODALITA' RICERCA A STANDARD
                _ricercaMODE = 0

                ' The search is modal; _ricercaMODE 0 routes the confirmed row to the historical
                ' reprint branch. If the form already exists, the same button closes it instead.
                _frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, 900, 1, p, Nothing, False)
                _frmRicerca.ShowDialog(Me)

            Else
                _frmRicerca.Close()
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

#Region "Form Ricerca Generalizzato Comande Storiche"

    'ricerca generalizzata
    Private Sub _frmRicerca_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles _frmRicerca.FormClosed
        Try

            ' Disposing the form and setting it to Nothing lets the next _pbp_T10 click create a
            ' new search form.
            _frmRicerca.Dispose()
            _frmRicerca = Nothing

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub


    'MODALITA' DI UTILIZZO DELLA FORM RICERCANONMODALE

    'CLICK SULLA RIGA DEL DATAGRID DELLA FORM
    Private Sub _frmRicerca_valoreConfermato(ByVal valore As System.Data.DataRow) Handles _frmRicerca.valoreConfermato
        Try

            ' Only mode 0 is handled; any other mode ignores the confirmed row.
            Select Case _ricercaMODE
                Case 0
                    'CONTROLLA STORICO

                    If Not IsDBNull(valore("STORICO")) Then

                        '************************************************
                        '#STAMPA LE COMANDE DEL CONTO ATTUALE DI CUI VOGLIO STAMPARE LO STORICO
                        'STAMPO LE COMANDE CON DATA E ORA ATTUALI
                        'MA AGGIUNGO DI CHE STAMPA SI TRATTA NELL'INTESTAZIONE
                        '************************************************
                        Dim conto As Integer
                        Dim SEL As MapTouch.PULSANTE
                        ' The account and table name are read from the current map selection when
                        ' the row is confirmed, not from the values captured when the search
                        ' opened.
                        SEL = _CTRLTouch.GET_SELEZIONATO()
                        conto = SEL.numeroConto
                        Dim postazione As String = AppParameters.Postazione             'POSTAZIONE CORRENTE
                        Dim STORICO As Integer
                        ' Rows with a DBNull STORICO are skipped above; any other value is
                        ' converted to Integer before printing.
                        STORICO = CType(valore("STORICO"), Integer)

                        InviaStampaComandeSTORICO(conto, SEL.label2, STORICO)
                        '************************************************

                    End If

            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    'STAMPO LE COMANDE DEL TAVOLO (PER POTER RIASSEGNARLE)
    '(con testata speciale per la ristampa di uno storico)
    Private Sub InviaStampaComandeSTORICO(ByVal IDconto As Long, ByVal nomeTavolo As String, ByVal STORICO As Integer)
        ' The connection is created outside the Try so the Finally block can always pass it to
        ' KillConn.
        Dim _conn As SqlClient.SqlConnection
        'DATATABLE CONTENITORE 
        Dim DT As New DataTable("COMANDE")
        _conn = New SqlClient.SqlConnection

        Try
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()

            Dim p(3) As SqlParameter                            '---------------------------------------------------------SQL_PARAM DA PASSARE ALLA SP                            
            p(0) = GestioneDB.GetPar__IN("@idConto", IDconto, SqlDbType.BigInt, 0)
            p(1) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            p(2) = GestioneDB.GetPar__IN("@STORICO", STORICO, SqlDbType.BigInt, 0)
            ' The setting that prints on all stations is turned into 1 or 0 for the integer
            ' parameter.
            p(3) = GestioneDB.GetPar__IN("@nonInibire", IIf(_VG_RISTO_Comande_StampaSempreSuTutte, 1, 0), SqlDbType.Int, 0)

            '------------------------------------------------------------------.richiamo sp
            GestioneDB.FillDataTableBySPInTransazione(_conn, Nothing, "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_STAMPA_COMANDE_STORICO", p, DT)
            ' When the procedure returns no rows, nothing is printed and no message is shown.
            If DT.Rows.Count > 0 Then

                ' The title carries the current time, so a reprint shows when it was reprinted,
                ' not when the orders were first sent.
                Dim titolo As String = "RISTAMPA" & vbCrLf & Now.ToString()


                'STAMPO ----------------------------------------------------------------------
                Dim intestazione As String = "Tavolo: " & nomeTavolo

                ' The header's second line shows either the operator tied to the table's account
                ' or the name of the operator currently logged in.
                If _VG_RISTO_VisualizzaOperatoreDorbeno Then
                    intestazione += vbCrLf + "Oper. " + GetOperatoreContoDorbeno(nomeTavolo)
                Else
                    intestazione += vbCrLf + "Cameriere: " + Operatore._nome
                End If

                Plancia._Comanda(DT, intestazione, titolo)


            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            '##########################################
            GestioneDB.KillConn(_conn)

        End Try

    End Sub

#End Region

End Class
