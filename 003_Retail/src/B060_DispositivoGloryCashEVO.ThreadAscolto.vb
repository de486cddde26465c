' Sends collect requests to the cash device and receives its text commands over TCP. The two
' collect senders fill a CollectRequestType, start CollectOperationAsync and move statoController
' to 600 or 650. The completion handler prints the archive slip when the verification flag is set,
' then sets statoController back to 11. A background listener thread accepts one client at a time
' on port 55561, splits the byte stream into commands at each zero byte and appends them to
' _listaFIFO. A timer then takes the oldest command and runs CheckRecvComand on its own thread,
' one command at a time.
Imports LIBERO.Libreria_Impostazioni
Imports System.Net.Sockets
Imports LIBERO
Imports System.Data.SqlClient
Imports System.Data
Imports System.Web
Imports System.Web.HttpServerUtility
Imports System.Io
Imports Retail.com.glory.fcc.service
Imports System.Threading


Partial Public Class B060_DispositivoGloryCashEVO
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Requests a collection of one face value, given in cents as a string, with qta pieces.
    ''' Example: taglio "2000" with qta 3 sends one entry with fv "2000", devid DEVID_RBW100 and
    ''' Piece 3. A taglio not in the list, such as "0500", sends an empty Denomination array.
    ''' </summary>
    Public Sub CollectSurplusManual(ByVal opt As Integer, ByVal taglio As String, ByVal qta As Integer)
        Try

            'INIT
            Dim collectParameters As CollectRequestType = New CollectRequestType
            Dim tagli() As String = New String() {"1", "2", "5", "10", "20", "50", "100", "200", "500", "1000", "2000", "5000", "10000", "20000", "50000"}
            Dim strTaglio As DenominationType
            Dim returnCode As Integer
            Dim listDenomination As List(Of DenominationType) = New List(Of DenominationType)


            collectParameters.Id = 1
            collectParameters.SeqNo = GetSequenceNumber()
            collectParameters.Option = New CollectOptionType
            collectParameters.Option.type = opt
            collectParameters.Partial = New CollectPartialType
            collectParameters.Partial.type = COLLECT_PRTL_TYPE_CASH

            collectParameters.Cash = New CashType
            collectParameters.Cash.type = FCC_REQ_COLLECTION_CASH_INFO

            ' Matching is by string, and tagli holds no duplicates, so at most one entry is added.
            ' Values of 500 cents and up go to the note device, lower ones to the coin device.
            For returnCode = 0 To tagli.GetLength(0) - 1
                strTaglio = New DenominationType

                strTaglio.cc = "EUR"
                strTaglio.fv = tagli(returnCode)
                If 500 <= Integer.Parse(tagli(returnCode)) Then
                    strTaglio.devid = DEVID_RBW100
                Else
                    strTaglio.devid = DEVID_RCW100
                End If
                strTaglio.Status = 0
                strTaglio.Piece = 0
                If tagli(returnCode) = taglio Then
                    strTaglio.Piece = qta
                    listDenomination.Add(strTaglio)
                End If
            Next


            ' listDenomination is created above and never Nothing, so Denomination is always
            ' assigned, possibly as an empty array.
            If IsNothing(listDenomination) = False Then
                collectParameters.Cash.Denomination = listDenomination.ToArray
            End If

            TraceApp(SourceLevels.Information, 1, "CollectSurplusManual - Start")

            clsBrueBoxService.CollectOperationAsync(collectParameters)

            ' The completion handler below sets this back to 11 only on an FCC_SUCCESS or
            ' FCC_INVENTORY_ERROR reply.
            statoController = 600

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    '===========================================================================================
    '===========================================================================================
    '=== Comando per scaricare "Stock eccedente" e validare il prelievo
    '===========================================================================================
    '===========================================================================================

    Private Sub _btnArchiviazioneVerifica_Click(sender As System.Object, e As System.EventArgs) Handles _btnArchiviazioneVerifica.Click
        Try

            '*** stato macchina non allineato. Attendo che cloud allinei la macchina!
            If statoController <> 11 Then Exit Sub

            ' Collects to the cassette with verification and gives no Denomination list, so the
            ' request names no amounts per denomination.
            Dim collectParameters As CollectRequestType = New CollectRequestType()

            collectParameters.Id = 1
            collectParameters.SeqNo = GetSequenceNumber()

            collectParameters.Option = New CollectOptionType
            collectParameters.Option.type = FCC_REQ_COLLECTION_TO_CST

            collectParameters.RequireVerification = New RequireVerificationType
            collectParameters.RequireVerification.type = 1

            collectParameters.Cash = New CashType
            collectParameters.Cash.type = FCC_REQ_COLLECTION_CASH_INFO

            TraceApp(SourceLevels.Information, 1, "CollectVerification - Start")

            clsBrueBoxService.CollectOperationAsync(collectParameters)

            ' The completion handler reads and clears this flag to decide whether to print the
            ' archive slip.
            _triggerArchiviazioneVerifica = True

            statoController = 650

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    ''' <summary>
    ''' Handles completion of the collect requests sent by CollectOperationAsync. On a communication
    ''' error, or any result other than FCC_SUCCESS or FCC_INVENTORY_ERROR, it only traces and
    ''' returns. statoController keeps the value the request set, and a set print flag stays set, so
    ''' the next successful collect of either kind prints the slip.
    ''' </summary>
    Private Sub clsBrueBoxService_CollectOperationCompleted(ByVal sender As Object, ByVal e As com.glory.fcc.service.CollectOperationCompletedEventArgs) Handles clsBrueBoxService.CollectOperationCompleted
        Try
            TraceApp(SourceLevels.Information, 1, "Collect - End")
            '*** errore generico
            If IsNothing(e.Error) = False Then
                TraceApp(SourceLevels.Information, 1, "Communication Error. " & e.Error.ToString())
                Exit Sub
            End If

            '*** inventario andato a buon fine?
            If e.Result.result <> FCC_SUCCESS And e.Result.result <> FCC_INVENTORY_ERROR Then
                TraceApp(SourceLevels.Information, 1, "Collect failed. " & e.Result.result)
                Exit Sub
            End If

            ' The flag is cleared before printing, so the slip prints once per verification
            ' collect even if StampaArchiviazione throws.
            If _triggerArchiviazioneVerifica Then
                _triggerArchiviazioneVerifica = False
                Me.StampaArchiviazione()
            End If


            ' Marks the inventory for refresh and returns to state 11, the only state in which the
            ' verification button sends a request.
            _triggerRefreshInventarioONIDLE = True


            statoController = 11 'attendi comando o comunicazione di qualche pocket


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

#Region "THREAD ASCOLTO"

    ''' <summary>
    ''' A new thread is created when none exists or the previous one has stopped, because a Thread
    ''' object cannot be restarted. If the current thread is still running, Start raises
    ''' ThreadStateException, which is rethrown to the caller. As a background thread it does not
    ''' keep the process alive.
    ''' </summary>
    Private Sub threadASCOLTO_AVVIA()

        Try

            If IsNothing(_threadASCOLTO) Then
                _threadASCOLTO = New Threading.Thread(AddressOf threadASCOLTO_CICLO)
            End If

            If _threadASCOLTO.ThreadState = Threading.ThreadState.Stopped Then
                _threadASCOLTO = New Threading.Thread(AddressOf threadASCOLTO_CICLO)
            End If

            With _threadASCOLTO
                .IsBackground = True
                .Start()
            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Serves one client connection at a time: start the listener, block in AcceptTcpClient, read
    ''' until a disconnect, a timeout or a stop request, then close both and start over. Only a stop
    ''' request ends the thread normally. An exception outside the read loop, such as the port being
    ''' in use, also ends it and sets statoController to 100.
    ''' </summary>
    Private Sub threadASCOLTO_CICLO()

        Dim stringaComandoRicevuto As String

        Try

            TraceApp(TraceEventType.Information, 0, "[thread_start] IN")

            Dim localAddr As System.Net.IPAddress = System.Net.IPAddress.Any
            Dim serverASCOLTO As New TcpListener(localAddr, 55561) ' Utilizzare la porta assegnata da Glory (rif. mail 04/03/2013)
            Dim clientASCOLTO As TcpClient

            Dim streamASCOLTO As NetworkStream
            Dim byteIN As Integer
            Dim sizeBuffer As Integer
            Dim datiReceived() As Byte

            Dim refI As Long
            Dim refL As Long
            Dim stripPosInStart As Long

            Dim cicloDispositivo As Boolean
            Dim stopRichiesto As Boolean


            Dim ultimaRicezione As DateTime

            Do

                serverASCOLTO.Start()
                TraceApp(TraceEventType.Information, 0, "Start listen on Port 55561") ' Utilizzare la porta assegnata da Glory (rif. mail 04/03/2013)

                clientASCOLTO = serverASCOLTO.AcceptTcpClient() ' Effettuando il Loading il controllo del programma rimane sulla prossima riga e termina solo all'arrivo della prima chiamata da parte del client o per una eccezione.
                TraceApp(TraceEventType.Information, 0, "Client connected.")
                streamASCOLTO = clientASCOLTO.GetStream()
                stringaComandoRicevuto = ""
                cicloDispositivo = True
                ultimaRicezione = DateTime.Now

                _heartBeat = "BORN AT " & Format(Now, "dd/MM/yyyy HH:mm:ss")

                Try

                    Do

                        sizeBuffer = clientASCOLTO.ReceiveBufferSize
                        ' ReDim sets the upper bound, so the buffer holds ReceiveBufferSize + 1
                        ' bytes, while at most sizeBuffer bytes are read into it.
                        ReDim datiReceived(clientASCOLTO.ReceiveBufferSize) 'RIDEFINISCO LA MATRICE AD OGNI CICLO

                        ' Reads only when more than _VG_GLORYCashEVO_minimumByteAvailable bytes
                        ' are waiting. Smaller amounts stay queued in the socket until more
                        ' arrive.
                        If clientASCOLTO.Available > _VG_GLORYCashEVO_minimumByteAvailable Then 'ATTENZIONE!!!! AGGIUNTO CONTROLLO
                            byteIN = streamASCOLTO.Read(datiReceived, 0, sizeBuffer) 'OK Attendi la prima chiamata e accumula il resto in coda se arrivano simultaneamente.        

                            If byteIN = 0 Then
                                TraceApp(TraceEventType.Information, 0, "Client is disconnected.")
                                Exit Try
                            End If

                            refI = 0

                            ' Each zero byte ends a command. Text after the last zero is kept in
                            ' stringaComandoRicevuto and prefixed to the next read. Example: a
                            ' read of "AB", 0, "CD" queues "AB" and keeps "CD", and a following
                            ' read of "E", 0 queues "CDE". Empty commands, such as two zeros in a
                            ' row, are dropped. Bytes above 127 decode as "?" under ASCII.
                            For refL = 0 To byteIN - 1 'RICONOSCIMENTO VALORI CON SEPARATORE o CONTINUAZIONE
                                '=== ho un separatore per cui eseguo i comandi
                                If datiReceived(refL) = 0 Then
                                    '=== accumulo i dati fino allo separatore attuale
                                    stripPosInStart = refL - refI
                                    stringaComandoRicevuto = stringaComandoRicevuto & _
                                        System.Text.Encoding.ASCII.GetString(datiReceived, refI, stripPosInStart)

                                    '=== eseguo il comando 
                                    If stringaComandoRicevuto.Length > 0 Then
                                        ultimaRicezione = DateTime.Now
                                        _listaFIFO.Add(stringaComandoRicevuto)
                                    End If
                                    refI = refL + 1

                                    stringaComandoRicevuto = ""
                                ElseIf refL = byteIN - 1 Then
                                    stripPosInStart = refL - refI
                                    stringaComandoRicevuto = stringaComandoRicevuto & _
                                        System.Text.Encoding.ASCII.GetString(datiReceived, refI, stripPosInStart + 1)

                                End If
                            Next

                        ElseIf clientASCOLTO.Available = 0 AndAlso clientASCOLTO.Client.Poll(0, SelectMode.SelectRead) Then
                            ' With no bytes available, Poll reporting the socket readable means
                            ' the peer has closed the connection.
                            TraceApp(TraceEventType.Information, 0, "Client is disconnected.")
                            Exit Try
                        End If
                        ' A stop request ends the read loop after the current pass.
                        cicloDispositivo = Not _triggerInterrompiThread

                        ' More than 600 seconds without a non-empty command, counted from the
                        ' connection or the last queued command, ends the session. Since the stop
                        ' flag is not set, the listener restarts and waits for a new client.
                        If DateDiff(DateInterval.Second, ultimaRicezione, DateTime.Now) > 600 Then
                            TraceApp(SourceLevels.Error, 0, "LRM:" & ultimaRicezione.ToString)


                            cicloDispositivo = False

                        End If


                    Loop While cicloDispositivo

                    ' The stop flag is read and reset together. Exit Try and exceptions skip this
                    ' step and leave stopRichiesto False, so in those cases the listener restarts.
                    stopRichiesto = _triggerInterrompiThread
                    _triggerInterrompiThread = False

                Catch ex As Exception
                    GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                    TraceApp(SourceLevels.Error, 0, "ERRORE DI RICEZIONE: " & ex.Message)

                End Try

                clientASCOLTO.Close()  'chiude anche lo stream associato
                TraceApp(SourceLevels.Error, 0, "Disconnected")
                serverASCOLTO.Stop()
                TraceApp(TraceEventType.Information, 0, "Listener is closed.")


                ' The form stays alive (hidden) between operations and the listener is started
                ' only once, so it restarts after a disconnect in every state, 95 included, and
                ' ends only on a stop request.
                If stopRichiesto Then
                    TraceApp(TraceEventType.Information, 0, "[thread_stop]")
                    Exit Do
                Else
                    TraceApp(TraceEventType.Information, 0, "Listener riavviato")


                End If


            Loop

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            TraceApp(SourceLevels.Error, 0, "ERRORE NEL THREAD DI ASCOLTO: " & ex.Message)
            statoController = 100
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Hands the oldest queued command to CheckRecvComand on a new thread, only when no earlier
    ''' command thread is alive, so commands run one at a time in arrival order. The static flag
    ''' makes a tick that arrives while this one is still running return at once.
    ''' </summary>
    Private Sub _tmrCTRLlistaEventi_Tick(sender As System.Object, e As System.EventArgs) Handles _tmrCTRLlistaEventi.Tick

        Static fermaReentrant As Boolean

        If fermaReentrant Then Exit Sub

        Try

            fermaReentrant = True

            'Tento di estrarre elementi dalla coda _fifoDataOUT
            If _listaFIFO.Count > 0 Then
                If IsNothing(_threadElaborazioneComando) OrElse _threadElaborazioneComando.IsAlive = False Then
                    Dim par As New CheckRecvComand_THREADED_Par
                    With par
                        .stringaComando = _listaFIFO.Item(0)
                        .result = -1000
                        .exept = Nothing
                    End With

                    _threadElaborazioneComando = Nothing
                    _threadElaborazioneComando = New Threading.Thread(AddressOf CheckRecvComand)
                    _threadElaborazioneComando.Start(par)

                    ' The command is removed only after Start succeeds. If creating or starting
                    ' the thread throws, it stays first in the list and is retried on a later
                    ' tick.
                    _listaFIFO.RemoveAt(0)
                End If
            End If


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        Finally
            fermaReentrant = False
        End Try
    End Sub


End Class
