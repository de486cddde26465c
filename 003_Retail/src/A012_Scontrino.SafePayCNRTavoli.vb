' Helpers for the partial class A012_Scontrino: stored-procedure calls for table state, table
' merges, row account ids and CNR counters, plus a SafePay cash-machine payment routine. Each data
' helper opens its own connection from GestioneDB.CNS(), fills a fixed-size parameter array and
' runs one procedure through EseguiSPInTransazione or FillDataTableBySPInTransazione with Nothing
' as the transaction. KillConn runs in Finally, so no connection outlives a call. The table
' helpers report errors through Msg.Err and return normally, while the CNR helpers rethrow to
' their caller. BYPASS_SafePay checks the machine, compares the deposit with the amount due,
' commits the deposit, dispenses change and polls the machine total, logging any shortfall through
' SafePay_TRACCIATURA_EMISSIONE_PARZIALE.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices

Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Runs the table-state procedure keyed only by table name. Errors are shown to the user and
    ''' swallowed, so the caller cannot tell whether the row was removed.
    ''' </summary>
    Private Sub Elimina_Occupazione(ByVal nomeTavolo As String)

        Dim sqlConn As New SqlClient.SqlConnection
        Try

            sqlConn.ConnectionString = GestioneDB.CNS()
            sqlConn.Open()

            ' VB array bounds are inclusive, so par(0) holds one parameter. Every helper below
            ' sizes its array the same way, to the highest index used.
            Dim par(0) As SqlParameter

            par(0) = GetPar__IN("@NOMETAVOLO", nomeTavolo, SqlDbType.NVarChar, 50)

            ' Passing Nothing as the transaction leaves it to EseguiSPInTransazione to run the
            ' procedure on the open connection.
            EseguiSPInTransazione(sqlConn, Nothing, "SP_MAP_STATO_TAVOLI_ELIMINA_OCCUPAZIONE", par)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", , _VG_errMode))
        Finally
            ' In Finally, so the connection is released even after Open or the procedure fails.
            KillConn(sqlConn)
        End Try

    End Sub

    ''' <summary>
    ''' Stores one merge record linking a source table to the destination table and its account
    ''' number. Client and company codes go in as 3-character NChar values.
    ''' </summary>
    Private Sub MemorizzaUnioneTavoli(ByVal codiceCliente As String, _
                                      ByVal codiceAzienda As String, _
                                      ByVal numeroTavoloSorgente As String, _
                                      ByVal numeroContoDestinazione As Long, _
                                      ByVal numeroTavoloDestinazione As String)

        Dim sqlConn As New SqlClient.SqlConnection
        Try

            sqlConn.ConnectionString = GestioneDB.CNS()
            sqlConn.Open()

            Dim par(4) As SqlParameter

            par(0) = GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            par(1) = GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            par(2) = GetPar__IN("@NUMEROTAVOLO_SORG", numeroTavoloSorgente, SqlDbType.NVarChar, 50)
            par(3) = GetPar__IN("@NUMEROCONTO_DEST", numeroContoDestinazione, SqlDbType.BigInt)
            par(4) = GetPar__IN("@NUMEROTAVOLO_DEST", numeroTavoloDestinazione, SqlDbType.NVarChar, 50)

            ' Failures are shown and swallowed, so a merge that did not save leaves the caller
            ' with no signal.
            EseguiSPInTransazione(sqlConn, Nothing, "SP_MAP_TAVOLI_UNITI_INSERT", par)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", , _VG_errMode))
        Finally
            KillConn(sqlConn)
        End Try

    End Sub

    Private Function GetDTContiUnitiSorgente(ByVal codiceCliente As String, _
                                             ByVal codiceAzienda As String, _
                                             ByVal numeroTavolo As String) As DataTable

        ' Created before the Try, so the caller always gets a table named RESULT, empty or partly
        ' filled if the query fails, never Nothing.
        Dim result As New DataTable("RESULT")

        Dim sqlConn As New SqlClient.SqlConnection
        Try

            sqlConn.ConnectionString = GestioneDB.CNS()
            sqlConn.Open()

            Dim par(2) As SqlParameter

            par(0) = GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            par(1) = GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            par(2) = GetPar__IN("@NUMEROTAVOLO_DEST", numeroTavolo, SqlDbType.NVarChar, 50)

            FillDataTableBySPInTransazione(sqlConn, Nothing, "SP_MAP_TAVOLI_UNITI_SELECT", par, result)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", , _VG_errMode))
        Finally
            KillConn(sqlConn)
        End Try

        Return result

    End Function

    ''' <summary>
    ''' numeroPosti is a Byte, which already keeps it within 0 to 255, the range of the TinyInt
    ''' parameter.
    ''' </summary>
    Private Sub SettaPostiOccupazione(ByVal numeroTavolo As String, ByVal numeroPosti As Byte)

        Dim sqlConn As New SqlClient.SqlConnection
        Try

            sqlConn.ConnectionString = GestioneDB.CNS()
            sqlConn.Open()

            Dim par(1) As SqlParameter

            par(0) = GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
            par(1) = GetPar__IN("@NUMEROPOSTI", numeroPosti, SqlDbType.TinyInt)

            EseguiSPInTransazione(sqlConn, Nothing, "SP_MAP_STATO_TAVOLI_SETTA_POSTI_OCCUPAZIONE", par)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", , _VG_errMode))
        Finally
            KillConn(sqlConn)
        End Try

    End Sub

    ''' <summary>
    ''' Moves a booking or occupation from one table to another within the current service day. The
    ''' day is computed below from the clock.
    ''' </summary>
    Private Sub Sposta_Prenotazione_OccupazioneTODAY(ByVal sorgente As String, _
                                                     ByVal destinazione As String, _
                                                     ByVal occupato As Boolean) 'Or riservato

        Dim prenotazioniDal As DateTime = Now()
        Dim prenotazioniAl As DateTime = Now()

        ' The service day runs from 06:00 to 06:00 the next morning. At 14:00 on the 10th the
        ' start is 06:00 on the 10th. At 02:30 on the 10th the hour is below 6, so the start is
        ' 06:00 on the 9th and the end is 06:00 on the 10th.
        If Now.Hour >= 6 Then
            prenotazioniDal = New DateTime(Now.Year, Now.Month, Now.Day, 6, 0, 0)
            prenotazioniAl = DateAdd(DateInterval.Day, 1, prenotazioniDal)
        Else
            prenotazioniAl = New DateTime(Now.Year, Now.Month, Now.Day, 6, 0, 0)
            prenotazioniDal = DateAdd(DateInterval.Day, -1, prenotazioniAl)
        End If

        Dim sqlConn As New SqlClient.SqlConnection
        Try

            sqlConn.ConnectionString = GestioneDB.CNS()
            sqlConn.Open()

            Dim par(3) As SqlParameter

            par(0) = GetPar__IN("@SORGENTE", sorgente, SqlDbType.NVarChar, 50)
            par(1) = GetPar__IN("@DESTINAZIONE", destinazione, SqlDbType.NVarChar, 50)
            par(2) = GetPar__IN("@OCCUPATO", occupato, SqlDbType.Bit)
            ' Only the window start goes to the procedure, as SmallDateTime.
            par(3) = GetPar__IN("@PRENOTAZIONI_DAL", prenotazioniDal, SqlDbType.SmallDateTime)

            EseguiSPInTransazione(sqlConn, Nothing, "SP_MAP_STATO_TAVOLI_SPOSTA_PRENOTAZIONE_OCCUPAZIONE", par)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", , _VG_errMode))
        Finally
            KillConn(sqlConn)
        End Try

    End Sub

    ''' <summary>
    ''' Same 06:00-to-06:00 window as the move routine, but here both ends go to the procedure to
    ''' select touch-button properties for the client and company.
    ''' </summary>
    Private Function Get_DT_StatoPulsantiTouchTODAY(ByVal codiceCliente As String, _
                                                    ByVal codiceAzienda As String) As DataTable

        Dim prenotazioniDal As DateTime = Now()
        Dim prenotazioniAl As DateTime = Now()

        If Now.Hour >= 6 Then
            prenotazioniDal = New DateTime(Now.Year, Now.Month, Now.Day, 6, 0, 0)
            prenotazioniAl = DateAdd(DateInterval.Day, 1, prenotazioniDal)
        Else
            prenotazioniAl = New DateTime(Now.Year, Now.Month, Now.Day, 6, 0, 0)
            prenotazioniDal = DateAdd(DateInterval.Day, -1, prenotazioniAl)
        End If

        ' The table name PULSANTI_TOUCH is fixed. On error the table is returned empty or partly
        ' filled rather than Nothing.
        Dim result As New DataTable("PULSANTI_TOUCH")

        Dim sqlConn As New SqlClient.SqlConnection
        Try

            sqlConn.ConnectionString = GestioneDB.CNS()
            sqlConn.Open()

            Dim par(3) As SqlParameter

            par(0) = GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            par(1) = GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            par(2) = GetPar__IN("@PRENOTAZIONI_DAL", prenotazioniDal, SqlDbType.SmallDateTime)
            par(3) = GetPar__IN("@PRENOTAZIONI_AL", prenotazioniAl, SqlDbType.SmallDateTime)

            FillDataTableBySPInTransazione(sqlConn, Nothing, "SP_MAP_TOUCH_P_SELECT_PROPRIETA_PULSANTI", par, result)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", , _VG_errMode))
        Finally
            KillConn(sqlConn)
        End Try

        Return result

    End Function


    ''' <summary>
    ''' Assigns a new account id to a single row. The control's Postazione value is sent too, as a
    ''' 10-character code.
    ''' </summary>
    Private Sub WriteNewIDCONTO(ByVal IDRiga As Long, ByVal IDConto As Long)
        Dim sqlConn As New SqlClient.SqlConnection

        Try
            sqlConn.ConnectionString = GestioneDB.CNS()
            sqlConn.Open()

            Dim par(2) As SqlParameter

            par(0) = GetPar__IN("@IDRiga", IDRiga, SqlDbType.BigInt)
            par(1) = GetPar__IN("@IDConto", IDConto, SqlDbType.BigInt)
            par(2) = GetPar__IN("@codPostazioneCALL", Postazione, SqlDbType.NChar, 10)


            EseguiSPInTransazione(sqlConn, Nothing, "SP_UPDATE_IDCONTO_RIGA", par)

        Catch ex As Exception
            ' Errors are reported and swallowed, so a failed update leaves the row's account
            ' unchanged with no signal to the caller.
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            KillConn(sqlConn)
        End Try

    End Sub

