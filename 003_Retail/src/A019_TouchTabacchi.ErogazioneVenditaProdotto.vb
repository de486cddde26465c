' Sells a product from the touch panel by driving the vending motors linked to it, and falls back
' to the LSRV dispensing devices for any units the motors did not cover. The button handler runs
' the motor procedure first, which returns how many sales it raised, then calls the LSRV procedure
' once per remaining unit. Both procedures record each sale by raising
' TOUCHTABACCHI_PULSANTE_CLICK with the product code. They share the form's quantity (_QTA), the
' ready-motor set (READYMotors) and the global flag that reroutes LSRV sales to slave devices. A
' timer keeps the displayed total in step with the parent form, and a debug list box collects
' timing lines when device debugging is enabled.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Threading

Imports Retail.PanelTouch2.PULSANTE

Imports Retail.STT


Imports Retail.GestioneDB


Imports System.Data
Imports System.Data.SqlClient

Partial Public Class A019_TouchTabacchi
    Inherits System.Windows.Forms.UserControl

#Region "Declares"

#End Region

#Region "Eventi macchina"

    ''' <summary>
    ''' Polls the parent form for the bill total and shows it with four decimals when price
    ''' precision is on, else two; for example 12.5 shows as "12.5000" or "12.50".
    ''' </summary>
    Private Sub _tmrRefresh_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _tmrRefresh.Tick
        'fa chiamate pulsanti asincroni, ma legge dal data globale, QUINDI NO PROBLEM
        Try
            ' Until the control is placed on a form there is no total to read, so the tick does
            ' nothing.
            If IsNothing(Parent) = True Then Exit Try

            If _VG_inizializzazioneAvvenuta = True And Visible Then
                Dim TOTALE As Decimal = CType(Parent, A010_Principale).GetTotaleContoVisualizzato()
                ' Parent is assumed to be an A010_Principale; any other parent makes the cast
                ' throw, and the catch below reports it.
                Me._txtTotale.Text = IIf(_VG_PRECISIONEPREZZI_Attivo, Format(TOTALE, "0.0000"), Format(TOTALE, "0.00"))
            End If
        Catch ex As Exception
            Call Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Tapping the total shows or hides the debug list, but only while device debugging is enabled.
    ''' </summary>
    Private Sub _txtTotale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtTotale.Click
        Try
            If _VG_GMVENDING_DEVICE_EnableDebug Then _lsbDEBUG.Visible = Not _lsbDEBUG.Visible
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Tapping the debug list empties it.
    ''' </summary>
    Private Sub _lsbDEBUG_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lsbDEBUG.Click
        Try
            _lsbDEBUG.Items.Clear()
        Catch ex As Exception

        End Try
    End Sub

#End Region


#Region "Eventi Pulsanti Touch"


