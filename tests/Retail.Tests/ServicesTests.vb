Imports System.Data
Imports System.IO
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' Jobs 23 and 24 in the running program: the start behind the licence check
''' (mainModule.AvvioApplicazione) on a copy of the install root, the login through A005, then
''' the main window's own console button and web update timer, and the register functions (B014)
''' that send the mail and the takings exports. stubs/SqlServerStandIn answers from a data folder
''' of the test's own; the outside services are stubs/DeviceStandIns (modes ftp, smtp, export).
''' </summary>
Public Class ServicesTests
    Inherits Banco

    Public Sub New()
        Installa()
    End Sub

    ''' <summary>Starts stubs/DeviceStandIns in the mode given, its journal in the data folder, once ready; returns its port.</summary>
    Private Function Servizio(ByVal modo As String, Optional ByVal porta As String = "0", Optional ByVal opzioni As String = "") As Integer
        Dim riga As String = AvviaStandInDispositivo(modo, Giornale(modo), opzioni, porta), numero As Integer
        Integer.TryParse(riga.Substring(riga.LastIndexOf(":"c) + 1), numero)
        Return numero
    End Function

    Private Function Giornale(ByVal modo As String) As String
        Return Path.Combine(_dati, modo & "-journal.jsonl")
    End Function

    ''' <summary>
    ''' Runs the program (Programma) with the settings given (XPath, value): the main window's register
    ''' key (an empty bill) opens the register functions (B014), whose button given is clicked, then B014 closes.
    ''' </summary>
    Private Function FunzioniDispositivi(ByVal impostazioni As String(), ByVal pulsante As Func(Of B014_FunzioniDispositivi, Button)) As List(Of String)
        Dim fatto As Boolean = False
        Return Programma(ApriEAttendi(Sub(principale) principale.A012_Scontrino1.CTRLREMOTO_Registratore(), Function() fatto),
                         Sub(f)
                             If TypeOf f Is B014_FunzioniDispositivi Then
                                 pulsante(CType(f, B014_FunzioniDispositivi)).PerformClick()
                                 f.Close()
                                 fatto = True
                             End If
                         End Sub, impostazioni:=impostazioni)
    End Function

    ''' <summary>
    ''' Job 23, the beach console (Z030 SELRILIA, a panel of the main window): with the PLAYA module
    ''' licensed and EXCELSIOR off, the main window's X02 button hides the sales panel and shows the
    ''' console, which loads today's map (today 00:00 to tomorrow 00:00, the objects' state as of
    ''' today) from Z1_SELRILIA_MAP_SELECT_BY_DAL_AL: the umbrella of the answer is put on the map
    ''' with its number.
    ''' </summary>
    ''' <summary>
    ''' Without the PLAYA module licensed the X02 button only says so: the console stays closed and
    ''' no map is asked for.
    ''' </summary>
    <Fact>
    Public Sub Selrilia_SenzaModuloPlaya_LaConsoleRestaChiusa()
        Dim chiusa As Boolean = False
        Dim messaggi As List(Of String) = Programma(Function(principale, n)
                                                        principale._pbp_X02_ClickPlus(principale._pbp_X02, EventArgs.Empty, False)
                                                        chiusa = Not principale._panSELRILIAConsole.Visible
                                                        Return False
                                                    End Function, impostazioni:={"//EXCELSIOR_State", "False"})
        Assert.Equal({Localizzazione._DG("88880602") & vbNewLine & Localizzazione._DG("88880603") & vbNewLine & Localizzazione._DG("88880604")}, messaggi.ToArray())
        Assert.True(chiusa)
        Assert.Empty(Chiamate("Z1_SELRILIA_MAP_SELECT_BY_DAL_AL"))
    End Sub

    ''' <summary>
    ''' Answers the web update's configuration (the FTP server started on the folder ftp of the data
    ''' folder, the local folder given, the operator given), starts the program with WEBUPDATE_Enabled
    ''' and, once the main window shows, says whether its timer runs and raises its first tick (due a
    ''' minute after the start). Returns the texts of the message boxes.
    ''' </summary>
    Private Function WebUpdate(ByVal locale As String, ByVal operatore As String, ByRef acceso As Boolean) As List(Of String)
        Dim stato As Boolean
        Dim porta As Integer = Servizio("ftp", "0", "--root """ & Path.Combine(_dati, "ftp") & """")
        ScriviRisposte("SP_ESERCENTE_CARICADATI", SweepdocTests.Esercente("E01"),
                       "SP_AGGTAB2016_MANAGE_CFG_SELECT", Tabella("ID:int", "1"),
                       "SELECT.AGGTAB2016_CFG", Tabella("N:int", "1"),
                       "SP_AGGTAB2016_FILES_INSERT_DISTINCT", "{""output"":{""@INSERITO"":true}}")
        For Each impostazione As String() In {({"pathFileAggiornamenti", locale}), ({"extFileAggiornamenti", ".dat"}), ({"prefxFileINSERT", "INS"}), ({"prefxFileUPDATE", "AGG"}),
                                              ({"prefxFileSCRIPT", "SCR"}), ({"ftpHost", "ftp://127.0.0.1:" & porta}), ({"ftpHostDir", "/aggiornamenti/"}), ({"ftpUid", "negozio"}),
                                              ({"ftpDownloadPath", locale}), ({"codiceOperatoreDB", operatore})}
            ScriviRisposte("SP_AGGTAB2016_CONFIGS_GET@DESCRITTIVO=" & impostazione(0), Tabella("VALORE", """" & impostazione(1).Replace("\", "\\") & """"))
        Next
        Guardian._HandycapProgramma = False
        Dim messaggi As List(Of String)
        Try
            messaggi = Programma(Function(principale, n)
                                     stato = principale._timerWEBUPDATE.Enabled
                                     ' its first tick (a minute after the start)
                                     If stato Then Chiama(principale, "_timerWEBUPDATE_Tick", principale._timerWEBUPDATE, EventArgs.Empty)
                                     Return False
                                 End Function, impostazioni:={"//WEBUPDATE_Enabled", "True"})
        Finally
            Guardian._HandycapProgramma = True
        End Try
        acceso = stato
        Return messaggi
    End Function

    ''' <summary>
    ''' Job 24, the web update: with WEBUPDATE_Enabled the main window starts its service at once
    ''' (configuration read for this till's caller key, timer on); its timer's tick lists the
    ''' update folder on the FTP server, takes the .dat file it has not taken yet (the database says
    ''' so), downloads it, then reads it from the local folder and stages its articles on the database.
    ''' </summary>
    <Fact>
    Public Sub WebUpdate_IlTimerScaricaDallFtpEPreparaGliArticoli()
        Dim remota As String = Path.Combine(_dati, "ftp", "aggiornamenti")
        Directory.CreateDirectory(remota)
        Dim articoli As New DataTable("ARTICOLI")
        For Each c As String In {"ID:Int64", "DATA_INSERIMENTO:DateTime", "AAMS", "DENOMINAZIONE", "PREZZO:Decimal", "PESO:Decimal", "BARCODE_ARTICOLO", "BARCODE_CONFEZIONE",
                                 "ARTICOLI_IN_CONFEZIONE:Decimal", "ID_GRUPPO:Int32", "PREZZOACQ:Decimal", "USA_PREZZOACQ:Boolean"}
            articoli.Columns.Add(c.Split(":"c)(0), Type.GetType("System." & If(c.Contains(":"), c.Split(":"c)(1), "String")))
        Next
        articoli.Rows.Add(41, New Date(2026, 12, 1), "AAMS41", "SIGARETTE BLU", 5.5D, 0.02D, "8000041", "8000410", 10D, 3, 4.8D, True)
        articoli.WriteXml(Path.Combine(remota, "INS_0001.dat"), XmlWriteMode.WriteSchema)
        File.WriteAllText(Path.Combine(remota, "leggimi.txt"), "non un aggiornamento")
        Dim locale As String = Path.Combine(_dati, "scaricati") & Path.DirectorySeparatorChar
        Dim acceso As Boolean
        Dim messaggi As List(Of String) = WebUpdate(locale, "OP001", acceso)
        Assert.Empty(messaggi)
        Assert.True(acceso)
        ' the caller key: the till, the default merchant's code, fiscal code and company
        Dim chiave As String = AppParameters.Postazione & "§01234567890§§001"
        Assert.All(Chiamate("SP_AGGTAB2016_CONFIGS_GET").Where(Function(c) Not c.Contains("codiceOperatoreDB")), Sub(c) Assert.Equal("""" & chiave & """", Valore(c, "@CHIAMANTE")))
        Dim ftp As String = File.ReadAllText(Giornale("ftp"))
        Assert.Contains("RETR aggiornamenti/INS_0001.dat", ftp)
        Assert.DoesNotContain("RETR aggiornamenti/leggimi.txt", ftp)
        Assert.Equal("""INS_0001.dat""", Valore(Chiamate("SP_AGGTAB2016_FILES_INSERT_DISTINCT").Single(), "@NOMEFILE"))
        Dim articolo As String = Chiamate("SP_AGGTAB2016_INS_AGG_SCR_INSERT").Single()
        Assert.Equal("""SIGARETTE BLU""", Valore(articolo, "@DENOMINAZIONE"))
        Assert.Equal("""INS""", Valore(articolo, "@TIPORECORD_IAS"))
        Assert.Equal("41", Valore(articolo, "@IDRECORD_IAS"))
        ' the file taken is kept renamed, so that it is not staged again
        Assert.Single(Directory.GetFiles(locale, "INS_0001_*.sto"))
    End Sub

    ''' <summary>
    ''' The web update without its operator (codiceOperatoreDB, read outside any caller key): the start
    ''' says that the service will not start and leaves its timer off; nothing reaches the FTP server.
    ''' </summary>
    <Fact>
    Public Sub WebUpdate_SenzaOperatore_IlServizioNonParte()
        Dim acceso As Boolean = True
        Dim messaggi As List(Of String) = WebUpdate(Path.Combine(_dati, "scaricati") & Path.DirectorySeparatorChar, "", acceso)
        Assert.Equal({"Impossibile recuperare operatore, il servizio non verrà avviato."}, messaggi.ToArray())
        Assert.False(acceso)
        Assert.False(File.Exists(Giornale("ftp")))
        Assert.Empty(Chiamate("SP_AGGTAB2016_FILES_INSERT_DISTINCT"))
    End Sub

    ''' <summary>
    ''' B014's non-fiscal reading (N.F.) with EXP_CORRISPETTIVI on and a type 3 export row whose receiver
    ''' address is <paramref name="schema"/> followed by the export stand-in's; returns the messages shown.
    ''' </summary>
    Private Function LetturaNonFiscaleConEsportazione(schema As String) As List(Of String)
        Dim porta As Integer = Servizio("export")
        ScriviRisposte("SP_REGISTRATORI_MISCONF_POSTAZIONE_RAPPORTI", Stampante())
        ScriviRisposte("SP_EXPORT_CORRISPETTIVI", Tabella("TIPO_EXP:tinyint|PERCORSO|PERCORSOBCK|NOMEFILE|CATEGORIA_TABACCHI|CATEGORIA_GRATTAVINCI|CODPOSTAZIONEABILITATA",
                                                          "3,""" & schema & "127.0.0.1:" & porta & "/corrispettivi"","""","""","""","""","""""))
        Guardian._HandycapProgramma = False
        Try
            Return FunzioniDispositivi({"//EXP_CORRISPETTIVI", "SI"}, Function(b014) b014._bnNonFiscale)
        Finally
            Guardian._HandycapProgramma = True
        End Try
    End Function

    ''' <summary>
    ''' Job 24, the takings export: the main window's register key (an empty bill) opens the register
    ''' functions (B014); with EXP_CORRISPETTIVI on and a type 3 export row, the non-fiscal reading
    ''' (N.F.) sends the X report to the printer and then posts the takings file, named after the
    ''' time B014 opened and the till, to the export receiver (stubs/DeviceStandIns export mode).
    ''' </summary>
    <Fact>
    Public Sub Corrispettivi_LaLetturaNonFiscaleDiB014LiInviaAlRicevitore()
        Assert.Empty(LetturaNonFiscaleConEsportazione(""))
        Dim inviato As String = File.ReadAllLines(Giornale("export")).Single()
        Dim nome As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(inviato, "filename=\\""(\d{4})(\d\d)(\d\d)(\d\d)(\d\d)(\d\d)_CASSA01\.csv\\""")
        Assert.True(nome.Success, inviato)
        ' the file holds the till and the same time, written dd/MM/yyyy HH:mm:ss
        Assert.Contains("CASSA01;" & nome.Groups(3).Value & "/" & nome.Groups(2).Value & "/" & nome.Groups(1).Value & " " & nome.Groups(4).Value & ":" & nome.Groups(5).Value & ":" & nome.Groups(6).Value & ";", inviato)
    End Sub

    ''' <summary>
    ''' Job 24, the takings export to a receiver whose address is written with its scheme in capitals
    ''' (HTTP://...): B014's non-fiscal reading posts the takings file to it all the same.
    ''' </summary>
    <Fact>
    Public Sub Corrispettivi_IndirizzoConLoSchemaInMaiuscolo_LiInviaAlRicevitore()
        Assert.Empty(LetturaNonFiscaleConEsportazione("HTTP://"))
        Assert.Contains("_CASSA01.csv", File.ReadAllLines(Giornale("export")).Single())
    End Sub

    ''' <summary>
    ''' The test screen's post (X000_TEST.CallPostMethod, as its test button calls it with an e-mail
    ''' and password) to an address written without a scheme, and to one written with https://:
    ''' each reaches the server as the opening of a TLS connection (a handshake record, 0x16).
    ''' </summary>
    <Fact>
    Public Sub Test_IlPostDelloSchermoDiProvaApreUnaConnessioneTls()
        Dim ascolto As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        ascolto.Start()
        Dim porta As Integer = CType(ascolto.LocalEndpoint, Net.IPEndPoint).Port
        Dim primi As New List(Of String)
        Try
            Esegui(Sub()
                       Using form As New X000_TEST(Nothing, Nothing, 0D, 0D)
                           Dim posta = GetType(X000_TEST).GetMethod("CallPostMethod", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                           For Each indirizzo As String In {"127.0.0.1:" & porta & "/selrilia/post", "https://127.0.0.1:" & porta & "/selrilia/post"}
                               ' the first byte the server receives, read on its own thread while the post waits
                               Dim primo = Threading.Tasks.Task.Run(Function()
                                                                         If Not ascolto.Server.Poll(15000000, Net.Sockets.SelectMode.SelectRead) Then Return "nessuna connessione"
                                                                         Using cliente = ascolto.AcceptTcpClient()
                                                                             Return cliente.GetStream().ReadByte().ToString("x2")
                                                                         End Using
                                                                     End Function)
                               posta.Invoke(form, {indirizzo, "email=utente@servizio-cloud.example&password=segreta"})
                               primi.Add(primo.Result)
                           Next
                       End Using
                   End Sub)
        Finally
            ascolto.Stop()
        End Try
        Assert.Equal({"16", "16"}, primi.ToArray())
    End Sub

    ''' <summary>
    ''' Job 24, the mail: with CHIUSURE_FISCALI_send_mail on, the fiscal close (C.F.) of the register
    ''' functions (B014, from the main window's register key) stores the closure, prints the simple
    ''' report and mails it, one line of the body per report row, to each recipient of the mail
    ''' settings, through the SMTP server they name (stubs/DeviceStandIns smtp mode, port 25).
    ''' </summary>
    <Fact>
    Public Sub Mail_LaChiusuraFiscaleDiB014InviaIlRapporto()
        Servizio("smtp", "25")
        ScriviRisposte("SP_REGISTRATORI_MISCONF_POSTAZIONE_RAPPORTI", Stampante())
        ScriviRisposte("SP_IMPOSTAZIONI_SELECT", Tabella("CHECK_CNF_SEMPLIFICATA:bit|CHECK_CNF_ORDINARIA:bit|CHECK_CF_SEMPLIFICATA:bit|CHECK_CF_ORDINARIA:bit|VENDITALIBERAREPARTI_BLOCCATA:bit|VISUALIZZA_ARTICOLI_DISPLAY:bit|VISUALIZZA_SUBTOTALE_DISPLAY:bit|TIPO_FILTRO_CF:tinyint|TIPO_FILTRO_CNF_CF:tinyint",
                                                         "false,false,true,false,false,false,false,0,0"),
                       "SP_REGISTRATORI_RAPPORTO_OPERATORE_PER_DATA_RED", Tabella("RIGA", """CONTANTI 12,50""", """TOTALE 12,50"""),
                       "SP_CHIUSURE_FISCALE_LOAD_DATI_MAIL", Tabella("SMTP|MITTENTE|USR|PWD|DESTINATARIO|OGGETTO", """127.0.0.1"",""cassa@negozio.it"",""cassa"",""segreta"",""titolare@negozio.it"",""Chiusura fiscale"""))
        Guardian._HandycapProgramma = False
        Dim messaggi As List(Of String)
        Try
            messaggi = FunzioniDispositivi({"//CHIUSURE_FISCALI_send_mail", "True"}, Function(b014) b014._bnChiusuraFiscale)
        Finally
            Guardian._HandycapProgramma = True
        End Try
        Assert.Equal({"Mail Inviata Correttamente."}, messaggi.ToArray())
        Assert.Equal("""" & Operatore._codice & """", Valore(Chiamate("SP_INSERT_CHIUSUREFISCALI").Single(), "@CODOPERATORE"))
        Dim posta As String = File.ReadAllText(Giornale("smtp"))
        Assert.Contains("titolare@negozio.it", posta)
        Assert.Contains("Chiusura fiscale", posta)
        Assert.Contains("<td width=\""20%\"">CONTANTI 12,50</td><br><td width=\""20%\"">TOTALE 12,50</td><br>", posta)
    End Sub

    ''' <summary>
    ''' Job 6, the fiscal close (C.F.) of the register functions (B014, from the main window's register
    ''' key) with the till's printer failing Plancia's check (a system printer the machine doesn't
    ''' list): the error is shown and no closure is stored.
    ''' </summary>
    <Fact>
    Public Sub ChiusuraFiscaleDiB014_RegistratoreInErrore_NonLaRegistra()
        ScriviRisposte("SP_REGISTRATORI_MISCONF_POSTAZIONE", Tabella("PORTA:int|MISURATORE|BAUD:int|PARITA|DATO:int|STOP:int|FLUSSO:int|PERCORSO|RULLO:int|DISPLAYSIZE:int|DISPLAYRIGHE:int",
                                                                     "1,""STAMPANTE DI SISTEMA"",9600,""0"",8,1,0,""CASSA99"",0,20,2").Replace("]}]}", "]}],""output"":{""@MINRULLO"":0}}"),
                       "SP_REGISTRATORI_MISCONF_POSTAZIONE_RAPPORTI", Tabella("PORTA:int|MISURATORE"))
        Dim messaggi As List(Of String) = FunzioniDispositivi(Nothing, Function(b014) b014._bnChiusuraFiscale)
        Assert.Equal({"Stampante di sistema non presente."}, messaggi.ToArray())
        Assert.Empty(Chiamate("SP_INSERT_CHIUSUREFISCALI"))
        Assert.Empty(Chiamate("SP_INSERT_CHIUSUREFISCALI_GLOBALE"))
    End Sub

    ''' <summary>
    ''' The stand-in's answer to both of Queen's reads of the bookings' table (it keeps no tables):
    ''' the next number (the first column of the first row) and the booking just written, today's.
    ''' </summary>
    Private Shared Function Prenotazione() As String
        Dim oggi As String = Date.Today.ToString("yyyy-MM-dd HH:mm:ss"), domani As String = Date.Today.AddDays(1).ToString("yyyy-MM-dd HH:mm:ss")
        Return Tabella("ID:int|AUX|DEFAULTVALUE:bit|STATICO:bit|UTENTE|CREATEDON:datetime|LASTMODIFIED:datetime|ELIMINATO:bit|DAL:datetime|AL:datetime|STATO:int|PAGATO:int|ACCONTO:int|NOTE|CODSCONTRINO|CODCLIENTE|DENOMINAZIONE|IDPACCHETTO|IDCONVENZIONE",
                       "7,""CASSA01"",false,false,"""",""" & oggi & """,""" & oggi & """,false,""" & oggi & """,""" & domani & """,4,0,0,""Nessuna"","""",""CLIGEN"",""Pren. cliente"","""",""""")
    End Function

    <Fact>
    Public Sub Selrilia_IlPulsanteX02MostraLaSpiaggiaDiOggi()
        ScriviRisposte("Z1_SELRILIA_MAP_SELECT_BY_DAL_AL", Tabella("ID_OBJ|ID_OBJ_TYPE:smallint|OBJ_STATE:smallint|Z_ORDER:smallint|POS_X:int|POS_Y:int|TESTO_1|TESTO_2|TESTO_3|IDIMPEGNO|PAGATO:bit|DENOMINAZIONE",
                                                                   """OMB105"",1,0,0,5,10,""105"","""","""","""",false,"""""))
        ' the bookings' fields (Queen reads a table's columns from sys.columns): dates 61, numbers 56, texts 231
        ScriviRisposte("SELECT.columns", Tabella("name:nvarchar(128)|system_type_id:tinyint",
                                                 """DAL"",61", """AL"",61", """STATO"",56", """PAGATO"",56", """ACCONTO"",56", """NOTE"",231", """CODSCONTRINO"",231", """CODCLIENTE"",231", """DENOMINAZIONE"",231", """IDPACCHETTO"",231", """IDCONVENZIONE"",231"))
        ScriviRisposte("Z1_SELRILIA_IMPEGNI_GET_CODE_CLIENTE_GENERICO", "{""output"":{""@CODE"":""CLIGEN""}}",
                       "Z1_SELRILIA_IMPEGNI_GET_PAGATO", "{""output"":{""@PAGATO"":false}}",
                       "Z0_QUEEN_RESERVED_SP_DEFAULT_ON_INSERT", "{""output"":{""@DEFAULTVALUE"":false}}",
                       "SELECT.Z1_SELRILIA_IMPEGNI", Prenotazione())
        Guardian._Mod_PLAYA = True
        Dim ombrellone As String = Nothing, messaggi As List(Of String)
        Try
            messaggi = Programma(Function(principale, n)
                                     If n = 1 Then
                                         principale._pbp_X02_ClickPlus(principale._pbp_X02, EventArgs.Empty, False)
                                         Return True
                                     End If
                                     Dim console As Z030_SELRILIA_Console = principale._panSELRILIAConsole
                                     Dim sprite = console._PE._MIEISPRITES.FirstOrDefault(Function(s) s IsNot Nothing AndAlso s._ID_OBJ = "OMB105")
                                     ombrellone = If(sprite Is Nothing, "", sprite._Testo_1) & If(console.Visible, "", " (hidden)")
                                     Return False
                                 End Function, impostazioni:={"//EXCELSIOR_State", "False"})
        Finally
            Guardian._Mod_PLAYA = False
        End Try
        Assert.Empty(messaggi)
        Assert.Equal("105", ombrellone)
        Dim mappa As String = Chiamate("Z1_SELRILIA_MAP_SELECT_BY_DAL_AL").Last()
        Assert.Equal("""" & Date.Today.ToString("yyyy-MM-dd") & " 00:00:00.000""", Valore(mappa, "@DAL"))
        Assert.Equal("""" & Date.Today.AddDays(1).ToString("yyyy-MM-dd") & " 00:00:00.000""", Valore(mappa, "@AL"))
        Assert.Equal("""" & Date.Today.ToString("yyyy-MM-dd") & " 00:00:00.000""", Valore(mappa, "@TODAY"))
    End Sub

    ''' <summary>
    ''' The console's MAPPA 2 button: the console switches to the second map and asks for it
    ''' (Z1_SELRILIA_MAP_SELECT_BY_DAL_AL with map 2), with no error shown.
    ''' </summary>
    <Fact>
    Public Sub Selrilia_IlPulsanteMappa2MostraLaSecondaMappa()
        ScriviRisposte("SELECT.columns", Tabella("name:nvarchar(128)|system_type_id:tinyint",
                                                 """DAL"",61", """AL"",61", """STATO"",56", """PAGATO"",56", """ACCONTO"",56", """NOTE"",231", """CODSCONTRINO"",231", """CODCLIENTE"",231", """DENOMINAZIONE"",231", """IDPACCHETTO"",231", """IDCONVENZIONE"",231"),
                       "Z1_SELRILIA_IMPEGNI_GET_CODE_CLIENTE_GENERICO", "{""output"":{""@CODE"":""CLIGEN""}}",
                       "Z1_SELRILIA_IMPEGNI_GET_PAGATO", "{""output"":{""@PAGATO"":false}}",
                       "Z0_QUEEN_RESERVED_SP_DEFAULT_ON_INSERT", "{""output"":{""@DEFAULTVALUE"":false}}",
                       "SELECT.Z1_SELRILIA_IMPEGNI", Prenotazione())
        Guardian._Mod_PLAYA = True
        Dim mappa As Integer, messaggi As List(Of String)
        Try
            messaggi = Programma(Function(principale, n)
                                     If n = 1 Then
                                         principale._pbp_X02_ClickPlus(principale._pbp_X02, EventArgs.Empty, False)
                                         Return True
                                     End If
                                     Dim console As Z030_SELRILIA_Console = principale._panSELRILIAConsole
                                     console._btn_SELRILIA_Mappa2.PerformClick()
                                     mappa = console._SELRILIA_ACTUAL_MAP
                                     Return False
                                 End Function, impostazioni:={"//EXCELSIOR_State", "False"})
        Finally
            Guardian._Mod_PLAYA = False
        End Try
        Assert.Empty(messaggi)
        Assert.Equal(2, mappa)
        Assert.Equal("2", Valore(Chiamate("Z1_SELRILIA_MAP_SELECT_BY_DAL_AL").Last(), "@ID_MAP"))
    End Sub

    ''' <summary>
    ''' The console's text for a booking with no item rows yet (Z1_SELRILIA_IMPEGNI_OGGETTI answers
    ''' none): the customer and the day, with no error shown.
    ''' </summary>
    <Fact>
    Public Sub Selrilia_InfoDiUnaPrenotazioneSenzaOggetti()
        ScriviRisposte("SELECT.columns", Tabella("name:nvarchar(128)|system_type_id:tinyint",
                                                 """DAL"",61", """AL"",61", """STATO"",56", """PAGATO"",56", """ACCONTO"",56", """NOTE"",231", """CODSCONTRINO"",231", """CODCLIENTE"",231", """DENOMINAZIONE"",231", """IDPACCHETTO"",231", """IDCONVENZIONE"",231"),
                       "Z1_SELRILIA_IMPEGNI_GET_CODE_CLIENTE_GENERICO", "{""output"":{""@CODE"":""CLIGEN""}}",
                       "Z1_SELRILIA_IMPEGNI_GET_PAGATO", "{""output"":{""@PAGATO"":false}}",
                       "Z0_QUEEN_RESERVED_SP_DEFAULT_ON_INSERT", "{""output"":{""@DEFAULTVALUE"":false}}",
                       "SELECT.Z1_SELRILIA_IMPEGNI", Prenotazione())
        Guardian._Mod_PLAYA = True
        Dim info As String = Nothing, messaggi As List(Of String)
        Try
            messaggi = Programma(Function(principale, n)
                                     If n = 1 Then
                                         principale._pbp_X02_ClickPlus(principale._pbp_X02, EventArgs.Empty, False)
                                         Return True
                                     End If
                                     info = CStr(Chiama(principale._panSELRILIAConsole, "IMPEGNO_GetInfoByID", "7"))
                                     Return False
                                 End Function, impostazioni:={"//EXCELSIOR_State", "False"})
        Finally
            Guardian._Mod_PLAYA = False
        End Try
        Assert.Empty(messaggi)
        Assert.Equal("Pren. cliente PER IL " & Date.Today.ToString("dd\/MM\/yyyy") & vbCrLf, info)
    End Sub

End Class
