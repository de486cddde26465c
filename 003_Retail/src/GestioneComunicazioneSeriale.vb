' Drives one shared SerialPort for sending text or hex bytes to a device, or redirects the same
' calls to an in-memory text buffer that is later saved to a file. Callers configure with
' settaComunicazione, then call apriComunicazione, then invioDati or invioDatiEsadecimali, then
' chiudiComunicazione. Every method first converts the port name from its fourth character onward
' to an integer ("COM52" gives 52), so that part must be numeric. When that number exceeds 50 and
' _VG_REGISTRATORI_XONXOFF_streamToFile_State is True, the port is not touched and the buffer is
' used instead. Received text is gathered by the DataReceived handler into a lock-guarded string
' that invioDati compares when asked to check the response.
Imports System.IO
Imports System.IO.Ports
Imports System.Diagnostics

Public Module GestioneComunicazioneSeriale

#Region "Campi"

    ''' <summary>
    ''' WithEvents lets ricezioneDati and comunicazioneErrore attach through Handles; this single
    ''' instance is shared by every caller of the module.
    ''' </summary>
    Friend WithEvents _comunicatore As New SerialPort
    ''' <summary>
    ''' Holds the text received since the last send; the receive thread appends to it and invioDati
    ''' clears it, both under _bloccoRicezione.
    ''' </summary>
    Private _datiRicevuti As String = ""
    Private ReadOnly _bloccoRicezione As New Object
    ''' <summary>
    ''' In file mode this holds everything sent between apriComunicazione and chiudiComunicazione,
    ''' which writes it out and empties it.
    ''' </summary>
    Public _streamToFile_Stream As String = ""

#End Region

