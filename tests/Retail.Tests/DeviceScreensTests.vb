Imports System.IO
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' The device jobs from the screens that use them in the running program (the start
''' behind the licence check, the login, the main window): each device's stand-in in
''' stubs/DeviceStandIns is started on a free port with a journal of the test's own, and the test
''' asserts on what it received.
''' </summary>
Public Class DeviceScreensTests
    Inherits Banco

    Public Sub New()
        Installa()
        Guardian._HandycapProgramma = False
        ScriviRisposte("SP_REGISTRATORI_MISCONF_POSTAZIONE_RAPPORTI", Stampante())
        ScriviRisposte("SP_LISTINI_GET_CORRENTE", "{""output"":{""@codice"":""L1""}}",
                       "SP_AUTOINCID_SCONTRINI", "{""output"":{""@code"":""RET0000000000042""}}",
                       "SP_REGISTRATORI_GET_INC_PROGRESSIVO", "{""output"":{""@contatoreStorico"":42,""@contatoreGiornaliero"":7}}")
    End Sub

    Public Overrides Sub Dispose()
        Guardian._HandycapProgramma = True
        Guardian._Mod_CloudServices = False
        Guardian._Mod_InterfVending = False
        MyBase.Dispose()
    End Sub

    ''' <summary>Starts stubs/DeviceStandIns in the mode given (with its options) on a free port (or the one given), its journal (mode).jsonl; returns the port.</summary>
    Private Function Dispositivo(ByVal modo As String, Optional ByVal opzioni As String = "", Optional ByVal porta As String = "0") As Integer
        Dim riga As String = AvviaStandInDispositivo(modo, Path.Combine(_dati, modo & ".jsonl"), opzioni, porta)
        Return CInt(riga.Substring(riga.LastIndexOf(":"c) + 1))
    End Function

    ''' <summary>What the stand-in of the mode received, one string a request: an HTTP request's method, path and body; else the text.</summary>
    Private Function Ricevuti(ByVal modo As String) As String()
        Dim giornale As String = Path.Combine(_dati, modo & ".jsonl")
        If Not File.Exists(giornale) Then Return New String() {}
        Return File.ReadAllLines(giornale).Select(Function(r)
                                                      Dim ricevuto = Newtonsoft.Json.Linq.JObject.Parse(r)("received")
                                                      If ricevuto.Type <> Newtonsoft.Json.Linq.JTokenType.Object Then Return CStr(ricevuto)
                                                      Return CStr(ricevuto("method")) & " " & CStr(ricevuto("target")) & " " & CStr(ricevuto("body"))
                                                  End Function).ToArray()
    End Function

    ''' <summary>The main window's receipt: the bill 1 loaded, then closed with its own button (payment: the default one).</summary>
    Private Shared Function ChiudiIlConto(ByVal principale As A010_Principale, ByVal n As Integer) As Boolean
        principale.A012_Scontrino1.CaricaDatiContoAttivo(1)
        principale.A012_Scontrino1._btnChiudiConto_Click(Nothing, Nothing)
        Return False
    End Function

    ''' <summary>
    ''' B070 from the bill's close: a bill of 12,50 paid with SatisPay (the default payment is the
    ''' settings' SatisPay code) is refused without the cloud-services module; with it, B070 opens for
    ''' 1250 cents; the customer's number typed on its keypad and confirmed, the user and the charge
    ''' are created on the SatisPay stand-in and the charge's state read: a charge the customer
    ''' declines (FAILURE) closes B070 with its message and stores nothing; one read as SUCCESS
    ''' closes B070 and the receipt is stored with the SatisPay payment.
    ''' </summary>
    <Fact>
    Public Sub SatisPay_PagamentoDallaChiusuraDelConto()
        Dim porta As Integer = Dispositivo("satispay", "--declining +393330000000")
        ScriviRisposte("SP_GET_CODPAGAMENTO_DEFAULT", "{""output"":{""@CODPAGAMENTO"":""SAT""}}",
                       "SP_SELECT_TIPOLOGIAPAGAMENTO_BY_CODE", "{""output"":{""@value"":""SATISPAY""}}",
                       "SP_LEGGI_CONTO", Conto("", {"A001", "ACQUA NATURALE", "5", "2.50"}))
        Dim importo As String = Nothing, telefoni As New Queue(Of String)({"3330000000", "3331234567"})
        Dim messaggi = Programma(Function(principale, n)
                                     Guardian._Mod_CloudServices = n > 1
                                     ChiudiIlConto(principale, n)
                                     Return n < 3
                                 End Function,
                                 Sub(f)
                                     If TypeOf f Is B070_SatisPay Then
                                         Dim b070 As B070_SatisPay = CType(f, B070_SatisPay)
                                         importo = b070._lblTotaleDaPagareErogare.Text
                                         For Each c As Char In telefoni.Dequeue()
                                             CType(b070.Controls.Find("_btn" & c, True)(0), Button).PerformClick()
                                         Next
                                         b070._btnConferma.PerformClick()
                                     End If
                                 End Sub,
                                 impostazioni:={"//SatisPay_CodPagamento", "SAT", "//SatisPay_SecurityBearer", "chiave-di-prova",
                                                "//SatisPay_Production", "False", "//SatisPay_UrlStaging", "http://127.0.0.1:" & porta & "/"})
        Assert.Equal({"Servizio SatisPay non attivo, contattare assistenza.", "PAGAMENTO RIFIUTATO"}, messaggi.ToArray())
        Assert.Equal(Format(12.5D, "0.00"), importo)
        Dim richieste = Ricevuti("satispay")
        Assert.Equal(6, richieste.Length)
        Assert.Contains("""phone_number"": ""+393330000000""", richieste(0))
        Assert.StartsWith("GET /online/v1/charges/", richieste(2))
        Assert.StartsWith("POST /online/v1/users ", richieste(3))
        Assert.Contains("""phone_number"": ""+393331234567""", richieste(3))
        Assert.StartsWith("POST /online/v1/charges ", richieste(4))
        Assert.Contains("""amount"": 1250", richieste(4))
        Assert.StartsWith("GET /online/v1/charges/", richieste(5))
        ' (the declined charge left the bill's payment as SatisPay's code, padded to the column's 16)
        Assert.Equal("SAT", Valore(Chiamate("SP_NEWCHIUSURASCONTRINO_INSERT_SCONTRINO").Single(), "@codPagamento").Trim(""""c).TrimEnd())
    End Sub

    ''' <summary>
    ''' B070 for 12,50: the customer's number confirmed creates the charge on the SatisPay stand-in;
    ''' ANNULLA pressed at once, before the charge's state is first read, cancels the charge there.
    ''' </summary>
    <Fact>
    Public Sub SatisPay_AnnullaPrimaDellaLetturaDelloStato()
        Dim porta As Integer = Dispositivo("satispay")
        Dim chiave As String = _VG_SatisPay_SecurityBearer, produzione As Boolean = _VG_SatisPay_Production, staging As String = _VG_SatisPay_UrlStaging
        _VG_SatisPay_SecurityBearer = "chiave-di-prova"
        _VG_SatisPay_Production = False
        _VG_SatisPay_UrlStaging = "http://127.0.0.1:" & porta & "/"
        Try
            Dim messaggi = Esegui(Sub()
                                      Using b070 As New B070_SatisPay(Nothing, Nothing, 0D, 0D, 1250, "")
                                          b070.Show()
                                          For Each c As Char In "3331234567"
                                              CType(b070.Controls.Find("_btn" & c, True)(0), Button).PerformClick()
                                          Next
                                          b070._btnConferma.PerformClick()
                                          b070._btnAnnulla.PerformClick()
                                      End Using
                                  End Sub)
            Assert.Empty(messaggi)
        Finally
            _VG_SatisPay_SecurityBearer = chiave
            _VG_SatisPay_Production = produzione
            _VG_SatisPay_UrlStaging = staging
        End Try
        Dim richieste = Ricevuti("satispay")
        Assert.Equal(3, richieste.Length)
        Assert.StartsWith("POST /online/v1/charges ", richieste(1))
        Assert.StartsWith("PUT /online/v1/charges/", richieste(2))
        Assert.Contains("""charge_state"": ""CANCELED""", richieste(2))
    End Sub

    ''' <summary>
    ''' Cashlogy from the bill's close: a bill paid in cash (the payment code's cash part is the
    ''' settings' cash code) sends the connector the collection of its cents with the operator's
    ''' permissions; one the customer gives up at the machine (9,90) leaves the bill open with the
    ''' connector's code; for one of 12,50 the amount the machine took in (notes and coins) becomes
    ''' the bill's cash and the receipt is stored.
    ''' </summary>
    <Fact>
    Public Sub Cashlogy_IncassoDallaChiusuraDelConto()
        Dim porta As Integer = Dispositivo("cashlogy", "--cancels 990")
        ScriviRisposte("SP_GET_CODPAGAMENTO_DEFAULT", "{""output"":{""@CODPAGAMENTO"":""RAD001PG1001""}}",
                       "SP_SELECT_TIPOLOGIAPAGAMENTO_BY_CODE", "{""output"":{""@value"":""CONTANTI""}}",
                       "SP_LEGGI_CONTO", Conto("", {"A001", "ACQUA NATURALE", "3", "3.30"}))
        ' the main window starts the connector's program (here one that ends at once: the stand-in already listens) and initialises it
        Dim messaggi = Programma(Function(principale, n)
                                     If n = 2 Then ScriviRisposte("SP_LEGGI_CONTO", Conto("", {"A001", "ACQUA NATURALE", "5", "2.50"}))
                                     ChiudiIlConto(principale, n)
                                     Return n < 2
                                 End Function, impostazioni:={"//CASHLOGY_state", "True", "//CASHLOGY_serverPort", CStr(porta), "//CASHLOGY_ConnectorPath", "/bin/true"})
        Assert.Equal({"Transazione con CASHLOGY non riuscita. Codice: #WR:CANCEL#"}, messaggi.ToArray())
        Dim richieste = Ricevuti("cashlogy")
        Assert.Equal("#I#", richieste.First())
        Assert.Contains(richieste, Function(r) r.StartsWith("#C#1#1#990#"))
        Assert.Contains(richieste, Function(r) r.StartsWith("#C#1#1#1250#1#17000#1500#"))
        Dim chiusura As String = Chiamate("SP_NEWCHIUSURASCONTRINO_INSERT_SCONTRINO").Single()
        Assert.Equal("""RAD001PG1001""", Valore(chiusura, "@codPagamento"))
    End Sub

    ''' <summary>
    ''' Job 22, the vending machines from their screens: the machines listed (an LSRV on its web
    ''' service with the columns given to its stand-in, an Evx on its stock page) are read at the
    ''' start; a product's button on the tobacco touch panel (A019, the LSRV's touch group), with no
    ''' motor of its own, has the LSRV drop one piece of the product's supplier code and sells it on
    ''' the receipt; then the vending chart (C002, X05 I04) shows each one's columns as the stand-ins
    ''' hold them (level and room left), the LSRV's with the piece sold.
    ''' </summary>
    <Fact>
    Public Sub Vending_ColonneSulGraficoEPezzoVendutoDalTouch()
        Dim colonneLsrv As String = Path.Combine(_dati, "colonne-lsrv.txt")
        File.WriteAllLines(colonneLsrv, {"21;4;ART001;8000000000017;6", "22;7;ART002;8000000000024;9"})
        Dim lsrv As String = "http://127.0.0.1:" & Dispositivo("lsrv", "--columns """ & colonneLsrv & """") & "/WsExportData.asmx", evx As String = "127.0.0.1:" & Dispositivo("evx") & "/stock"
        Guardian._Mod_InterfVending = True
        ScriviRisposte("SP_VENDING_MACHINES_LIST_MACHINES", Tabella("DENOMINAZIONE|CMD|TIPO:tinyint|CODPOSTAZIONE|IDTOUCH:int|COD_CLIENTE|COD_OPERATORE|IDRIGA:int",
                                                                   """LASER  "",""" & lsrv & """,1,""CASSA01"",1,"""","""",1", """EVX"",""" & evx & """,2,""CASSA01"",0,"""","""",2"),
                       "SP_TOUCH_G2_SELECT_GRUPPI", Tabella("GRUPPO:tinyint|NOME|PREDEFINITO:bit|COLORE|TABLET:bit", "1,""SIGARETTE"",true,""--------"",false"),
                       "SP_TOUCH_P2_SELECT_PULSANTI", Tabella("X:int|Y:int|FORMA:tinyint|TESTO:nvarchar(100)|IMMAGINE:nvarchar(255)|CODICE:nvarchar(100)", "0,0,0,""ACQUA"","""",""A001"""),
                       "SP_GET_CODE_ARTICOLOFORNITORE", "{""output"":{""@codartfor"":""ART001""}}",
                       "SP_CHECK_ARTICOLO_IN_BOUNDLE_FOR_SCONTRINO", "{""output"":{""@isInBoundle"":false}}",
                       "SP_CHECK_CODARTICOLO_EDICOLA", "{""output"":{""@isNotEdicola"":true}}",
                       "SP_SELECT_IS_IVAESENTE_BY_CODARTICOLO_BUONI_PASTO", "{""output"":{""@isEsente"":false}}",
                       "SP_SCARTA_CONFEZIONI_BY_CODARTICOLO", "{""output"":{""@scartoAvvenuto"":false}}",
                       "SP_GET_ARTICOLO_FOR_SCONTRINO", Tabella("CODARTICOLO:nchar(16)|GIACENZA:nvarchar(100)|DESCRIZIONE:nvarchar(200)|CONFEZIONE:bit|EURO:decimal(18,9)|VAR:decimal(18,9)|VENDITALIBERA:bit|ISRALRETOR:bit|RICHIEDIQUANTITA:bit",
                                                                """A001"",""10"",""" & "ACQUA".PadLeft(25, "0"c) & """,false,1.50,0,false,false,false"),
                       "SP_SCRIVI_CONTO", "{""output"":{""@IDRiga"":1},""rowsAffected"":1}",
                       "SP_LEGGI_CONTO", Conto("", {"A001", "ACQUA", "1", "1.50"}))
        Dim colonne As New List(Of String)
        Dim messaggi = Programma(Function(principale, n)
                                     Chiama(principale, "_pbp_T09_Click", principale, EventArgs.Empty)
                                     principale.RIPETITORE_TOUCH_AGGIORNA()
                                     Evento(principale.A019_TouchTabacchi1._CTRLTouch2.Controls.Cast(Of Control)().Single(Function(c) c.GetType().Name = "PictureTouch"), "OnClick", EventArgs.Empty)
                                     Percorso(principale, A010_Principale.StatiPanDin.STAMPE, "I04")
                                     Dim c002 As C002_VendingMachine_Graphs = Application.OpenForms.OfType(Of C002_VendingMachine_Graphs)().Single()
                                     Evento(c002._cmbListMachines, "OnDropDown", EventArgs.Empty)
                                     For i As Integer = 0 To 1
                                         c002._cmbListMachines.SelectedIndex = i
                                         c002._bnEseguiColonna.PerformClick()
                                         colonne.Add(String.Join(" ", c002.Chart.Series("partePiena").Points.Select(Function(p) p.AxisLabel & "=" & p.YValues(0) & "+" & c002.Chart.Series("parteVuota").Points(c002.Chart.Series("partePiena").Points.IndexOf(p)).YValues(0))))
                                     Next
                                     c002.Close()
                                     Return False
                                 End Function, impostazioni:={"//TOUCHTABACCHI_Attivo", "True"})
        Assert.True(messaggi.Count = 0, String.Join(" | ", messaggi))
        ' the LSRV's columns as given, 21 with the piece sold (3 of 6); the Evx stand-in's own: 11 holds 8 of 10, 12 holds 5, 13 is empty
        Assert.Equal({"Col. n° 21=3+3 Col. n° 22=7+2", "Col. n° 11=8+2 Col. n° 12=5+5 Col. n° 13=0+10"}, colonne.ToArray())
        Assert.Contains(Ricevuti("lsrv"), Function(r) r.Contains("<GetStock"))
        Assert.Single(Ricevuti("evx"), Function(r) r.StartsWith("POST /stock "))
        Assert.Contains(Ricevuti("lsrv"), Function(r) r.Contains("<InsertVendita") AndAlso r.Contains("<codFIT>ART001</codFIT>"))
        Assert.Contains("""value"":""A001""", Chiamate("SP_SCRIVI_CONTO").Single())
    End Sub

    ''' <summary>
    ''' Job 24, the sales export (ZalvonorExportVendite), from the fiscal close of the register
    ''' functions (B014, the main window's register key) when the settings turn it on: the export base is
    ''' made for the company, the sales rows are written as a V_ file (fields joined by |), its checkpoint
    ''' saved with the last receipt exported, the file kept in the backup folder and moved to the remote
    ''' folder the export's settings name (no HTTP: the receiver takes files from that folder). A
    ''' checkpoint the database refuses first fails the export: its message, the file deleted and
    ''' the failure mailed to the settings' recipient (stubs/DeviceStandIns smtp mode, port 25).
    ''' </summary>
    <Fact>
    Public Sub Zalvonor_LaChiusuraFiscaleEsportaLeVendite()
        Dispositivo("smtp", porta:="25")
        Dim cartelle = {"exp", "bck", "remoto"}.Select(Function(c) Directory.CreateDirectory(Path.Combine(_dati, c)).FullName).ToArray()
        Dim campi As String = "AZIENDA|C_F|CODCLIENTE|ANNO|MESE|GIORNO|TIPODOC|TIPONUMDOC|NUMERO_SCONTRINO|NUMERO_RIGA_SCONTRINO|TIPONUMEROORDINE|NUMEROORDINE|NUMERO_RIGA_ORDINE|ANNOORDINE|MESEORDINE|GGORDINE|" &
                              "RAG_SOC|CV|CM|CC|CS|FLGFISC|OP|POS|OPLAV|CODCLIENTE_FAT|CODICE_PRODOTTO|UNITA|QTA|PREZZO_NETTO_VENDITA|TIPOPREZZO|TIPORIGA"
        Dim riga As String = "001|C|CLI1|2026|3|5|SC|1|42|1||||||||||||1|OP001|CASSA01|OP001||A001|PZ|2|1.50|N|V"
        ScriviRisposte("ZALVONOR_SETTINGS_SP_GET", Tabella("VENDITE_PATH_EXP|VENDITE_PATH_BCK|VENDITE_PATH_REMOTO|mailSmtp|mailMittente|mailUsr|mailPwd|mailDestinatario|mailBcc",
                                                           """" & String.Join(""",""", cartelle) & """,""127.0.0.1"",""cassa@negozio.it"",""cassa"",""segreta"",""sede@negozio.it"","""""),
                       "ZALVONOR_SP_EXPORT_BASE", "{""output"":{""@UNIVOCO_SC_FINE"":42}}",
                       "ZALVONOR_SP_EXPORT_VENDITE", Tabella(campi, """" & riga.Replace("|", """,""") & """"),
                       "ZALVONOR_SETTINGS_SP_SAVE_CHECKPOINT", "{""output"":{""@ESITO"":false}}")
        Dim messaggi = Programma(Function(principale, n)
                                     If n = 2 Then ScriviRisposte("ZALVONOR_SETTINGS_SP_SAVE_CHECKPOINT", "{""output"":{""@ESITO"":true}}")
                                     principale.A012_Scontrino1.CTRLREMOTO_Registratore()
                                     Return n < 2
                                 End Function,
                                 Sub(f)
                                     If TypeOf f Is B014_FunzioniDispositivi Then
                                         CType(f, B014_FunzioniDispositivi)._bnChiusuraFiscale.PerformClick()
                                         f.Close()
                                     End If
                                 End Sub, impostazioni:={"//ZALVONOR_MODE_Export_Sell_Enable", "True"})
        Assert.Equal({"Errore nell'esportazione delle dati, contattare l'assistenza."}, messaggi.ToArray())
        Dim posta As String = File.ReadAllText(Path.Combine(_dati, "smtp.jsonl"))
        Assert.Contains("sede@negozio.it", posta)
        Assert.Contains("Esportazione Vendite e Consumo composti dello shop 001 non riuscita.", posta)
        Assert.Equal("""001""", Valore(Chiamate("ZALVONOR_SP_EXPORT_BASE").Last(), "@KEYAZ"))
        Assert.Equal("42", Valore(Chiamate("ZALVONOR_SETTINGS_SP_SAVE_CHECKPOINT").Last(), "@UNIVOCO"))
        Dim esportato As String = Directory.GetFiles(cartelle(2)).Single()
        Assert.Matches("V_001_\d{4}_\d\d_\d\d_\d{9}\.CSV$", esportato)
        Assert.Equal({riga}, File.ReadAllLines(esportato))
        Assert.Equal("Bck_" & Path.GetFileName(esportato), Path.GetFileName(Directory.GetFiles(cartelle(1)).Single()))
        Assert.Empty(Directory.GetFiles(cartelle(0)))
    End Sub

    ''' <summary>
    ''' Job 24, the sales export from the fiscal close of B014: when the sales procedure fails (a
    ''' timeout), the export's error is shown, no file is left and no checkpoint is saved, so the
    ''' sales go out with the next export.
    ''' </summary>
    <Fact>
    Public Sub Zalvonor_VenditeNonLette_NessunCheckpoint()
        Dim cartelle = {"exp", "bck", "remoto"}.Select(Function(c) Directory.CreateDirectory(Path.Combine(_dati, c)).FullName).ToArray()
        ScriviRisposte("ZALVONOR_SETTINGS_SP_GET", Tabella("VENDITE_PATH_EXP|VENDITE_PATH_BCK|VENDITE_PATH_REMOTO|mailSmtp|mailMittente|mailUsr|mailPwd|mailDestinatario|mailBcc",
                                                           """" & String.Join(""",""", cartelle) & """,""127.0.0.1"",""cassa@negozio.it"",""cassa"",""segreta"",""sede@negozio.it"","""""),
                       "ZALVONOR_SP_EXPORT_BASE", "{""output"":{""@UNIVOCO_SC_FINE"":42}}",
                       "ZALVONOR_SP_EXPORT_VENDITE", "{""error"":""Timeout expired""}",
                       "ZALVONOR_SETTINGS_SP_SAVE_CHECKPOINT", "{""output"":{""@ESITO"":true}}")
        Dim messaggi = Programma(Function(principale, n)
                                     principale.A012_Scontrino1.CTRLREMOTO_Registratore()
                                     Return False
                                 End Function,
                                 Sub(f)
                                     If TypeOf f Is B014_FunzioniDispositivi Then
                                         CType(f, B014_FunzioniDispositivi)._bnChiusuraFiscale.PerformClick()
                                         f.Close()
                                     End If
                                 End Sub, impostazioni:={"//ZALVONOR_MODE_Export_Sell_Enable", "True"})
        Assert.Equal({"Errore nell'esportazione delle dati, contattare l'assistenza."}, messaggi.ToArray())
        Assert.Single(Chiamate("ZALVONOR_SP_EXPORT_VENDITE"))
        Assert.Empty(Chiamate("ZALVONOR_SETTINGS_SP_SAVE_CHECKPOINT"))
        Assert.Empty(cartelle.SelectMany(Function(c) Directory.GetFiles(c)))
    End Sub

End Class
