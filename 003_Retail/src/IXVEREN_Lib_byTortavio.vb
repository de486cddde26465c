''' <summary>
''' Talks to a networked device over TCP through one shared Cls_SocketTCPClient, using frames made
''' of a six-byte header whose first byte is then set to the total frame length, followed by a
''' comma-separated text payload. Each reply is read from byte 6 onward as ASCII and split on
''' commas. GET_MOTORS asks once for the model and channel count, caches them in shared fields, then
''' calls GET_STATE to read every channel and returns the active channel IDs plus an offset.
''' GET_STATE does nothing until that cached count is non-zero, so GET_MOTORS must succeed first.
''' MOVE_MOTOR makes sure a channel carries its "BELNEZA" code, sends the move command and waits for
''' a second reply. Every missing, empty or malformed reply raises an exception naming the IP, the
''' port and, where there is one, the reply text.
''' </summary>
Public Class IXVEREN_Lib_byTortavio
    ''' <summary>
    ''' Model name taken from field 1 of the first successful GET_MOTORS reply; it is shared by
    ''' every call, whatever IP is passed.
    ''' </summary>
    Public Shared modelloMacchina_1 As String = ""
    ''' <summary>
    ''' Channel count; 0 means not queried yet. GET_MOTORS fills it once and GET_STATE loops from 1
    ''' to it. It is not keyed by IP, so once set it is reused for calls to any IP.
    ''' </summary>
    Public Shared numeroCanali_1 As Integer = 0
    ''' <summary>
    ''' Created lazily by whichever method runs first, with the global device timeout, and then
    ''' reused by all three methods.
    ''' </summary>
    Public Shared clsSocket_1 As Cls_SocketTCPClient = Nothing
    ''' <summary>
    ''' Per-channel record that GET_STATE writes at the index equal to the channel number, so index
    ''' 0 of the caller's array is never filled.
    ''' </summary>
    Public Structure DatiMotore
        Public IDMotore As Byte
        ''' <summary>
        ''' True only when the channel's status field is 1.
        ''' </summary>
        Public almenoUnProdotto As Boolean
        ''' <summary>
        ''' True when the status field is 1 or 3.
        ''' </summary>
        Public motoreAttivo As Boolean
        Public codiceInternoAssociato As String
        Public codiciEsterniAssociati As String
        Public FUarticoliAssociati As String
        Public FUgiacenzaPresunta As Integer
        Public FUerogazioni As Integer
    End Structure

    ''' <summary>
    ''' Returns the active channels, each shifted by OFFSET. When soloNonVuoti is True, only
    ''' channels whose status is 1 are kept; otherwise status 3 counts as well.
    ''' </summary>
    Public Shared Function GET_MOTORS(ByVal IP As String, ByVal soloNonVuoti As Boolean, ByVal OFFSET As Integer) As List(Of Integer)
        Dim returnVal As New List(Of Integer)

        Try
            If IsNothing(clsSocket_1) Then clsSocket_1 = New Cls_SocketTCPClient(_VG_IXVEREN_DEVICE_TIMEOUT_sec)
            ' Only the first successful call queries the channel count. If the reply fails or CInt
            ' throws, the count stays 0, so the next call asks again.
            If numeroCanali_1 = 0 Then
                'eseguo la prima chiamata per sapere il numero di canali
                Dim msgToSend(5) As Byte
                ' This frame has no payload, so its length byte is written directly as 6 instead
                ' of being computed from the array as the other frames do.
                msgToSend(0) = 6 : msgToSend(1) = &H0 : msgToSend(2) = 3 : msgToSend(3) = &H0 : msgToSend(4) = &H69 : msgToSend(5) = &H0 'HEADER PULIZIA (da inserire nel messaggio base)
                Dim msgToCheck As Byte()
                Dim replyArray As Byte()
                Dim replymessage As String = ""
                Dim splittedArr As String()
                msgToCheck = msgToSend
                replyArray = clsSocket_1.INVIA_SPECIFICO_IXVEREN(IP, _VG_IXVEREN_DEVICE_PORT, msgToCheck)
                If Not IsNothing(replyArray) Then
                    ' The first six bytes of every reply are skipped as header. A reply shorter
                    ' than six bytes makes GetString throw.
                    replymessage = System.Text.Encoding.ASCII.GetString(replyArray, 6, replyArray.Length - 6)
                    If replymessage.Length > 0 Then
                        splittedArr = replymessage.Split(",")
                        ' The expected reply is "OK,<model>,<count>". For example, "OK,X,12" sets
                        ' the model to "X" and the count to 12.
                        If splittedArr(0) = "OK" Then
                            'apposto
                            modelloMacchina_1 = splittedArr(1)
                            numeroCanali_1 = CInt(splittedArr(2))
                        Else
                            Throw New Exception("Risposta inattesa su IP: " & IP & " PORTA: " & _VG_IXVEREN_DEVICE_PORT & " RISPOSTA: " & replymessage)
                        End If
                    Else
                        Throw New Exception("Risposta nulla su IP: " & IP & " PORTA: " & _VG_IXVEREN_DEVICE_PORT)
                    End If
                Else
                    Throw New Exception("Nessuna risposta su IP: " & IP & " PORTA: " & _VG_IXVEREN_DEVICE_PORT)
                End If
            End If
            If numeroCanali_1 > 0 Then
                ' An upper bound of numeroCanali_1 gives count+1 elements, so channels 1..n map to
                ' indices 1..n.
                Dim Stato_Macchina(numeroCanali_1) As DatiMotore
                ' GET_STATE fills the array in place and can also send re-association commands for
                ' active channels, so listing motors may change the device.
                GET_STATE(IP, Stato_Macchina)
                For i As Integer = 1 To numeroCanali_1
                    ' Worked cases: status 3 with soloNonVuoti True is skipped, because
                    ' almenoUnProdotto is False. With soloNonVuoti False, the same channel is
                    ' listed.
                    If Stato_Macchina(i).motoreAttivo And (Stato_Macchina(i).almenoUnProdotto Or Not soloNonVuoti) Then
                        ' Channel 3 with OFFSET 100 is added as 103.
                        returnVal.Add(Stato_Macchina(i).IDMotore + OFFSET)
                    End If
                Next
            End If
        Catch ex As Exception
            Throw ex
        End Try
        ' The list is empty when the count is still 0 or when no channel qualifies.
        Return returnVal
    End Function
    ''' <summary>
    ''' The caller's array must have an upper bound of at least numeroCanali_1. Channels are queried
    ''' one by one, in ascending order, and any failure aborts the loop with the earlier entries
    ''' already filled.
    ''' </summary>
    Public Shared Sub GET_STATE(ByVal IP As String, ByRef statoMacchina() As DatiMotore)
        Try
            If IsNothing(clsSocket_1) Then clsSocket_1 = New Cls_SocketTCPClient(_VG_IXVEREN_DEVICE_TIMEOUT_sec)
            If numeroCanali_1 > 0 Then
                ' The loop variable is a Byte, and it is used both in the payload text and as the
                ' array index.
                For idMotore As Byte = 1 To numeroCanali_1
                    Dim msgToSend As Byte() = Nothing
                    Dim msgToCheck As Byte() = Nothing
                    Dim msgToAttach As Byte() = Nothing
                    Dim replyArray As Byte() = Nothing

                    Dim replymessage As String = ""
                    Dim splittedArr As String() = Nothing

                    'prima lettura: giacenze, articoli associati
                    msgToSend = {&H0, &H0, &H3, &H0, &H6A, &H0} 'HEADER (da inserire nel messaggio base)
                    ' The payload is the channel number as text. Channel 12 gives "12", so the
                    ' frame is 6+2 = 8 bytes and byte 0 becomes 8.
                    msgToAttach = System.Text.Encoding.UTF8.GetBytes(idMotore.ToString)
                    ReDim msgToCheck(msgToSend.Length + msgToAttach.Length - 1)
                    msgToSend.CopyTo(msgToCheck, 0)
                    msgToAttach.CopyTo(msgToCheck, msgToSend.Length)
                    ' Byte 0 is overwritten only after the payload is appended, so it always holds
                    ' the full frame length, header included.
                    msgToCheck(0) = CByte(msgToCheck.Length) 'dopo averlo creato, posso segnare la lunghezza
                    replyArray = clsSocket_1.INVIA_SPECIFICO_IXVEREN(IP, _VG_IXVEREN_DEVICE_PORT, msgToCheck)
                    If Not IsNothing(replyArray) Then
                        replymessage = System.Text.Encoding.ASCII.GetString(replyArray, 6, replyArray.Length - 6)
                        If replymessage.Length > 0 Then
                            splittedArr = replymessage.Split(",")
                            ' Exactly three fields are accepted: field 1 is a numeric status and
                            ' field 2 is the internal code currently associated.
                            If splittedArr.Length = 3 Then 'almeno gli elementi desiderati
                                With statoMacchina(idMotore)
                                    .IDMotore = idMotore
                                    .almenoUnProdotto = CDbl(splittedArr(1)) = 1
                                    ' A status of "3" gives motoreAttivo True but almenoUnProdotto
                                    ' False. Any status other than 1 or 3 leaves both False. A
                                    ' non-numeric status makes CDbl throw.
                                    .motoreAttivo = CDbl(splittedArr(1)) = 1 Or CDbl(splittedArr(1)) = 3
                                    .codiceInternoAssociato = splittedArr(2)
                                    .codiciEsterniAssociati = ""

                                    ' The internal code is expected to equal the channel number as
                                    ' text. For channel 4 with a reply of "x,1,9", "9" differs
                                    ' from "4", so an active channel is re-associated. An inactive
                                    ' one keeps "9".
                                    If .IDMotore.ToString <> .codiceInternoAssociato Then
                                        If .motoreAttivo Then
                                            'ASSEGNA articolo al motore
                                            msgToSend = {&H0, &H0, &H5, &H0, &H68, &H0} 'HEADER (da inserire nel messaggio base)
                                            ' The payload repeats the channel number, so channel 4
                                            ' sends "4,4".
                                            msgToAttach = System.Text.Encoding.UTF8.GetBytes(idMotore.ToString & "," & idMotore.ToString)
                                            ReDim msgToCheck(msgToSend.Length + msgToAttach.Length - 1)
                                            msgToSend.CopyTo(msgToCheck, 0)
                                            msgToAttach.CopyTo(msgToCheck, msgToSend.Length)
                                            msgToCheck(0) = CByte(msgToCheck.Length) 'dopo averlo creato, posso segnare la lunghezza
                                            replyArray = clsSocket_1.INVIA_SPECIFICO_IXVEREN(IP, _VG_IXVEREN_DEVICE_PORT, msgToCheck)
                                            If Not IsNothing(replyArray) Then
                                                replymessage = System.Text.Encoding.ASCII.GetString(replyArray, 6, replyArray.Length - 6)
                                                If replymessage.Length > 0 Then
                                                    splittedArr = replymessage.Split(",")
                                                    ' The OK is looked for in the third field of this
                                                    ' reply, not the first.
                                                    If splittedArr(2) = "OK" Then
                                                        ' The record takes the channel number as its code
                                                        ' only after the device confirms. The Byte is stored
                                                        ' as its decimal text.
                                                        .codiceInternoAssociato = idMotore
                                                    Else
                                                        Throw New Exception("Risposta inattesa su IP: " & IP & " PORTA: " & _VG_IXVEREN_DEVICE_PORT & " RISPOSTA: " & replymessage)
                                                    End If
                                                Else
                                                    Throw New Exception("Risposta nulla su IP: " & IP & " PORTA: " & _VG_IXVEREN_DEVICE_PORT)
                                                End If
                                            Else
                                                Throw New Exception("Nessuna risposta su IP: " & IP & " PORTA: " & _VG_IXVEREN_DEVICE_PORT)
                                            End If
                                        End If
                                    End If
                                End With
                            Else 'risposta inattesa
                                Throw New Exception("Risposta inattesa su IP: " & IP & " PORTA: " & _VG_IXVEREN_DEVICE_PORT & " RISPOSTA: " & replymessage)
                            End If
                        Else
                            Throw New Exception("Risposta nulla su IP: " & IP & " PORTA: " & _VG_IXVEREN_DEVICE_PORT)
                        End If
                    Else
                        Throw New Exception("Nessuna risposta su IP: " & IP & " PORTA: " & _VG_IXVEREN_DEVICE_PORT)
                    End If
                Next
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Ensures the motor has the code "BELNEZA" plus the 3-digit ID, then sends the move command.
    ''' Returns 0 when the machine confirms completion. Returns -10 when the first reply to the move
    ''' is not "PROCESS". Every other failure throws.
    ''' </summary>
    Public Shared Function MOVE_MOTOR(ByVal IP As String, ByVal IDMotore As Byte) As Integer
        ' Stays -10 unless the completion reply confirms with OK. Every other failure throws
        ' instead of changing it.
        Dim returnVal As Integer = -10
        Dim mustSet As Boolean = False
        Try
            If IsNothing(clsSocket_1) Then clsSocket_1 = New Cls_SocketTCPClient(_VG_IXVEREN_DEVICE_TIMEOUT_sec)
            ' The code assignment is assumed to be needed until the query below finds the
            ' channel's code among the reply fields.
            mustSet = True
            Dim msgToSend As Byte() = Nothing
            msgToSend = {&H0, &H0, &H3, &H0, &H6B, &H0} 'HEADER (da inserire nel messaggio base)
            Dim msgToCheck As Byte() = Nothing
            Dim msgToAttach As Byte() = Nothing
            msgToAttach = System.Text.Encoding.UTF8.GetBytes(IDMotore.ToString)
            ReDim msgToCheck(msgToSend.Length + msgToAttach.Length - 1)
            msgToSend.CopyTo(msgToCheck, 0)
            msgToAttach.CopyTo(msgToCheck, msgToSend.Length)
            msgToCheck(0) = CByte(msgToCheck.Length) 'dopo averlo creato, posso segnare la lunghezza
            Dim replyArray As Byte()
            Dim replymessage As String = ""
            Dim replyArrayProcess As Byte()
            Dim replymessageProcess As String = ""
            Dim splittedArr As String()
            replyArray = clsSocket_1.INVIA_SPECIFICO_IXVEREN(IP, _VG_IXVEREN_DEVICE_PORT, msgToCheck)
            If Not IsNothing(replyArray) Then
                replymessage = System.Text.Encoding.ASCII.GetString(replyArray, 6, replyArray.Length - 6)
                If replymessage.Length > 0 Then
                    splittedArr = replymessage.Split(",")
                    ' Split always yields at least one element, so an empty-looking reply lands in
                    ' Case 1.
                    Select Case splittedArr.Length
                        Case Is < 1
                            Throw New Exception("Risposta inattesa su IP: " & IP & " PORTA: " & _VG_IXVEREN_DEVICE_PORT & " RISPOSTA: " & replymessage)
                        ' With a single field the search is skipped, so mustSet stays True and the
                        ' assignment below is still sent.
                        Case 1
                            'non imposto ID perchè incluso in elenco nullo
                        Case Is > 1
                            ' Field 0 is skipped, and only fields 1 onward are compared with the
                            ' channel's code.
                            For i As Integer = 1 To UBound(splittedArr)
                                ' Motor 7 is matched against "BELNEZA007".
                                If splittedArr(i) = "BELNEZA" & Format(IDMotore, "000") Then
                                    mustSet = False
                                    Exit For
                                End If
                            Next i
                    End Select
                    If mustSet Then
                        'ASSEGNA articolo al motore
                        msgToSend = {&H0, &H0, &H3, &H0, &H65, &H0} 'HEADER (da inserire nel messaggio base)
                        ' Motor 7 sends "BELNEZA007,7".
                        msgToAttach = System.Text.Encoding.UTF8.GetBytes("BELNEZA" & Format(IDMotore, "000") & "," & IDMotore.ToString)
                        ReDim msgToCheck(msgToSend.Length + msgToAttach.Length - 1)
                        msgToSend.CopyTo(msgToCheck, 0)
                        msgToAttach.CopyTo(msgToCheck, msgToSend.Length)
                        ' "BELNEZA007,7" is 12 bytes, so the frame is 18 bytes long and byte 0
                        ' becomes 18.
                        msgToCheck(0) = CByte(msgToCheck.Length) 'dopo averlo creato, posso segnare la lunghezza
                        replyArray = clsSocket_1.INVIA_SPECIFICO_IXVEREN(IP, _VG_IXVEREN_DEVICE_PORT, msgToCheck)
                        If Not IsNothing(replyArray) Then
                            replymessage = System.Text.Encoding.ASCII.GetString(replyArray, 6, replyArray.Length - 6)
                            If replymessage.Length > 0 Then
                                splittedArr = replymessage.Split(",")
                                ' Success is read from the third field. Any other value aborts
                                ' before the move command is sent.
                                If splittedArr(2) <> "OK" Then
                                    Throw New Exception("Risposta inattesa su IP: " & IP & " PORTA: " & _VG_IXVEREN_DEVICE_PORT & " RISPOSTA: " & replymessage)
                                End If
                            Else
                                Throw New Exception("Risposta nulla su IP: " & IP & " PORTA: " & _VG_IXVEREN_DEVICE_PORT)
                            End If
                        Else
                            Throw New Exception("Nessuna risposta su IP: " & IP & " PORTA: " & _VG_IXVEREN_DEVICE_PORT)
                        End If
                    End If
                Else
                    Throw New Exception("Risposta nulla su IP: " & IP & " PORTA: " & _VG_IXVEREN_DEVICE_PORT)
                End If
            Else
                Throw New Exception("Nessuna risposta su IP: " & IP & " PORTA: " & _VG_IXVEREN_DEVICE_PORT)
            End If
            'invio comando muovi motore
            msgToSend = {&H0, &H0, &H3, &H0, &H64, &H0} 'HEADER (da inserire nel messaggio base)
            ' Motor 7 sends "BELNEZA007,1".
            msgToAttach = System.Text.Encoding.UTF8.GetBytes("BELNEZA" & Format(IDMotore, "000") & ",1")
            ReDim msgToCheck(msgToSend.Length + msgToAttach.Length - 1)
            msgToSend.CopyTo(msgToCheck, 0)
            msgToAttach.CopyTo(msgToCheck, msgToSend.Length)
            ' For channel 7 the payload "BELNEZA007,1" is 12 bytes, giving an 18-byte frame.
            msgToCheck(0) = CByte(msgToCheck.Length) 'dopo averlo creato, posso segnare la lunghezza
            replyArray = clsSocket_1.INVIA_SPECIFICO_IXVEREN(IP, _VG_IXVEREN_DEVICE_PORT, msgToCheck)
            If Not IsNothing(replyArray) Then
                replymessage = System.Text.Encoding.ASCII.GetString(replyArray, 6, replyArray.Length - 6)
                If replymessage.Length > 0 Then
                    splittedArr = replymessage.Split(",")
                    ' The move reply must have exactly four fields. Fewer or more throws, and only
                    ' exactly four reaches the status check on field 3.
                    Select Case splittedArr.Length
                        Case Is < 4
                            Throw New Exception("Risposta inattesa su IP: " & IP & " PORTA: " & _VG_IXVEREN_DEVICE_PORT & " RISPOSTA: " & replymessage)
                        Case 4
                            If splittedArr(3) <> "PROCESS" Then
                                ' An early return skips the second call, and the caller receives
                                ' -10.
                                Return returnVal
                            End If
                            ' The same client is called again with Nothing in place of a frame.
                            ' The reply it returns must carry "OK" in its fourth field for the
                            ' move to count as done.
                            replyArrayProcess = clsSocket_1.INVIA_SPECIFICO_IXVEREN(IP, _VG_IXVEREN_DEVICE_PORT, Nothing)
                            If Not IsNothing(replyArrayProcess) Then
                                replymessageProcess = System.Text.Encoding.ASCII.GetString(replyArrayProcess, 6, replyArrayProcess.Length - 6)
                                If replymessageProcess.Length > 0 Then
                                    splittedArr = replymessageProcess.Split(",")
                                    If splittedArr(3) = "OK" Then
                                        ' 0 is the only success value this method returns.
                                        returnVal = 0
                                    Else
                                        Throw New Exception("Risposta inattesa su IP: " & IP & " PORTA: " & _VG_IXVEREN_DEVICE_PORT & " RISPOSTA: " & replymessageProcess)
                                    End If
                                Else
                                    Throw New Exception("Risposta nulla su IP: " & IP & " PORTA: " & _VG_IXVEREN_DEVICE_PORT)
                                End If
                            Else
                                Throw New Exception("Nessuna risposta su IP: " & IP & " PORTA: " & _VG_IXVEREN_DEVICE_PORT)
                            End If
                        Case Else
                            Throw New Exception("Risposta inattesa su IP: " & IP & " PORTA: " & _VG_IXVEREN_DEVICE_PORT & " RISPOSTA: " & replymessage)
                    End Select
                Else
                    Throw New Exception("Risposta nulla su IP: " & IP & " PORTA: " & _VG_IXVEREN_DEVICE_PORT)
                End If
            Else
                Throw New Exception("Nessuna risposta su IP: " & IP & " PORTA: " & _VG_IXVEREN_DEVICE_PORT)
            End If
        Catch ex As Exception
            ' Every exception is rethrown, so callers see the IP and port message, or the library
            ' exception, unchanged.
            Throw ex
        End Try
        Return returnVal
    End Function
End Class
