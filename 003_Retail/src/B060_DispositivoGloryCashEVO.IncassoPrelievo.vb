' Drives cash-in, change and cash-out on the cash device through the clsBrueBoxService proxy, and
' switches the warning icons on the inventory panel. Each FUNC_ method builds a request with a new
' sequence number and sends it. The matching Completed handler then sets the shared
' statoController value, which decides the next workflow step. A started cash-in moves to 50 or
' 1000; a successful RefreshSalesTotal moves to 55, and a failed one or a failed start moves to
' 95. EndCashin completion moves to 1020. The FUNC_ methods pass exceptions to the caller, while
' the handlers trace them and return.
Imports Retail.com.glory.fcc.service


Partial Public Class B060_DispositivoGloryCashEVO
    Inherits System.Windows.Forms.Form

#Region "Variables Declarations"
    '------------------------------------------------------------------------
    '---- Variables
    '------------------------------------------------------------------------
    '------------------------------------------------------------------------
    '--- Variables used for Pagamento
    '------------------------------------------------------------------------
    '------------------------------------------------------------------------
    '--- Variables used for Cambio
    '------------------------------------------------------------------------
    '------------------------------------------------------------------------

#End Region

#Region "Vari"

    ''' <summary>
    ''' proc works as show/hide pairs: 1 shows and 3 hides the per-denomination icons, 2 shows and 4
    ''' hides the cassette icon of the device, and 5 shows and 6 hides the mix icon. Any other proc
    ''' value changes nothing. fv is only read for proc 1.
    ''' </summary>
    Public Sub SetWarningLabel(ByVal proc As Integer, ByVal devid As String, ByVal fv As String)
        ' When called from a thread other than the form's, it calls itself again through Invoke,
        ' so the control changes run on the thread that owns the form. Invoke waits until that
        ' call has finished.
        If Me.InvokeRequired Then
            Dim d As New SetWarningLabelCallback(AddressOf SetWarningLabel)
            Me.Invoke(d, New Object() {proc, devid, fv})
        Else
            Try
                Select Case proc
                    Case 3
                        If devid = DEVID_RBW100 Then
                            ' These note names and the coin names at 38 are five-digit,
                            ' zero-padded face values, the same form that case 1 builds. Each must
                            ' match an existing PictureBox name inside _panINVENTARIO. If a
                            ' control is missing, Controls returns Nothing, .Visible throws, and
                            ' the Catch below traces the error, leaving the later icons unchanged.
                            Dim tagliNote() As String = {"00500", "01000", "02000", "05000", "10000", "20000", "50000"}
                            For idx As Integer = 0 To tagliNote.GetLength(0) - 1
                                CType(_panINVENTARIO.Controls("_lblWarning_" & tagliNote(idx)), PictureBox).Visible = False
                            Next
                        Else
                            Dim tagliCoin() As String = {"00001", "00002", "00005", "00010", "00020", "00050", "00100", "00200"}
                            For idx As Integer = 0 To tagliCoin.GetLength(0) - 1
                                CType(_panINVENTARIO.Controls("_lblWarning_" & tagliCoin(idx)), PictureBox).Visible = False
                            Next
                        End If

                    ' Hides only the one cassette icon that belongs to devid: the note one for
                    ' RBW100, the coin one for any other id.
                    Case 4
                        If devid = DEVID_RBW100 Then
                            _lblWarning_CST_NOTE.Visible = False
                        Else
                            _lblWarning_CST_COIN.Visible = False
                        End If

                    Case 6
                        _lblWarning_CST_MIX.Visible = False

                    ' Both branches accept the same face values and build the same name, so devid
                    ' does not change which icon is shown. An fv outside the list, such as "25",
                    ' is ignored.
                    Case 1
                        Select Case devid
                            Case DEVID_RBW100
                                'mostriamo i semafori per le fv inizializzate in cassa

                                Select Case fv.Trim
                                    Case "1", "2", "5", "10", "20", "50", "100", "200", "500", "1000", "2000", "5000", "10000", "20000", "50000"
                                        ' Example: fv " 20 " trims to "20", converts to 20 and
                                        ' formats as "00020", which selects the control
                                        ' "_lblWarning_00020".
                                        Dim taglioCinqueCifre As String = Format(CType(fv.Trim, Integer), "00000")
                                        CType(_panINVENTARIO.Controls("_lblWarning_" & taglioCinqueCifre), PictureBox).Visible = True
                                End Select
                            Case Else
                                Select Case fv.Trim
                                    Case "1", "2", "5", "10", "20", "50", "100", "200", "500", "1000", "2000", "5000", "10000", "20000", "50000"
                                        Dim taglioCinqueCifre As String = Format(CType(fv.Trim, Integer), "00000")
                                        CType(_panINVENTARIO.Controls("_lblWarning_" & taglioCinqueCifre), PictureBox).Visible = True
                                End Select

                        End Select


                    Case 2
                        If devid = DEVID_RBW100 Then
                            _lblWarning_CST_NOTE.Visible = True
                        Else
                            _lblWarning_CST_COIN.Visible = True
                        End If

                    Case 5
                        _lblWarning_CST_MIX.Visible = True

                End Select
            Catch ex As Exception
                ' Every error in the UI update is traced at level 1 and swallowed, so a caller
                ' never sees a failure here.
                TraceApp(TraceEventType.Critical Or TraceEventType.Error Or TraceEventType.Warning Or TraceEventType.Information, 1, "SetWarningLabel - General Error " & ex.Message.ToString + " Inner Exception: " + If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ""))
            End Try
        End If
    End Sub

#End Region


#Region "Funzioni Operative"

    '******************************************************************************************************************
    '*** V2 
    '******************************************************************************************************************
    Private Sub FUNC_StartCashin()
        Try
            Dim prm As New StartCashinRequestType
            With prm
                .Id = 1 'dato formale
                ' Each request takes a new sequence number from GetSequenceNumber; the cancel,
                ' end, refresh, cash-out and change requests do the same.
                .SeqNo = GetSequenceNumber()
            End With
            TraceApp(TraceEventType.Critical Or TraceEventType.Error Or TraceEventType.Warning Or TraceEventType.Information, 2, "Cashin - Start")
            ' Returns as soon as the request is sent. The outcome arrives later in
            ' clsBrueBoxService_StartCashinOperationCompleted, which sets statoController.
            clsBrueBoxService.StartCashinOperationAsync(prm)

            '----------------------------------------
            Dim res As New StatusResponseType
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub clsBrueBoxService_StartCashinOperationCompleted(ByVal sender As Object, ByVal e As com.glory.fcc.service.StartCashinOperationCompletedEventArgs) Handles clsBrueBoxService.StartCashinOperationCompleted
        Try
            TraceApp(TraceEventType.Critical Or TraceEventType.Error Or TraceEventType.Warning Or TraceEventType.Information, 2, "Cashin - End")
            ' A cash-in that did not start ends the operation at 95, as a failed sales total does.
            If Not IsNothing(e.Error) Then
                TraceApp(TraceEventType.Critical Or TraceEventType.Error Or TraceEventType.Warning Or TraceEventType.Information, 1, "Cashin - Communication Error: " & e.Error.ToString)
                ' e.Result is only read after this check, so a transport error never reaches the
                ' result test.
                statoController = 95
                Exit Sub
            End If
            If e.Result.result <> FCC_SUCCESS Then
                TraceApp(TraceEventType.Critical Or TraceEventType.Error Or TraceEventType.Warning Or TraceEventType.Information, 1, "Cashin - Start Cashin failed: " & e.Result.result)
                statoController = 95
                Exit Sub
            End If
            ' The flag sends a successful start to state 1000 instead of the usual 50. It is
            ' cleared at once, so the next start goes back to 50 unless the flag is set again.
            If Not _destinazioneStartCashinOperationCompletedDIVERSA Then
                statoController = 50
            Else
                statoController = 1000
                _destinazioneStartCashinOperationCompletedDIVERSA = False
            End If
        Catch ex As Exception
            TraceApp(TraceEventType.Critical Or TraceEventType.Error Or TraceEventType.Warning Or TraceEventType.Information, 1, "StartCashinOperationCompleted - General Error " & ex.Message.ToString + " Inner Exception: " + If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ""))
        End Try
    End Sub


    Private Sub FUNC_CancelCashin()
        Try
            Dim prm As New CashinCancelRequestType
            With prm
                .Id = 1 'dato formale
                .SeqNo = GetSequenceNumber()
            End With
            TraceApp(TraceEventType.Critical Or TraceEventType.Error Or TraceEventType.Warning Or TraceEventType.Information, 1, "CancelCashIn - Start")
            ' The outcome is only traced by the completion handler below. Cancelling never changes
            ' statoController.
            clsBrueBoxService.CashinCancelOperationAsync(prm)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub clsBrueBoxService_CashinCancelOperationCompleted(ByVal sender As Object, ByVal e As com.glory.fcc.service.CashinCancelOperationCompletedEventArgs) Handles clsBrueBoxService.CashinCancelOperationCompleted
        Try
            TraceApp(TraceEventType.Critical Or TraceEventType.Error Or TraceEventType.Warning Or TraceEventType.Information, 1, "CashinCancelOperationCompleted - End ")
            If Not IsNothing(e.Error) Then
                TraceApp(TraceEventType.Critical Or TraceEventType.Error Or TraceEventType.Warning Or TraceEventType.Information, 1, "CashinCancelOperationCompleted - Error ")
            Else
                ' A shortage-cancel result is treated like success and ends quietly. Any other
                ' result code, or a transport error, is traced and nothing else happens.
                If e.Result.result = FCC_SUCCESS Or e.Result.result = FCC_SHORTAGE_CANCEL Then
                    Exit Sub
                Else
                    TraceApp(TraceEventType.Critical Or TraceEventType.Error Or TraceEventType.Warning Or TraceEventType.Information, 1, "CashinCancelOperationCompleted - Cancel Cashin failed: " & e.Result.result)
                End If
            End If
        Catch ex As Exception
            TraceApp(TraceEventType.Critical Or TraceEventType.Error Or TraceEventType.Warning Or TraceEventType.Information, 1, "CashinCancelOperationCompleted - General Error " & ex.Message.ToString + " Inner Exception: " + If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ""))
        End Try
    End Sub

    Private Sub FUNC_EndCashin()
        Try
            Dim prm As New EndCashinRequestType
            With prm
                .Id = 1 'dato formale
                .SeqNo = GetSequenceNumber()
            End With
            TraceApp(TraceEventType.Critical Or TraceEventType.Error Or TraceEventType.Warning Or TraceEventType.Information, 2, "EndCashin - Start")
            ' The reply arrives in clsBrueBoxService_EndCashinOperationCompleted, which moves the
            ' workflow to 1020.
            clsBrueBoxService.EndCashinOperationAsync(prm)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub clsBrueBoxService_EndCashinOperationCompleted(ByVal sender As Object, ByVal e As com.glory.fcc.service.EndCashinOperationCompletedEventArgs) Handles clsBrueBoxService.EndCashinOperationCompleted
        Try
            TraceApp(TraceEventType.Critical Or TraceEventType.Error Or TraceEventType.Warning Or TraceEventType.Information, 2, "EndCashin - Stop")
            ' Moves to 1020 without checking e.Error or e.Result, so a failed end still advances
            ' the workflow. It also clears the routing flag used by the start-cashin handler.
            statoController = 1020
            _destinazioneStartCashinOperationCompletedDIVERSA = False
        Catch ex As Exception
            TraceApp(TraceEventType.Critical Or TraceEventType.Error Or TraceEventType.Warning Or TraceEventType.Information, 1, "EndCashinOperationCompleted - General Error " & ex.Message.ToString + " Inner Exception: " + If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ""))
        End Try
    End Sub


    '----------------------------------------------------------------------------------------------------------
    Private Sub FUNC_RefreshSalesTotal(ByVal amount As Decimal)
        Try
            Dim prm As New RefreshSalesTotalRequestType
            With prm
                .Id = 1 'dato formale
                .SeqNo = GetSequenceNumber()
                ' amount is first formatted with two decimals, then converted by CLng, which
                ' rounds a .5 remainder to the nearest even number. Example: 1250.456 gives
                ' "1250.46" and then 1250; 1251.5 gives 1252. Format and CLng both use the current
                ' culture's decimal separator.
                .Amount = CLng(Format(amount, "##0.#0"))
            End With
            TraceApp(TraceEventType.Critical Or TraceEventType.Error Or TraceEventType.Warning Or TraceEventType.Information, 1, "RefreshSalesTotal - Start: " & amount)

            '------------------------------------------------------
            Dim esitoRefresh As RefreshSalesTotalResponseType
            ' Unlike the other calls here, this call is synchronous, so statoController is already
            ' 95 or 55 when the method returns.
            esitoRefresh = clsBrueBoxService.RefreshSalesTotalOperation(prm)
            If esitoRefresh.result <> FCC_SUCCESS Then
                TraceApp(TraceEventType.Critical Or TraceEventType.Error Or TraceEventType.Warning Or TraceEventType.Information, 1, "RefreshSalesTotal - Refresh SalesTotal could not be achieved: " & esitoRefresh.result)
                statoController = 95
                Exit Sub
            End If
            TraceApp(TraceEventType.Critical Or TraceEventType.Error Or TraceEventType.Warning Or TraceEventType.Information, 1, "RefreshSalesTotal - End")
            statoController = 55
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


#End Region


#Region "Funzioni Operative CashOut (prelievo e Cambio)"
    Private Sub FUNC_CashOut()
        Try
            '------------------------------------------------

            Dim co() As String = {"1", "2", "5", "10", "20", "50", "100", "200", "500", "1000", "2000", "5000", "10000", "20000", "50000"}
            ' The upper bound 14 gives 15 slots, one for each entry of co. The loop below fills
            ' them all, so both arrays must change together.
            Dim denominazioni(14) As DenominationType

            Dim req As New CashoutRequestType
            With req
                ' The Id is set from the current time here, while the cash-in and cancel requests
                ' use a fixed 1.
                .Id = Now
                .SeqNo = GetSequenceNumber() '--- Deve essere univoco per ogni operazione (valure continuativo)
                .Cash = New CashType
                .Cash.type = 2
                .Cash.Denomination = denominazioni
                With .Cash
                    For idx As Integer = 0 To co.GetLength(0) - 1
                        .Denomination(idx) = New DenominationType
                        '-------------------------------------------------------------
                        '--- MONETE DEVID=Coin / Banconote DEVID=Banconote
                        '-------------------------------------------------------------
                        If 500 <= Integer.Parse(co(idx)) Then
                            .Denomination(idx).devid = DEVID_RBW100
                        Else
                            .Denomination(idx).devid = DEVID_RCW100
                        End If
                        .Denomination(idx).Status = 0
                        .Denomination(idx).cc = "EUR"
                        .Denomination(idx).fv = co(idx)
                        ' Each piece count comes from the matching _CAMBIO_ field, which must be
                        ' filled before this call. Denominations not being paid out are expected
                        ' to hold zero there.
                        Select Case co(idx)
                            Case "1"
                                .Denomination(idx).Piece = _CAMBIO_00001
                            Case "2"
                                .Denomination(idx).Piece = _CAMBIO_00002
                            Case "5"
                                .Denomination(idx).Piece = _CAMBIO_00005
                            Case "10"
                                .Denomination(idx).Piece = _CAMBIO_00010
                            Case "20"
                                .Denomination(idx).Piece = _CAMBIO_00020
                            Case "50"
                                .Denomination(idx).Piece = _CAMBIO_00050
                            Case "100"
                                .Denomination(idx).Piece = _CAMBIO_00100
                            Case "200"
                                .Denomination(idx).Piece = _CAMBIO_00200
                            Case "500"
                                .Denomination(idx).Piece = _CAMBIO_00500
                            Case "1000"
                                .Denomination(idx).Piece = _CAMBIO_01000
                            Case "2000"
                                .Denomination(idx).Piece = _CAMBIO_02000
                            Case "5000"
                                .Denomination(idx).Piece = _CAMBIO_05000
                            Case "10000"
                                .Denomination(idx).Piece = _CAMBIO_10000
                            Case "20000"
                                .Denomination(idx).Piece = _CAMBIO_20000
                            Case "50000"
                                .Denomination(idx).Piece = _CAMBIO_50000
                        End Select
                    Next
                End With
            End With

            '------------------------------------------------------------------------------------------------
            TraceApp(TraceEventType.Critical Or TraceEventType.Error Or TraceEventType.Warning Or TraceEventType.Information, 1, "CashOut - Start")
            '------------------------------------------------------------------------------------------------
            clsBrueBoxService.Timeout = _VG_GLORYCashEVO_TimeoutChangeOperationAsync
            ' The timeout is set just before the asynchronous call, so it applies to this request.
            ' The result is handled in clsBrueBoxService_CashOutCompleted.
            clsBrueBoxService.CashoutOperationAsync(req)
            '------------------------------------------------------------------------------------------------
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' A successful result prints a receipt, a failed result sets 1050, and a transport error is
    ''' only traced. Both the success path and the transport-error path then set the inventory
    ''' refresh trigger and end at state 11.
    ''' </summary>
    Private Sub clsBrueBoxService_CashOutCompleted(ByVal sender As Object, ByVal e As com.glory.fcc.service.CashoutOperationCompletedEventArgs) Handles clsBrueBoxService.CashoutOperationCompleted
        Try
            TraceApp(TraceEventType.Critical Or TraceEventType.Error Or TraceEventType.Warning Or TraceEventType.Information, 1, "CashOut - End")
            ' This branch does not exit, so after a transport error the code still falls through
            ' to the refresh trigger and state 11.
            If Not IsNothing(e.Error) Then
                TraceApp(TraceEventType.Critical Or TraceEventType.Error Or TraceEventType.Warning Or TraceEventType.Information, 1, "CashOut - Communication Error: " & e.Error.ToString)
            Else
                If e.Result.result = FCC_SUCCESS Then
                    Dim tx As String = ""
                    ' _CAMBIO_Importo is divided by 100 before printing. Example: 1550 prints as
                    ' 15.50 followed by the euro sign.
                    tx &= "   " & stdFRM(CDec(_CAMBIO_Importo) / 100) & " €"
                    ' A positive _deposito selects the change ("CAMBIO") heading. Zero or a
                    ' negative value selects the withdrawal ("PRELIEVO") heading.
                    If _deposito > 0 Then
                        STAMPA_MATRICE("CAMBIO EFFETTUATO IL:", 0, tx)
                    Else
                        STAMPA_MATRICE("PRELIEVO EFFETTUATO IL:", 0, tx)
                    End If
                Else
                    TraceApp(TraceEventType.Critical Or TraceEventType.Error Or TraceEventType.Warning Or TraceEventType.Information, 1, "OPERAZIONE DI CASH OUT FALLITA")
                    ' Exits before setting the refresh trigger, so a failed cash-out leaves the
                    ' inventory display as it was.
                    statoController = 1050
                    Exit Sub
                End If
            End If

            '------------------------------------------------------
            _triggerRefreshInventarioONIDLE = True
            statoController = 11
            '------------------------------------------------------

        Catch ex As Exception
            TraceApp(TraceEventType.Critical Or TraceEventType.Error Or TraceEventType.Warning Or TraceEventType.Information, 1, "CashOut - General Error " & ex.Message.ToString + " Inner Exception: " + If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ""))
        End Try
    End Sub

    Private Sub FUNC_StartChangeAsync(ByVal amount As Decimal)
        Try
            Dim prm As New ChangeRequestType
            With prm
                .Id = Now 'dato formale
                .SeqNo = GetSequenceNumber()
                ' Uses the same two-decimal format and CLng rounding as FUNC_RefreshSalesTotal, so
                ' for example 1250.456 is sent as 1250.
                .Amount = CLng(Format(amount, "##0.#0"))
            End With
            TraceApp(TraceEventType.Critical Or TraceEventType.Error Or TraceEventType.Warning Or TraceEventType.Information, 1, "Change - Start")
            clsBrueBoxService.Timeout = _VG_GLORYCashEVO_TimeoutChangeOperationAsync
            ' statoController is set to 60 right after the request is sent, before any result has
            ' arrived.
            clsBrueBoxService.ChangeOperationAsync(prm)
            '--- TempoOut 
            statoController = 60
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

End Class