#End Region

    ''' <summary>
    ''' Sells the pressed product's quantity by motors first, then by LSRV devices for what is left.
    ''' For example, with a quantity of 3, if the motor procedure raises one sale and then stops, 2
    ''' units remain and the LSRV procedure is called up to twice.
    ''' </summary>
    Private Sub _CTRLTouch2_PULSANTE_CLICK(ByVal pulsante As PanelTouch2.PULSANTE) Handles _CTRLTouch2.PULSANTE_CLICK
        Try
            ' The quantity is read here, before the motor procedure resets _QTA.
            Dim qta As Integer = CInt(_QTA)
            Dim i As Integer

            ' Passing True when LSRV devices are configured makes the motor procedure return 0
            ' quietly for a product with no motors, so every unit goes to the LSRV path instead of
            ' prompting.
            Dim qtaEff As Integer = Me.PROCEDURA_EROGAZIONE_VENDITA_PRODOTTO(pulsante.codice, IIf(_VG_VENDING_MACHINES_LISTA._isEmpty = False AndAlso _VG_VENDING_MACHINES_LISTA._listLSRV.Count > 0, True, False))
            Dim qtaResidua As Integer = qta - qtaEff

            ' Units the motor procedure did not sell are retried on LSRV devices only when at
            ' least one is configured.
            If qtaResidua > 0 AndAlso _VG_VENDING_MACHINES_LISTA._isEmpty = False AndAlso _VG_VENDING_MACHINES_LISTA._listLSRV.Count > 0 Then
                'vendo tramite lservideo
                For i = 0 To qtaResidua - 1
                    ' A negative result means the user refused to sell after a failed dispense, so
                    ' no further units are attempted.
                    If PROCEDURA_EROGAZIONE_VENDITA_PRODOTTO_LASERVIDEO(pulsante.codice) < 0 Then
                        Exit For
                    End If
                Next
            End If


        Catch ex As Exception
            Call Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    ''' <summary>
    ''' Sends one sale of the product to the LSRV master for the group now shown, or to its slaves,
    ''' and returns the device result. Below zero means failure, 0 means the last item was
    ''' dispensed, and above zero means success. The sale event is raised unless the user refuses
    ''' after a failure, and exceptions go up to the caller's handler.
    ''' </summary>
    Private Function PROCEDURA_EROGAZIONE_VENDITA_PRODOTTO_LASERVIDEO(ByVal codProdotto As String) As Integer

        Dim INT_RES As Integer = -1
        Dim STR_RES As String = ""

        Try

            ' The LSRV device is addressed by supplier code, not by product code. With a blank
            ' supplier code no device is called, INT_RES stays -1, and the user is asked whether
            ' to sell anyway.
            Dim codFornitore As String = Get_CodiceFornitore(codProdotto)

            If codFornitore.Trim <> "" AndAlso Not _VG_VENDING_MACHINES_LISTA._isEmpty Then

                For Each dispositivo As LSRV.LSRV_SETTINGS In _VG_VENDING_MACHINES_LISTA._listLSRV

                    ' Only master entries are considered, and of those only the one whose touch
                    ' group matches the displayed group is used. The loop ends after it is found.
                    If dispositivo._IS_MASTER = False Then Continue For
                    Using LSRV_DEVICE As New LSRV
                        If dispositivo._IDTOUCH = _gruppoVisualizzato Then
                            With LSRV_DEVICE
                                ' Once the user has agreed to dispense from slaves, every later
                                ' sale goes straight to the first slave in the list.
                                If _VG_LSRV_TemporarySlave Then
                                    For Each slave As String In dispositivo._listOfSlave
                                        ._uriForSell_ = slave
                                        Exit For
                                    Next
                                Else
                                    ._uriForSell_ = dispositivo._URL
                                End If
                                ._inputForSel = codFornitore.Trim
                                ' The stored result is the negated device state, so a non-OK state
                                ' gives a negative result. Only an OK state replaces it with the
                                ' value returned by InsertSellINT.
                                Dim INT_RES_LASER As Integer = .InsertSellINT(STR_RES)
                                INT_RES = CShort(-._stato_)
                                Select Case ._stato_
                                    Case LSRV.STT.OK
                                        'TUTTO OK
                                        INT_RES = INT_RES_LASER
                                    ' EPARSER is treated as the master being unreachable. The user
                                    ' is asked once to switch to slaves for later sales; the
                                    ' answer is kept in the global flag, and while it stays False
                                    ' the question is asked again each time.
                                    Case LSRV.STT.EPARSER
                                        If Not _VG_LSRV_TemporarySlave Then
                                            _VG_LSRV_TemporarySlave = Msg.Question("Master non raggiungibile, per le prossime operazioni erogare direttamente dallo Slave?", True, 0)
                                        End If
                                        ' Slaves are tried in list order until one answers OK. If
                                        ' none does, INT_RES keeps the master's negated state.
                                        For Each slave As String In dispositivo._listOfSlave
                                            ._uriForSell_ = slave
                                            ._inputForSel = codFornitore.Trim
                                            INT_RES_LASER = .InsertSellINT(STR_RES)
                                            Select Case ._stato_
                                                Case LSRV.STT.OK
                                                    INT_RES = INT_RES_LASER
                                                    Exit For
                                                Case LSRV.STT.EPARSER
                                                ' A slave that also gives EPARSER leaves STR_RES as
                                                ' it was; any other failure replaces it with that
                                                ' device's message.
                                                Case Else
                                                    STR_RES = ._msg_
                                            End Select
                                        Next

                                    Case Else
                                        STR_RES = ._msg_
                                End Select
                            End With
                            ' A matching master has been handled, so the remaining device entries
                            ' are skipped.
                            Exit For
                        End If
                    End Using
                Next

            End If
            ' If the user agrees to sell after a failure, the result becomes 0, so the caller goes
            ' on to the next unit. If the user refuses, the negative value is returned without
            ' raising the sale event.
            If INT_RES < 0 Then
                'STATO ERROR
                If Msg.Question("Erogazione non riuscita, procedere comunque con la vendita?" & vbCrLf & _
                                      "(" & STR_RES & ")", True, 0) Then
                    INT_RES = 0
                Else
                    Return INT_RES
                End If
            ElseIf INT_RES = 0 Then
                'LAST PRODUCT
                Msg.Info("Ultimo prodotto erogato, ricaricare il Distributore.", True, 0)
            Else
                'OK
            End If

            'registro la vendita e aggiorno il locale
            RaiseEvent TOUCHTABACCHI_PULSANTE_CLICK(codProdotto)
            ' Lets the form process the sale event's effects before the caller sends the next
            ' unit.
            Application.DoEvents()

        Catch ex As Exception
            Throw ex
        End Try
        Return INT_RES
    End Function



    ''' <summary>
    ''' Dispenses the quantity in _QTA from the product's motors, raising one sale event per unit,
    ''' and returns how many sale events were raised. When a dispense fails, the user may choose to
    ''' sell anyway: that unit and every later one are then sold without moving motors. If the user
    ''' refuses, the procedure stops and returns the count so far.
    ''' </summary>
    Public Function PROCEDURA_EROGAZIONE_VENDITA_PRODOTTO(ByVal codProdotto As String, provaConVendingMachines As Boolean) As Integer

        Dim uscitaDaProcedura As Integer = 0
        Dim debugSTR_TICK As String = ""
        Dim StartTick As Long = Environment.TickCount
        Dim startTime As DateTime = Now

        Dim debugSTR As String
        Try

            ' A blank code raises no sale and returns 0.
            If codProdotto.Trim = "" Then Exit Try

            'SE NEL TOUCH è SELEZIONATO UN COD. NON VALIDO EROGO COMUNQUE
            Dim quantitaDaVendere As Integer = _QTA

            ' The quantity was copied into quantitaDaVendere before RESET_QTA, so the loop count does
            ' not depend on what RESET_QTA leaves in _QTA.
            Call RESET_QTA(Nothing, Nothing)
            Dim NO_MOTOR As Boolean = False
            ' The product's motor rows are read once. Their order decides which motor is preferred
            ' when several are ready.
            Dim DTMotor As DataTable = DB_GET_MOTORS_BY_CODARTICOLO(codProdotto)
            If _VG_GMVENDING_DEVICE_EnableDebug Then
                debugSTR = " (1) - EXEC TIME  " & (Environment.TickCount - (StartTick)).ToString & " / " & DateDiff(DateInterval.Second, startTime, Now)
                debugSTR = UniformaStringa(debugSTR, 50, True) & " Recupero motori associati all'articolo: " & codProdotto & " X " & quantitaDaVendere & vbCrLf
                _lsbDEBUG.Items.Add(debugSTR)
                Me.Refresh()
                debugSTR_TICK += debugSTR
                StartTick = Environment.TickCount
            End If
            Dim rowM() As DataRow = Nothing

            Dim onlyANNO As Boolean = False
            Dim onlyTemperato As Boolean = False
            Dim onlyAmbiente As Boolean = False
            Dim onlyRefrigerato As Boolean = False
            Dim onlyPreferita As Boolean = False
            ' Each motor ID's thousands band sets one flag (0–999, 1000–1999, up to 4000–4999).
            ' IDs outside 0–4999 set none. The flags tell the refresh below which bands the
            ' product uses.
            If Not IsNothing(DTMotor) Then
                rowM = DTMotor.Select
                If rowM.Length <= 0 Then
                    NO_MOTOR = True
                    ' With LSRV devices available, a product without motors returns 0 at once, so
                    ' the caller sells every unit through LSRV.
                    If provaConVendingMachines Then
                        Exit Try
                    Else
                        Dim risp As Boolean = Msg.Question("Nessun motore associato all'articolo, procedere comunque con la vendita?", True, 0)
                        If Not risp Then
                            Exit Try
                        End If
                    End If
                Else
                    'Popolo le liste clonando quella availableMotors e globalmente in base ai motori associati all'articolo
                    For Each mRow As DataRow In rowM
                        Dim motorID As Integer = mRow("IDMOTOR")

                        If motorID >= 0 AndAlso motorID <= 999 Then
                            onlyANNO = True
                        ElseIf motorID >= 1000 AndAlso motorID <= 1999 Then
                            onlyTemperato = True
                        ElseIf motorID >= 2000 AndAlso motorID <= 2999 Then
                            onlyAmbiente = True
                        ElseIf motorID >= 3000 AndAlso motorID <= 3999 Then
                            onlyRefrigerato = True
                        ElseIf motorID >= 4000 AndAlso motorID <= 4999 Then
                            onlyPreferita = True
                        End If
                    Next
                End If
            Else
                NO_MOTOR = True
                If provaConVendingMachines Then
                    Exit Try
                Else
                    If Not Msg.Question("Nessun motore associato all'articolo, procedere comunque con la vendita?", True, 0) Then
                        Exit Try
                    End If

                End If
            End If

            Dim RESET_MOTOR_LIST As Boolean = True
            Dim PREP_MOTORS As String = ""
            Dim READY_MOTOR As Integer = -1

            ' Refreshes the ready-motor set for the bands flagged above, limited to non-empty
            ' motors. The loop below intersects the product's rows with READYMotors.
            Call REFRESH_AVAILABLE_MOTORS(SOLO_NON_VUOTI, onlyANNO, onlyTemperato, onlyAmbiente, onlyRefrigerato, onlyPreferita, False)
            If _VG_GMVENDING_DEVICE_EnableDebug Then
                debugSTR = " (2) - EXEC TIME  " & (Environment.TickCount - (StartTick)).ToString & " / " & DateDiff(DateInterval.Second, startTime, Now)
                debugSTR = UniformaStringa(debugSTR, 50, True) & "GET_MATRICE_MOTORI_DISPONIBILI_PRONTI" & vbCrLf
                _lsbDEBUG.Items.Add(debugSTR)
                Me.Refresh()
                debugSTR_TICK += debugSTR
                StartTick = Environment.TickCount
            End If

            ' READY_MOTOR is kept from one unit to the next, so later units use the same motor
            ' without rescanning until it reports empty or timeout.
            For i As Integer = 1 To quantitaDaVendere
                ' The inner loop repeats until a motor dispenses, the user decides after a
                ' failure, or no ready motor is left.
                If Not NO_MOTOR Then
                    Do While True

                        'REFRESH AVAILABLE MOTORS
                        'DALL'ARTICOLO PRENDO LA LISTA DEI SUOI MOTORI, SELEZIONO IL PRIMO CHE è CONTENUTO IN READYMOTORS

                        If RESET_MOTOR_LIST Then
                            ' Picks the first product motor, in row order, that is in READYMotors.
                            ' PREP_MOTORS collects each ID checked, for the message shown when
                            ' none is ready. If READYMotors is Nothing, nothing is picked.
                            If Not IsNothing(READYMotors) Then
                                For Each rowM2 As DataRow In rowM
                                    Dim motorID As Integer = rowM2("IDMOTOR")
                                    PREP_MOTORS = PREP_MOTORS & motorID.ToString & " "
                                    If READYMotors.Contains(motorID) Then
                                        READY_MOTOR = motorID
                                        Exit For
                                    End If
                                Next
                            End If
                            If _VG_GMVENDING_DEVICE_EnableDebug Then
                                debugSTR = " (3) - EXEC TIME  " & (Environment.TickCount - (StartTick)).ToString & " / " & DateDiff(DateInterval.Second, startTime, Now)
                                debugSTR = UniformaStringa(debugSTR, 50, True) & " Scorrimento Datatable per intersezione con motori disponibili con esito " & READY_MOTOR & vbCrLf
                                _lsbDEBUG.Items.Add(debugSTR)
                                Me.Refresh()
                                debugSTR_TICK += debugSTR
                                StartTick = Environment.TickCount
                            End If
                            ' Prevents a rescan until a motor is removed after an empty-tray or
                            ' timeout result.
                            RESET_MOTOR_LIST = False
                        End If

                        ' READY_MOTOR is still -1 when no product motor was found in READYMotors.
                        If READY_MOTOR > -1 Then
                            'EROGO DAI MOTORI  
                            Dim MOVEMOTOR_RES As Integer = -10

                            ' A ready ID of 5000 or more matches no band, so the result stays -10
                            ' and is handled as a failed dispense.
                            If READY_MOTOR >= 0 AndAlso READY_MOTOR <= 999 Then
                                MOVEMOTOR_RES = GMV_Lib_byTortavio.MOVE_MOTOR(_VG_GMVENDING_DEVICE_IP, READY_MOTOR)
                            ElseIf READY_MOTOR >= 1000 AndAlso READY_MOTOR <= 1999 Then
                                ' Motor IDs carry their device in the thousands band and are sent
                                ' on as a local number. For example, 2015 goes to the third
                                ' address as motor 15, and 4007 goes to the IXVEREN device as motor
                                ' 7.
                                MOVEMOTOR_RES = GMV_Lib_byTortavio.MOVE_MOTOR(_VG_GMVENDING_DEVICE_IP_2, READY_MOTOR - 1000)
                            ElseIf READY_MOTOR >= 2000 AndAlso READY_MOTOR <= 2999 Then
                                MOVEMOTOR_RES = GMV_Lib_byTortavio.MOVE_MOTOR(_VG_GMVENDING_DEVICE_IP_3, READY_MOTOR - 2000)
                            ElseIf READY_MOTOR >= 3000 AndAlso READY_MOTOR <= 3999 Then
                                MOVEMOTOR_RES = GMV_Lib_byTortavio.MOVE_MOTOR(_VG_GMVENDING_DEVICE_IP_4, READY_MOTOR - 3000)
                            ElseIf READY_MOTOR >= 4000 AndAlso READY_MOTOR <= 4999 Then
                                MOVEMOTOR_RES = IXVEREN_Lib_byTortavio.MOVE_MOTOR(_VG_IXVEREN_DEVICE_IP, READY_MOTOR - 4000)
                            End If

                            If _VG_GMVENDING_DEVICE_EnableDebug Then
                                debugSTR = " (4) - EXEC TIME  " & (Environment.TickCount - (StartTick)).ToString & " / " & DateDiff(DateInterval.Second, startTime, Now)
                                debugSTR = UniformaStringa(debugSTR, 50, True) & "MOVEMOTOR eseguita con esito: " & MOVEMOTOR_RES & " su motore " & READY_MOTOR & vbCrLf
                                _lsbDEBUG.Items.Add(debugSTR)
                                Me.Refresh()
                                debugSTR_TICK += debugSTR
                                StartTick = Environment.TickCount
                            End If

                            ' 0 means the unit was dispensed. 1 (tray empty) and 2 (outlet
                            ' timeout) remove the motor from READYMotors and rescan for the next
                            ' ready motor of this product. Any other value asks whether to sell
                            ' without dispensing.
                            Select Case MOVEMOTOR_RES
                                Case 0
                                    ' SMOVIMENTAZIONE OK 
                                    Exit Do
                                ' After removal the same unit is retried on the next ready motor.
                                ' If none is left, the no-match prompt follows.
                                Case 1
                                    'SLITTA ESAURITA, SELEZIONARE LO STRATO SUCCESSIVO !!!!
                                    _lsbDEBUG.Items.Add("SLITTA MOTORE " & READY_MOTOR & " ESAURITA")
                                    Me.Refresh()
                                    READYMotors.Remove(READY_MOTOR)
                                    RESET_MOTOR_LIST = True
                                    PREP_MOTORS = ""
                                    READY_MOTOR = -1
                                    Continue Do
                                Case 2
                                    'TIMEOUT, non è stato possibile vuotare l'uscita del motore, quindi non è possibile utilizzare il motore selezionato
                                    _lsbDEBUG.Items.Add("TIMEOUT SU MOTORE " & READY_MOTOR)
                                    Me.Refresh()
                                    READYMotors.Remove(READY_MOTOR)
                                    RESET_MOTOR_LIST = True
                                    PREP_MOTORS = ""
                                    READY_MOTOR = -1
                                    Continue Do
                                Case Else
                                    'SMOVIMENTAZIONE MALE 
                                    NO_MOTOR = True
                                    ' Refusing stops the whole procedure. Units already sold
                                    ' remain counted in the returned value.
                                    If Not Msg.Question("Erogazione non riuscita, procedere comunque con la vendita?", True, 0) Then
                                        Exit Try
                                    End If
                                    Exit Do
                            End Select
                        Else
                            'NO MOTOR MATCH 
                            NO_MOTOR = True
                            ' PREP_MOTORS lists every product motor checked, for example "12 1015
                            ' ", trimmed for display.
                            If Not Msg.Question("Prodotto associato ai motori (" & PREP_MOTORS.Trim & ") non disponibile all'erogazione, procedere comunque con la vendita?", True, 0) Then
                                Exit Try
                            End If
                            Exit Do
                        End If
                    Loop
                End If
                'registro la vendita e aggiorno il locale
                uscitaDaProcedura += 1
                ' One sale event per unit is raised here, whether the unit was dispensed or sold
                ' without dispensing.
                RaiseEvent TOUCHTABACCHI_PULSANTE_CLICK(codProdotto)
                Application.DoEvents()
            Next

        Catch ex As Exception
            Call Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' The finally block runs on every exit, including a refusal or a blank code. The last
            ' timing line is therefore always logged when debugging is on.
            If _VG_GMVENDING_DEVICE_EnableDebug Then
                debugSTR = " (T) - EXEC TIME  " & (Environment.TickCount - (StartTick)).ToString & " / " & DateDiff(DateInterval.Second, startTime, Now)
                debugSTR = UniformaStringa(debugSTR, 50, True) & " FINE PROCEDURA" & vbCrLf
                _lsbDEBUG.Items.Add(debugSTR)
                Me.Refresh()
                debugSTR_TICK += debugSTR
                StartTick = Environment.TickCount
            End If

            ' The collected timing lines from all stages are written to the trace log in one call.
            If _VG_GMVENDING_DEVICE_EnableDebug Then GestioneErrori.TraceMsg(_VG_errRoot, debugSTR_TICK, "", False)
            Call Clean_GC()

        End Try

        ' The count is the number of sale events raised, which the caller subtracts from the
        ' requested quantity.
        Return uscitaDaProcedura

    End Function


#Region "Functions & Subs"

    ''' <summary>
    ''' Ottiene la lista dei motori associati a un prodotto
    ''' </summary>
    Public Shared Function DB_GET_MOTORS_BY_CODARTICOLO(ByVal codArticolo As String) As DataTable

        ' The result table is created before the connection, so the same table is returned even
        ' when the query fails.
        Dim DT As New DataTable("RESULTS")
        Dim CONN As New SqlConnection
        Try
            With CONN
                .ConnectionString = CNS(0)
                .Open()

                Dim PARS(0) As SqlParameter

                ' The product code is sent as a 16-character NVarChar parameter.
                PARS(0) = GetPar__IN("@codArticolo", codArticolo, SqlDbType.NVarChar, 16)

                ' Rows come from a stored procedure, and the caller reads each row's IDMOTOR
                ' column.
                FillDataTableBySPInTransazione(CONN, Nothing, "SP_GMVENDING_ARTICOLI_GET_MOTORS", PARS, DT)

            End With
        Catch ex As Exception
            ' A database error is reported here rather than thrown, and the caller then sees the
            ' table with whatever rows were filled.
            Call Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            Call KillConn(CONN)
        End Try
        ' An empty table leads the caller into its no-motor branch.
        Return DT
    End Function


#End Region



End Class
