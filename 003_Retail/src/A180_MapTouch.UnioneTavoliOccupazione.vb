' Drives the buttons of a restaurant table map: printing a pre-bill for an open account, merging
' several tables into one, seating a reservation or a walk-in, and adding or removing covers. Each
' click handler reads the selected button or buttons from _CTRLTouch and checks the table state.
' It then calls stored procedures or plain SQL through GestioneDB and raises MAPTOUCH events
' carrying the account or table for the host control. Merging is the longest path: it moves
' account rows onto one destination table, clears each source table and records the link between
' them. The keypad handlers write into _bufferTastierino and _bufferAnnulloTastierino, which the
' occupy-table handler resets before opening the keypad and reads after it closes. Almost every
' method catches and displays its own errors; only the row transfer passes them on to its caller.
Imports System.Data.SqlClient

Partial Public Class A180_MapTouch
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Prints a pre-bill for the selected table's account. The print is recorded first, and only
    ''' then is MAPTOUCH_Stampa_preconto raised with the account number.
    ''' </summary>
    Private Sub _pbp_T04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pbp_T04.Click
        Try
            Dim numeroPulSel As Integer = 0
            Dim pulSel As MapTouch.PULSANTE = _CTRLTouch.GET_SELEZIONATO(numeroPulSel)
            ' With a table selected, only the two occupied states pass this check and any other
            ' state stops with a message. With nothing selected the check is skipped, and the
            ' account test below runs on whatever the returned structure holds.
            If pulSel.selezionato Then
                If pulSel.statoTavolo = MapTouch.STATI_TAVOLO.RISTORATIVO_OCCUPATO_CONPRENOTAZIONE _
                    Or pulSel.statoTavolo = MapTouch.STATI_TAVOLO.RISTORATIVO_OCCUPATO_STATICO Then
                Else
                    Msg.Info("Conto non aperto", True)
                    Exit Sub
                End If
            End If
            ' Account numbers of 5000 or less are skipped with no message. Above that, the account
            ' must also be found open before anything is written or raised.
            If pulSel.numeroConto > 5000 Then
                If StampaProspettoPossibile(pulSel.numeroConto) Then
                    ' Because the record is written before the event is raised, the
                    ' PRECONTIEMESSI_CONTI row stays in place even if a handler of the event
                    ' throws into the catch below.
                    MemorizzaStampaPrecontoAvvenuta(pulSel.numeroConto)
                    RaiseEvent MAPTOUCH_Stampa_preconto(pulSel.numeroConto)
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    Private Sub _pbp_T05_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pbp_T05.Click
        Try
            ' Each press flips the totals-mode flag, with no check on the selection or the table
            ' state.
            _modalitaTotaleConti = Not _modalitaTotaleConti
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Works in two presses. The first press turns on multi-select on the map. The next press, with
    ''' multi-select already on, merges the selected tables.
    ''' </summary>
    Private Sub _pbp_T06_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_T06.Click
        Try
            If Not _CTRLTouch.SELEZIONE_MULTIPLA_TRG Then
                Multiselezione(True)
                Msg.Info("Selezionare i tavoli da accorpare", True)
            Else
                Dim numeroTavoli As Int32 = 0
                Dim tavoloDestinazione As Int32
                Dim tavoliSelezionati() As MapTouch.PULSANTE = _CTRLTouch.GET_SELEZIONATI(numeroTavoli)
                ' With fewer than two tables selected, the selection is reset and nothing is
                ' merged.
                If numeroTavoli = 0 Or numeroTavoli = 1 Then
                    RESET_SORGENTE(Nothing, Nothing)
                    Msg.Info("Selezionare almeno due tavoli", True)
                Else
                    tavoloDestinazione = -1
                    ' Scans the selection from the end, so the destination is the last occupied
                    ' table in the order GET_SELEZIONATI returns. For example, the selection [A
                    ' free, B occupied, C occupied] gives index 2 (C), and the value stays -1 if
                    ' no table is occupied.
                    For i = numeroTavoli - 1 To 0 Step -1
                        If tavoliSelezionati(i).statoTavolo = MapTouch.STATI_TAVOLO.RISTORATIVO_OCCUPATO_STATICO _
                            Or tavoliSelezionati(i).statoTavolo = MapTouch.STATI_TAVOLO.RISTORATIVO_OCCUPATO_CONPRENOTAZIONE Then
                            tavoloDestinazione = i : Exit For
                        End If
                    Next i
                    If tavoloDestinazione = -1 Then
                        RESET_SORGENTE(Nothing, Nothing)
                        Msg.Info("Almeno un tavolo deve essere occupato", True)
                    Else
                        Dim nomeTavoloDestinazione As String = tavoliSelezionati(tavoloDestinazione).label2
                        ' Every source's rows and merge links are pointed at this account, which
                        ' is looked up once by the destination's table name.
                        Dim numContoTavoloDestinazione As Int64 = Get_NumeroContoByNomeTavolo(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, nomeTavoloDestinazione)
                        ' Seeds the running total of covers with the covers the destination
                        ' already has.
                        Dim postiDestinazione As Integer = tavoliSelezionati(tavoloDestinazione).postiOccupati
                        For ts As Int32 = 0 To numeroTavoli - 1
                            If ts <> tavoloDestinazione Then
                                _tavoloSorgente = tavoliSelezionati(ts).label2
                                _statoTavoloSorgente = tavoliSelezionati(ts).statoTavolo
                                _personeTavoloSorgente = tavoliSelezionati(ts).postiOccupati
                                Dim occupato As Boolean = False
                                ' States 0, 1, 4 and 5 count as free, so their covers are zeroed
                                ' and not carried over; states 2 and 3 count as occupied. Any
                                ' other value leaves occupato False but keeps the button's covers.
                                Select Case _statoTavoloSorgente
                                    Case 0, 1, 4, 5
                                        occupato = False
                                        _personeTavoloSorgente = 0
                                    Case 2, 3
                                        occupato = True
                                End Select
                                Dim numConto As Int64 = Get_NumeroContoByNomeTavolo(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, _tavoloSorgente)
                                If occupato Then
                                    ' A source already on the destination's account is skipped
                                    ' entirely: it is not cleared, not re-linked, and its covers
                                    ' are not added.
                                    If numConto = numContoTavoloDestinazione Then
                                        Continue For
                                    End If
                                    ' A failed transfer throws, so this source is not cleared
                                    ' and the merge stops there.
                                    RETRANSFERALLROWS(numConto, numContoTavoloDestinazione)
                                End If
                                ' Reads the tables previously merged into this source before the
                                ' source is reset and re-linked, so those tables can be moved to
                                ' the new destination below.
                                Dim dtDaEliminare As DataTable = GetDTContiUnitiSorgente(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, _tavoloSorgente)
                                GeneraEvento_MAPTOUCH_Reset_Conto(_tavoloSorgente)
                                ' Clearing, reading and recording each show their own errors and
                                ' swallow them, so unlike the row transfer a failure here does not
                                ' stop the loop.
                                Elimina_Occupazione(_tavoloSorgente)
                                MemorizzaUnioneTavoli(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, _tavoloSorgente, numContoTavoloDestinazione, nomeTavoloDestinazione)
                                If dtDaEliminare.Rows.Count > 0 Then
                                    For Each rd As DataRow In dtDaEliminare.Rows
                                        ' Each table that was linked to this source gets its own
                                        ' link to the new destination, so an earlier chain of
                                        ' merges ends up on a single destination.
                                        MemorizzaUnioneTavoli(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, CStr(rd("NUMEROTAVOLO_SORG")), numContoTavoloDestinazione, nomeTavoloDestinazione)
                                    Next
                                End If
                                ' The source's covers are added to the destination's running
                                ' total of covers.
                                postiDestinazione += _personeTavoloSorgente
                                ' Example: a destination with 4 covers, an occupied source with 2
                                ' and a free source with 3 (zeroed) gives 6. The total is written
                                ' after every source, not once at the end.
                                SettaPostiOccupazione(nomeTavoloDestinazione, postiDestinazione)
                            End If
                        Next ts
                        ' Shown only after every source has been handled without an exception; the
                        ' selection is then reset.
                        Msg.Info("TAVOLI ACCORPATI AL TAVOLO: " + nomeTavoloDestinazione, True)
                        RESET_SORGENTE(Nothing, Nothing)
                    End If
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Re-points all rows of IDConto to IDContoNew, passing this workstation's code. Errors are
    ''' passed on to the caller, so a failed transfer stops the steps that follow it.
    ''' </summary>
    Private Sub RETRANSFERALLROWS(ByVal IDConto As Long, IDContoNew As Long)
        Dim cns As New SqlConnection
        Try
            cns.ConnectionString = GestioneDB.CNS
            cns.Open()
            ' Three parameters: both account ids as BigInt and the workstation code as NChar(10).
            Dim params(2) As SqlParameter
            params(0) = GestioneDB.GetPar__IN("@IDConto", IDConto, SqlDbType.BigInt)
            params(1) = GestioneDB.GetPar__IN("@IDContoNew", IDContoNew, SqlDbType.BigInt)
            params(2) = GestioneDB.GetPar__IN("@codPostazioneCALL", AppParameters.Postazione, SqlDbType.NChar, 10)
            GestioneDB.EseguiSPInTransazione(cns, Nothing, "SP_UPDATE_IDCONTO_RIGA_ALL", params)
        Catch ex As Exception
            ' Rethrows to the catch in _pbp_T06_Click, which stops the merge loop; the Finally
            ' block still releases the connection.
            Throw
        Finally
            GestioneDB.KillConn(cns)
        End Try
    End Sub
    ''' <summary>
    ''' Clears one table's occupancy on the map through a stored procedure. A failure is shown and
    ''' not rethrown, so the caller carries on.
    ''' </summary>
    Private Sub Elimina_Occupazione(ByVal nomeTavolo As String)
        Dim cns As New SqlConnection
        Try
            cns.ConnectionString = GestioneDB.CNS
            cns.Open()
            Dim params(0) As SqlParameter
            params(0) = GestioneDB.GetPar__IN("@NOMETAVOLO", nomeTavolo, SqlDbType.NVarChar, 50)
            GestioneDB.EseguiSPInTransazione(cns, Nothing, "SP_MAP_STATO_TAVOLI_ELIMINA_OCCUPAZIONE", params)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.KillConn(cns)
        End Try
    End Sub
    Private Function GetDTContiUnitiSorgente(ByVal codiceCliente As String, ByVal codiceAzienda As String, numeroTavolo As String) As DataTable
        Dim dt As New DataTable("RESULT")
        Dim cns As New SqlConnection
        Try
            cns.ConnectionString = GestioneDB.CNS
            cns.Open()
            Dim params(2) As SqlParameter
            params(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            params(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            params(2) = GestioneDB.GetPar__IN("@NUMEROTAVOLO_DEST", numeroTavolo, SqlDbType.NVarChar, 50)
            GestioneDB.FillDataTableBySPInTransazione(cns, Nothing, "SP_MAP_TAVOLI_UNITI_SELECT", params, dt)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.KillConn(cns)
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Inserts one merge link from a source table to the destination account and table, keyed by
    ''' client and company codes sent as NChar(3).
    ''' </summary>
    Private Sub MemorizzaUnioneTavoli(ByVal codiceCliente As String, ByVal codiceAzienda As String,
                              ByVal numeroTavoloSorgente As String, ByVal numeroContoDestinazione As Int64, ByVal numeroTavoloDestinazione As String)
        Dim cns As New SqlConnection
        Try
            cns.ConnectionString = GestioneDB.CNS
            cns.Open()
            Dim params(4) As SqlParameter
            params(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            params(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            params(2) = GestioneDB.GetPar__IN("@NUMEROTAVOLO_SORG", numeroTavoloSorgente, SqlDbType.NVarChar, 50)
            params(3) = GestioneDB.GetPar__IN("@NUMEROCONTO_DEST", numeroContoDestinazione, SqlDbType.BigInt)
            params(4) = GestioneDB.GetPar__IN("@NUMEROTAVOLO_DEST", numeroTavoloDestinazione, SqlDbType.NVarChar, 50)
            GestioneDB.EseguiSPInTransazione(cns, Nothing, "SP_MAP_TAVOLI_UNITI_INSERT", params)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.KillConn(cns)
        End Try
    End Sub
    ''' <summary>
    ''' An open account is the only condition checked. Any error is shown and the result stays
    ''' False.
    ''' </summary>
    Private Function StampaProspettoPossibile(ByVal ID As Int64) As Boolean
        Dim ris As Boolean = False
        Try
            ' 1. Il conto è aperto?
            If VerificaContoAperto(ID) Then
                ris = True
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
        Return ris
    End Function
    ''' <summary>
    ''' True when CONTISCONTRINO holds a row matching both the account id and a workstation code
    ''' built from that same id.
    ''' </summary>
    Private Function VerificaContoAperto(ByVal ID As Int64) As Boolean
        Dim ris As Boolean = False
        Dim cns As SqlConnection = New SqlConnection()
        Dim sqlCommand As SqlCommand = Nothing
        Try
            If IsNothing(cns) Then cns = New SqlConnection()
            cns.ConnectionString = GestioneDB.CNS
            cns.Open()
            sqlCommand = cns.CreateCommand()
            ' The code is "COMM" plus the id padded to six digits: 5012 gives "COMM005012", while
            ' 1234567 keeps all its digits and gives "COMM1234567".
            Dim postazione As String = "COMM" + Format(ID, "000000")
            sqlCommand.CommandText = "SELECT IDCONTO FROM CONTISCONTRINO WHERE CODPOSTAZIONE = @CODPOSTAZIONE AND IDCONTO = @IDCONTO;"
            sqlCommand.Parameters.AddWithValue("@CODPOSTAZIONE", postazione)
            sqlCommand.Parameters.AddWithValue("@IDCONTO", ID)
            sqlCommand.CommandType = CommandType.Text
            Dim sqlDataReader As SqlDataReader = sqlCommand.ExecuteReader()
            ' Any returned row makes the result True; no rows or an error leave it False.
            While sqlDataReader.Read()
                ris = True
            End While
            sqlDataReader.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.KillConn(cns)
        End Try
        Return ris
    End Function
    ''' <summary>
    ''' Same keyed lookup as VerificaContoAperto, but against PRECONTIEMESSI_CONTI, where
    ''' MemorizzaStampaPrecontoAvvenuta records pre-bill prints.
    ''' </summary>
    Private Function VerificaPrecontoGiaStampato(ByVal ID As Int64) As Boolean
        Dim ris As Boolean = False
        Dim cns As SqlConnection = New SqlConnection()
        Dim sqlCommand As SqlCommand = Nothing
        Try
            If IsNothing(cns) Then cns = New SqlConnection()
            cns.ConnectionString = GestioneDB.CNS
            cns.Open()
            sqlCommand = cns.CreateCommand()
            Dim postazione As String = "COMM" + Format(ID, "000000")
            sqlCommand.CommandText = "SELECT ID FROM PRECONTIEMESSI_CONTI WHERE CODPOSTAZIONE = @CODPOSTAZIONE AND ID = @ID;"
            sqlCommand.Parameters.AddWithValue("@CODPOSTAZIONE", postazione)
            sqlCommand.Parameters.AddWithValue("@ID", ID)
            sqlCommand.CommandType = CommandType.Text
            Dim sqlDataReader As SqlDataReader = sqlCommand.ExecuteReader()
            While sqlDataReader.Read()
                ris = True
            End While
            sqlDataReader.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.KillConn(cns)
        End Try
        Return ris
    End Function
    Private Sub MemorizzaStampaPrecontoAvvenuta(ByVal ID As Int64)
        Dim cns As New SqlConnection
        Dim sqlCommand As SqlCommand = Nothing
        Try
            If IsNothing(cns) Then cns = New SqlConnection()
            cns.ConnectionString = GestioneDB.CNS
            cns.Open()
            sqlCommand = cns.CreateCommand()
            Dim postazione As String = "COMM" + Format(ID, "000000")
            ' The delete runs before the insert in one batch, so repeated prints of the same
            ' account leave a single row for that id and code, with its third column set to 1.
            sqlCommand.CommandText = "DELETE PRECONTIEMESSI_CONTI WHERE ID = @ID AND CODPOSTAZIONE = @CODPOSTAZIONE;"
            sqlCommand.CommandText = sqlCommand.CommandText + "INSERT INTO PRECONTIEMESSI_CONTI VALUES(@ID,@CODPOSTAZIONE,1);"
            sqlCommand.Parameters.AddWithValue("@ID", ID)
            sqlCommand.Parameters.AddWithValue("@CODPOSTAZIONE", postazione)
            sqlCommand.CommandType = CommandType.Text
            sqlCommand.ExecuteNonQuery()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.KillConn(cns)
        End Try
    End Sub
    Private Sub _pbp_T07_Check_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pbp_T07_Check.Click
        Try
            ' Copies the checkbox state into MODALITAFUNZIONAMENTO on each click.
            MODALITAFUNZIONAMENTO = _pbp_T07_Check.Checked
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    Private Sub _pbp_S01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pbp_S01.Click
        Try
            ' Seating a reservation is refused unless the map shows today, judged by whether the
            ' today indicator label is visible.
            If Not _lblLED_OGGI.Visible Then
                Msg.Info("La prenotazione non è per oggi", True)
                Exit Sub
            End If
            Dim nomeTavolo As String
            Dim numeroPulSel As Integer = 0
            Dim pulSel As MapTouch.PULSANTE = _CTRLTouch.GET_SELEZIONATO(numeroPulSel)
            If Not pulSel.selezionato Then Msg.Info("Selezionare un tavolo", True) : Exit Sub
            ' PRENOTATO and INOCCUPAZIONE_CONPRENOTAZIONE go ahead, and RISTORATIVO_INOCCUPAZIONE
            ' goes ahead only when clockNumber is above 0. States not listed here also go ahead.
            Select Case pulSel.statoTavolo
                Case MapTouch.STATI_TAVOLO.NON_ASSEGNATO
                    Msg.Info("Nessuna prenotazione per questo tavolo", True) : Exit Sub
                Case MapTouch.STATI_TAVOLO.PRENOTATO, MapTouch.STATI_TAVOLO.INOCCUPAZIONE_CONPRENOTAZIONE
                Case MapTouch.STATI_TAVOLO.RISTORATIVO_OCCUPATO_CONPRENOTAZIONE, MapTouch.STATI_TAVOLO.RISTORATIVO_OCCUPATO_STATICO
                    Msg.Info("Il tavolo è occupato", True) : Exit Sub
                Case MapTouch.STATI_TAVOLO.RISTORATIVO_INOCCUPAZIONE
                    If pulSel.clockNumber <= 0 Then
                        Msg.Info("Nessuna prenotazione per questo tavolo", True) : Exit Sub
                    End If
            End Select
            ' The string returned here is passed to the client-selection event only when it is not
            ' blank. The covers set on the receipt come from the button as it was read before
            ' seating.
            nomeTavolo = OccupaConPrimaPrenotazione(pulSel.label2)
            GeneraEvento_MAPTOUCH_Reset_Conto(pulSel.label2)
            ImpostaCopertiSuScontrino(pulSel.postiOccupati)
            If nomeTavolo.Trim <> "" Then
                GeneraEvento_MAPTOUCH_Seleziona_Cliente(nomeTavolo)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    Private Sub _pbp_S02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pbp_S02.Click
        Try
            Dim numeroPulSel As Integer = 0
            Dim pulSel As MapTouch.PULSANTE = _CTRLTouch.GET_SELEZIONATO(numeroPulSel)
            If Not pulSel.selezionato Then Msg.Info("Selezionare un tavolo", True) : Exit Sub
            ' Adds one cover, but only to a table that has a reservation: the reservation's covers
            ' for reserved tables, the occupancy's covers for occupied ones. NON_ASSEGNATO and
            ' RISTORATIVO_OCCUPATO_STATICO do nothing.
            Select Case pulSel.statoTavolo
                Case MapTouch.STATI_TAVOLO.NON_ASSEGNATO, MapTouch.STATI_TAVOLO.RISTORATIVO_OCCUPATO_STATICO
                Case MapTouch.STATI_TAVOLO.PRENOTATO, MapTouch.STATI_TAVOLO.INOCCUPAZIONE_CONPRENOTAZIONE
                    IncrementaPostiPrimaPrenotazione(pulSel.label2)
                Case MapTouch.STATI_TAVOLO.RISTORATIVO_OCCUPATO_CONPRENOTAZIONE
                    ' The account is selected before the receipt covers are set. The new value
                    ' comes from the button's count, so 3 becomes 4, and is set before the stored
                    ' occupancy is incremented.
                    RaiseEvent MAPTOUCH_Seleziona_Conto(pulSel.numeroConto)
                    ImpostaCopertiSuScontrino(pulSel.postiOccupati + 1)
                    IncrementaPostiOccupazione(pulSel.label2)
                Case MapTouch.STATI_TAVOLO.RISTORATIVO_INOCCUPAZIONE
                    If pulSel.clockNumber > 0 Then
                        IncrementaPostiPrimaPrenotazione(pulSel.label2)
                    Else
                        Msg.Info("Nessuna prenotazione per questo tavolo", True)
                    End If
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    Private Sub _pbp_S03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pbp_S03.Click
        Try
            Dim numeroPulSel As Integer = 0
            Dim pulSel As MapTouch.PULSANTE = _CTRLTouch.GET_SELEZIONATO(numeroPulSel)
            If Not pulSel.selezionato Then Msg.Info("Selezionare un tavolo", True) : Exit Sub
            Select Case pulSel.statoTavolo
                Case MapTouch.STATI_TAVOLO.NON_ASSEGNATO, MapTouch.STATI_TAVOLO.RISTORATIVO_OCCUPATO_STATICO
                Case MapTouch.STATI_TAVOLO.PRENOTATO, MapTouch.STATI_TAVOLO.INOCCUPAZIONE_CONPRENOTAZIONE
                    DecrementaPostiPrimaPrenotazione(pulSel.label2)
                Case MapTouch.STATI_TAVOLO.RISTORATIVO_OCCUPATO_CONPRENOTAZIONE
                    ' The receipt changes only above one cover, so 3 becomes 2 and 1 is left as it
                    ' is. DecrementaPostiOccupazione is called either way.
                    If pulSel.postiOccupati > 1 Then
                        RaiseEvent MAPTOUCH_Seleziona_Conto(pulSel.numeroConto)
                        ImpostaCopertiSuScontrino(pulSel.postiOccupati - 1)
                    End If
                    DecrementaPostiOccupazione(pulSel.label2)
                Case MapTouch.STATI_TAVOLO.RISTORATIVO_INOCCUPAZIONE
                    If pulSel.clockNumber > 0 Then
                        DecrementaPostiPrimaPrenotazione(pulSel.label2)
                    Else
                        Msg.Info("Nessuna prenotazione per questo tavolo", True)
                    End If
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
#Region "PULSANTERA OCCUPAZIONE"
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try
            ' Keeps the confirmed number for _pbp_S04_Click to read once ShowDialog returns. The
            ' percentage and single-item flags are ignored.
            _bufferTastierino = valore
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        ' Live value changes from the keypad have no effect here.
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            ' Tells _pbp_S04_Click that entry was cancelled, so the table is not occupied.
            _bufferAnnulloTastierino = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    ''' <summary>OCCUPAZIONE TAVOLO</summary>
    Private Sub _pbp_S04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pbp_S04.Click
        Try
            ' Occupying is allowed only while the map shows today.
            If Not _lblLED_OGGI.Visible Then
                Msg.Info("Impossibile occupare un tavolo in un giorno diverso da oggi", True)
                Exit Sub
            End If
            Dim numeroPulSel As Integer = 0
            Dim pulSel As MapTouch.PULSANTE = _CTRLTouch.GET_SELEZIONATO(numeroPulSel)
            If Not pulSel.selezionato Then Msg.Info("Selezionare un tavolo", True) : Exit Sub
            ' When the table is not free, the message depends on the button state: the occupied
            ' states report it as taken, and any other state points to a table left open from an
            ' earlier day.
            If Not Check_Tavolo_Libero(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, pulSel.label2) Then
                Select Case pulSel.statoTavolo
                    Case MapTouch.STATI_TAVOLO.RISTORATIVO_OCCUPATO_CONPRENOTAZIONE, MapTouch.STATI_TAVOLO.RISTORATIVO_OCCUPATO_STATICO
                        Msg.Info("Il tavolo risulta già occupato", True)
                    Case Else
                        Msg.Info("Il tavolo è rimasto aperto da un giorno precedente, controllare prenotazioni...", True)
                End Select
            Else
                If Libreria_Impostazioni._VG_RISTO_RichiestaNumeroCoperti Then
                    ' Both buffers are reset so that a value or a cancel from an earlier prompt
                    ' cannot carry over into this one.
                    _bufferTastierino = 0 : _bufferAnnulloTastierino = False
                    _tastNum = New V006_CommonKeypad(Me.ParentForm, "Numero persone", 4D, False, False, False, 0, True)
                    ' Modal, so the keypad handlers above have filled the buffers by the time
                    ' execution continues.
                    _tastNum.ShowDialog()
                    _tastNum = Nothing
                    If Not _bufferAnnulloTastierino Then
                        ' A confirmed 0 counts as one cover. The value is narrowed to Byte for
                        ' InserimentoDiretto, so anything outside 0 to 255 fails the conversion
                        ' and ends up in the catch.
                        If _bufferTastierino = 0 Then _bufferTastierino = 1
                        InserimentoDiretto(pulSel.label2, _bufferTastierino)
                        ' After occupying, the account is selected and the map is closed. The
                        ' branch without a covers prompt does the same with one cover.
                        RaiseEvent MAPTOUCH_Seleziona_Conto(pulSel.numeroConto)
                        RaiseEvent MAPTOUCH_Chiudi()
                    End If
                Else
                    InserimentoDiretto(pulSel.label2, 1)
                    RaiseEvent MAPTOUCH_Seleziona_Conto(pulSel.numeroConto)
                    RaiseEvent MAPTOUCH_Chiudi()
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
#End Region
#Region "GESTIONE OCCUPAZIONE DA PULSANTI"
    ''' <summary>
    ''' Checks again that the table is free, then records a reservation for "CLIENTE GENERICO"
    ''' stamped with the current time, and raises the account reset for the table.
    ''' </summary>
    Private Sub InserimentoDiretto(ByVal nomeTavolo As String, ByVal numeroPersone As Byte, Optional nonImpostareCoperti As Boolean = False)
        Try
            Dim numeroTavolo As Int32 = 2
            If Not Check_Tavolo_Libero(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, nomeTavolo) Then
                Msg.Info("Il tavolo risulta già occupato", True)
            Else
                Insert_Prenotazione(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, Now, "CLIENTE GENERICO", "", numeroPersone, nomeTavolo, numeroTavolo, Now, Now)
                GeneraEvento_MAPTOUCH_Reset_Conto(nomeTavolo)
                ' The optional flag lets a caller leave the receipt's covers untouched.
                If Not nonImpostareCoperti Then ImpostaCopertiSuScontrino(numeroPersone)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
#End Region
End Class
