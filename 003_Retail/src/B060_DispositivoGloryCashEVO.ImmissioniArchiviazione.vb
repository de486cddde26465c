' Drives a cash device through the web-service client clsBrueBoxService: it loads cash from the
' entrance or from a cassette, and it collects cash out of the unit, either all of it or only the
' surplus. The shared field statoController gates every button. Start handlers run only from IDLE
' and move it to an in-progress state, and the matching end handlers return it to IDLE and set
' _triggerRefreshInventarioONIDLE. Every request carries Id 1 and a fresh GetSequenceNumber value.
' The collection handlers first copy the inventory labels into _differentialArchive, then ask for
' confirmation and set _StampaRapportoTrigger before sending an asynchronous collect request.
Imports System.Runtime.Serialization.Formatters.Binary
Imports Retail.GestioneErrori
Imports Retail.Libreria_Impostazioni
Imports Microsoft.PointOfService
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports System.Threading
Imports System.Web.Services
Imports System.Xml.Serialization

Partial Public Class B060_DispositivoGloryCashEVO

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends a lock request for the unit type given in device and waits for the reply. A
    ''' non-success result code is only traced and never raised, so callers cannot tell a refused
    ''' lock from a successful one. Exceptions from the service call are rethrown for the caller to
    ''' handle.
    ''' </summary>
    Private Sub LockUnit(ByVal device As Integer)
        Dim clsReqLockUnit = New com.glory.fcc.service.LockUnitRequestType
        Dim clsResLockUnit = New com.glory.fcc.service.LockUnitResponseType
        clsReqLockUnit.Id = 1
        ' Each call takes a new sequence number, so every request sent to the device carries its
        ' own value.
        clsReqLockUnit.SeqNo = GetSequenceNumber()
        clsReqLockUnit.Option = New com.glory.fcc.service.LockUnitOptionType
        clsReqLockUnit.Option.type = device
        TraceApp(SourceLevels.Information, 1, "Blocco unità - Start")
        Try
            clsResLockUnit = clsBrueBoxService.LockUnitOperation(clsReqLockUnit)
            TraceApp(SourceLevels.Information, 1, "Blocco unità - End")
            ' FCC_SUCCESS is the only result code treated as success here; any other code just
            ' adds a trace line.
            If clsResLockUnit.result <> FCC_SUCCESS Then
                TraceApp(SourceLevels.Information, 1, "Blocco unità fallito:" + clsResLockUnit.result)
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#Region " IMMISSIONI"

    Private Sub _btnCaricaDaEntrataINIZIO_Click(sender As Object, e As System.EventArgs) Handles _btnCaricaDaEntrataINIZIO.Click
        Try
            ' Loading may start only from IDLE, so a click during another device operation is
            ' ignored without a message.
            If statoController <> StatusEnum.IDLE Then
                Exit Sub
            End If

            Dim clsReqStartReplenishmentFromEntrance = New com.glory.fcc.service.StartReplenishmentFromEntranceRequestType
            Dim clsResStartReplenishmentFromEntrance = New com.glory.fcc.service.StartReplenishmentFromEntranceResponseType
            TraceApp(SourceLevels.Information, 1, "Processing Replenishment From Entrance ")
            ' Set parameter
            clsReqStartReplenishmentFromEntrance.Id = 1
            clsReqStartReplenishmentFromEntrance.SeqNo = GetSequenceNumber()

            ' Global start replenishment operation (To Bill Recycle Unit)
            TraceApp(SourceLevels.Information, 1, "StartReplenishmentFromEntrance - Start")
            ' This is a blocking call on the UI thread, so the form does not respond until the
            ' device answers.
            clsResStartReplenishmentFromEntrance = clsBrueBoxService.StartReplenishmentFromEntranceOperation(clsReqStartReplenishmentFromEntrance)
            TraceApp(SourceLevels.Information, 1, "StartReplenishmentFromEntrance - End")

            ' Check result code
            If clsResStartReplenishmentFromEntrance.result <> FCC_SUCCESS Then
                TraceApp(SourceLevels.Information, 1, "Start Replenishment From Entrance failed. " + clsResStartReplenishmentFromEntrance.result)
                ' On failure statoController stays IDLE, so the operator can press start again.
                Exit Sub
            End If

            ' This state is the only one that lets _btnCaricaDaEntrataFINE_Click proceed.
            statoController = StatusEnum.CARICO_DA_ENTRATA

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnCaricaDaEntrataFINE_Click(sender As Object, e As System.EventArgs) Handles _btnCaricaDaEntrataFINE.Click
        Try
            ' The end click is ignored unless a successful start has set CARICO_DA_ENTRATA.
            If statoController <> StatusEnum.CARICO_DA_ENTRATA Then
                Exit Sub
            End If

            Dim clsReqEndReplenishmentFromEntrance = New com.glory.fcc.service.EndReplenishmentFromEntranceRequestType
            Dim clsResEndReplenishmentFromEntrance = New com.glory.fcc.service.EndReplenishmentFromEntranceResponseType
            Dim Denominazione As String = ""


            ' Set parameter
            clsReqEndReplenishmentFromEntrance.Id = 1
            clsReqEndReplenishmentFromEntrance.SeqNo = GetSequenceNumber()

            ' Global end replenishment operation  (From Entrance)
            TraceApp(SourceLevels.Information, 1, "EndReplenishmentFromEntrance - Start")
            ' The end response carries the Cash counted during loading, and that data feeds both
            ' the report and the text built below.
            clsResEndReplenishmentFromEntrance = clsBrueBoxService.EndReplenishmentFromEntranceOperation(clsReqEndReplenishmentFromEntrance)
            TraceApp(SourceLevels.Information, 1, "EndReplenishmentFromEntrance - End")

            ' Check result code
            If clsResEndReplenishmentFromEntrance.result <> FCC_SUCCESS Then
                TraceApp(SourceLevels.Information, 1, "End Replenishment From Entrance failed. " + clsResEndReplenishmentFromEntrance.result)
            Else
                ' STAMPA RAPPORTO - CARICO DA ENTRATA
                STAMPA_Rapporto(clsResEndReplenishmentFromEntrance.Cash, "CARICO DA ENTRATA")

                ' Denomination may be Nothing when the response carries no counts; the loop is
                ' skipped in that case.
                If Not IsNothing(clsResEndReplenishmentFromEntrance.Cash.Denomination) Then
                    For i As Integer = 0 To clsResEndReplenishmentFromEntrance.Cash.Denomination.Length - 1
                        ' The device id adds a prefix to each line: DEVID_RBW100 gives "RBW " and
                        ' DEVID_RCW100 gives "RCW ". Any other id gets no prefix.
                        If clsResEndReplenishmentFromEntrance.Cash.Denomination(i).devid = DEVID_RBW100 Then
                            Denominazione = Denominazione & "RBW "
                        ElseIf clsResEndReplenishmentFromEntrance.Cash.Denomination(i).devid = DEVID_RCW100 Then
                            Denominazione = Denominazione & "RCW "
                        End If
                        ' fv holds the face value in hundredths, so fv 2000 divided by 100 prints
                        ' as 20 with decimals, followed by a colon and the piece count.
                        Denominazione = Denominazione & Format(CDbl(clsResEndReplenishmentFromEntrance.Cash.Denomination(i).fv) / 100, "##0.#0") & ":" & clsResEndReplenishmentFromEntrance.Cash.Denomination(i).Piece & vbNewLine

                    Next
                End If
            End If

            ' Both assignments run on success and on failure alike, so the state always returns to
            ' IDLE and the inventory is refreshed on the next idle pass.
            _triggerRefreshInventarioONIDLE = True
            statoController = StatusEnum.IDLE

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnCaricaDaCassettoINIZIO_Click(sender As Object, e As System.EventArgs) Handles _btnCaricaDaCassettoINIZIO.Click
        Try
            If statoController <> StatusEnum.IDLE Then
                Exit Sub
            End If
            ' Only the state changes here; no device request is sent by this click.
            statoController = StatusEnum.CARICO_DA_CASSETTO

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Handles completion of the asynchronous unlock request. Reaching STARTREPLEALLCHECK depends
    ''' on the unlock succeeding.
    ''' </summary>
    Private Sub clsBrueBoxService_UnlockUnitOperationCompleted(sender As Object, e As com.glory.fcc.service.UnLockUnitOperationCompletedEventArgs) Handles clsBrueBoxService.UnLockUnitOperationCompleted
        Try
            TraceApp(SourceLevels.Information, 1, "UnlockUnit - End")
            ' Check error
            If Not IsNothing(e.Error) Then
                ' Error is checked before Result because, in the event-based async pattern,
                ' reading Result after a failed call throws.
                TraceApp(SourceLevels.Information, 1, "Communication Error. " + e.Error.ToString)
                ' Check result code
            ElseIf e.Result.result <> FCC_SUCCESS Then
                TraceApp(SourceLevels.Information, 1, "UnlockUnit failed. " + e.Result.result)
            Else
                ' The state advances only when there is no communication error and the result is
                ' FCC_SUCCESS. Otherwise it stays unchanged.
                statoController = StatusEnum.STARTREPLEALLCHECK
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    Public Sub StartReplenishmentFromCassette()
        Try
            ' When called from a worker thread, the method re-invokes itself synchronously on the
            ' form's thread and returns, so the body below always runs on the UI thread.
            If Me.InvokeRequired Then
                Dim h As StartReplenishmentFromCassetteCallback = AddressOf StartReplenishmentFromCassette
                Me.Invoke(h)
                Exit Sub
            End If
            Dim clsReqStartReplenishmentFromCassette = New com.glory.fcc.service.StartReplenishmentFromCassetteRequestType
            Dim clsResStartReplenishmentFromCassette = New com.glory.fcc.service.StartReplenishmentFromCassetteResponseType
            Dim retryCounter As Integer

            ' Set parameter
            clsReqStartReplenishmentFromCassette.Id = 1
            ' The sequence number is set once, outside the loop, so every retry resends the same
            ' request object with the same SeqNo.
            clsReqStartReplenishmentFromCassette.SeqNo = GetSequenceNumber()

            ' Global start replenishment operation 
            retryCounter = 0
            ' Retries only while the device reports FCC_EXCLUSIVE_ERROR, allowing at most four
            ' attempts in total. Trace: attempt 1 fails with counter 0 and sleeps; attempts 2 and
            ' 3 do the same with counters 1 and 2; attempt 4 sees counter 3, stops retrying and
            ' shows the message.
            Do

                TraceApp(SourceLevels.Information, 1, "StartReplenishmentFromCassette - Start")
                clsResStartReplenishmentFromCassette = clsBrueBoxService.StartReplenishmentFromCassetteOperation(clsReqStartReplenishmentFromCassette)
                TraceApp(SourceLevels.Information, 1, "StartReplenishmentFromCassette - End")

                ' Check result code
                If clsResStartReplenishmentFromCassette.result = FCC_SUCCESS Then
                    ' On success only _guidance is updated; statoController is not changed by this
                    ' method.
                    _guidance = "IF Processing Replenishment"
                    Exit Do
                ElseIf clsResStartReplenishmentFromCassette.result = FCC_EXCLUSIVE_ERROR Then
                    If retryCounter < 3 Then
                        ' Thread.Sleep runs on the UI thread here, so the form freezes for up to
                        ' three seconds across the retries.
                        Thread.Sleep(1000)
                        retryCounter += 1
                        Continue Do
                    End If

                    ' The exclusive-error message appears only after the retries are used up. Any
                    ' other failure code shows the same text immediately.
                    Msg.Info("Start IF Replenishment failed. " + clsResStartReplenishmentFromCassette.result, True, 0)
                Else
                    Msg.Info("Start IF Replenishment failed. " + clsResStartReplenishmentFromCassette.result, True, 0)
                End If

                ' Exit Do runs on every path except a retry, so the loop never repeats without an
                ' exclusive error.
                Exit Do
            Loop

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnCaricaDaCassettoFINE_Click(sender As Object, e As System.EventArgs) Handles _btnCaricaDaCassettoFINE.Click
        Try
            ' The end click requires CARICO_DA_CASSETTO_IN_CORSO, not the CARICO_DA_CASSETTO state
            ' set by the start button.
            If statoController <> StatusEnum.CARICO_DA_CASSETTO_IN_CORSO Then
                Exit Sub
            End If

            Dim clsReqEndReplenishmentFromCassette = New com.glory.fcc.service.EndReplenishmentFromCassetteRequestType
            Dim clsResEndReplenishmentFromCassette = New com.glory.fcc.service.EndReplenishmentFromCassetteResponseType
            Dim Denominazione As String = ""
            Dim i As Integer

            ' Set parameter
            clsReqEndReplenishmentFromCassette.Id = 1
            clsReqEndReplenishmentFromCassette.SeqNo = GetSequenceNumber()

            ' Global end replenishment operation (Datasource From Cassette)
            TraceApp(SourceLevels.Information, 1, "EndReplenishmentFromCassette - Start")
            ' This is a blocking call that returns the cash counted from the cassette.
            clsResEndReplenishmentFromCassette = clsBrueBoxService.EndReplenishmentFromCassetteOperation(clsReqEndReplenishmentFromCassette)
            TraceApp(SourceLevels.Information, 1, "EndReplenishmentFromCassette - End")

            ' Check result code
            If clsResEndReplenishmentFromCassette.result <> FCC_SUCCESS _
            And clsResEndReplenishmentFromCassette.result <> FCC_VERIFICATION_ERROR And clsResEndReplenishmentFromCassette.result <> FCC_ILLEGAL_DENOMI_ERROR And clsResEndReplenishmentFromCassette.result <> FCC_SHORTAGE_STK_ERROR Then
                ' Only result codes other than success and the three listed errors end here, with
                ' a trace and no report.
                TraceApp(SourceLevels.Information, 1, "End Replenishment From Cassette failed. " + clsResEndReplenishmentFromCassette.result)
            Else
                If (clsResEndReplenishmentFromCassette.result = FCC_VERIFICATION_ERROR Or clsResEndReplenishmentFromCassette.result = FCC_ILLEGAL_DENOMI_ERROR Or clsResEndReplenishmentFromCassette.result = FCC_SHORTAGE_STK_ERROR) Then
                    ' Verification, illegal-denomination and stock-shortage results are traced as
                    ' failures, but they still go on to print the report and list the counts,
                    ' because the response still carries Cash.
                    TraceApp(SourceLevels.Information, 1, "End Replenishment From Cassette failed. " + clsResEndReplenishmentFromCassette.result)
                End If
                ' STAMPA RAPPORTO - CARICO DA CASSETTO
                STAMPA_Rapporto(clsResEndReplenishmentFromCassette.Cash, "CARICO DA CASSETTO")

                If Not IsNothing(clsResEndReplenishmentFromCassette.Cash.Denomination) Then
                    For i = 0 To clsResEndReplenishmentFromCassette.Cash.Denomination.Length - 1
                        If clsResEndReplenishmentFromCassette.Cash.Denomination(i).devid = DEVID_RBW100 Then
                            Denominazione = Denominazione & "RBW "
                        ElseIf clsResEndReplenishmentFromCassette.Cash.Denomination(i).devid = DEVID_RCW100 Then
                            Denominazione = Denominazione & "RCW "
                        End If
                        Denominazione = Denominazione & Format(CDbl(clsResEndReplenishmentFromCassette.Cash.Denomination(i).fv) / 100, "##0.#0") & ":" & clsResEndReplenishmentFromCassette.Cash.Denomination(i).Piece & vbNewLine

                    Next

                    ' Unlike the entrance flow, the built list of devices, values and pieces is
                    ' shown to the operator.
                    Msg.Info(Denominazione, True, 0)
                End If
            End If
            ' The state is reset on every path that gets past the state check without an
            ' exception.
            _triggerRefreshInventarioONIDLE = True
            statoController = StatusEnum.IDLE
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region " INVENTARIO "

    ''' <summary>
    ''' Builds _differentialArchive from the on-screen inventory, then asks whether to collect
    ''' everything into the cassette or to the exit.
    ''' </summary>
    Private Sub _btnArchiviazioneCompleta_Click(sender As System.Object, e As System.EventArgs) Handles _btnArchiviazioneCompleta.Click
        Try

            If statoController <> StatusEnum.IDLE Then
                Exit Sub
            End If

            ' Face values are given in hundredths of a euro, from 1 up to 50000, 15 entries in
            ' all.
            Dim Denomination As String() = {"1", "2", "5", "10", "20", "50", "100", "200", "500", "1000", "2000", "5000", "10000", "20000", "50000"}
            ' The array bound is 15, so it holds 16 slots. The loop fills indexes 0 to 14 and
            ' leaves the last slot Nothing.
            Dim strDenomination As com.glory.fcc.service.DenominationType() = New com.glory.fcc.service.DenominationType(15) {}
            Dim i As Integer
            Dim strControlName As String

            ' Set parameter

            _differentialArchive.type = FCC_REQ_COLLECTION_CASH_INFO
            _differentialArchive.Denomination = strDenomination

            With _differentialArchive
                For i = 0 To Denomination.GetLength(0) - 1
                    .Denomination(i) = New com.glory.fcc.service.DenominationType
                    ' Values of 500 (5.00) and above go to DEVID_RBW100, and smaller values go to
                    ' DEVID_RCW100. The same split is used in every builder in this file.
                    If Integer.Parse(Denomination(i)) >= 500 Then
                        .Denomination(i).devid = DEVID_RBW100
                    Else
                        .Denomination(i).devid = DEVID_RCW100
                    End If
                    .Denomination(i).Status = 0
                    .Denomination(i).cc = "EUR"
                    .Denomination(i).fv = Denomination(i)
                    ' Label names are zero-padded to five digits; for example, 50 gives
                    ' "_lblCount_00050". If that label is missing, the DirectCast throws and the
                    ' handler's Catch reports it.
                    strControlName = "_lblCount_" + Format(CInt(Denomination(i)), "00000")
                    ' The label text is converted to the Piece value, so the archive holds the
                    ' counts currently shown on screen.
                    .Denomination(i).Piece = DirectCast(_panINVENTARIO.Controls(strControlName), Label).Text
                Next
            End With

            ' If neither option button is checked, nothing is sent, but _differentialArchive has
            ' already been overwritten.
            If _rdbSuCassetto.Checked Then
                If Msg.Question("Procedere con l'archiviazione sul cassetto?", True, 0) Then
                    ' The trigger is set before the collect request, so the report can be printed
                    ' when the asynchronous operation finishes.
                    _StampaRapportoTrigger = True
                    CollectAll(FCC_REQ_COLLECTION_TO_CST)
                Else
                    Exit Sub
                End If
            ElseIf _rdbInUscita.Checked Then
                If Msg.Question("Procedere con l'archiviazione in uscita?", True, 0) Then
                    _StampaRapportoTrigger = True
                    CollectAll(FCC_REQ_COLLECTION_TO_EXIT)
                Else
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a collect request for all 15 denominations and sends it without waiting for the
    ''' result. opt selects the destination, either FCC_REQ_COLLECTION_TO_CST or
    ''' FCC_REQ_COLLECTION_TO_EXIT.
    ''' </summary>
    Private Sub CollectAll(ByVal opt As Integer)
        Try
            Dim clsReqCollection = New com.glory.fcc.service.CollectRequestType
            Dim Denomination As String() = {"1", "2", "5", "10", "20", "50", "100", "200", "500", "1000", "2000", "5000", "10000", "20000", "50000"}
            Dim strDenomination As com.glory.fcc.service.DenominationType() = New com.glory.fcc.service.DenominationType(15) {}
            Dim i As Integer

            clsReqCollection.Id = 1
            clsReqCollection.SeqNo = GetSequenceNumber()

            clsReqCollection.Option = New com.glory.fcc.service.CollectOptionType
            clsReqCollection.Option.type = opt

            clsReqCollection.Mix = New com.glory.fcc.service.CollectOptionType
            ' Mix is set to FCC_REQ_COLLECTION_MIX_ON for every full collection.
            clsReqCollection.Mix.type = FCC_REQ_COLLECTION_MIX_ON

            clsReqCollection.Cash = New com.glory.fcc.service.CashType
            clsReqCollection.Cash.type = FCC_REQ_COLLECTION_CASH_INFO
            clsReqCollection.Cash.Denomination = strDenomination

            With clsReqCollection.Cash
                For i = 0 To Denomination.GetLength(0) - 1
                    .Denomination(i) = New com.glory.fcc.service.DenominationType
                    If Integer.Parse(Denomination(i)) >= 500 Then
                        .Denomination(i).devid = DEVID_RBW100
                    Else
                        .Denomination(i).devid = DEVID_RCW100
                    End If
                    .Denomination(i).Status = 0
                    .Denomination(i).cc = "EUR"
                    .Denomination(i).fv = Denomination(i)
                    ' Piece is 65535 for every denomination, which is the piece count sent for
                    ' each one in a full collection.
                    .Denomination(i).Piece = 65535
                Next
            End With

            ' Global collection denomination operation
            TraceApp(SourceLevels.Information, 1, "CollectAll - Start")
            ' The asynchronous call returns immediately, so statoController changes before the
            ' device finishes.
            clsBrueBoxService.CollectOperationAsync(clsReqCollection)


            ' While the collection runs, the state is no longer IDLE, and that blocks every other
            ' button in this file.
            statoController = StatusEnum.COLLECTALLDENOMINATOR
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ' COLLECT SURPLUS
    Private Sub _btnArchiviazioneSurplus_Click(sender As System.Object, e As System.EventArgs) Handles _btnArchiviazioneSurplus.Click
        ' This handler matches the full-collection handler step for step, except that it ends by
        ' calling CollectSurplus.
        Try
            ' Check global status
            If statoController <> StatusEnum.IDLE Then
                Exit Sub
            End If

            Dim Denomination As String() = {"1", "2", "5", "10", "20", "50", "100", "200", "500", "1000", "2000", "5000", "10000", "20000", "50000"}
            Dim strDenomination As com.glory.fcc.service.DenominationType() = New com.glory.fcc.service.DenominationType(15) {}
            Dim i As Integer
            Dim strControlName As String

            ' Set parameter
            _differentialArchive.type = FCC_REQ_COLLECTION_CASH_INFO
            _differentialArchive.Denomination = strDenomination

            With _differentialArchive
                For i = 0 To Denomination.GetLength(0) - 1
                    .Denomination(i) = New com.glory.fcc.service.DenominationType
                    If Integer.Parse(Denomination(i)) >= 500 Then
                        .Denomination(i).devid = DEVID_RBW100
                    Else
                        .Denomination(i).devid = DEVID_RCW100
                    End If
                    .Denomination(i).Status = 0
                    .Denomination(i).cc = "EUR"
                    .Denomination(i).fv = Denomination(i)
                    strControlName = "_lblCount_" + Format(CInt(Denomination(i)), "00000")
                    ' These counts are saved in _differentialArchive; CollectSurplus itself does
                    ' not read them.
                    .Denomination(i).Piece = DirectCast(_panINVENTARIO.Controls(strControlName), Label).Text
                Next
            End With

            ' If neither option is selected, the click does nothing after refilling
            ' _differentialArchive.
            If _rdbSuCassetto.Checked Then
                If Msg.Question("Procedere con l'archiviazione sul cassetto?", True, 0) Then
                    _StampaRapportoTrigger = True
                    CollectSurplus(FCC_REQ_COLLECTION_TO_CST)
                Else
                    Exit Sub
                End If
            ElseIf _rdbInUscita.Checked Then
                If Msg.Question("Procedere con l'archiviazione in uscita?", True, 0) Then
                    _StampaRapportoTrigger = True
                    CollectSurplus(FCC_REQ_COLLECTION_TO_EXIT)
                Else
                    Exit Sub
                End If
            End If


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all 15 denomination picture boxes. It asks how many pieces to keep and
    ''' collects the rest of that denomination.
    ''' </summary>
    Private Sub _pcb_XXXXX_Click(sender As Object, e As System.EventArgs) Handles _pcb_00001.Click, _pcb_00002.Click, _pcb_00005.Click, _pcb_00010.Click, _pcb_00020.Click, _
        _pcb_00050.Click, _pcb_00100.Click, _pcb_00200.Click, _pcb_00500.Click, _pcb_01000.Click, _pcb_02000.Click, _pcb_05000.Click, _pcb_10000.Click, _pcb_20000.Click, _pcb_50000.Click
        Try

            Dim tagValue As String
            Dim i As Integer
            Dim intDenomination As Integer
            Dim strControlName As String
            Dim intQta As Integer

            ' Works only while the surplus button is visible and the device is IDLE.
            If Not _btnArchiviazioneSurplus.Visible Then Exit Sub
            If statoController <> StatusEnum.IDLE Then Exit Sub

            tagValue = DirectCast(sender, Control).Name
            ' Mid is 1-based, and "_pcb_" takes five characters, so characters 6 to 10 give the
            ' value; for example, "_pcb_00050" becomes 50.
            intDenomination = CInt(Mid(tagValue, 6, 5))

            intQta = 0
            ' Both buffers are reset before the keypad opens, because the keypad writes its result
            ' into them.
            _bufferTastierino = 0
            _bufferAnnulloTastierino = False
            _tastNum = New V006_CommonKeypad(Me.ParentForm, "Inserire la quantità da mantenere, l'esubero verrà archiviato...", 0, False, False, False, 0, True)
            ' ShowDialog blocks until the keypad closes. The dialog is then disposed and the field
            ' cleared, so no old instance is kept.
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            ' A cancelled keypad or a negative value ends the handler without sending anything.
            If Not _bufferAnnulloTastierino Then
                intQta = CInt(_bufferTastierino)
                If intQta < 0 Then
                    Exit Sub
                ElseIf intQta > 9999 Then
                    ' The quantity is capped at 9999; for example, an entry of 12000 is sent as
                    ' 9999.
                    intQta = 9999
                End If
            Else
                Exit Sub
            End If

            ' _differentialArchive is rebuilt from the labels exactly as in the other collection
            ' handlers.
            Dim arr_Denomination As String() = {"1", "2", "5", "10", "20", "50", "100", "200", "500", "1000", "2000", "5000", "10000", "20000", "50000"}
            Dim strDenomination As com.glory.fcc.service.DenominationType() = New com.glory.fcc.service.DenominationType(15) {}

            ' Set parameter
            _differentialArchive.type = FCC_REQ_COLLECTION_CASH_INFO
            _differentialArchive.Denomination = strDenomination

            With _differentialArchive
                For i = 0 To arr_Denomination.GetLength(0) - 1
                    .Denomination(i) = New com.glory.fcc.service.DenominationType
                    If Integer.Parse(arr_Denomination(i)) >= 500 Then
                        .Denomination(i).devid = DEVID_RBW100
                    Else
                        .Denomination(i).devid = DEVID_RCW100
                    End If
                    .Denomination(i).Status = 0
                    .Denomination(i).cc = "EUR"
                    .Denomination(i).fv = arr_Denomination(i)
                    strControlName = "_lblCount_" + Format(CInt(arr_Denomination(i)), "00000")
                    .Denomination(i).Piece = DirectCast(_panINVENTARIO.Controls(strControlName), Label).Text
                Next
            End With


            If _rdbSuCassetto.Checked Then
                If Msg.Question("Procedere con l'archiviazione sul cassetto?", True, 0) Then
                    _StampaRapportoTrigger = True
                    ' Passes the destination, the face value in hundredths taken from the control
                    ' name, and the quantity to keep.
                    CollectSurplusManual(FCC_REQ_COLLECTION_TO_CST, intDenomination, intQta)
                Else
                    Exit Sub
                End If
            ElseIf _rdbInUscita.Checked Then
                If Msg.Question("Procedere con l'archiviazione in uscita?", True, 0) Then
                    _StampaRapportoTrigger = True
                    CollectSurplusManual(FCC_REQ_COLLECTION_TO_EXIT, intDenomination, intQta)
                Else
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Sends a partial-collection request without waiting for the reply. Unlike CollectAll, it
    ''' attaches no Denomination array and sets no Mix option.
    ''' </summary>
    Public Sub CollectSurplus(ByVal opt As Integer)
        Try
            Dim clsReqCollection As com.glory.fcc.service.CollectRequestType = New com.glory.fcc.service.CollectRequestType
            ' arr_Denomination is declared here but never read by this method.
            Dim arr_Denomination As String() = {"1", "2", "5", "10", "20", "50", "100", "200", "500", "1000", "2000", "5000", "10000", "20000", "50000"}

            clsReqCollection.Id = 1
            clsReqCollection.SeqNo = GetSequenceNumber()
            clsReqCollection.Option = New com.glory.fcc.service.CollectOptionType
            clsReqCollection.Option.type = opt

            clsReqCollection.Partial = New com.glory.fcc.service.CollectPartialType
            ' Partial.type selects the partial-collection mode that this method sends.
            clsReqCollection.Partial.type = &H2
            clsReqCollection.Cash = New com.glory.fcc.service.CashType
            clsReqCollection.Cash.type = FCC_REQ_COLLECTION_CASH_INFO

            TraceApp(SourceLevels.Information, 1, "CollectSurplus - Start")
            ' Control returns at once; the device's answer arrives later through the service's
            ' completion event.
            clsBrueBoxService.CollectOperationAsync(clsReqCollection)


            ' The surplus collection uses the same state as the full collection, so both block the
            ' other handlers in the same way.
            statoController = StatusEnum.COLLECTALLDENOMINATOR
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

End Class
