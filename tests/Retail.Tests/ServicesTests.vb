Imports System.Data
Imports System.Diagnostics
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

    Private ReadOnly _servizi As New List(Of Process)

    Public Sub New()
        Installa()
    End Sub

    Public Overrides Sub Dispose()
        For Each p As Process In _servizi
            If Not p.HasExited Then p.Kill()
            p.Dispose()
        Next
        MyBase.Dispose()
    End Sub

    ''' <summary>Starts stubs/DeviceStandIns in the mode given, its journal in the data folder, once ready; returns its port.</summary>
    Private Function Servizio(ByVal modo As String, Optional ByVal porta As String = "0", Optional ByVal opzioni As String = "") As Integer
        Dim exe As String = Path.Combine(Radice("stubs/DeviceStandIns/bin/Debug/DeviceStandIns.exe"), "stubs", "DeviceStandIns", "bin", "Debug", "DeviceStandIns.exe")
        Dim p As Process = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & modo & " " & porta & " """ & Giornale(modo) & """ " & opzioni) With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        _servizi.Add(p)
        Dim riga As String = p.StandardOutput.ReadLine(), numero As Integer
        Integer.TryParse(riga.Substring(riga.LastIndexOf(":"c) + 1), numero)
        Return numero
    End Function

    Private Function Giornale(ByVal modo As String) As String
        Return Path.Combine(_dati, modo & "-journal.jsonl")
    End Function

    ''' <summary>
    ''' Runs the program (Programma) with the settings given (XPath, value); the main window is
    ''' handed to pilota at every step until it returns True.
    ''' </summary>
    Private Overloads Function Programma(ByVal impostazioni As String(), ByVal pilota As Func(Of A010_Principale, Boolean), Optional ByVal altre As Action(Of Form) = Nothing) As List(Of String)
        Return Programma(Function(principale, n) Not pilota(principale), altre, impostazioni:=impostazioni)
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
        Dim cliccato As Boolean = False, fatto As Boolean = False, chiusa As Boolean = False
        Dim messaggi As List(Of String) = Programma({"//EXCELSIOR_State", "False"},
                                                    Function(principale)
                                                        If Not cliccato Then
                                                            cliccato = True
                                                            principale.BeginInvoke(New Action(Sub()
                                                                                                  principale._pbp_X02_ClickPlus(principale._pbp_X02, EventArgs.Empty, False)
                                                                                                  chiusa = Not principale._panSELRILIAConsole.Visible
                                                                                                  fatto = True
                                                                                              End Sub))
                                                        End If
                                                        Return fatto
                                                    End Function)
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
                       "SP_AGGTAB2016_MANAGE_CFG_SELECT", "{""results"":[{""columns"":[""ID:int""],""rows"":[[1]]}]}",
                       "SELECT.AGGTAB2016_CFG", "{""results"":[{""columns"":[""N:int""],""rows"":[[1]]}]}",
                       "SP_AGGTAB2016_FILES_INSERT_DISTINCT", "{""output"":{""@INSERITO"":true}}")
        For Each impostazione As String() In {({"pathFileAggiornamenti", locale}), ({"extFileAggiornamenti", ".dat"}), ({"prefxFileINSERT", "INS"}), ({"prefxFileUPDATE", "AGG"}),
                                              ({"prefxFileSCRIPT", "SCR"}), ({"ftpHost", "ftp://127.0.0.1:" & porta}), ({"ftpHostDir", "/aggiornamenti/"}), ({"ftpUid", "negozio"}),
                                              ({"ftpDownloadPath", locale}), ({"codiceOperatoreDB", operatore})}
            ScriviRisposte("SP_AGGTAB2016_CONFIGS_GET@DESCRITTIVO=" & impostazione(0), "{""results"":[{""columns"":[""VALORE""],""rows"":[[""" & impostazione(1).Replace("\", "\\") & """]]}]}")
        Next
        Guardian._HandycapProgramma = False
        Dim avviato As Boolean = False, fatto As Boolean = False, messaggi As List(Of String)
        Try
            messaggi = Programma({"//WEBUPDATE_Enabled", "True"},
                                 Function(principale)
                                     If Not avviato Then
                                         avviato = True
                                         stato = principale._timerWEBUPDATE.Enabled
                                         If Not stato Then Return True
                                         ' its first tick (a minute after the start)
                                         principale.BeginInvoke(New Action(Sub()
                                                                               Chiama(principale, "_timerWEBUPDATE_Tick", principale._timerWEBUPDATE, EventArgs.Empty)
                                                                               fatto = True
                                                                           End Sub))
                                     End If
                                     Return fatto
                                 End Function)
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
    ''' Job 24, the takings export: the main window's register key (an empty bill) opens the register
    ''' functions (B014); with EXP_CORRISPETTIVI on and a type 3 export row, the non-fiscal reading
    ''' (N.F.) sends the X report to the printer and then posts the takings file, named after the
    ''' time B014 opened and the till, to the export receiver (stubs/DeviceStandIns export mode).
    ''' </summary>
    <Fact>
    Public Sub Corrispettivi_LaLetturaNonFiscaleDiB014LiInviaAlRicevitore()
        Dim porta As Integer = Servizio("export")
        ScriviRisposte("SP_REGISTRATORI_MISCONF_POSTAZIONE_RAPPORTI", Stampante())
        ScriviRisposte("SP_EXPORT_CORRISPETTIVI", "{""results"":[{""columns"":[""TIPO_EXP:tinyint"",""PERCORSO"",""PERCORSOBCK"",""NOMEFILE"",""CATEGORIA_TABACCHI"",""CATEGORIA_GRATTAVINCI"",""CODPOSTAZIONEABILITATA""]," &
                       """rows"":[[3,""127.0.0.1:" & porta & "/corrispettivi"","""","""","""","""",""""]]}]}")
        Guardian._HandycapProgramma = False
        Dim fatto As Boolean = False, aperto As Boolean = False, messaggi As List(Of String)
        Try
            messaggi = Programma({"//EXP_CORRISPETTIVI", "SI"},
                                 Function(principale)
                                     If Not aperto Then
                                         aperto = True
                                         principale.BeginInvoke(New Action(Sub()
                                                                               principale.A012_Scontrino1.CTRLREMOTO_Registratore()
                                                                               fatto = True
                                                                           End Sub))
                                     End If
                                     Return fatto
                                 End Function,
                                 Sub(f)
                                     If TypeOf f Is B014_FunzioniDispositivi AndAlso f.Tag Is Nothing Then
                                         f.Tag = "N.F."
                                         f.BeginInvoke(New Action(Sub()
                                                                      CType(f, B014_FunzioniDispositivi)._bnNonFiscale.PerformClick()
                                                                      f.Close()
                                                                  End Sub))
                                     End If
                                 End Sub)
        Finally
            Guardian._HandycapProgramma = True
        End Try
        Assert.Empty(messaggi)
        Dim inviato As String = File.ReadAllLines(Giornale("export")).Single()
        Dim nome As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(inviato, "filename=\\""(\d{4})(\d\d)(\d\d)(\d\d)(\d\d)(\d\d)_CASSA01\.csv\\""")
        Assert.True(nome.Success, inviato)
        ' the file holds the till and the same time, written dd/MM/yyyy HH:mm:ss
        Assert.Contains("CASSA01;" & nome.Groups(3).Value & "/" & nome.Groups(2).Value & "/" & nome.Groups(1).Value & " " & nome.Groups(4).Value & ":" & nome.Groups(5).Value & ":" & nome.Groups(6).Value & ";", inviato)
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
        ScriviRisposte("SP_IMPOSTAZIONI_SELECT", "{""results"":[{""columns"":[""CHECK_CNF_SEMPLIFICATA:bit"",""CHECK_CNF_ORDINARIA:bit"",""CHECK_CF_SEMPLIFICATA:bit"",""CHECK_CF_ORDINARIA:bit"",""VENDITALIBERAREPARTI_BLOCCATA:bit""," &
                       """VISUALIZZA_ARTICOLI_DISPLAY:bit"",""VISUALIZZA_SUBTOTALE_DISPLAY:bit"",""TIPO_FILTRO_CF:tinyint"",""TIPO_FILTRO_CNF_CF:tinyint""],""rows"":[[false,false,true,false,false,false,false,0,0]]}]}",
                       "SP_REGISTRATORI_RAPPORTO_OPERATORE_PER_DATA_RED", "{""results"":[{""columns"":[""RIGA""],""rows"":[[""CONTANTI 12,50""],[""TOTALE 12,50""]]}]}",
                       "SP_CHIUSURE_FISCALE_LOAD_DATI_MAIL", "{""results"":[{""columns"":[""SMTP"",""MITTENTE"",""USR"",""PWD"",""DESTINATARIO"",""OGGETTO""]," &
                       """rows"":[[""127.0.0.1"",""cassa@negozio.it"",""cassa"",""segreta"",""titolare@negozio.it"",""Chiusura fiscale""]]}]}")
        Guardian._HandycapProgramma = False
        Dim fatto As Boolean = False, aperto As Boolean = False, messaggi As List(Of String)
        Try
            messaggi = Programma({"//CHIUSURE_FISCALI_send_mail", "True"},
                                 Function(principale)
                                     If Not aperto Then
                                         aperto = True
                                         principale.BeginInvoke(New Action(Sub()
                                                                               principale.A012_Scontrino1.CTRLREMOTO_Registratore()
                                                                               fatto = True
                                                                           End Sub))
                                     End If
                                     Return fatto
                                 End Function,
                                 Sub(f)
                                     If TypeOf f Is B014_FunzioniDispositivi AndAlso f.Tag Is Nothing Then
                                         f.Tag = "C.F."
                                         f.BeginInvoke(New Action(Sub()
                                                                      CType(f, B014_FunzioniDispositivi)._bnChiusuraFiscale.PerformClick()
                                                                      f.Close()
                                                                  End Sub))
                                     End If
                                 End Sub)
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
    ''' Job 24, the sales export to the head office: with ZALVONOR_MODE_Export_Sell_Enable on, the
    ''' fiscal close of B014 first writes the sales the database lists since the last export into a
    ''' file of the company, keeps a copy, moves it to the remote folder and stores the checkpoint.
    ''' </summary>
    <Fact>
    Public Sub Vendite_LaChiusuraFiscaleDiB014LeSpostaNellaCartellaRemota()
        ScriviRisposte("SP_REGISTRATORI_MISCONF_POSTAZIONE_RAPPORTI", Stampante())
        Dim cartelle As String() = {"esporta", "copie", "remota"}.Select(Function(c) Path.Combine(_dati, c) & Path.DirectorySeparatorChar).ToArray()
        For Each c As String In cartelle
            Directory.CreateDirectory(c)
        Next
        Dim colonne As String() = ("AZIENDA C_F CODCLIENTE ANNO MESE GIORNO TIPODOC TIPONUMDOC NUMERO_SCONTRINO NUMERO_RIGA_SCONTRINO TIPONUMEROORDINE NUMEROORDINE NUMERO_RIGA_ORDINE ANNOORDINE " &
                                   "MESEORDINE GGORDINE RAG_SOC CV CM CC CS FLGFISC OP POS OPLAV CODCLIENTE_FAT CODICE_PRODOTTO UNITA QTA PREZZO_NETTO_VENDITA TIPOPREZZO TIPORIGA").Split(" "c)
        Dim valori As String() = ("001 C CLI1 2026 12 15 SC N 42 1 - 0 0 0 0 0 ROSSI 1 2 3 4 1 OP001 CASSA01 OP001 CLI1 A001 PZ 2 1.20 L V").Split(" "c)
        ScriviRisposte("ZALVONOR_SETTINGS_SP_GET", "{""results"":[{""columns"":[""VENDITE_PATH_EXP"",""VENDITE_PATH_BCK"",""VENDITE_PATH_REMOTO"",""mailSmtp"",""mailMittente"",""mailUsr"",""mailPwd"",""mailDestinatario"",""mailBcc""]," &
                       """rows"":[[""" & String.Join(""",""", cartelle) & ""","""","""","""","""","""",""""]]}]}",
                       "ZALVONOR_SP_EXPORT_BASE", "{""output"":{""@UNIVOCO_SC_FINE"":120}}",
                       "ZALVONOR_SP_EXPORT_VENDITE", "{""results"":[{""columns"":[""" & String.Join(""",""", colonne) & """],""rows"":[[""" & String.Join(""",""", valori) & """]]}]}",
                       "ZALVONOR_SETTINGS_SP_SAVE_CHECKPOINT", "{""output"":{""@ESITO"":true}}")
        Dim fatto As Boolean = False, aperto As Boolean = False
        Dim messaggi As List(Of String) = Programma({"//ZALVONOR_MODE_Export_Sell_Enable", "True"},
                                                    Function(principale)
                                                        If Not aperto Then
                                                            aperto = True
                                                            principale.BeginInvoke(New Action(Sub()
                                                                                                  principale.A012_Scontrino1.CTRLREMOTO_Registratore()
                                                                                                  fatto = True
                                                                                              End Sub))
                                                        End If
                                                        Return fatto
                                                    End Function,
                                                    Sub(f)
                                                        If TypeOf f Is B014_FunzioniDispositivi AndAlso f.Tag Is Nothing Then
                                                            f.Tag = "C.F."
                                                            f.BeginInvoke(New Action(Sub()
                                                                                         CType(f, B014_FunzioniDispositivi)._bnChiusuraFiscale.PerformClick()
                                                                                         f.Close()
                                                                                     End Sub))
                                                        End If
                                                    End Sub)
        Assert.Empty(messaggi)
        Dim spostato As String = Directory.GetFiles(cartelle(2)).Single()
        Assert.Matches("V_001_\d{4}_\d\d_\d\d_\d{9}\.CSV$", spostato)
        Assert.Equal(String.Join("|", valori), File.ReadAllText(spostato).TrimEnd())
        Assert.Empty(Directory.GetFiles(cartelle(0)))
        Assert.Equal("Bck_" & Path.GetFileName(spostato), Path.GetFileName(Directory.GetFiles(cartelle(1)).Single()))
        Assert.Equal("120", Valore(Chiamate("ZALVONOR_SETTINGS_SP_SAVE_CHECKPOINT").Single(), "@UNIVOCO"))
        Assert.Equal("""001""", Valore(Chiamate("ZALVONOR_SP_EXPORT_VENDITE").Single(), "@KEYAZ"))
    End Sub

    ''' <summary>
    ''' The stand-in's answer to both of Queen's reads of the bookings' table (it keeps no tables):
    ''' the next number (the first column of the first row) and the booking just written, today's.
    ''' </summary>
    Private Shared Function Prenotazione() As String
        Dim oggi As String = Date.Today.ToString("yyyy-MM-dd HH:mm:ss"), domani As String = Date.Today.AddDays(1).ToString("yyyy-MM-dd HH:mm:ss")
        Return "{""results"":[{""columns"":[""ID:int"",""AUX"",""DEFAULTVALUE:bit"",""STATICO:bit"",""UTENTE"",""CREATEDON:datetime"",""LASTMODIFIED:datetime"",""ELIMINATO:bit""," &
               """DAL:datetime"",""AL:datetime"",""STATO:int"",""PAGATO:int"",""ACCONTO:int"",""NOTE"",""CODSCONTRINO"",""CODCLIENTE"",""DENOMINAZIONE"",""IDPACCHETTO"",""IDCONVENZIONE""]," &
               """rows"":[[7,""CASSA01"",false,false,"""",""" & oggi & """,""" & oggi & """,false,""" & oggi & """,""" & domani & """,4,0,0,""Nessuna"","""",""CLIGEN"",""Pren. cliente"","""",""""]]}]}"
    End Function

    <Fact>
    Public Sub Selrilia_IlPulsanteX02MostraLaSpiaggiaDiOggi()
        ScriviRisposte("Z1_SELRILIA_MAP_SELECT_BY_DAL_AL", "{""results"":[{""columns"":[""ID_OBJ"",""ID_OBJ_TYPE:smallint"",""OBJ_STATE:smallint"",""Z_ORDER:smallint"",""POS_X:int"",""POS_Y:int"",""TESTO_1"",""TESTO_2"",""TESTO_3"",""IDIMPEGNO"",""PAGATO:bit"",""DENOMINAZIONE""]," &
                       """rows"":[[""OMB105"",1,0,0,5,10,""105"","""","""","""",false,""""]]}]}")
        ' the bookings' fields (Queen reads a table's columns from sys.columns): dates 61, numbers 56, texts 231
        ScriviRisposte("SELECT.columns", "{""results"":[{""columns"":[""name:nvarchar(128)"",""system_type_id:tinyint""],""rows"":[[""DAL"",61],[""AL"",61],[""STATO"",56],[""PAGATO"",56],[""ACCONTO"",56]," &
                       "[""NOTE"",231],[""CODSCONTRINO"",231],[""CODCLIENTE"",231],[""DENOMINAZIONE"",231],[""IDPACCHETTO"",231],[""IDCONVENZIONE"",231]]}]}")
        ScriviRisposte("Z1_SELRILIA_IMPEGNI_GET_CODE_CLIENTE_GENERICO", "{""output"":{""@CODE"":""CLIGEN""}}",
                       "Z1_SELRILIA_IMPEGNI_GET_PAGATO", "{""output"":{""@PAGATO"":false}}",
                       "Z0_QUEEN_RESERVED_SP_DEFAULT_ON_INSERT", "{""output"":{""@DEFAULTVALUE"":false}}",
                       "SELECT.Z1_SELRILIA_IMPEGNI", Prenotazione())
        Guardian._Mod_PLAYA = True
        Dim aperta As Boolean = False, ombrellone As String = Nothing, messaggi As List(Of String)
        Try
            messaggi = Programma({"//EXCELSIOR_State", "False"},
                                 Function(principale)
                                     If ombrellone Is Nothing Then
                                         ombrellone = ""
                                         principale.BeginInvoke(New Action(Sub()
                                                                               principale._pbp_X02_ClickPlus(principale._pbp_X02, EventArgs.Empty, False)
                                                                               aperta = True
                                                                           End Sub))
                                     End If
                                     If Not aperta Then Return False
                                     Dim console As Z030_SELRILIA_Console = principale._panSELRILIAConsole
                                     Dim sprite = console._PE._MIEISPRITES.FirstOrDefault(Function(s) s IsNot Nothing AndAlso s._ID_OBJ = "OMB105")
                                     ombrellone = If(sprite Is Nothing, "", sprite._Testo_1) & If(console.Visible, "", " (hidden)")
                                     Return True
                                 End Function)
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

End Class
