' Stores the touch map's table buttons and each table's reservation and occupancy state through
' SQL Server stored procedures, and handles three command buttons on the map. Each data method
' opens its own connection from CNS(0), fills a parameter array, runs exactly one procedure
' through GestioneDB.EseguiSPInTransazione with Nothing as the transaction, reads any output
' value, and closes the connection in Finally. Errors never reach the caller: they are traced and
' shown through Msg.Err, and functions then return their starting value (0, an empty string or
' False). Several reservation methods also send the control's _prenotazioniDAL field as
' @PRENOTAZIONI_DAL. The buttons raise MAPTOUCH_Seleziona_Conto and MAPTOUCH_Chiudi, or open the
' reservations dialog and then reload the shown group.
Imports System.Data.SqlClient

Partial Public Class A180_MapTouch
    Inherits System.Windows.Forms.UserControl

#Region " EVENTI "

#End Region


#Region " GESTIONE TOUCH "

    ''' <summary>
    ''' Finds the button by client, company, group and its old grid cell (oldX, oldY), then sends
    ''' the new cell together with shape, occupied seats, account and table number.
    ''' </summary>
    Private Sub Update_PulsanteTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte, ByVal oldX As Byte, ByVal oldY As Byte,
                                    ByVal forma As Byte, ByVal postiOccupati As Byte, ByVal numeroConto As Long, ByVal numeroTavolo As String, ByVal newX As Byte, ByVal newY As Byte)
        Dim Conn As New SqlConnection
        Try
            Conn.ConnectionString = CNS(0)
            Conn.Open()

            ' A VB array bound is the last index, so Par(10) gives 11 slots, one for each
            ' parameter below; adding a parameter without raising the bound throws
            ' IndexOutOfRangeException, which the Catch only reports.
            Dim Par(10) As SqlParameter
            ' The last argument follows the column size: 3 for the fixed-width NChar codes, 50 for
            ' table numbers, 0 for numeric types whose size is fixed.
            Par(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            Par(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            ' Byte arguments map onto TinyInt, so both sides hold the same 0–255 range and no
            ' value can overflow on the way in.
            Par(2) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            Par(3) = GestioneDB.GetPar__IN("@OLDX", oldX, SqlDbType.TinyInt, 0)
            Par(4) = GestioneDB.GetPar__IN("@OLDY", oldY, SqlDbType.TinyInt, 0)
            Par(5) = GestioneDB.GetPar__IN("@FORMA", forma, SqlDbType.TinyInt, 0)
            Par(6) = GestioneDB.GetPar__IN("@POSTIOCCUPATI", postiOccupati, SqlDbType.TinyInt, 0)
            ' The Long account number maps onto BigInt, the 64-bit type used for it in every
            ' method here.
            Par(7) = GestioneDB.GetPar__IN("@NUMEROCONTO", numeroConto, SqlDbType.BigInt, 0)
            Par(8) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
            Par(9) = GestioneDB.GetPar__IN("@NEWX", newX, SqlDbType.TinyInt, 0)
            Par(10) = GestioneDB.GetPar__IN("@NEWY", newY, SqlDbType.TinyInt, 0)
            ' Provvedo ad eseguire la store
            GestioneDB.EseguiSPInTransazione(Conn, Nothing, "SP_MAP_TOUCH_P_UPDATE_PULSANTE", Par, 0)


        Catch ex As Exception
            ' Any failure, including a connection that won't open or an error raised by the
            ' procedure, is shown to the user and swallowed, so the caller carries on as if the
            ' update had run.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Conn is created before the Try, so it is never Nothing here, even when Open failed;
            ' KillConn runs on both the success and the error path.
            GestioneDB.KillConn(Conn)
        End Try
    End Sub

    ''' <summary>
    ''' Creates a button at cell (X, Y) of the group; Delete_PulsanteTouch later finds the same
    ''' button by these client, company, group and cell values.
    ''' </summary>
    Private Sub Insert_PulsanteTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte, ByVal X As Byte, ByVal Y As Byte,
                                        ByVal forma As Byte, ByVal postiOccupati As Byte, ByVal numeroConto As Long, ByVal numeroTavolo As String)
        Dim Conn As New SqlConnection
        Try
            Conn.ConnectionString = CNS(0)
            Conn.Open()

            ' Par(8) gives nine slots, matching the nine parameters below.
            Dim Par(8) As SqlParameter
            Par(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            Par(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            Par(2) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            Par(3) = GestioneDB.GetPar__IN("@X", X, SqlDbType.TinyInt, 0)
            Par(4) = GestioneDB.GetPar__IN("@Y", Y, SqlDbType.TinyInt, 0)
            Par(5) = GestioneDB.GetPar__IN("@FORMA", forma, SqlDbType.TinyInt, 0)
            Par(6) = GestioneDB.GetPar__IN("@POSTIOCCUPATI", postiOccupati, SqlDbType.TinyInt, 0)
            Par(7) = GestioneDB.GetPar__IN("@NUMEROCONTO", numeroConto, SqlDbType.BigInt, 0)
            Par(8) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
            ' Provvedo ad eseguire la store
            GestioneDB.EseguiSPInTransazione(Conn, Nothing, "SP_MAP_TOUCH_P_INSERT_PULSANTE", Par, 0)


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(Conn)
        End Try
    End Sub

    ''' <summary>
    ''' Removes a button using only client, company, group and cell, so within one group the cell is
    ''' what identifies the button.
    ''' </summary>
    Private Sub Delete_PulsanteTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte, ByVal X As Byte, ByVal Y As Byte)
        Dim Conn As New SqlConnection
        Try
            Conn.ConnectionString = CNS(0)
            Conn.Open()

            ' Par(4) gives five slots, one per key value.
            Dim Par(4) As SqlParameter
            Par(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            Par(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            Par(2) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            Par(3) = GestioneDB.GetPar__IN("@X", X, SqlDbType.TinyInt, 0)
            Par(4) = GestioneDB.GetPar__IN("@Y", Y, SqlDbType.TinyInt, 0)
            ' Provvedo ad eseguire la store
            GestioneDB.EseguiSPInTransazione(Conn, Nothing, "SP_MAP_TOUCH_P_DELETE_PULSANTE", Par, 0)


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(Conn)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the account linked to a table number, or 0 when the call fails; a NULL output makes
    ''' CType throw, and the Catch then leaves the result at 0.
    ''' </summary>
    Private Function Get_NumeroContoByNomeTavolo(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal numeroTavolo As String) As Long
        Dim NumeroConto As Long = 0
        Dim Conn As New SqlConnection
        Try
            Conn.ConnectionString = CNS(0)
            Conn.Open()

            Dim Par(3) As SqlParameter
            Par(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            Par(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            Par(2) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
            ' The output parameter starts at 0, and its Value only holds the procedure's result
            ' after the execute call below.
            Par(3) = GestioneDB.GetPar_OUT("@NUMEROCONTO", 0, SqlDbType.BigInt, 0)
            ' Provvedo ad eseguire la store
            GestioneDB.EseguiSPInTransazione(Conn, Nothing, "SP_MAP_TOUCH_P_GET_CONTO_BY_TAVOLO", Par, 0)
            ' The read must come after the procedure has run; before that Par(3).Value still holds
            ' the initial 0.
            NumeroConto = CType(Par(3).Value, Long)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(Conn)
        End Try
        Return NumeroConto
    End Function

#End Region

#Region " GESTIONE PRENOTAZIONI "

    ''' <summary>
    ''' Returns the client code the procedure hands back for the table's first reservation, or "" on
    ''' failure.
    ''' </summary>
    Private Function OccupaConPrimaPrenotazione(ByVal numeroTavolo As String) As String
        Dim CodiceCliente As String = ""

        Dim Conn As New SqlConnection
        Try
            Conn.ConnectionString = CNS(0)
            Conn.Open()

            Dim Par(2) As SqlParameter
            Par(0) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
            ' SmallDateTime keeps minutes only and covers 1900-01-01 to 2079-06-06, so a
            ' _prenotazioniDAL outside that range makes the call fail and "" comes back.
            Par(1) = GestioneDB.GetPar__IN("@PRENOTAZIONI_DAL", _prenotazioniDAL, SqlDbType.SmallDateTime, 0)
            ' NChar(16) is fixed width, so a shorter code comes back padded with trailing spaces;
            ' ToString doesn't trim, and a NULL output becomes "" because DBNull converts to an
            ' empty string.
            Par(2) = GestioneDB.GetPar_OUT("@CODCLIENTE", "", SqlDbType.NChar, 16)

            ' Provvedo ad eseguire la store
            GestioneDB.EseguiSPInTransazione(Conn, Nothing, "SP_MAP_STATO_TAVOLI_OCCUPA_CON_PRIMA_PRENOTAZIONE", Par, 0)
            CodiceCliente = Par(2).Value.ToString

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(Conn)
        End Try
        Return CodiceCliente
    End Function

    ''' <summary>
    ''' Sends the same table and date pair as DecrementaPostiPrimaPrenotazione; only the procedure
    ''' name differs, so the two form a matched up and down pair.
    ''' </summary>
    Private Sub IncrementaPostiPrimaPrenotazione(ByVal numeroTavolo As String)
        Dim Conn As New SqlConnection
        Try
            Conn.ConnectionString = CNS(0)
            Conn.Open()

            Dim Par(1) As SqlParameter
            Par(0) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
            Par(1) = GestioneDB.GetPar__IN("@PRENOTAZIONI_DAL", _prenotazioniDAL, SqlDbType.SmallDateTime, 0)
            ' Provvedo ad eseguire la store
            GestioneDB.EseguiSPInTransazione(Conn, Nothing, "SP_MAP_STATO_TAVOLI_INCREMENTA_POSTI_PRIMA_PRENOTAZIONE", Par, 0)


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(Conn)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of IncrementaPostiPrimaPrenotazione; the procedure decides what happens when the
    ''' count is already at its limit.
    ''' </summary>
    Private Sub DecrementaPostiPrimaPrenotazione(ByVal numeroTavolo As String)
        Dim Conn As New SqlConnection
        Try
            Conn.ConnectionString = CNS(0)
            Conn.Open()

            Dim Par(1) As SqlParameter
            Par(0) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
            Par(1) = GestioneDB.GetPar__IN("@PRENOTAZIONI_DAL", _prenotazioniDAL, SqlDbType.SmallDateTime, 0)
            ' Provvedo ad eseguire la store
            GestioneDB.EseguiSPInTransazione(Conn, Nothing, "SP_MAP_STATO_TAVOLI_DECREMENTA_POSTI_PRIMA_PRENOTAZIONE", Par, 0)


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(Conn)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the reservation counters, the occupancy counters send only the table number, with no
    ''' client, company or date.
    ''' </summary>
    Private Sub IncrementaPostiOccupazione(ByVal numeroTavolo As String)
        Dim Conn As New SqlConnection
        Try
            Conn.ConnectionString = CNS(0)
            Conn.Open()

            Dim Par(0) As SqlParameter
            Par(0) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
            ' Provvedo ad eseguire la store
            GestioneDB.EseguiSPInTransazione(Conn, Nothing, "SP_MAP_STATO_TAVOLI_INCREMENTA_POSTI_OCCUPAZIONE", Par, 0)


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(Conn)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of IncrementaPostiOccupazione, with the same single table number parameter.
    ''' </summary>
    Private Sub DecrementaPostiOccupazione(ByVal numeroTavolo As String)
        Dim Conn As New SqlConnection
        Try
            Conn.ConnectionString = CNS(0)
            Conn.Open()

            Dim Par(0) As SqlParameter
            Par(0) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
            ' Provvedo ad eseguire la store
            GestioneDB.EseguiSPInTransazione(Conn, Nothing, "SP_MAP_STATO_TAVOLI_DECREMENTA_POSTI_OCCUPAZIONE", Par, 0)


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(Conn)
        End Try
    End Sub

    ''' <summary>
    ''' Sets an absolute seat count instead of stepping it; as a Byte it is limited to 0–255.
    ''' </summary>
    Private Sub SettaPostiOccupazione(ByVal numeroTavolo As String, ByVal numeroPosti As Byte)
        Dim Conn As New SqlConnection
        Try
            Conn.ConnectionString = CNS(0)
            Conn.Open()

            Dim Par(1) As SqlParameter
            Par(0) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
            Par(1) = GestioneDB.GetPar__IN("@NUMEROPOSTI", numeroPosti, SqlDbType.TinyInt, 0)
            ' Provvedo ad eseguire la store
            GestioneDB.EseguiSPInTransazione(Conn, Nothing, "SP_MAP_STATO_TAVOLI_SETTA_POSTI_OCCUPAZIONE", Par, 0)


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(Conn)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the procedure reports the table as free; a failed call returns False,
    ''' so errors read as "not free".
    ''' </summary>
    Private Function Check_Tavolo_Libero(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal numeroTavolo As String) As Boolean
        Dim Libero As Boolean = False

        Dim Conn As New SqlConnection
        Try
            Conn.ConnectionString = CNS(0)
            Conn.Open()

            Dim Par(3) As SqlParameter
            Par(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            Par(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            Par(2) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
            ' The Bit output starts as False, which is also the result if the procedure never sets
            ' it.
            Par(3) = GestioneDB.GetPar_OUT("@OK", False, SqlDbType.Bit, 0)
            ' Provvedo ad eseguire la store
            GestioneDB.EseguiSPInTransazione(Conn, Nothing, "SP_MAP_STATO_TAVOLI_CHECK_TAVOLO_LIBERO", Par, 0)
            ' CBool on a NULL output throws; the Catch then leaves Libero at False.
            If CBool(Par(3).Value) Then Libero = True

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(Conn)
        End Try
        Return Libero
    End Function

    Private Sub Insert_Prenotazione(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal dataPrenotazione As DateTime, ByVal nomePrenotazione As String, ByVal codCliente As String,
                                    ByVal postiPrenotati As Byte, ByVal numeroTavolo As String, ByVal statoPrenotazione As Byte, ByVal dataApertura As DateTime, ByVal dataChiusura As DateTime)
        Dim Conn As New SqlConnection
        Try
            Conn.ConnectionString = CNS(0)
            Conn.Open()

            ' Par(9) gives ten slots, one per reservation field.
            Dim Par(9) As SqlParameter
            Par(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            Par(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            Par(2) = GestioneDB.GetPar__IN("@DATAPRENOTAZIONE", dataPrenotazione, SqlDbType.SmallDateTime, 0)
            ' The name goes as VarChar(100), not NVarChar like the table numbers, so the database
            ' applies its own code page to characters outside it.
            Par(3) = GestioneDB.GetPar__IN("@NOMEPRENOTAZIONE", nomePrenotazione, SqlDbType.VarChar, 100)
            Par(4) = GestioneDB.GetPar__IN("@CODCLIENTE", codCliente, SqlDbType.NChar, 16)
            Par(5) = GestioneDB.GetPar__IN("@POSTIPRENOTATI", postiPrenotati, SqlDbType.TinyInt, 0)
            Par(6) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
            Par(7) = GestioneDB.GetPar__IN("@STATOPRENOTAZIONE", statoPrenotazione, SqlDbType.TinyInt, 0)
            Par(8) = GestioneDB.GetPar__IN("@DATAAPERTURA", dataApertura, SqlDbType.SmallDateTime, 0)
            Par(9) = GestioneDB.GetPar__IN("@DATACHIUSURA", dataChiusura, SqlDbType.SmallDateTime, 0)

            ' Provvedo ad eseguire la store
            GestioneDB.EseguiSPInTransazione(Conn, Nothing, "SP_MAP_STATO_TAVOLI_INSERT", Par, 0)


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(Conn)
        End Try
    End Sub

    ''' <summary>
    ''' Moves a reservation or occupancy from the sorgente table to the destinazione table; occupato
    ''' and _prenotazioniDAL go to the procedure, which picks what to move.
    ''' </summary>
    Private Sub Sposta_Prenotazione_Occupazione(ByVal sorgente As String, ByVal destinazione As String, ByVal occupato As Boolean)
        Dim Conn As New SqlConnection
        Try
            Conn.ConnectionString = CNS(0)
            Conn.Open()

            Dim Par(3) As SqlParameter
            Par(0) = GestioneDB.GetPar__IN("@SORGENTE", sorgente, SqlDbType.NVarChar, 50)
            Par(1) = GestioneDB.GetPar__IN("@DESTINAZIONE", destinazione, SqlDbType.NVarChar, 50)
            Par(2) = GestioneDB.GetPar__IN("@OCCUPATO", occupato, SqlDbType.Bit, 0)
            Par(3) = GestioneDB.GetPar__IN("@PRENOTAZIONI_DAL", _prenotazioniDAL, SqlDbType.SmallDateTime, 0)
            ' Provvedo ad eseguire la store
            GestioneDB.EseguiSPInTransazione(Conn, Nothing, "SP_MAP_STATO_TAVOLI_SPOSTA_PRENOTAZIONE_OCCUPAZIONE", Par, 0)


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(Conn)
        End Try
    End Sub

    Private Sub Concludi_Prenotazione(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal numeroConto As Long)
        Dim Conn As New SqlConnection
        Try
            Conn.ConnectionString = CNS(0)
            Conn.Open()

            Dim Par(2) As SqlParameter
            Par(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            Par(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            Par(2) = GestioneDB.GetPar__IN("@IDCONTO", numeroConto, SqlDbType.BigInt, 0)
            ' Provvedo ad eseguire la store
            GestioneDB.EseguiSPInTransazione(Conn, Nothing, "SP_MAP_STATO_TAVOLI_CONCLUDI_PRENOTAZIONE", Par, 0)


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(Conn)
        End Try
    End Sub

#End Region

#Region " PULSANTI COMMAND BUTTON "

    ''' <summary>
    ''' Account 1 is raised first and the close request second; subscribers run in turn, so the
    ''' selection is handled before the map is asked to close.
    ''' </summary>
    Private Sub _pbp_T01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pbp_T01.Click
        Try
            'Vado a cliccare zona libera
            RaiseEvent MAPTOUCH_Seleziona_Conto(1)
            'Faccio chiudere
            RaiseEvent MAPTOUCH_Chiudi()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Red tables (either occupied state) send their account and close the map; any other state
    ''' goes on to open a new account through _pbp_S04_Click.
    ''' </summary>
    Private Sub _pbp_T02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pbp_T02.Click
        Try
            Dim numeroSelezionati As Integer = 0
            Dim contoSelezionato As MapTouch.PULSANTE = _CTRLTouch.GET_SELEZIONATO(numeroSelezionati)
            ' With no button selected nothing happens and no message is shown.
            If contoSelezionato.selezionato Then
                'Tavolo rosso
                If (contoSelezionato.statoTavolo = MapTouch.STATI_TAVOLO.RISTORATIVO_OCCUPATO_CONPRENOTAZIONE) Or (contoSelezionato.statoTavolo = MapTouch.STATI_TAVOLO.RISTORATIVO_OCCUPATO_STATICO) Then
                    ' Evento Selezione Conto.
                    RaiseEvent MAPTOUCH_Seleziona_Conto(contoSelezionato.numeroConto)
                    ' Evento Chiudi.
                    RaiseEvent MAPTOUCH_Chiudi()

                Else
                    ' While _lblLED_OGGI is hidden no account can be opened from here; the user is
                    ' told so and the handler stops.
                    If Not _lblLED_OGGI.Visible Then
                        Msg.Info("Conto non aperto", True, 0)
                        Exit Sub
                    End If
                    'TAVOLO VERDE O GIALLO
                    If IsNothing(sender) Then
                        ' A Nothing sender, as passed by a call from code and not by the button's
                        ' own Click, opens the account straight away without the question.
                        Call _pbp_S04_Click(Nothing, Nothing)

                    Else
                        ' From a real click the account is opened only after the user confirms.
                        If Msg.Question("Conto non aperto, aprirlo?", True, 0) Then
                            Call _pbp_S04_Click(Nothing, Nothing)
                        End If

                    End If

                End If


            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the reservations dialog for the current group and selected button, limited to the
    ''' _prenotazioniDAL to _prenotazioniAL range, then redraws the group.
    ''' </summary>
    Private Sub _pbp_T03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pbp_T03.Click
        Try
            Dim numeroSelezionati As Integer = 0
            Dim contoSelezionato As MapTouch.PULSANTE = _CTRLTouch.GET_SELEZIONATO(numeroSelezionati)

            ' Layout is held back while the modal dialog is open and resumed once it closes.
            Me.SuspendLayout()
            Dim prenotazioni As New A183_MapTouch_Prenotazioni(Me, Nothing, 0D, 0D, _gruppoVisualizzato, contoSelezionato, _prenotazioniDAL, _prenotazioniAL)
            prenotazioni.ShowDialog(Me)
            ' A form shown with ShowDialog isn't disposed when it closes, so it is disposed here.
            prenotazioni.Dispose()
            Me.ResumeLayout()
            ' Reloads the group's buttons after the dialog, so reservations changed there show on
            ' the map.
            CaricaPulsantiGruppo(_gruppoVisualizzato)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

End Class
