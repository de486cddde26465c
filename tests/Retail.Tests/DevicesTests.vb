Imports System.IO
Imports Retail

''' <summary>
''' The device jobs through the program's own driver classes, each against its stand-in in
''' stubs/DeviceStandIns, started on a free port with a journal of the test's own.
''' </summary>
Public Class DevicesTests
    Inherits Banco

    ''' <summary>Starts the stand-in in the mode given and returns its port.</summary>
    Private Function Avvia(ByVal modo As String) As Integer
        Dim riga As String = AvviaSu(modo, "0")
        Return CInt(riga.Substring(riga.LastIndexOf(":"c) + 1))
    End Function

    ''' <summary>Starts the stand-in in the mode given on a port, path or folder; returns the line it prints once ready.</summary>
    Private Function AvviaSu(ByVal modo As String, ByVal bersaglio As String, Optional ByVal opzioni As String = "") As String
        Return AvviaStandInDispositivo(modo, Giornale(), opzioni, bersaglio)
    End Function

    Private Function Giornale() As String
        Return Path.Combine(_dati, "journal.jsonl")
    End Function

    Private Function RigheGiornale() As String()
        Using lettore As New StreamReader(New FileStream(Giornale(), FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            Return lettore.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        End Using
    End Function

    <Fact>
    Public Sub Ftp_IlFileCaricatoCompareNellElencoRemoto()
        Dim radiceFtp As String = Path.Combine(_dati, "ftp")
        Directory.CreateDirectory(radiceFtp)
        Dim porta As Integer = CInt(AvviaSu("ftp", "0", "--root """ & radiceFtp & """").Split(":"c).Last())
        Dim locale As String = Path.Combine(_dati, "aggiornamento.zip")
        File.WriteAllText(locale, "versione 2")
        Dim indirizzo As String = "ftp://127.0.0.1:" & porta & "/"
        Assert.True(F_Ftp.UploadFTPFiles(indirizzo, "utente", "segreta", locale, "aggiornamento.zip", False))
        Assert.Equal("versione 2", File.ReadAllText(Path.Combine(radiceFtp, "aggiornamento.zip")))
        Assert.Contains("aggiornamento.zip", F_Ftp.ListRemoteFilesTHREADED(indirizzo, "utente", "segreta"))
    End Sub

    <Fact>
    Public Sub Ixveren_LeggeIMotoriEFaCadereUnPezzo()
        Libreria_Impostazioni._VG_IXVEREN_DEVICE_PORT = CStr(Avvia("ixveren"))
        IXVEREN_Lib_byTortavio.clsSocket_1 = Nothing
        IXVEREN_Lib_byTortavio.numeroCanali_1 = 0
        Assert.Equal(Enumerable.Range(1, 8).ToList(), IXVEREN_Lib_byTortavio.GET_MOTORS("127.0.0.1", True, 0))
        Assert.Equal(0, IXVEREN_Lib_byTortavio.MOVE_MOTOR("127.0.0.1", 3))
        IXVEREN_Lib_byTortavio.clsSocket_1.Dispose()
        IXVEREN_Lib_byTortavio.clsSocket_1 = Nothing
        Assert.Contains(RigheGiornale(), Function(r) r.Contains("BELNEZA003,1,3,OK"))
    End Sub

    ''' <summary>
    ''' A serial printer whose commands are checked by their echo (GestioneComunicazioneSeriale.invioDati,
    ''' as with FLUSSO 3) on a line whose device sends nothing back (the Mifare reader's stand-in,
    ''' with no card): the send ends with a timeout instead of holding the till forever.
    ''' </summary>
    <Fact>
    Public Sub Seriale_SenzaEcoIlComandoScade()
        Installa()
        AvviaSu("mifare", Path.Combine(Environment.CurrentDirectory, "COM49"))
        Dim errore As Exception = Nothing
        Dim invio As New Threading.Thread(Sub()
                                              Try
                                                  GestioneComunicazioneSeriale.settaComunicazione("COM49", 9600, 0, 8, 1)
                                                  GestioneComunicazioneSeriale.apriComunicazione()
                                                  GestioneComunicazioneSeriale.invioDati("Kz1F", True)
                                              Catch ex As Exception
                                                  errore = ex
                                              End Try
                                          End Sub) With {.IsBackground = True}
        invio.Start()
        Try
            Assert.True(invio.Join(TimeSpan.FromSeconds(30)), "the send still waits for its echo")
            Assert.IsType(Of TimeoutException)(errore)
        Finally
            GestioneComunicazioneSeriale.chiudiComunicazione()
        End Try
    End Sub

    ''' <summary>
    ''' The GMV vending controller's exchange (GMV_Lib_byTortavio.SOCKET_CMD, a motor's move) when the
    ''' controller sends one byte of its three-byte reply and closes the connection: the call ends
    ''' with an error instead of waiting forever for the rest.
    ''' </summary>
    <Fact>
    Public Sub Gmv_RispostaTroncataNonBlocca()
        Dim controllore As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        controllore.Start()
        Dim porta As Integer = CType(controllore.LocalEndpoint, Net.IPEndPoint).Port
        Dim macchina As New Threading.Thread(Sub()
                                                 Using cliente As Net.Sockets.TcpClient = controllore.AcceptTcpClient(), flusso As Net.Sockets.NetworkStream = cliente.GetStream()
                                                     Dim richiesta(3) As Byte
                                                     flusso.Read(richiesta, 0, richiesta.Length)
                                                     Threading.Thread.Sleep(300)
                                                     flusso.Write({CByte(4)}, 0, 1)
                                                 End Using
                                             End Sub) With {.IsBackground = True}
        macchina.Start()
        Dim errore As Exception = Nothing
        Dim chiamata As New Threading.Thread(Sub()
                                                 Try
                                                     GMV_Lib_byTortavio.SOCKET_CMD("127.0.0.1", porta, {CByte(4), CByte(3), CByte(5), CByte(2)}, 3, 5)
                                                 Catch ex As Exception
                                                     errore = ex
                                                 End Try
                                             End Sub) With {.IsBackground = True}
        chiamata.Start()
        Try
            Assert.True(chiamata.Join(TimeSpan.FromSeconds(20)), "the call still waits for the rest of the reply")
            Assert.Equal("CONNESSIONE CHIUSA", errore.Message)
        Finally
            controllore.Stop()
        End Try
    End Sub

End Class