#Region "Procedure I/O"

    ''' <summary>
    ''' Setta i parametri per la comunicazione seriale.
    ''' </summary>
    ''' <param name="porta">Porta da utilizzare</param>
    ''' <param name="velocita">Velocità di comunicazione</param>
    ''' <param name="parita">Parità</param>
    ''' <param name="dataBit">Bit di dati</param>
    ''' <param name="stopBit">Bit di stop</param>
    Public Sub settaComunicazione(ByVal porta As String, ByVal velocita As Integer, ByVal parita As Integer, ByVal dataBit As Integer, ByVal stopBit As Integer)

        Try

            If CInt(Mid(porta, 4)) > 50 And _VG_REGISTRATORI_XONXOFF_streamToFile_State = True Then
            End If

            With _comunicatore

                .PortName = porta
                .BaudRate = velocita
                .Parity = parita
                .DataBits = dataBit
                .StopBits = stopBit
                ' Mono's SerialPort has no ReceivedBytesThreshold (it throws NotImplementedException);
                ' there DataReceived comes for every arrival, as the threshold 1 asks.
                If Type.GetType("Mono.Runtime") Is Nothing Then .ReceivedBytesThreshold = 1
                .Handshake = Handshake.XOnXOff

            End With

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Apre la comunicazione.
    ''' </summary>
    Public Sub apriComunicazione()

        Try

            ' In file mode, opening only starts a fresh, empty buffer.
            If CInt(Mid(_comunicatore.PortName, 4)) > 50 And _VG_REGISTRATORI_XONXOFF_streamToFile_State = True Then
                _streamToFile_Stream = ""
                Return
            End If

            With _comunicatore

                ' Open throws on a port that is already open, so an open port is closed first and
                ' then reopened.
                If .IsOpen Then

                    .Close()

                End If

                .Open()

            End With

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Invia stringa di dati.
    ''' </summary>
    ''' <param name="stringaDati">Dati da inviare</param>
    ''' <param name="controlloRisposta">Verifica la risposta</param>
    Public Sub invioDati(ByVal stringaDati As String, Optional ByVal controlloRisposta As Boolean = False)

        Try

            ' In file mode the text is appended to the buffer unchanged, and no response is
            ' checked.
            If CInt(Mid(_comunicatore.PortName, 4)) > 50 And _VG_REGISTRATORI_XONXOFF_streamToFile_State = True Then
                _streamToFile_Stream &= stringaDati
                Return
            End If

            Dim carattere As String

            ' Each character goes out in its own Write call, encoded with the port's Encoding; Mid
            ' is 1-based, so i runs from 1 to the length.
            For i As Integer = 1 To Len(stringaDati)

                carattere = Mid(stringaDati, i, 1)

                _comunicatore.Write(carattere)

            Next

            ' With controlloRisposta this waits, up to 10 seconds, until the received text exactly
            ' equals what was sent, and then throws a TimeoutException. _datiRicevuti is filled by
            ' DataReceived on another thread.
            Dim attesa As Stopwatch = Stopwatch.StartNew()
            While stringaDati <> _datiRicevuti And controlloRisposta = True

                If attesa.ElapsedMilliseconds > 10000 Then
                    Throw New TimeoutException()
                End If

            End While

            ' Clearing under the lock resets the comparison for the next send; when
            ' controlloRisposta is False, whatever has arrived so far is discarded as well.
            SyncLock _bloccoRicezione
                _datiRicevuti = ""
            End SyncLock

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Invia ua stringa di byte in formato esadecimale.
    ''' </summary>
    ''' <param name="stringaBytes">Stringa da inviare</param>
    Public Sub invioDatiEsadecimali(ByVal stringaBytes As String)

        Try

            If CInt(Mid(_comunicatore.PortName, 4)) > 50 And _VG_REGISTRATORI_XONXOFF_streamToFile_State = True Then
                _streamToFile_Stream &= stringaBytes
                Return
            End If

            ' Two hex digits make one byte, so "1B40" gives size 2 and the bytes &H1B and &H40.
            ' The division yields a Double that is rounded to Integer, so an odd length such as 5
            ' gives 2 and the last digit is ignored.
            Dim size As Integer = Len(stringaBytes) / 2
            Dim lista(size - 1) As Byte

            For i As Integer = 0 To size - 1

                lista(i) = Convert.ToByte(Mid(stringaBytes, 1 + (i * 2), 2), 16)

            Next

            _comunicatore.Write(lista, 0, size)
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Riceve dati.
    ''' </summary>
    Private Sub ricezioneDati(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles _comunicatore.DataReceived
        Try

            ' In file mode nothing is read, so _datiRicevuti stays unchanged.
            If CInt(Mid(_comunicatore.PortName, 4)) > 50 And _VG_REGISTRATORI_XONXOFF_streamToFile_State = True Then
                Return
            End If

            Dim stringa As String

            ' ReadExisting returns all text buffered so far, which may be only part of a reply;
            ' successive events concatenate the pieces.
            stringa = _comunicatore.ReadExisting()

            SyncLock _bloccoRicezione
                _datiRicevuti &= stringa
            End SyncLock

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Gestione degli errori.
    ''' </summary>
    Private Sub comunicazioneErrore(ByVal sender As Object, ByVal e As System.IO.Ports.SerialErrorReceivedEventArgs) Handles _comunicatore.ErrorReceived

        If CInt(Mid(_comunicatore.PortName, 4)) > 50 And _VG_REGISTRATORI_XONXOFF_streamToFile_State = True Then
            Return
        End If

        Dim errore As String = e.ToString

    End Sub

    ''' <summary>
    ''' Chiude la comunicazione.
    ''' </summary>
    Public Sub chiudiComunicazione()

        Try

            If CInt(Mid(_comunicatore.PortName, 4)) > 50 And _VG_REGISTRATORI_XONXOFF_streamToFile_State = True Then
                Dim stream_Path As String = ""
                ' Ports 51 to 54 select one of four target folders; any other number above 50
                ' falls back to the first folder.
                Select Case CInt(Mid(_comunicatore.PortName, 4))
                    Case 51
                        stream_Path = _VG_REGISTRATORI_XONXOFF_streamToFile_Path
                    Case 52
                        stream_Path = _VG_REGISTRATORI_XONXOFF_streamToFile_Path2
                    Case 53
                        stream_Path = _VG_REGISTRATORI_XONXOFF_streamToFile_Path3
                    Case 54
                        stream_Path = _VG_REGISTRATORI_XONXOFF_streamToFile_Path4
                    Case Else
                        stream_Path = _VG_REGISTRATORI_XONXOFF_streamToFile_Path
                End Select
                ' The folder is concatenated directly with the file name, so each configured path
                ' must end with a directory separator.
                Dim stream_File As String = stream_Path & "Stream_" & F_Data.GetDataStandard(Now, 3) & ".txt"
                ' The name is rebuilt with a fresh Now until no such file exists, so an earlier
                ' stream file is not overwritten.
                While System.IO.File.Exists(stream_File)
                    stream_File = stream_Path & "Stream_" & F_Data.GetDataStandard(Now, 3) & ".txt"
                End While
                ' A blank buffer produces no file, but the buffer is still emptied.
                If _streamToFile_Stream.Trim <> "" Then
                    System.IO.File.WriteAllText(stream_File, _streamToFile_Stream)
                End If
                _streamToFile_Stream = ""
                Return
            End If

            With _comunicatore

                Dim conta As Integer

                ' This loop spins until the output buffer reports zero pending bytes, so queued
                ' data is sent before Close.
                While .BytesToWrite > 0

                    conta = .BytesToWrite

                End While

                .Close()

            End With

        Catch ex As Exception
            Throw ex

        End Try

    End Sub

#End Region

End Module
