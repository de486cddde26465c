''' <summary>
''' Polls the PC/SC smart-card service on a Windows Forms timer and turns changes on each connected
''' reader into cartaAggiunta and cartaRimossa events. On each tick SCANNING lists the readers and
''' drops from MAT_STATO_LETTORI the ones that have gone. It then asks each remaining reader for its
''' current state without waiting and compares the ATR length with the stored one. When a card is
''' present it connects and reads either the card UID or a data block, as set by
''' Libreria_Impostazioni._VG_HIDCARDREADER_MODE, and records the result. MAT_STATO_LETTORI is the
''' only state kept between ticks, and the private helpers grow, update and compact it in place.
''' </summary>
Public Class DISPOSITIVO_HIDCardsReader
    ' Dichiarazione funzione API per accedere al PC/SC integrato in Windows
    Declare Function SCardEstablishContext Lib "winscard.dll" (ByVal dwScope As Integer, ByVal pvReserved1 As Integer, ByVal pvReserved2 As Integer, ByRef phContext As Integer) As Integer
    ''' <summary>
    ''' Each context opened by SCardEstablishContext in SCANNING is released through this call, once
    ''' per reader and once after the listing.
    ''' </summary>
    Declare Function SCardReleaseContext Lib "winscard.dll" (ByVal phContext As Integer) As Integer
    ''' <summary>
    ''' The ANSI entry point is used because Declare marshals String as ANSI by default. SCANNING
    ''' reads the reader names back from the 1024-character buffer it passes as ReaderList.
    ''' </summary>
    Declare Function SCardListReaders Lib "Winscard.dll" Alias "SCardListReadersA" (ByVal hContext As Integer, ByVal mzGroup As String, ByVal ReaderList As String, ByRef pcchReaders As Integer) As Integer
    Declare Function SCardConnect Lib "Winscard.dll" Alias "SCardConnectA" (ByVal hContext As Integer, ByVal szreaderName As String, ByVal dwShareMode As Integer, ByVal dwPrefProtocol As Integer, ByRef hCard As Integer, ByRef ActiveProtocol As Integer) As Integer
    Declare Function SCardDisconnect Lib "Winscard.dll" (ByVal hCard As Integer, ByVal Disposition As Integer) As Integer
    ''' <summary>
    ''' Callers pass SendBuff(0) and RecvBuff(0) ByRef so that the native side gets the start of
    ''' each array. RecvBuffLen goes in as the buffer capacity and comes back as the number of bytes
    ''' received.
    ''' </summary>
    Declare Function SCardTransmit Lib "Winscard.dll" (ByVal hCard As Integer, ByRef pioSendRequest As HiDWinscard.SCARD_IO_REQUEST, ByRef SendBuff As Byte, ByVal SendBuffLen As Integer, ByRef pioRecvRequest As HiDWinscard.SCARD_IO_REQUEST, ByRef RecvBuff As Byte, ByRef RecvBuffLen As Integer) As Integer
    Declare Function SCardState Lib "Winscard.dll" (ByVal hCard As Integer, ByRef State As Integer, ByRef Protocol As Integer, ByRef ATR As Byte, ByRef ATRLen As Integer) As Integer
    Declare Function SCardStatus Lib "Winscard.dll" Alias "SCardStatusA" (ByVal hCard As Integer, ByVal readerName As String, ByRef pcchReaderLen As Integer, ByRef state As Integer, ByRef protocol As Integer, ByRef ATR As Byte, ByRef ATRLen As Integer) As Integer
    ''' <summary>
    ''' ReaderState is a single structure passed ByRef, so callers must set ReaderCount to 1.
    ''' </summary>
    Declare Function SCardGetStatusChange Lib "Winscard.dll" Alias "SCardGetStatusChangeA" (ByVal hContext As Integer, ByVal value_TimeOut As Integer, ByRef ReaderState As HiDWinscard.SCARD_READERSTATE, ByVal ReaderCount As Integer) As Integer

    ' Timer per scanning dei lettori collegati
    Private _temporizzatore As System.Windows.Forms.Timer

    ' Dichiarazione eventi
    Public Event cartaAggiunta(ByVal lettore As String, ByVal stato As Integer, ByVal UID As String, ByVal ATR As String)
    ''' <summary>
    ''' Both events pass stato as the ATR length recorded for the reader and UID as the string
    ''' returned by LetturaUID or LetturaBlocco. cartaRimossa passes the values stored before the
    ''' change.
    ''' </summary>
    Public Event cartaRimossa(ByVal lettore As String, ByVal stato As Integer, ByVal UID As String, ByVal ATR As String)

    ' Matrice con stato lettori collegati
    Private MAT_STATO_LETTORI() As situazioneLettore

    ' Struttura dati per mantenere lo stato attuale dei lettori collegati al PC
    Private Structure situazioneLettore
        Dim nomeLettore As String
        ''' <summary>
        ''' Holds the ATR length last seen on the reader, so 0 means no card was present.
        ''' StatoLettoreCambiato compares against this value to detect a change.
        ''' </summary>
        Dim statoLettore As Integer
        ''' <summary>
        ''' Holds the UID hex or the block string, depending on the mode active when the card was
        ''' read; it is empty when no card was present.
        ''' </summary>
        Dim UID As String
        Dim ATR As String
        ''' <summary>
        ''' Set by ControlloLettoriNonPiuPresenti for readers that are no longer listed.
        ''' rimuoviEliminatiLogici then removes the flagged entries from the array in the same pass.
        ''' </summary>
        Dim eliminatoLogico As Boolean
    End Structure


    ''' <summary>
    ''' tempoScansione becomes the timer interval in milliseconds and attiva decides whether polling
    ''' starts right away. Because this is a Forms timer, SCANNING and every event it raises run on
    ''' the UI thread that pumps messages.
    ''' </summary>
    Public Sub New(ByVal tempoScansione As Integer, ByVal attiva As Boolean)
        ' Impostazione timer scanning
        _temporizzatore = New System.Windows.Forms.Timer
        AddHandler _temporizzatore.Tick, AddressOf SCANNING
        _temporizzatore.Interval = tempoScansione
        ' Setting Enabled here starts the timer when attiva is True; otherwise polling waits for
        ' ATTIVA.
        _temporizzatore.Enabled = attiva

    End Sub

    Public Sub ATTIVA()
        ' Attiva scanning lettori collegati
        Try
            ' Enabling a timer that is already running has no further effect, so ATTIVA can be
            ' called more than once.
            _temporizzatore.Enabled = True
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub DISATTIVA()
        ' Disattiva scanning lettori collegati
        Try
            ' Polling stops, but MAT_STATO_LETTORI is kept. The next tick after ATTIVA compares
            ' against the old states, so changes made while polling was off show up then as a
            ' single event pair.
            _temporizzatore.Enabled = False
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Timer tick handler, and the only caller of every other private member. The order matters:
    ''' stale readers are removed first, so a reader that disappears and returns between ticks is
    ''' kept as one entry.
    ''' </summary>
    Private Sub SCANNING(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Scanning
        Dim retCode As Integer
        Dim hContext As Integer
        Dim mzGroup As String
        Dim szListReaders As String
        Dim cchReaders As Integer
        Dim matrLettoriPresenti() As String
        Dim indexListarri As Integer
        Dim StateArray As HiDWinscard.SCARD_READERSTATE
        Dim timeout As Integer
        Dim rCount As Integer
        Dim UIDcambiato As String
        Dim ATRcambiato As String
        Dim UIDaggiunto As String
        Dim ATRaggiunto As String

        Try
            retCode = 0
            hContext = 0
            ' The group argument is a single null character, which the code passes in place of a
            ' reader group list.
            mzGroup = New [String](Microsoft.VisualBasic.vbNullChar)
            ' Preallocated buffer of 1024 null characters. The API writes the names into it as a
            ' multi-string, meaning names separated by nulls and ending with an extra null.
            szListReaders = New [String](CChar(Microsoft.VisualBasic.vbNullChar), 1024)
            cchReaders = 0

            ' Aquisizione contesto
            retCode = SCardEstablishContext(0, 0, 0, hContext)
            ' Serve ad individuare il numero di lettori collegati al computer
            retCode = SCardListReaders(hContext, mzGroup, szListReaders, cchReaders)
            ' The first call leaves the needed length in cchReaders; this call fills the buffer.
            ' Only this second return code decides whether the tick goes on.
            retCode = SCardListReaders(hContext, mzGroup, szListReaders, cchReaders)

            ' Rilascio del contesto
            SCardReleaseContext(hContext)

            ' If the listing fails, for example when no reader is attached, nothing below runs.
            ' The stored states and removal checks then wait until a later tick succeeds.
            If retCode = 0 Then
                ' Controllo se ci sono lettori connessi
                matrLettoriPresenti = Split(szListReaders, vbNullChar)
                ' Readers missing from the new list are removed here, before any reader is added
                ' or updated, and cartaRimossa is raised for any that held a card.
                ControlloLettoriNonPiuPresenti(matrLettoriPresenti)
                If Not IsNothing(matrLettoriPresenti) Then
                    For indexListarri = 0 To UBound(matrLettoriPresenti)
                        ' Split on the trailing nulls yields empty strings, so the first empty
                        ' entry marks the end of the real names. With "A\0B\0\0..." the loop
                        ' handles A and B and then stops.
                        If matrLettoriPresenti(indexListarri) = "" Then Exit For
                        ' Each reader gets its own context. That context is also handed to
                        ' LetturaUID or LetturaBlocco and released at the bottom of the loop.
                        retCode = SCardEstablishContext(0, 0, 0, hContext)
                        If retCode = 0 Then
                            ' Aquisizione stato lettore
                            StateArray.RdrName = matrLettoriPresenti(indexListarri)
                            StateArray.UserData = "Mifare Card"
                            ' An UNAWARE current state with the zero timeout below makes
                            ' SCardGetStatusChange report the reader's present state at once
                            ' instead of waiting for a change.
                            StateArray.RdrCurrState = HiDWinscard.SCARD_STATE_UNAWARE ' valore iniziale 0
                            StateArray.RdrEventState = 0
                            StateArray.ATRLength = 0
                            StateArray.ATRValue = Nothing
                            timeout = 0
                            rCount = 1
                            retCode = SCardGetStatusChange(hContext, timeout, StateArray, rCount)
                            ' The ATR length serves as the reader's state: 2 means the reader is
                            ' new, 1 means the length differs from the stored one, and 0 means it
                            ' is the same. The return code of SCardGetStatusChange is not checked
                            ' here, so the structure's field values are used as they stand.
                            Select Case StatoLettoreCambiato(matrLettoriPresenti(indexListarri), StateArray.ATRLength)
                                Case 0
                                    ' Stato lettore invariato: non si fa nulla
                                Case 1
                                    ' Stato lettore cambiato

                                    UIDcambiato = ""
                                    ATRcambiato = ""

                                    ' A nonzero ATR length means a card is on the reader, and only
                                    ' then is the card read. On removal, UID and ATR stay empty.
                                    If StateArray.ATRLength > 0 Then
                                        ATRcambiato = mpToHex(StateArray.ATRValue)
                                        ' mpToHex converts all 37 marshalled bytes, two characters
                                        ' each. Cutting at ATRLength*2 keeps only the real ATR, so
                                        ' an ATR length of 20 keeps 40 characters.
                                        ATRcambiato = Mid(ATRcambiato, 1, StateArray.ATRLength * 2)

                                        ' Mode 0 reads the UID and mode 1 reads a data block. Any
                                        ' other value leaves UIDcambiato empty while still
                                        ' recording the ATR.
                                        Select Case Libreria_Impostazioni._VG_HIDCARDREADER_MODE
                                            Case 0
                                                ' LETTURA UID
                                                UIDcambiato = LetturaUID(hContext, matrLettoriPresenti(indexListarri))
                                            Case 1
                                                ' LETTURA BLOCCO
                                                UIDcambiato = LetturaBlocco(hContext, matrLettoriPresenti(indexListarri))
                                        End Select

                                    End If

                                    ' This raises cartaRimossa for the old card if there was one,
                                    ' then cartaAggiunta for the new one if present.
                                    AggiornaStatoLettore(matrLettoriPresenti(indexListarri), StateArray.ATRLength, UIDcambiato, ATRcambiato)
                                Case 2

                                    ' This branch handles a reader seen for the first time. It
                                    ' reads the card the same way as the branch above, but appends
                                    ' a new entry instead of updating one.
                                    UIDaggiunto = ""
                                    ATRaggiunto = ""

                                    If StateArray.ATRLength > 0 Then
                                        ATRaggiunto = mpToHex(StateArray.ATRValue)
                                        ATRaggiunto = Mid(ATRaggiunto, 1, StateArray.ATRLength * 2)

                                        Select Case Libreria_Impostazioni._VG_HIDCARDREADER_MODE
                                            Case 0
                                                ' LETTURA UID
                                                UIDaggiunto = LetturaUID(hContext, matrLettoriPresenti(indexListarri))
                                            Case 1
                                                ' LETTURA BLOCCO
                                                UIDaggiunto = LetturaBlocco(hContext, matrLettoriPresenti(indexListarri))
                                        End Select

                                    End If

                                    ' A new reader with no card is stored silently with state 0,
                                    ' and cartaAggiunta is raised only if a card is present.
                                    AggiuntaStatoLettore(matrLettoriPresenti(indexListarri), StateArray.ATRLength, UIDaggiunto, ATRaggiunto)
                            End Select
                            ' The per-reader context is released whatever the branch taken. A
                            ' release error is only checked and has no further effect.
                            retCode = SCardReleaseContext(hContext)
                            If retCode = 0 Then
                                ' SCardReleaseContext - OK
                            Else
                                ' Gestione errori
                            End If
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Connects to the card, sends three commands in sequence and returns a short block-derived
    ''' string. It returns "" if the connection fails, if any command's status is not 90 00, or if
    ''' an exception is raised inside the inner Try.
    ''' </summary>
    Private Function LetturaBlocco(ByVal hContextLettore As Integer, ByVal nomeLettore As String) As String
        ' Lettura blocco
        LetturaBlocco = ""
        Try
            Dim retCode As Integer = 0
            Dim hCard As Integer = 0
            Dim ActiveProtocol As Integer = 0
            ' The connection is shared and allows T0 or T1, but the I/O headers below always
            ' declare T1 whatever ActiveProtocol reports.
            retCode = SCardConnect(hContextLettore, nomeLettore, HiDWinscard.SCARD_SHARE_SHARED, HiDWinscard.SCARD_PROTOCOL_T0 Or HiDWinscard.SCARD_PROTOCOL_T1, hCard, ActiveProtocol)
            If retCode = 0 Then

                ' Authentication
                Dim SendBuff(255) As Byte
                Dim SendBuffLen As Integer = 0
                Dim RecvBuff(255) As Byte
                Dim RecvBuffLen As Integer = 0
                Dim pioSendPci As HiDWinscard.SCARD_IO_REQUEST
                Dim pioRecvPci As HiDWinscard.SCARD_IO_REQUEST

                pioSendPci.dwProtocol = HiDWinscard.SCARD_PROTOCOL_T1
                ' 8 is the byte size of SCARD_IO_REQUEST, which holds two Integers.
                pioSendPci.cbPciLength = 8
                pioRecvPci.dwProtocol = HiDWinscard.SCARD_PROTOCOL_T1
                pioRecvPci.cbPciLength = 8
                Try

                    SendBuff(0) = &HFF
                    SendBuff(1) = &H82
                    SendBuff(2) = &H20
                    SendBuff(3) = 0
                    SendBuff(4) = 6
                    ' The setting must hold at least 12 hex digits, read as six pairs from
                    ' positions 1, 3, 5, 7, 9 and 11 into bytes 5 to 10. A short or non-hex value
                    ' throws here, the inner Catch absorbs it, and the result is "".
                    SendBuff(5) = Convert.ToByte(Mid(Libreria_Impostazioni._VG_HIDCARDREADER_KEY, 1, 2), 16)
                    SendBuff(6) = Convert.ToByte(Mid(Libreria_Impostazioni._VG_HIDCARDREADER_KEY, 3, 2), 16)
                    SendBuff(7) = Convert.ToByte(Mid(Libreria_Impostazioni._VG_HIDCARDREADER_KEY, 5, 2), 16)
                    SendBuff(8) = Convert.ToByte(Mid(Libreria_Impostazioni._VG_HIDCARDREADER_KEY, 7, 2), 16)
                    SendBuff(9) = Convert.ToByte(Mid(Libreria_Impostazioni._VG_HIDCARDREADER_KEY, 9, 2), 16)
                    SendBuff(10) = Convert.ToByte(Mid(Libreria_Impostazioni._VG_HIDCARDREADER_KEY, 11, 2), 16)
                    SendBuffLen = 11
                    RecvBuffLen = 255
                    retCode = SCardTransmit(hCard, pioSendPci, SendBuff(0), SendBuffLen, pioRecvPci, RecvBuff(0), RecvBuffLen)
                    ' The last two received bytes are the ISO 7816 status word, and only 90 00
                    ' lets the sequence go on. Exit Try jumps past the remaining commands to the
                    ' disconnect.
                    If RecvBuff(RecvBuffLen - 2) = &H90 And RecvBuff(RecvBuffLen - 1) = 0 Then
                    Else
                        Exit Try
                    End If

                    SendBuff(0) = &HFF
                    SendBuff(1) = &H86
                    SendBuff(2) = &H0
                    SendBuff(3) = 0
                    SendBuff(4) = 5
                    SendBuff(5) = &H1
                    SendBuff(6) = 0
                    SendBuff(7) = 4
                    SendBuff(8) = &H60
                    SendBuff(9) = &H0
                    SendBuffLen = 10
                    RecvBuffLen = 255
                    ' The second command is sent only after the first one answered 90 00, so the
                    ' order of these steps must be kept.
                    retCode = SCardTransmit(hCard, pioSendPci, SendBuff(0), SendBuffLen, pioRecvPci, RecvBuff(0), RecvBuffLen)
                    If RecvBuff(RecvBuffLen - 2) = &H90 And RecvBuff(RecvBuffLen - 1) = 0 Then
                    Else
                        Exit Try
                    End If

                    SendBuff(0) = &HFF
                    SendBuff(1) = &HB0
                    SendBuff(2) = &H0
                    SendBuff(3) = 4
                    SendBuff(4) = &H0
                    SendBuffLen = 5
                    ' RecvBuffLen is set to 18 for this command, so the status word is checked at
                    ' indices 16 and 17 of the reply.
                    RecvBuffLen = 18
                    retCode = SCardTransmit(hCard, pioSendPci, SendBuff(0), SendBuffLen, pioRecvPci, RecvBuff(0), RecvBuffLen)
                    If RecvBuff(RecvBuffLen - 2) = &H90 And RecvBuff(RecvBuffLen - 1) = 0 Then
                        ' Authentication eseguita
                        LetturaBlocco = mpToHex(RecvBuff)
                        ' The whole 256-byte RecvBuff is converted, but only its first five hex
                        ' digits are kept, after "000". A reply starting 12 34 56 gives
                        ' "00012345", always eight characters.
                        LetturaBlocco = "000" & Mid(LetturaBlocco, 1, 5)
                    Else
                        ' Gestione errori
                    End If
                Catch ex As Exception
                    ' Per evitare l'errore di lettura UID dopo aver eseguito l'ultima lettura di blocco
                End Try
                ' SCardDisconnect *******
                retCode = SCardDisconnect(hCard, HiDWinscard.SCARD_UNPOWER_CARD)
                ' The card is unpowered on disconnect, so every read starts from a fresh
                ' connection on the next tick.
                If Not retCode = 0 Then
                    ' SCardDisconnect - Gestione errore
                End If
            Else
                ' SCardConnect - Gestione errore
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Connects to the card, sends a single command and returns the reply without its status word
    ''' as uppercase hex. It returns "" if the connection, the transmit or the status check fails.
    ''' </summary>
    Private Function LetturaUID(ByVal hContextLettore As Integer, ByVal nomeLettore As String) As String
        ' Lettura UID
        LetturaUID = ""
        Try
            Dim retCode As Integer = 0
            Dim hCard As Integer = 0
            Dim ActiveProtocol As Integer = 0
            retCode = SCardConnect(hContextLettore, nomeLettore, HiDWinscard.SCARD_SHARE_SHARED, HiDWinscard.SCARD_PROTOCOL_T0 Or HiDWinscard.SCARD_PROTOCOL_T1, hCard, ActiveProtocol)
            If retCode = 0 Then

                Dim SendBuff(255) As Byte
                Dim SendBuffLen As Integer = 0
                Dim RecvBuff(255) As Byte
                Dim RecvBuffLen As Integer = 0

                Dim pioSendPci As HiDWinscard.SCARD_IO_REQUEST
                Dim pioRecvPci As HiDWinscard.SCARD_IO_REQUEST

                pioSendPci.dwProtocol = HiDWinscard.SCARD_PROTOCOL_T1
                pioSendPci.cbPciLength = 8
                pioRecvPci.dwProtocol = HiDWinscard.SCARD_PROTOCOL_T1
                pioRecvPci.cbPciLength = 8

                'Get UID
                SendBuff(0) = &HFF
                SendBuff(1) = &HCA
                SendBuff(2) = 0
                SendBuff(3) = 0
                SendBuff(4) = 0
                SendBuffLen = 5
                RecvBuffLen = 255
                ' The command buffer FF CA 00 00 00 is sent with room for 255 reply bytes.
                retCode = SCardTransmit(hCard, pioSendPci, SendBuff(0), SendBuffLen, pioRecvPci, RecvBuff(0), RecvBuffLen)
                ' The return code and a length of at least 2 are checked before the status word is
                ' indexed, so an empty reply gives "" instead of an exception.
                If retCode = 0 AndAlso RecvBuffLen >= 2 AndAlso RecvBuff(RecvBuffLen - 2) = &H90 AndAlso RecvBuff(RecvBuffLen - 1) = 0 Then
                    ' UID calcolato
                    LetturaUID = mpToHex(RecvBuff)
                    ' mpToHex converts the full buffer, so the text is cut to the data bytes
                    ' before the status word. A 4-byte UID plus 90 00 gives RecvBuffLen 6 and
                    ' keeps 8 hex characters.
                    LetturaUID = Mid(LetturaUID, 1, (RecvBuffLen - 2) * 2)
                Else
                    ' Gestione errori
                End If

                ' SCardDisconnect *******
                retCode = SCardDisconnect(hCard, HiDWinscard.SCARD_UNPOWER_CARD)
                ' The disconnect result is only checked. The UID already read is returned even if
                ' disconnecting fails.
                If Not retCode = 0 Then
                    ' SCardDisconnect - Gestione errore
                End If
            Else
                ' SCardConnect - Gestione errore
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Compares each stored reader against the current list by exact name. Any stored reader not in
    ''' the list is flagged, and cartaRimossa is raised first if it held a card. The array is then
    ''' compacted, so it contains only listed readers when the method returns.
    ''' </summary>
    Private Sub ControlloLettoriNonPiuPresenti(ByVal matriceLettoriPresenti() As String)
        ' Funzione che controlla la presenza o meno dei lettori "trascritti" nella lista dei lettori disponibili

        Try
            ' When no reader has been stored yet there is nothing to compare, and the method does
            ' nothing.
            If Not IsNothing(MAT_STATO_LETTORI) Then
                Dim indexLettoriDisponibili As Integer
                Dim lettorePresente As Boolean
                Dim indexLettoriPresenti As Integer

                For indexLettoriDisponibili = 0 To UBound(MAT_STATO_LETTORI)
                    ' cicla matrice stato lettori
                    Dim indexLettoreDisponibile As Integer = indexLettoriDisponibili
                    lettorePresente = False
                    If Not IsNothing(matriceLettoriPresenti) Then
                        For indexLettoriPresenti = 0 To UBound(matriceLettoriPresenti)
                            ' The inner search stops at the same empty terminator that SCANNING
                            ' uses.
                            If matriceLettoriPresenti(indexLettoriPresenti) = "" Then Exit For
                            If MAT_STATO_LETTORI(indexLettoreDisponibile).nomeLettore = matriceLettoriPresenti(indexLettoriPresenti) Then
                                lettorePresente = True
                                Exit For
                            End If
                        Next
                    End If
                    If lettorePresente = False Then
                        ' Se il lettore del ciclo non è presente allora: Genero evento di rimozione 
                        If Not MAT_STATO_LETTORI(indexLettoreDisponibile).statoLettore = 0 Then RaiseEvent cartaRimossa(MAT_STATO_LETTORI(indexLettoreDisponibile).nomeLettore, MAT_STATO_LETTORI(indexLettoreDisponibile).statoLettore, MAT_STATO_LETTORI(indexLettoreDisponibile).UID, MAT_STATO_LETTORI(indexLettoreDisponibile).ATR)
                        MAT_STATO_LETTORI(indexLettoreDisponibile).eliminatoLogico = True
                    End If
                Next

                ' *** Procedura di eliminazione fisica nella matrice elementi marcati per l'eliminazione 
                rimuoviEliminatiLogici(MAT_STATO_LETTORI)

            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Returns 2 unless a stored entry has the same name. The loop does not stop at the first
    ''' match, so with duplicate names the last matching entry decides between 0 and 1.
    ''' </summary>
    Private Function StatoLettoreCambiato(ByVal nomeLettore As String, ByVal statoCorrente As Integer) As Integer
        ' Funzione che controlla se il lettore ha cambiato stato: se lettore già aggiunto 
        ' {0=nessun cambiamento, 1=cambiato, 2= aggiunto}
        StatoLettoreCambiato = 2
        Try
            If Not IsNothing(MAT_STATO_LETTORI) Then
                Dim indexLettoriDisponibili As Integer
                For indexLettoriDisponibili = 0 To UBound(MAT_STATO_LETTORI)
                    ' cicla matrice stato lettori
                    Dim indexLettoreDisponibile As Integer = indexLettoriDisponibili
                    If MAT_STATO_LETTORI(indexLettoreDisponibile).nomeLettore = nomeLettore Then
                        If MAT_STATO_LETTORI(indexLettoreDisponibile).statoLettore = statoCorrente Then
                            StatoLettoreCambiato = 0
                        Else
                            StatoLettoreCambiato = 1
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Appends one entry for a reader not yet stored. aggiungiElementoMatrice turns a Nothing array
    ''' into a one-element array, so the first reader lands at index 0.
    ''' </summary>
    Private Sub AggiuntaStatoLettore(ByVal nomeLettore As String, ByVal statoCorrente As Integer, ByVal UID As String, ByVal ATR As String)
        ' Procedura di aggiunta stato lettore
        Try
            ' Aggiunge elemento alla matrice
            aggiungiElementoMatrice(MAT_STATO_LETTORI)
            ' Preleva ultimo indice matrice
            Dim ultimoIndice As Integer = UBound(MAT_STATO_LETTORI)
            ' Elabora ultimo elemento matrice
            MAT_STATO_LETTORI(ultimoIndice).nomeLettore = nomeLettore
            ' statoCorrente is the ATR length, so a reader that starts with no card gets 0 and
            ' raises no event.
            MAT_STATO_LETTORI(ultimoIndice).statoLettore = statoCorrente
            MAT_STATO_LETTORI(ultimoIndice).UID = UID
            MAT_STATO_LETTORI(ultimoIndice).ATR = ATR
            ' Lancio evento segnalazione presenza
            If Not MAT_STATO_LETTORI(ultimoIndice).statoLettore = 0 Then RaiseEvent cartaAggiunta(MAT_STATO_LETTORI(ultimoIndice).nomeLettore, MAT_STATO_LETTORI(ultimoIndice).statoLettore, MAT_STATO_LETTORI(ultimoIndice).UID, MAT_STATO_LETTORI(ultimoIndice).ATR)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Updates every entry whose name matches; normally this is exactly one entry. The array must
    ''' not be Nothing, because UBound on Nothing throws, and SCANNING only calls this after
    ''' StatoLettoreCambiato has found the name.
    ''' </summary>
    Private Sub AggiornaStatoLettore(ByVal nomeLettore As String, ByVal statoCorrente As Integer, ByVal UID As String, ByVal ATR As String)
        ' Procedura di aggiornamento stato lettore
        Try
            Dim indexLettoriDisponibili As Integer
            For indexLettoriDisponibili = 0 To UBound(MAT_STATO_LETTORI)
                ' cicla matrice stato lettori
                Dim indexLettoreDisponibile As Integer = indexLettoriDisponibili
                If MAT_STATO_LETTORI(indexLettoreDisponibile).nomeLettore = nomeLettore Then
                    ' Elaborazione
                    If MAT_STATO_LETTORI(indexLettoreDisponibile).statoLettore > 0 Then RaiseEvent cartaRimossa(MAT_STATO_LETTORI(indexLettoreDisponibile).nomeLettore, MAT_STATO_LETTORI(indexLettoreDisponibile).statoLettore, MAT_STATO_LETTORI(indexLettoreDisponibile).UID, MAT_STATO_LETTORI(indexLettoreDisponibile).ATR)
                    MAT_STATO_LETTORI(indexLettoreDisponibile).statoLettore = statoCorrente
                    MAT_STATO_LETTORI(indexLettoreDisponibile).UID = UID
                    MAT_STATO_LETTORI(indexLettoreDisponibile).ATR = ATR
                    ' When the new ATR length is 0, meaning the card was removed, only the removal
                    ' event above is raised.
                    If MAT_STATO_LETTORI(indexLettoreDisponibile).statoLettore > 0 Then RaiseEvent cartaAggiunta(MAT_STATO_LETTORI(indexLettoreDisponibile).nomeLettore, MAT_STATO_LETTORI(indexLettoreDisponibile).statoLettore, MAT_STATO_LETTORI(indexLettoreDisponibile).UID, MAT_STATO_LETTORI(indexLettoreDisponibile).ATR)
                End If
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ' Funzioni generiche trattamento matrice
    Private Sub aggiungiElementoMatrice(ByRef matriceOggetti() As situazioneLettore)
        ' Aumenta dimensione con ReDim della matrice di 1 elemento
        Try
            ' Starting at 0 means a Nothing array becomes a single element at index 0. Otherwise
            ' ReDim Preserve adds one slot at UBound+1 and keeps the existing entries.
            Dim nuovoTotaleElementi As Integer = 0
            ' Controllo dimensione
            If Not IsNothing(matriceOggetti) Then
                nuovoTotaleElementi = UBound(matriceOggetti) + 1
            End If
            ReDim Preserve matriceOggetti(nuovoTotaleElementi)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Shifts the entries after indiceElemento one place left and shrinks the array by one. An
    ''' index outside 0..UBound, or a Nothing array, leaves it unchanged. Removing the only entry
    ''' sets the array to Nothing.
    ''' </summary>
    Private Sub rimuoviElementoMatrice(ByRef matriceOggetti() As situazioneLettore, ByVal indiceElemento As Integer)
        ' Elimina elemento da matrice
        Try
            ' The check uses And, not AndAlso, for the upper bound, so UBound is evaluated even
            ' when indiceElemento is negative. That is harmless only because IsNothing is already
            ' known to be False at that point.
            If IsNothing(matriceOggetti) = False AndAlso indiceElemento > -1 And indiceElemento <= UBound(matriceOggetti) Then
                If UBound(matriceOggetti) > 0 Then
                    Dim indexElementi As Integer
                    For indexElementi = indiceElemento To UBound(matriceOggetti) - 1
                        matriceOggetti(indexElementi) = matriceOggetti(indexElementi + 1)
                    Next
                    ReDim Preserve matriceOggetti(UBound(matriceOggetti) - 1)
                Else
                    matriceOggetti = Nothing
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Compacts the array in one pass. Each kept entry moves left by the number of flagged entries
    ''' seen so far, and the array is then cut to size. For flags F,T,F, entry 2 moves to index 1
    ''' and the new UBound is 2-1=1.
    ''' </summary>
    Private Sub rimuoviEliminatiLogici(ByRef matriceOggetti() As situazioneLettore)
        ' Elimina elementi marcati come Eliminati logicamente
        Try
            If Not IsNothing(matriceOggetti) Then
                Dim indice As Integer
                Dim contatoreEliminatiLogici As Integer = 0
                Dim nuovoMaxIndiceMatrice As Integer
                Dim maxIndiceMatrice As Integer = UBound(matriceOggetti)
                For indice = 0 To maxIndiceMatrice
                    If matriceOggetti(indice).eliminatoLogico = False Then
                        ' Elemento non marcato per cancellazione fisica
                        '  rimane lo stesso elemento
                        matriceOggetti(indice - contatoreEliminatiLogici) = matriceOggetti(indice)
                    Else
                        ' Elemento marcato per cancellazione
                        contatoreEliminatiLogici += 1
                    End If
                Next
                ' If every entry is flagged, the new UBound is -1 and the array becomes Nothing.
                ' Callers test for Nothing, not for zero length.
                nuovoMaxIndiceMatrice = maxIndiceMatrice - contatoreEliminatiLogici
                Select Case nuovoMaxIndiceMatrice
                    Case -1
                        matriceOggetti = Nothing
                    Case Else
                        ReDim Preserve matriceOggetti(nuovoMaxIndiceMatrice)
                End Select
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Returns two uppercase hex digits per byte, with no separators, over the whole array whatever
    ''' part of it holds data. For bytes 0A FF the result is "0AFF", so callers cut the text to
    ''' twice the byte count they need.
    ''' </summary>
    Private Function mpToHex(ByVal abNum() As Byte) As String

        Dim strOutput As String = ""
        Dim iLoop As Integer
        For iLoop = 0 To UBound(abNum)
            ' Hex drops the leading zero for values below 16, so one is added to keep every byte
            ' at two characters.
            If (abNum(iLoop) < &H10) Then
                strOutput = strOutput & "0" & Microsoft.VisualBasic.Hex(abNum(iLoop))
            Else
                strOutput = strOutput & Microsoft.VisualBasic.Hex(abNum(iLoop))
            End If
        Next
        Return strOutput
    End Function

    ' Classe per gestione proprietà e metodi esposti da libreria Winscard 
    Class HiDWinscard
        'state analysis
        Public Const SCARD_STATE_UNAWARE As Integer = &H0

        'connections modes
        Public Const SCARD_SHARE_SHARED As Integer = &H2

        'communications disposition values
        Public Const SCARD_UNPOWER_CARD As Integer = &H2

        'transmission types
        Public Const SCARD_PROTOCOL_T0 As Integer = &H1
        ''' <summary>
        ''' T0 and T1 are OR'd together in SCardConnect, while the I/O headers use T1 alone.
        ''' </summary>
        Public Const SCARD_PROTOCOL_T1 As Integer = &H2

        'card types
        Public Const card_Type_Mifare_1K As Integer = &H1
        ''' <summary>
        ''' The two card type values are not referenced by the scanning code.
        ''' </summary>
        Public Const card_Type_Mifare_4K As Integer = &H2

        ''' <summary>
        ''' Passed ByRef before each send and receive buffer in SCardTransmit.
        ''' </summary>
        Public Structure SCARD_IO_REQUEST
            Public dwProtocol As Integer   'WinSCard protocol in use
            Public cbPciLength As Integer  ' lunghezza struttura PCI
        End Structure

        ''' <summary>
        ''' Layout passed ByRef to SCardGetStatusChange. SCANNING fills RdrName and resets the rest
        ''' before each call, and ATRLength and ATRValue come back filled.
        ''' </summary>
        Public Structure SCARD_READERSTATE
            Public RdrName As String       'Reader name.
            Public UserData As String      ' Not used
            Public RdrCurrState As Integer ' Current state of the reader.
            Public RdrEventState As Integer
            Public ATRLength As Integer    ' Number of bytes in returned ATR.
            ''' <summary>
            ''' SizeConst 37 fixes the inline ATR buffer at 37 bytes, and only the first ATRLength
            ''' of them hold the ATR.
            ''' </summary>
            <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=37)> Public ATRValue() As [Byte] ' ATR of inserted card,
        End Structure
    End Class

End Class
