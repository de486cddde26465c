Imports System.IO
Imports Retail

''' <summary>
''' The device jobs through the program's own driver classes, each against its stand-in in
''' stubs/DeviceStandIns, started on a free port with a journal of the test's own.
''' </summary>
Public Class DevicesTests
    Inherits Banco

    Private _lineaSeriale As String

    Public Overrides Sub Dispose()
        If _lineaSeriale IsNot Nothing AndAlso File.Exists(_lineaSeriale) Then File.Delete(_lineaSeriale)
        MyBase.Dispose()
    End Sub

    ''' <summary>Starts the stand-in in the mode given and returns its port.</summary>
    Private Function Avvia(ByVal modo As String) As Integer
        Dim riga As String = AvviaSu(modo, "0")
        Return CInt(riga.Substring(riga.LastIndexOf(":"c) + 1))
    End Function

    ''' <summary>Starts the stand-in in the mode given on a port, path or folder; returns the line it prints once ready.</summary>
    Private Function AvviaSu(ByVal modo As String, ByVal bersaglio As String, Optional ByVal opzioni As String = "") As String
        Return AvviaStandInDispositivo(modo, Giornale(), opzioni, bersaglio)
    End Function

    ''' <summary>Waits up to ten seconds for the journal to show what the condition looks for.</summary>
    Private Function AttendiGiornale(ByVal condizione As Func(Of String(), Boolean)) As String()
        Dim fine As Date = Now.AddSeconds(10)
        Do
            If File.Exists(Giornale()) AndAlso condizione(RigheGiornale()) Then Exit Do
            Threading.Thread.Sleep(100)
        Loop While Now < fine
        Return If(File.Exists(Giornale()), RigheGiornale(), New String() {})
    End Function

    ''' <summary>What the stand-in received, the journal's lines joined in order.</summary>
    Private Shared Function Ricevuto(ByVal righe As String()) As String
        Return String.Concat(righe.Select(Function(r) CStr(Newtonsoft.Json.Linq.JObject.Parse(r)("received"))))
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
    Public Sub LSRV_LeggeLeColonneDelDistributoreEVendeUnPezzo()
        Dim porta As Integer = Avvia("lsrv")
        Using distributore As New LSRV
            distributore._uriStocks_ = "http://127.0.0.1:" & porta & "/WsExportData.asmx"
            distributore._uriForSell_ = "http://127.0.0.1:" & porta & "/WsExportData.asmx"
            distributore._action_ = 0
            Dim colonne = distributore._listacolonne_
            Assert.Equal(0, CInt(distributore._stato_))
            Assert.Equal({"11", "12", "13"}, colonne.Keys.ToArray())
            Assert.Equal("ART001", colonne("11")._codiceProdottoAssegnato_)
            Assert.Equal(8, colonne("11")._level_)

            distributore._inputForSel = "ART001"
            Assert.Equal("Prodotto erogato, nel Distributore ne rimangono 7", distributore.InsertSell())
            distributore._inputForSel = "ART003"
            Assert.Equal("Prodotto esaurito nel Ditributore", distributore.InsertSell())
        End Using
        Assert.Contains(RigheGiornale(), Function(r) r.Contains("<codFIT>ART001</codFIT>"))
    End Sub

    <Fact>
    Public Sub Evx_LeggeLeColonneDallaPaginaDelDistributore()
        Dim porta As Integer = Avvia("evx")
        Using distributore As New Evx
            distributore._uriStocks_ = "127.0.0.1:" & porta & "/stock"
            distributore._action_ = 0
            Dim colonne = distributore._listacolonne_
            Assert.Equal(0, CInt(distributore._stato_))
            Assert.Equal(3, colonne.Count)
            Assert.Equal("8000000000024", colonne("12")._eanCodiceProdotto_)
            Assert.Equal(10, colonne("12")._maxLevel_)
        End Using
    End Sub

    <Fact>
    Public Sub Cashlogy_IncassoRestituisceLImportoInserito()
        Dim porta As Integer = Avvia("cashlogy")
        Dim risposta As String = Cls_SocketTCPClient.INVIA_Indipendente("127.0.0.1", porta, "#C#1#1#1250#0#0#0#", 5)
        Dim campi() As String = risposta.Split("#"c)
        ' as A012_Scontrino reads it: inserted = notes in + coins in
        Assert.Equal("0", campi(1))
        Assert.Equal(1250, CInt(campi(2)) + CInt(campi(4)))
        Assert.Contains(RigheGiornale(), Function(r) r.Contains("#C#1#1#1250#"))
    End Sub

    <Fact>
    Public Sub Display_MostraDueRigheSullaLineaSeriale()
        ' Mono's SerialPort sets the signal lines at open: the stand-in's pseudo-terminal needs them answered
        Assert.True((Environment.GetEnvironmentVariable("LD_PRELOAD") & "").Contains("libserialsignals"),
                    "run the tests with LD_PRELOAD=stubs/DeviceStandIns/bin/Debug/libserialsignals.so (test.sh does)")
        ' the driver opens "COM41", which Mono opens as a file in the working folder
        _lineaSeriale = Path.Combine(Environment.CurrentDirectory, "COM41")
        AvviaSu("serial", _lineaSeriale)
        Dim display As New VIS_EPSON_DM_D110
        display.SET_CLASS(0, 0, 0, 0, 0, 0, False, "", False, 9600, "0", 8, 1, 41, 0, "", 0, 20, 2, "", "", Nothing, 0, "", "", "", 0)
        display.COM_OPEN()
        display.DISP_LOAD2R("TOTALE", "12,50")
        display.COM_CLOSE()
        Dim atteso As String = ChrW(12) & "TOTALE".PadRight(20) & "12,50".PadRight(20)
        Assert.Contains(atteso, Ricevuto(AttendiGiornale(Function(r) Ricevuto(r).Contains(atteso))))
    End Sub

    <Fact>
    Public Sub EpsonFPMate_LoScontrinoArrivaEIlNumeroSiRilegge()
        Dim comandi As String = Path.Combine(_dati, "FPMate", "Comandi") & Path.DirectorySeparatorChar
        Dim uscita As String = Path.Combine(_dati, "FPMate", "Output")
        AvviaSu("folder", comandi, "--output """ & uscita & """ --ext Out")
        Dim stampante As New FIS_EPSONFPMATE
        stampante.SET_CLASS(0, 3.5D, 0, 0, 5D, 0, True, "", False, 1, "0", 8, 1, 1, 0, comandi, 0, 20, 2, "", "", Nothing, 0, "", "CONTANTI", "1001", 3.5D)
        stampante.FIS_OPEN("", "", "", Now, "")
        stampante.FIS_ADDART(1, "CAFFE", "", 1.2D, 2, 2.4D, 10)
        stampante.FIS_ADDART(2, "ACQUA", "", 1.1D, 1, 1.1D, 10)
        stampante.FIS_CLOSE(0, "", "")
        Dim righe = AttendiGiornale(Function(r) r.Any(Function(x) x.Contains("printRecTotal")))
        Assert.Contains(righe, Function(r) r.Contains("printRecItem|1|CAFFE|2|") AndAlso r.Contains("printRecTotal|1|Pagamento Contanti|5"))
        Assert.Equal("1", stampante.NEXT_NSCONTRINO())
    End Sub

    <Fact>
    Public Sub Mail_IlMessaggioArrivaAlServerSMTP()
        ' Mail.send names only the host: SmtpClient's port, 25
        AvviaSu("smtp", "25")
        Using posta As New Retail.Utilities.invii.Mail
            Assert.True(posta.send("127.0.0.1", "cassa@negozio.it", "Cassa", "utente", "segreta", "ufficio@negozio.it", "Ufficio",
                                   "Ordine 42", "Ordine numero 42 pronto", String.Empty, String.Empty))
        End Using
        Dim righe = AttendiGiornale(Function(r) r.Length > 0)
        Assert.Contains(righe, Function(r) r.Contains("ufficio@negozio.it") AndAlso r.Contains("Ordine 42") AndAlso r.Contains("Ordine numero 42 pronto"))
    End Sub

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
    Public Sub Corrispettivi_IlFileArrivaAlRicevitore()
        Dim porta As Integer = Avvia("export")
        Libreria_Impostazioni._VG_mainRoot = Path.Combine(Radice("003_Retail/install"), "003_Retail", "install") & Path.DirectorySeparatorChar
        AppParameters.Initialize()
        Guardian._HandycapProgramma = False
        Try
            Using esportazione As New Exp_Corrispettivi
                esportazione.ExportCorrispettivi03("127.0.0.1:" & porta & "/corrispettivi", "", "CORR01.txt", New Date(2024, 3, 5, 9, 30, 0))
            End Using
        Finally
            Guardian._HandycapProgramma = True
        End Try
        Assert.Contains(RigheGiornale(), Function(r) r.Contains("filename=\""CORR01.txt\""") AndAlso
                                                     r.Contains(AppParameters.Postazione.Trim.ToUpper & ";05/03/2024 09:30:00;"))
    End Sub

    <Fact>
    Public Sub SatisPay_IlPagamentoCreatoRisultaPagato()
        Dim porta As Integer = Avvia("satispay")
        Libreria_Impostazioni._VG_SatisPay_UrlStaging = "http://127.0.0.1:" & porta & "/"
        ' as B070_SatisPay: the client on the bearer, the environment, the user by phone, the charge, its state
        Dim client As New SatispayOnlineSDK.SatispayOnline("chiave-di-prova")
        client.SetEnvironment(False)
        Dim utente = client.CreateUser(Guid.NewGuid().ToString(), "+393331234567")
        Assert.True(utente.RequestStatus, utente.Response)
        Dim metadata As New Dictionary(Of String, String) From {{"cassa", "01"}}
        Dim addebito = client.CreateCharge(Guid.NewGuid().ToString(), utente.id, "Scontrino 7", "EUR", 1250, metadata, False, 120, "")
        Assert.True(addebito.RequestStatus, addebito.Response)
        Dim stato = client.GetCharge(Guid.NewGuid().ToString(), addebito.id)
        Assert.Equal("SUCCESS", stato.status)
        Assert.Equal(1250, stato.amount)
        Assert.Contains(RigheGiornale(), Function(r) r.Contains("/online/v1/charges") AndAlso r.Contains("Scontrino 7"))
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

End Class