#Region "Corrispettivi non riscossi API"
    Private Function GetNumeroProxCNR() As Integer
        Dim nextID As Integer = 0
        Dim sqlConn As SqlConnection = Nothing
        Dim sqlComm As SqlCommand = Nothing


        Try
            ' sqlConn was set to Nothing just above, so a new connection is always created here.
            If IsNothing(sqlConn) Then
                sqlConn = New SqlConnection : End If
            sqlConn.ConnectionString = GestioneDB.CNS()
            sqlConn.Open()

            sqlComm = sqlConn.CreateCommand

            Dim outIDParam As SqlParameter = Nothing

            With sqlComm
                .CommandText = "SP_SELECT_NEXT_ID_FOR_CORRISPETTIVINONRISCOSSI"
                .CommandType = CommandType.StoredProcedure

                ' The company code comes from AppParameters.Azienda and is sent as a 16-character
                ' NChar.
                AddParameter(sqlComm, "@codAzienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 16)

                ' AddParameter returns the parameter it adds, which is kept so its Value can be
                ' read after execution.
                outIDParam = AddParameter(sqlComm, "@nextId", ParameterDirection.Output, 0, SqlDbType.Int)

                .ExecuteNonQuery()
            End With

            ' An output parameter's Value is filled only once ExecuteNonQuery has run. It is
            ' converted implicitly to Integer.
            nextID = outIDParam.Value
        Catch ex As Exception
            ' Unlike the table helpers, failures propagate to the caller, which must handle them.
            Throw ex
        Finally
            KillConn(sqlConn)
        End Try

        GetNumeroProxCNR = nextID

    End Function

    Private Function GetProgIdCNR() As Integer
        Dim result As Integer = 0
        Dim sqlConn As SqlConnection = Nothing
        Dim sqlComm As SqlCommand = Nothing


        Try
            If IsNothing(sqlConn) Then
                sqlConn = New SqlConnection : End If
            sqlConn.ConnectionString = GestioneDB.CNS()
            sqlConn.Open()

            sqlComm = sqlConn.CreateCommand

            Dim outIDParam As New SqlParameter

            With sqlComm
                .CommandText = "SP_SELECT_PROGID_CORRISPETTIVINONRISCOSSI"
                .CommandType = CommandType.StoredProcedure

                outIDParam = AddParameter(sqlComm, "@progid", ParameterDirection.Output, 0, SqlDbType.Int)

                .ExecuteNonQuery()
            End With

            result = outIDParam.Value
        Catch ex As Exception
            Throw ex
        Finally
            KillConn(sqlConn)
        End Try

        GetProgIdCNR = result
    End Function


    ''' <summary>
    ''' Passes count to the CNR counter procedure. Errors are rethrown, so a failed increment stops
    ''' the caller's flow.
    ''' </summary>
    Private Sub IncrementaContatoreCNR(ByVal count As Integer)
        Dim sqlConn As SqlConnection = Nothing
        Dim sqlComm As SqlCommand = Nothing
        Try
            If IsNothing(sqlConn) Then
                sqlConn = New SqlConnection : End If
            sqlConn.ConnectionString = GestioneDB.CNS()
            sqlConn.Open()

            sqlComm = sqlConn.CreateCommand


            With sqlComm
                ' The command is new, so clearing its parameters has no effect on this call.
                .Parameters.Clear()

                .CommandText = "SP_INSERT_CONTATORECORRISPETTIVINONRISCOSSI"
                .CommandType = CommandType.StoredProcedure

                AddParameter(sqlComm, "@count", ParameterDirection.Input, count, SqlDbType.Int)

                .ExecuteNonQuery()

            End With

        Catch ex As Exception
            Throw ex
        Finally
            KillConn(sqlConn)
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Bypass SafePay per integrazione.
    ''' </summary>
    ''' <param name="totaleDaPagare">Totale residuo da pagare in euro.</param>
    ''' <param name="contanteDepositato">Contante depositato con safepay effettivo da utilizzare a CNS.</param>
    ''' <param name="NO_MSG">Msg non gestiti come errore in chiusura del conto.</param>
    ''' <returns>Return codes:<br/>
    ''' - 0 OK<br/>
    ''' - -1 Errore non gestito.<br/>
    ''' - -2 Errore generico.<br/>
    ''' - -3 Deposito insufficiente.<br/>
    ''' - -4 Disponibilità SafePay insufficiente.<br/>
    ''' - -8 Macchina non pronta.<br/>
    ''' - -20 Deposito non riuscito.<br/>
    ''' - -21, -23 Emissione non riuscita.<br/>
    ''' - -99, -100 Recupero totale non riuscito.</returns>
    Private Function BYPASS_SafePay(ByVal totaleDaPagare As Decimal, ByRef contanteDepositato As Decimal, Optional ByVal NO_MSG As Boolean = False) As Integer
        ' Starts at -1, so the early exits on a negative device reading below return -1 with no
        ' message or status code.
        Dim returnValue As Integer = -1
        Try

            'Controllo che la macchina sia libera
            If (DISPOSITIVO_SafePay.SafePay_Check() <> 0) Then
                'errore nella assegnazione della safepay libera
                If Not NO_MSG Then
                    ' In interactive mode a dialog is shown. With NO_MSG, status code 708 and its
                    ' text are stored for the caller instead. The same pattern, with different
                    ' codes, is used on every failure branch below.
                    Msg.Info("Macchina non pronta.")
                Else
                    statoChiusuraDelConto_ASSIST = 708
                    statoChiusuraDelContoDesc_ASSIST = "Macchina non pronta."
                End If
                returnValue = -8 : Exit Try
            End If

            'Totale in Euro
            Dim totale As Decimal = DISPOSITIVO_SafePay.SafePay_TOTALE() / 100
            ' The device reports amounts in cents, so they are divided by 100 to get euros. A
            ' negative reading is treated as a read failure.
            If totale < 0 Then Exit Try

            'Deposito in Euro
            Dim deposito As Decimal = DISPOSITIVO_SafePay.SafePay_DEPOSITO() / 100
            If deposito < 0 Then Exit Try

            'CheckDeposito
            contanteDepositato = deposito
            ' contanteDepositato is set before the check, so the caller sees the deposited amount
            ' even when it is too low. For example, 10.00 deposited against 12.50 due returns -3.
            If Not deposito >= totaleDaPagare Then

                'DEPOSITO INSUFFICIENTE
                If Not NO_MSG Then
                    Msg.Info("Deposito insufficiente.")
                Else
                    statoChiusuraDelConto_ASSIST = 703
                    statoChiusuraDelContoDesc_ASSIST = "Deposito insufficiente."
                End If
                returnValue = -3 : Exit Try

            End If

            'Resto in Euro
            Dim resto As Decimal = deposito - totaleDaPagare
            ' The machine must hold at least the change. For example, 12.50 due and 20.00
            ' deposited gives resto 7.50; with a machine total of 5.00 the routine returns -4
            ' before anything is committed.
            If resto > 0 Then

                'VerificaDisponibilitaResto
                If Not totale >= resto Then

                    'DISPONIBILITA' INSUFFICIENTE

                    If Not NO_MSG Then
                        Msg.Info("Disponibilità SafePay insufficiente ad emettere il resto.")
                    Else
                        statoChiusuraDelConto_ASSIST = 704
                        statoChiusuraDelContoDesc_ASSIST = "Disponibilità SafePay insufficiente ad emettere il resto."
                    End If
                    returnValue = -4 : Exit Try

                End If

            End If

            'DEPOSITA
            If deposito > 0 Then

                'Fix deposito zero
                Do  'FIXED al posto dell'incremental
                    ' A True return from GetDepositFIXED means the deposit failed. Interactively
                    ' the user may retry without limit; with NO_MSG it gives up at once with -20.
                    If DISPOSITIVO_SafePay.SafePay_SP_GetDepositFIXED(2) Then

                        If Not NO_MSG Then
                            If Msg.Question("Deposito non riuscito. Riprovare?") Then
                                Continue Do
                            Else
                                returnValue = -20 : Exit Try
                            End If
                        Else
                            statoChiusuraDelConto_ASSIST = 720
                            statoChiusuraDelContoDesc_ASSIST = "Deposito non riuscito."
                            returnValue = -20 : Exit Try
                        End If

                    Else
                        Exit Do 'XOK
                    End If
                Loop
            Else
                ' With nothing deposited there is nothing to commit, so the deposit phase is only
                ' closed.
                DISPOSITIVO_SafePay.SafePay_SP_EndDepositEND()
            End If
            ' Runs after both branches, so a new deposit session is opened whether or not money
            ' was taken.
            DISPOSITIVO_SafePay.SafePay_SP_BeginDepositSTART()

            'Emissione del resto (se rimanente)
            Dim r As Integer = resto * 100
            If r > 0 Then

                Dim totPREResto As Decimal
                Do  'TOTALE PRIMA DEL RESTO EMESSO
                    ' The total is kept in cents and not divided, so it can be compared directly
                    ' with r when checking the amount dispensed.
                    totPREResto = DISPOSITIVO_SafePay.SafePay_TOTALE()
                    If totPREResto >= 0 Then
                        Exit Do 'XOK
                    Else
                        'Try Again
                        If Not NO_MSG Then
                            If Msg.Question("Recupero totale non riuscito. Riprovare?") Then
                                Continue Do
                            Else
                                returnValue = -99 : Exit Try
                            End If
                        Else
                            statoChiusuraDelConto_ASSIST = 799
                            statoChiusuraDelContoDesc_ASSIST = "Recupero totale non riuscito."
                            returnValue = -99 : Exit Try
                        End If
                    End If
                Loop


                'EMETTI

                Dim _totPOSTResto As Decimal = -1

                ' _totPOSTResto is still -1 if logging happens in this loop, since no
                ' post-dispense total has been read yet.
                Do  'EMISSIONE PARZIALE

                    ' A True return from EMETTI means the dispense failed.
                    ' _VG_SafePay_disableRestoresRest decides between a retry prompt (ending in
                    ' -21 on refusal or with NO_MSG) and a single notice ending in -23.
                    If DISPOSITIVO_SafePay.SafePay_EMETTI(r) Then
                        If Not _VG_SafePay_disableRestoresRest Then
                            If Not NO_MSG Then

                                If Msg.Question("Emissione non riuscita. Riprovare?") Then
                                    Continue Do
                                Else
                                    SafePay_TRACCIATURA_EMISSIONE_PARZIALE(totPREResto, _totPOSTResto, r)
                                    returnValue = -21 : Exit Try
                                End If

                            Else
                                statoChiusuraDelConto_ASSIST = 721
                                statoChiusuraDelContoDesc_ASSIST = "Emissione non riuscita."
                                SafePay_TRACCIATURA_EMISSIONE_PARZIALE(totPREResto, _totPOSTResto, r)
                                returnValue = -21 : Exit Try
                            End If
                        Else
                            'else Avviso ad hoc della parziale gestita internamente al sistema
                            If Not NO_MSG Then
                                Msg.Info("Emissione non riuscita.")
                            Else
                                statoChiusuraDelConto_ASSIST = 723
                                statoChiusuraDelContoDesc_ASSIST = "Emissione non riuscita."
                            End If

                            SafePay_TRACCIATURA_EMISSIONE_PARZIALE(totPREResto, _totPOSTResto, r)
                            returnValue = -23 : Exit Try

                        End If

                    Else
                        Exit Do 'XOK
                    End If
                Loop


                'Controllo avanzato attesa
                Dim timerStart As DateTime = Now

                ' The timeout is in seconds, and the polling pause is
                ' _VG_SafePay_millisecondiPollingEmissione milliseconds.
                Dim timeoutAvanzato As Integer = _VG_SafePay_secondiAttesaEmissione
                Dim msgTimeoutAvanzatoScattato As Boolean = False

                ' When the check is configured off, the flag starts True, so the polling loop is
                ' skipped and the dispense counts as complete.
                If _VG_SafePay_skipControlloEmissione Then msgTimeoutAvanzatoScattato = True

                While Not msgTimeoutAvanzatoScattato

                    Try
                        _totPOSTResto = DISPOSITIVO_SafePay.SafePay_TOTALE()
                        If _totPOSTResto >= 0 Then
                            ' Dispensing is confirmed when the total has dropped by exactly r. For
                            ' example, 10000 before, r 750, and 9250 now.
                            If r = totPREResto - _totPOSTResto Then
                                msgTimeoutAvanzatoScattato = True : Exit While
                            End If
                        End If

                        ' Until the timeout, DoEvents keeps the form responsive between polls.
                        ' Once the elapsed seconds reach the limit the loop ends without
                        ' confirmation.
                        If DateDiff(DateInterval.Second, timerStart, Now) < timeoutAvanzato Then Application.DoEvents() : System.Threading.Thread.Sleep(_VG_SafePay_millisecondiPollingEmissione) Else Exit While

                    Catch ex As Exception
                        ' A device exception while polling is handled like a timeout: the loop
                        ' ends with the flag still False.
                        Exit While
                    End Try

                End While


                ' Not confirmed: a fresh total is read only so the log can show how much actually
                ' left the machine.
                If Not msgTimeoutAvanzatoScattato Then

                    Do  'TOTALE POST EMISSIONE PARZIALE

                        _totPOSTResto = DISPOSITIVO_SafePay.SafePay_TOTALE()
                        If _totPOSTResto >= 0 Then
                            Exit Do 'XOK
                        Else
                            'Try Again
                            If Not NO_MSG Then
                                If Msg.Question("Recupero totale non riuscito. Riprovare?") Then
                                    Continue Do
                                Else
                                    returnValue = -100 : Exit Try
                                End If
                            Else
                                statoChiusuraDelConto_ASSIST = 800
                                statoChiusuraDelContoDesc_ASSIST = "Recupero totale non riuscito."
                                returnValue = -100 : Exit Try
                            End If
                        End If
                    Loop

                    If Not NO_MSG Then
                        Msg.Info("Emissione non riuscita (TIMEOUT).")
                    Else
                        statoChiusuraDelConto_ASSIST = 723
                        statoChiusuraDelContoDesc_ASSIST = "Emissione non riuscita."
                    End If

                    SafePay_TRACCIATURA_EMISSIONE_PARZIALE(totPREResto, _totPOSTResto, r)

                    returnValue = -23
                    ' Jumps past the success assignment, so returnValue stays -23.
                    GoTo RicalsCODE

                End If

            End If

            ' Reached only when there was no change to give or the dispense was confirmed.
            returnValue = 0 : Exit Try

RicalsCODE:
            Exit Try

        Catch ex As Exception

            ' Any unexpected exception returns -2. With NO_MSG it is recorded as status 702
            ' instead of being shown.
            If NO_MSG Then
                statoChiusuraDelConto_ASSIST = 702
                statoChiusuraDelContoDesc_ASSIST = "Errore generico."
            Else
                Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
            End If

            returnValue = -2

        End Try

        Return returnValue

    End Function

    ''' <summary>
    ''' Builds a text record of a partial change dispense and sends it to TraceMsg with a SafePayERR
    ''' prefix. For example, pre 10000, post 9500 and R 750 give Delta 500 and R non emesso 250, all
    ''' in cents.
    ''' </summary>
    Private Sub SafePay_TRACCIATURA_EMISSIONE_PARZIALE(ByVal totPREResto As Decimal, ByVal totPOSTResto As Decimal, ByVal R As Integer)
        Try

            'carica i valori da inserire nel database per effettuare il LOG di restituzione
            Dim s As String = "Emissione parziale del resto:" & vbCrLf & _
                               "totPREResto:   " & totPREResto & vbCrLf & _
                               "totPOSTResto:  " & totPOSTResto & vbCrLf & _
                               "R:             " & R & vbCrLf & _
                               "Delta:         " & totPREResto - totPOSTResto & vbCrLf & _
                               "R non emesso:  " & (R - (totPREResto - totPOSTResto))

            'passa le informazioni da salvare dentro il database al gestore degli errori (versione Tavolini)
            TraceMsg(_VG_errRoot, "SafePayERR: " & s, , False)

        Catch ex As Exception
            ' Logging failures are rethrown to the caller, which is inside BYPASS_SafePay's Try,
            ' so they turn into the generic -2 result.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' A click on the article counter shows SafePay deposit readings, but only when SafePay is
    ''' active and diagnostic mode is 3.
    ''' </summary>
    Public Sub _txtArticoliNumber_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtArticoliNumber.Click

        Try

            If _VG_SafePay_state Then
                If _VG_SafePay_diagnostic = 3 Then
                    Dim totale As Decimal = DISPOSITIVO_SafePay.SafePay_TOTALE() / 100
                    ' A negative reading means the device read failed, and the handler leaves
                    ' without changing the display.
                    If totale < 0 Then Exit Sub
                    Dim deposito As Decimal = DISPOSITIVO_SafePay.SafePay_DEPOSITO() / 100
                    If deposito < 0 Then Exit Sub
                    'costruzione della stringa da visualizzare all'interno della label
                    Dim stringa As String
                    ' The total is included only with the SAFEPAY_VENDITA_VISUALIZZA_TOTALE
                    ' permission. For example, 12.34 total and 5.00 deposit give "SafePay - Tot:
                    ' 12.34 Dep: 5.00". Format follows the current culture's decimal separator.
                    stringa = IIf(_permessi.SAFEPAY_VENDITA_VISUALIZZA_TOTALE, "SafePay - Tot: " & Format(totale, "0.00") & " ", "") & "Dep: " & Format(deposito, "0.00")
                    stringaDisplayGeneral = stringa
                End If
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub

    ''' <summary>
    ''' Turns on the deposit refresh timer from the configured value. Zero or a negative value
    ''' switches the timer off.
    ''' </summary>
    Public Sub CTRLREMOTO_ATTIVA_timerSafePay()
        Try
            Dim attivaTimer As Integer = _VG_SafePay_timerAggiornamentoDeposito
            If attivaTimer <= 0 Then
                _timerSafePay.Enabled = False
            Else
                _timerSafePay.Enabled = True
                ' A Windows Forms Timer interval is in milliseconds, so the configured value is
                ' read as milliseconds.
                _timerSafePay.Interval = _VG_SafePay_timerAggiornamentoDeposito
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
End Class
