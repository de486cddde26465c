' Talks to a vending controller over TCP port 50001. Each command is a short byte packet whose
' last byte is the XOR of the bytes before it, sent through SOCKET_CMD, which opens a connection,
' waits for data and reads a reply of fixed length. GET_STATE decodes a 50-byte status reply into
' per-motor records for IDs 1 to 168 across 11 boards. GET_MOTORS filters those records into a
' list of IDs, and MOVE_MOTOR sends one motor ID and returns a byte of the reply. Errors are
' rethrown to the caller.
Imports System.Data.SqlClient
Imports System.Data
Imports System.IO
Imports System.Drawing.Printing
Imports System.Collections.Generic
Imports System.drawing
Imports System.Drawing.imaging
Imports Microsoft.VisualBasic
Imports System.Threading
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports System.Web.Script.Serialization
Imports EldeRa
Imports EldeRa.Emoney
Imports Newtonsoft.Json

Public Class GMV_Lib_byTortavio
    Public Const STATUS_COMMAND As Integer = 2
    Public Const MOVE_MOTOR_COMMAND As Integer = 3

    ''' <summary>
    ''' ritorna la lista di motori della macchina
    ''' </summary>
    ''' <param name="IP"></param>
    ''' <returns>Lista degli ID Motori contenenti prodotti</returns>
    ''' <remarks></remarks>
    Public Shared Function GET_MOTORS(ByVal IP As String, ByVal soloNonVuoti As Boolean, ByVal OFFSET As Integer) As List(Of Integer)
        Dim result As New List(Of Integer)
        Try
            ' IDs run from 1 to 168, so the array needs upper bound 168 and index 0 stays unused.
            ' GET_STATE fills it in place.
            Dim statoMotori(168) As DatiMotore
            GET_STATE(IP, statoMotori)
            For cont As Integer = 1 To 168
                ' A motor is listed when motoreAttivo is set and either almenoUnProdotto is set or
                ' soloNonVuoti is False. For example, active motor 9 with OFFSET 100 is listed as
                ' 109.
                If statoMotori(cont).motoreAttivo And (statoMotori(cont).almenoUnProdotto Or Not (soloNonVuoti)) Then result.Add(statoMotori(cont).IDMotore + OFFSET)
            Next
        Catch ex As Exception
            Throw ex
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Ritorna lo stato di tutti i motori disponibili
    ''' N.B. contraddistingue i motori come NON Attivi se almeno i sensori spira sono attivi per consentire il fuzionamento parziale
    ''' </summary>
    ''' <param name="IP">indirizzo IP del Micro</param>
    ''' <param name="statoMacchina">stato della macchina: motori attivi/non attivi, se hanno prodotti al loro interno o meno
    ''' NB digitando per riempirlo: Dim statoMotori(168) As DatiMotore, dove c'è indicato 168 mettere sempre il numero max di motori
    ''' anche se ci sono prodotti semivuoti - indicati con zero - all'interno</param>
    ''' <remarks></remarks>
    Public Shared Sub GET_STATE(ByVal IP As String, ByRef statoMacchina() As DatiMotore)
        Try
            Dim bytesToSend(2) As Byte
            bytesToSend(0) = &H3
            bytesToSend(1) = GMV_Lib_byTortavio.STATUS_COMMAND
            ' Checksum byte: 3 Xor 2 = 1.
            bytesToSend(2) = bytesToSend(0) Xor bytesToSend(1)
            ' Expects exactly 50 reply bytes. The delay setting is passed as SOCKET_CMD's timeout,
            ' which is counted in seconds.
            Dim bytesToReceive() As Byte = GMV_Lib_byTortavio.SOCKET_CMD(IP, 50001, bytesToSend, 50, Libreria_Impostazioni._VG_GMVENDING_DEVICE_DELAY_ms)

            ' Bits 0 to 7 of byte 3 flag boards 0 to 7, and bits 0 to 2 of byte 4 flag boards 8 to
            ' 10.
            Dim schedeAttive(10) As Boolean
            schedeAttive(0) = (bytesToReceive(3) And &H1) = &H1
            schedeAttive(1) = (bytesToReceive(3) And &H2) = &H2
            schedeAttive(2) = (bytesToReceive(3) And &H4) = &H4
            schedeAttive(3) = (bytesToReceive(3) And &H8) = &H8
            schedeAttive(4) = (bytesToReceive(3) And &H10) = &H10
            schedeAttive(5) = (bytesToReceive(3) And &H20) = &H20
            schedeAttive(6) = (bytesToReceive(3) And &H40) = &H40
            schedeAttive(7) = (bytesToReceive(3) And &H80) = &H80
            schedeAttive(8) = (bytesToReceive(4) And &H1) = &H1
            schedeAttive(9) = (bytesToReceive(4) And &H2) = &H2
            schedeAttive(10) = (bytesToReceive(4) And &H4) = &H4

            For schedeCont As Integer = 0 To 10
                ' Each board owns two bytes in each bit block. The block from byte 5 gives
                ' almenoUnProdotto and the block from byte 27 gives motoreAttivo. Motor cont is
                ' bit cont Mod 8 of the board's byte cont \ 8. For example, board 2, motor 11
                ' reads mask 8 in bytes 10 and 32.
                For cont As Integer = 0 To 15
                    'motore Vuoto?
                    Dim motoriVuoti As Boolean = (bytesToReceive(5 + schedeCont * 2 + (cont \ 8)) And (Math.Pow(+2, (cont Mod 8)))) <> 0
                    'motore Attivo?
                    Dim motoriAttivi As Boolean = (bytesToReceive(27 + schedeCont * 2 + (cont \ 8)) And (Math.Pow(+2, (cont Mod 8)))) <> 0

                    ' Board 0 carries IDs 1 to 8, and each later board carries 16 IDs starting at
                    ' 9: board 1 gives 9 to 24 and board 10 gives 153 to 168.
                    Dim IDMotore As Integer = IIf(schedeCont = 0, cont + 1, (schedeCont - 1) * 16 + 9 + cont)
                    With statoMacchina(IDMotore)
                        .IDMotore = IDMotore
                        .almenoUnProdotto = motoriVuoti
                        .motoreAttivo = motoriAttivi
                        .IDScheda = schedeCont
                        .schedaAttiva = schedeAttive(schedeCont)
                    End With

                    ' Board 0 stops after its eighth motor, so only bits 0 to 7 of its first byte
                    ' in each block are read.
                    If schedeCont = 0 AndAlso IDMotore = 8 Then Exit For
                Next
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    Public Shared Function MOVE_MOTOR(ByVal IP As String, ByVal IDMotore As Byte) As Integer
        Dim result As Integer = -10
        Try
            Dim bytesToSend(3) As Byte
            bytesToSend(0) = &H4
            bytesToSend(1) = GMV_Lib_byTortavio.MOVE_MOTOR_COMMAND
            bytesToSend(2) = IDMotore
            ' Checksum over the first three bytes; for motor 10 it is 4 Xor 3 Xor 10 = 13.
            bytesToSend(3) = bytesToSend(0) Xor bytesToSend(1) Xor bytesToSend(2)

            Dim bytesToReceive() As Byte = GMV_Lib_byTortavio.SOCKET_CMD(IP, 50001, bytesToSend, 3, Libreria_Impostazioni._VG_GMVENDING_DEVICE_DELAY_ms)

            ' The reply is 3 bytes long, and only its second byte is returned as the result code.
            result = bytesToReceive(1)

        Catch ex As Exception
            Throw ex
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Opens a fresh connection per command, writes matBytes, then reads exactly responseByte bytes
    ''' into the returned array.
    ''' </summary>
    Public Shared Function SOCKET_CMD(ByVal serverIP As String, ByVal serverPort As Integer, ByVal matBytes() As Byte, ByVal responseByte As Integer, ByVal secondiTimeOut As Byte) As Byte()
        Dim result(responseByte - 1) As Byte
        Dim nCount As Integer


        Try
            Using client As New Net.Sockets.TcpClient(serverIP, serverPort)
                Using stream As Net.Sockets.NetworkStream = client.GetStream()
                    ' secondiTimeOut is in seconds while the stream timeouts take milliseconds,
                    ' hence the ×1000; for example, 5 gives 5000 ms.
                    stream.WriteTimeout = secondiTimeOut * 1000
                    stream.Write(matBytes, 0, matBytes.Length)

                    stream.ReadTimeout = secondiTimeOut * 1000
                    Dim dataArrivaTimeOutTimeStamp As Date = Now
                    ' Polls without sleeping until data arrives. If more than secondiTimeOut whole
                    ' seconds pass with nothing available, it throws "TIMEOUT RICEZIONE".
                    While Not stream.DataAvailable
                        If DateDiff(DateInterval.Second, dataArrivaTimeOutTimeStamp, Now) > secondiTimeOut Then
                            Throw New Exception("TIMEOUT RICEZIONE")
                        End If
                    End While

                    nCount = 0

                    ' Read may return fewer bytes than requested, so the loop repeats until the
                    ' full count is in. A return of 0 means the peer closed early.
                    While nCount <> responseByte
                        Dim letti As Integer = stream.Read(result, nCount, responseByte - nCount)
                        If letti = 0 Then Throw New Exception("CONNESSIONE CHIUSA")
                        nCount += letti
                    End While

                    stream.Close()
                End Using
                client.Close()
            End Using
        Catch ex As Exception
            Throw ex
        End Try
        Return result
    End Function

    ''' <summary>
    ''' GET_STATE sets the first five fields. The three FU fields keep whatever values the caller's
    ''' array elements already held.
    ''' </summary>
    Public Structure DatiMotore
        Dim IDMotore As Byte
        Dim almenoUnProdotto As Boolean
        Dim motoreAttivo As Boolean
        Dim IDScheda As Byte
        Dim schedaAttiva As Boolean
        Dim FUarticoliAssociati As String
        Dim FUgiacenzaPresunta As Integer
        Dim FUerogazioni As Integer
    End Structure

End Class
