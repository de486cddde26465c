Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' Client TCP verso i dispositivi in rete: una connessione che resta aperta tra un invio e
''' l'altro (INVIA, INVIA_SPECIFICO_IXVEREN) oppure una connessione per ogni invio (INVIA_Indipendente).
''' </summary>
Public Class Cls_SocketTCPClient
    Implements IDisposable

    Private _timeOutSecondi As Integer
    Private _client As TcpClient
    Private _ip As String
    Private _porta As Integer

    ''' <param name="timeOutSecondi">Attesa massima della risposta</param>
    Public Sub New(ByVal timeOutSecondi As Integer)
        _timeOutSecondi = timeOutSecondi
    End Sub

    ' restituisce il flusso della connessione aperta verso ip:porta (la apre se serve)
    Private Function Flusso(ByVal ip As String, ByVal porta As Integer) As NetworkStream
        If IsNothing(_client) OrElse Not _client.Connected OrElse ip <> _ip OrElse porta <> _porta Then
            If Not IsNothing(_client) Then _client.Close()
            _client = Connetti(ip, porta, _timeOutSecondi)
            _ip = ip
            _porta = porta
        End If
        Return _client.GetStream
    End Function

    Private Shared Function Connetti(ByVal ip As String, ByVal porta As Integer, ByVal timeOutSecondi As Integer) As TcpClient
        Dim client As New TcpClient
        client.ReceiveTimeout = timeOutSecondi * 1000
        client.SendTimeout = timeOutSecondi * 1000
        client.Connect(ip, porta)
        Return client
    End Function

    ' legge la risposta testuale: il primo blocco (entro il timeout) e quanto è già arrivato dopo
    Private Shared Function LeggiTesto(ByVal flusso As NetworkStream) As String
        Dim risposta As New StringBuilder
        Dim buffer(4095) As Byte
        Do
            Dim letti As Integer = flusso.Read(buffer, 0, buffer.Length)
            If letti = 0 Then Exit Do
            risposta.Append(Encoding.ASCII.GetString(buffer, 0, letti))
        Loop While flusso.DataAvailable
        Return risposta.ToString
    End Function

    ''' <summary>
    ''' Invia il comando sulla connessione che resta aperta e restituisce la risposta
    ''' </summary>
    Public Function INVIA(ByVal ip As String, ByVal porta As Integer, ByVal comando As String) As String
        Dim stream As NetworkStream = Flusso(ip, porta)
        Dim dati() As Byte = Encoding.ASCII.GetBytes(comando)
        stream.Write(dati, 0, dati.Length)
        Return LeggiTesto(stream)
    End Function

    ''' <summary>
    ''' Apre una connessione, invia il comando, legge la risposta e chiude
    ''' </summary>
    Public Shared Function INVIA_Indipendente(ByVal ip As String, ByVal porta As Integer, ByVal comando As String, ByVal timeOutSecondi As Integer) As String
        Using client As TcpClient = Connetti(ip, porta, timeOutSecondi)
            Dim stream As NetworkStream = client.GetStream
            Dim dati() As Byte = Encoding.ASCII.GetBytes(comando)
            stream.Write(dati, 0, dati.Length)
            Return LeggiTesto(stream)
        End Using
    End Function

    ''' <summary>
    ''' Protocollo IXVEREN: il primo byte di ogni messaggio è la sua lunghezza totale.
    ''' Invia il messaggio (se non è Nothing) e restituisce il messaggio di risposta completo.
    ''' </summary>
    Public Function INVIA_SPECIFICO_IXVEREN(ByVal ip As String, ByVal porta As Integer, ByVal messaggio() As Byte) As Byte()
        Dim stream As NetworkStream = Flusso(ip, porta)
        If Not IsNothing(messaggio) Then stream.Write(messaggio, 0, messaggio.Length)

        Dim lunghezza As Integer = stream.ReadByte()
        If lunghezza <= 0 Then Return Nothing
        Dim risposta(lunghezza - 1) As Byte
        risposta(0) = CByte(lunghezza)
        Dim ricevuti As Integer = 1
        While ricevuti < lunghezza
            Dim letti As Integer = stream.Read(risposta, ricevuti, lunghezza - ricevuti)
            If letti = 0 Then Exit While
            ricevuti += letti
        End While
        If ricevuti < lunghezza Then ReDim Preserve risposta(ricevuti - 1)
        Return risposta
    End Function

    ' chiude la connessione che resta aperta tra un invio e l'altro
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not IsNothing(_client) Then _client.Close()
        _client = Nothing
    End Sub

End Class
