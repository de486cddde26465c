Imports System.IO
Imports Newtonsoft.Json.Linq
Imports Retail

''' <summary>
''' Each fiscal printer family and the customer displays from the running program (the
''' start behind the licence check, the login, the main window) with the device as the till's own
''' (SP_REGISTRATORI_MISCONF_POSTAZIONE): the bill closed on A012 as a receipt, the next bill (of
''' customer CLI001, ROSSI SRL) closed as the immediate invoice chosen on A130, and the fiscal close
''' (C.F.) of B014 from the main window's register key on the empty bill; the device's stand-in tells
''' what reached it.
''' </summary>
Public Class StampantiTests
    Inherits Banco

    ''' <summary>The one message box of the three jobs: the invoice's electronic file saved.</summary>
    Private Shared ReadOnly FatturaElettronica As String() = {"Fattura Elettronica generata correttamente," & vbCrLf & "il file XML sarà inviato come pianificato."}

    Private Const Colonne As String = "PORTA:int|MISURATORE|BAUD:int|PARITA|DATO:int|STOP:int|FLUSSO:int|PERCORSO|RULLO:int|DISPLAYSIZE:int|DISPLAYRIGHE:int"

    Public Sub New()
        Installa()
        Guardian._HandycapProgramma = False
        ' the invoice: the merchant E01 and the customer CLI001 with their addresses
        Dim esercente As JObject = JObject.Parse(SweepdocTests.Esercente("E01")), anagrafica As JObject = JObject.Parse(Cliente("ROSSI SRL"))
        Dim valori As Object() = {"FE_PATH_XML_FILE", _dati & Path.DirectorySeparatorChar, "DA_INDIRIZZO", "VIA ROMA", "DA_COMUNE", "ROMA", "DA_CAP", "00100", "DA_PROV", "RM",
                                  "PIVA", "01234567890", "VIA", "VIA MILANO", "NUMEROCIVICO", "5", "CODICECOMUNE", "F205", "CODICEDESTINATARIO", "ABC1234", "INORDINE", False, "NONINAUTOMATICO", False}
        For i As Integer = 0 To valori.Length - 1 Step 2
            For Each tabella As JObject In {esercente, anagrafica}
                Dim colonna As Integer = tabella("results")(0)("columns").Select(Function(c) CStr(c)).ToList().IndexOf(CStr(valori(i)))
                If colonna >= 0 Then tabella("results")(0)("rows")(0)(colonna) = JToken.FromObject(valori(i + 1))
            Next
        Next
        ScriviRisposte("SP_LISTINI_GET_CORRENTE", "{""output"":{""@codice"":""L1""}}",
                       "SP_GET_CODPAGAMENTO_DEFAULT", "{""output"":{""@CODPAGAMENTO"":""CON""}}",
                       "SP_AUTOINCID_SCONTRINI", "{""output"":{""@code"":""RET0000000000042""}}",
                       "SP_SELECT_TIPOLOGIAPAGAMENTO_BY_CODE", "{""output"":{""@value"":""CONTANTI""}}",
                       "SP_REGISTRATORI_GET_INC_PROGRESSIVO", "{""output"":{""@contatoreStorico"":42,""@contatoreGiornaliero"":7}}",
                       "SP_LEGGI_CONTO", Conto("", {"A001", "ACQUA NATURALE", "1", "1.50"}, {"A002", "CAFFE", "2", "1.20"}),
                       "SP_ESERCENTE_CARICADATI", esercente.ToString(),
                       "SP_SELECT_FULL_CLIENTE_FROM_CODICE", anagrafica.ToString(),
                       "SP_SELECT_COMUNE_FROM_CODICE", "{""output"":{""@value"":""MILANO""}}",
                       "SP_SELECT_DATI_COMUNE_FROM_CODICE@tipo=1", "{""output"":{""@value"":""MI""}}", "SP_SELECT_DATI_COMUNE_FROM_CODICE@tipo=2", "{""output"":{""@value"":""20100""}}",
                       "SP_ALIQUOTE_SELECT", Tabella("CODICE:int|DENOMINAZIONE", "27,""10%"""),
                       "SP_SELECT_NEXT_ID_FOR_FATTURE_EMESSE", "{""output"":{""@nextId"":8}}",
                       "SP_ADE_CHECK_CLIENTE", "{""output"":{""@result"":true}}",
                       "SP_REGISTRATORI_CHECK_EMISSIONE_FATTURA_POSSIBILE", "{""output"":{""@result"":true}}",
                       "SP_DOCUMENTI_VENDITA_DATI_RIEPILOGO_FROM_CONTO", "{""results"":[{""columns"":[""ALIQUOTAIVA"",""NATURA_IVA"",""IMPONIBILEIMPORTO"",""IMPOSTA"",""ARROTONDAMENTO"",""ESIGIBILITA"",""RIF_NORMATIVO""]," &
                           """rows"":[[""10.00"","""",""3.55"",""0.35"",""0.00"",""I"",""""]]}],""output"":{""@importoTotaleDocumento"":""3.90"",""@arrotondamento"":""0.00"",""@errCode"":0,""@importoTotalePagamento"":""3.90""}}",
                       "SP_DOCUMENTI_VENDITA_DETTAGLIO_LINEE_FROM_CONTO", Tabella("NUMEROLINEA|DESCRIZIONE|QUANTITA|PREZZOUNITARIO|VALSCMAG|PREZZOTOTALE|ALIQIVA|NATURA_IVA", """1"",""ACQUA NATURALE"",""1.00"",""1.36"","""",""1.36"",""10.00"",""""",
                                                                                 """2"",""CAFFE"",""2.00"",""1.09"","""",""2.18"",""10.00"","""""),
                       "SP_NEWDOCUMENTI_REG_DOCUMENTI_POSSIBILE", "{""output"":{""@esito"":true}}",
                       "SP_SELECT_PROGID_FATTURE_EMESSE", "{""output"":{""@progid"":88}}",
                       "SP_INSERT_FATTURE_EMESSE", "{""rowsAffected"":1,""output"":{""@code"":""DOC0000000000088""}}",
                       "SP_ADE_AUTOINCID_PROG_INVIO", "{""output"":{""@PROGINVIO"":""00043""}}",
                       "SP_ADE_INSERT_INFO_FILE", "{""output"":{""@univoco"":""UNI0000000000009""}}",
                       "SP_ADE_CONFERMA_INFO_FILE", "{""output"":{""@errCode"":1}}",
                       "SP_ADE_RETURN_CODE_PAGAMENTO_BELNEZA", "{""output"":{""@result"":""CON""}}")
    End Sub

    Public Overrides Sub Dispose()
        Guardian._HandycapProgramma = True
        MyBase.Dispose()
    End Sub

    ''' <summary>The till's devices (model, port, folder each) as SP_REGISTRATORI_MISCONF_POSTAZIONE gives them.</summary>
    Private Shared Function Dispositivi(ParamArray righe As String()) As String
        Return Tabella(Colonne, righe).Replace("]}]}", "]}],""output"":{""@MINRULLO"":0}}")
    End Function

    Private Shared Function Dispositivo(ByVal misuratore As String, ByVal porta As Integer, ByVal percorso As String) As String
        Return porta & ",""" & misuratore & """,9600,""0"",8,1,0,""" & percorso.Replace("\", "\\") & """,0,20,2"
    End Function

    ''' <summary>The serial stand-in on the line COM&lt;porta&gt; of the program's working folder, its journal COM&lt;porta&gt;.jsonl.</summary>
    Private Sub Linea(ByVal porta As Integer)
        AvviaStandInDispositivo("serial", Path.Combine(_dati, "COM" & porta & ".jsonl"), "", Path.Combine(_radice, "bin", "Retail", "COM" & porta))
    End Sub

    ''' <summary>
    ''' Runs the three jobs with the printer given (model, port, folder) as the till's only device, on
    ''' a bill of 1,50 water (department 1) and 2 x 1,20 coffee (department 2) paid 5,00 in cash.
    ''' Returns the message boxes' texts.
    ''' </summary>
    Private Function ScontrinoFatturaChiusura(ByVal misuratore As String, ByVal porta As Integer, ByVal percorso As String) As String()
        Dim riga As String = Dispositivo(misuratore, porta, percorso)
        Dim righe As String = Tabella(Colonne & "|VARIAZIONESUTOT:decimal(18,2)|TOTALESCONTRINO:decimal(18,2)|PAGTICKET:decimal(18,2)|PAGCREDITO:decimal(18,2)|PAGCONTANTE:decimal(18,2)|RESTOTICKET:decimal(18,2)|" &
                                      "SCONTRINOFINALE:bit|ANNULLORESO|REPARTO:int|DESCRIZIONE|PREZZO:decimal(18,2)|QUANTITA:decimal(18,3)|PRZQTA:decimal(18,2)|IVA:decimal(18,2)|VALORESCOMAG:decimal(18,2)|NONFISCALE:bit",
                                      riga & ",0,3.90,0,0,5.00,0,true,"""",1,""1" & "ACQUA NATURALE".PadLeft(34, "0"c) & """,1.50,1,1.50,10,0,false",
                                      riga & ",0,3.90,0,0,5.00,0,true,"""",2,""1" & "CAFFE".PadLeft(25, "0"c) & """,1.20,2,2.40,10,0,false")
        ScriviRisposte("SP_REGISTRATORI_MISCONF_POSTAZIONE", Dispositivi(riga), "SP_REGISTRATORI_MISCONF_POSTAZIONE_RAPPORTI", Tabella(Colonne),
                       "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_SCONTRINO", righe, "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_FATTURA", righe)
        Dim fatto As Boolean
        Programma(Function(principale, n)
                      Dim scontrino As A012_Scontrino = principale.A012_Scontrino1
                      Select Case n
                          Case 2
                              ScriviRisposte("SP_LEGGI_CONTO", Conto("CLI001", {"A001", "ACQUA NATURALE", "1", "1.50"}, {"A002", "CAFFE", "2", "1.20"}))
                          Case 3
                              ScriviRisposte("SP_LEGGI_CONTO", Conto(""))
                              scontrino.CaricaDatiContoAttivo(1)
                              scontrino.CTRLREMOTO_Registratore()
                      End Select
                      If n < 3 Then
                          scontrino.CaricaDatiContoAttivo(1)
                          scontrino._btnChiudiConto_Click(Nothing, Nothing)
                      End If
                      Return Not fatto
                  End Function,
                  Sub(f)
                      If TypeOf f Is A130_Documentistica Then
                          CType(f, A130_Documentistica)._rbFattImmediata.PerformClick()
                          CType(f, A130_Documentistica)._bnRegistra.PerformClick()
                      ElseIf TypeOf f Is B014_FunzioniDispositivi Then
                          CType(f, B014_FunzioniDispositivi)._bnChiusuraFiscale.PerformClick()
                          f.Close()
                          fatto = True
                      End If
                  End Sub)
        Return _messaggi.ToArray()
    End Function

    ''' <summary>
    ''' The fiscal printers fed with command files in a folder (stubs/DeviceStandIns "folder", which
    ''' takes each file as the printer's driver does; FPMate's replies in Output): the receipt, the
    ''' invoice and the Z report each reach the printer as the model's own commands. (DATAPROCESS's
    ''' driver writes no command for the Z report, an empty line only: its close is not looked for.)
    ''' </summary>
    <Theory>
    <InlineData("EPSON FPMATE", "", "printRecItem|1|CAFFE|2,000|1,20|2|1", "printNormal|1|1|ROSSI SRL", "printZReport|1")>
    <InlineData("RCH SWING", "", "=R1/$150/*1/(ACQUA NATURALE)", "=""/(ROSSI SRL", "=C3")>
    <InlineData("RCH GLOBE", "", "=R2/$120/*2.000/(CAFFE)", "=""/(PI 01234567890", "=C3")>
    <InlineData("DITRON ZIP", "", "VEND REP=2,QTY=2.000,PREZZO=1.20,DES='CAFFE'", "NOFIS RIGA='ROSSI SRL", "AZZGIO")>
    <InlineData("OLIVETTI PRT 100F", "", "1021;1;1;2;;;CAFFE;1,20;2,000", "112;ROSSI SRL", "1080;10")>
    <InlineData("MICRELEC EDIPOS", "§E", "3/S/CAFFE//2.000/1.20/2/10/", "7/1/1/ROSSI SRL", "x/7///")>
    <InlineData("DATAPROCESS", "", "1,20 X 2,00", "ROSSI SRL", "")>
    Public Sub StampanteACartella_ScontrinoFatturaEChiusura(ByVal misuratore As String, ByVal modello As String, ByVal scontrino As String, ByVal fattura As String, ByVal chiusura As String)
        Dim cartella As String = Path.Combine(_dati, "Stampante") & Path.DirectorySeparatorChar
        AvviaStandInDispositivo("folder", Path.Combine(_dati, "stampante.jsonl"), "--output """ & Path.Combine(_dati, "Output") & """ --ext Out", cartella)
        Assert.Equal(FatturaElettronica, ScontrinoFatturaChiusura(misuratore, 1, cartella & modello))
        For Each atteso As String In {scontrino, fattura, chiusura}
            Assert.Contains(atteso, Stampato(atteso, 1, Path.Combine(_dati, "stampante.jsonl")))
        Next
    End Sub

    ''' <summary>
    ''' The receipt number that A130 writes on a delivery note not yet collected, asked of the till's
    ''' printer (Plancia._NProssimoScontrino): FPMate's read-back through its command folder gives the
    ''' last receipt it took (none yet), KUBE F's receipt count asked on its link gives the next one.
    ''' </summary>
    <Theory>
    <InlineData("EPSON FPMATE", "0")>
    <InlineData("CUSTOM KUBE F", "1")>
    Public Sub ProssimoScontrino_NumeroChiestoAlMisuratore(ByVal misuratore As String, ByVal atteso As String)
        Dim cartella As String = Path.Combine(_dati, "Stampante") & Path.DirectorySeparatorChar
        AvviaStandInDispositivo("folder", Path.Combine(_dati, "stampante.jsonl"), "--output """ & Path.Combine(_dati, "Output") & """ --ext Out", cartella)
        Environment.SetEnvironmentVariable("CEF_STANDIN_LOG", Path.Combine(_dati, "cefdll.log"))
        Dim tabella As New DataTable()
        For Each colonna As String In (Colonne & "|VARIAZIONESUTOT|TOTALESCONTRINO|PAGTICKET|PAGCREDITO|PAGCONTANTE|RESTOTICKET|SCONTRINOFINALE").Split("|"c)
            tabella.Columns.Add(colonna.Split(":"c)(0))
        Next
        tabella.Rows.Add(3, misuratore, 9600, "0", 8, 1, 0, cartella, 0, 20, 2, 0, 0, 0, 0, 0, 0, True)
        Try
            Assert.Equal(atteso, Plancia._NProssimoScontrino(tabella))
        Finally
            Environment.SetEnvironmentVariable("CEF_STANDIN_LOG", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' FPMate's answer file held by its service for five seconds (open without sharing): the read-back
    ''' waits for it to be free, then reads it.
    ''' </summary>
    <Fact>
    Public Sub EpsonFpMate_RispostaTenutaDalServizio_LaLeggeQuandoLibera()
        Dim risposta As String = Path.Combine(_dati, "Scontrino_NSC.Out")
        File.WriteAllText(risposta, "LastNumSF=3")
        Dim servizio As New FileStream(risposta, FileMode.Open, FileAccess.Read, FileShare.None)
        Using rilascio As New Threading.Timer(Sub(s) servizio.Dispose(), Nothing, 5000, Threading.Timeout.Infinite)
            Dim lettore As StreamReader = Nothing
            Call New FIS_EPSONFPMATE().AttendiFileLibero(lettore, risposta)
            Using lettore
                Assert.Equal("LastNumSF=3", lettore.ReadToEnd())
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' An invoice (Plancia._Fattura) whose rows go to two printers (RCH GLOBE each, port 2 with 5,00
    ''' and port 1 with 2,50, each in a folder of its own): each document closes with its own total,
    ''' and each gives the customer's VAT number with one prefix.
    ''' </summary>
    <Fact>
    Public Sub Fattura_DuePorte_OgniDocumentoColSuoTotale()
        Dim tabella As New DataTable(), parlante As New DataTable()
        For Each colonna As String In (Colonne & "|VARIAZIONESUTOT|TOTALESCONTRINO|PAGTICKET|PAGCREDITO|PAGCONTANTE|RESTOTICKET|SCONTRINOFINALE|REPARTO|DESCRIZIONE|PREZZO|QUANTITA|PRZQTA|IVA|VALORESCOMAG").Split("|"c)
            tabella.Columns.Add(colonna.Split(":"c)(0))
        Next
        parlante.Columns.Add("RIGA")
        Dim giornali As New List(Of String)
        For Each porta As Integer In {1, 2}
            Dim cartella As String = Path.Combine(_dati, "Stampante" & porta) & Path.DirectorySeparatorChar
            giornali.Add(Path.Combine(_dati, "stampante" & porta & ".jsonl"))
            AvviaStandInDispositivo("folder", giornali.Last(), "--output """ & Path.Combine(_dati, "Output" & porta) & """ --ext Out", cartella)
            tabella.Rows.Add(porta, "RCH GLOBE", 9600, "0", 8, 1, 0, cartella, 0, 20, 2, 0, porta * 2.5D, 0, 0, 0, 0, True, 1, "1" & "ACQUA NATURALE".PadLeft(34, "0"c), porta * 2.5D, 1, porta * 2.5D, 10, 0)
        Next
        Plancia._Fattura(tabella, parlante, "01234567890", "", "ROSSI SRL", "VIA MILANO 5", "20100 MILANO", 8, "")
        For Each porta As Integer In {2, 1}
            Dim presi As String = Stampato("=c", 1, giornali(porta - 1))
            Assert.Contains(If(porta = 1, "2,50", "5,00"), presi)
            Assert.DoesNotContain(If(porta = 1, "5,00", "2,50"), presi)
            Assert.Contains("=""/(PI 01234567890 ", presi)
        Next
    End Sub

    ''' <summary>
    ''' The serial fiscal printers, each alone on its line (the stand-in's pseudo-terminal, echoing as
    ''' they do): the receipt, then the invoice (its non-fiscal document with the customer and the
    ''' total), then the Z report reach the line in that order as the printer's commands (RCH
    ''' MULTISERVIZIO through its POS for .NET service, model GLOBE).
    ''' </summary>
    <Theory>
    <InlineData("XONXOFF", 45, "", "Kc""ACQUA NATURALE""150H1R""CAFFE""240H2R""1,20 X 2,000""@500H1T", """ROSSI SRL                       ""@", """TOT.   DOC.         3,90        ""@", "Kz1F")>
    <InlineData("RCH MULTISERVIZIO", 47, "GLOBE", "=R1/$150/*1/(ACQUA NATURALE)" & vbCr & "=R2/$120/*2.000/(CAFFE)" & vbCr & "=T1/$500", "=""/(ROSSI SRL", "=""/(TOT.   DOC.         3,90        )", "=C3")>
    Public Sub StampanteSeriale_ScontrinoFatturaEChiusura(ByVal misuratore As String, ByVal porta As Integer, ByVal percorso As String, ByVal scontrino As String,
                                                          ByVal cliente As String, ByVal fattura As String, ByVal chiusura As String)
        Linea(porta)
        Assert.Equal(FatturaElettronica, ScontrinoFatturaChiusura(misuratore, porta, percorso))
        Dim presi As String = Stampato(chiusura, 1, Path.Combine(_dati, "COM" & porta & ".jsonl"))
        Dim posti As Integer() = {presi.IndexOf(scontrino), presi.IndexOf(cliente), presi.IndexOf(fattura), presi.IndexOf(chiusura)}
        Assert.True(posti(0) >= 0 AndAlso posti(0) < posti(1) AndAlso posti(1) < posti(2) AndAlso posti(2) < posti(3), presi)
    End Sub

    ''' <summary>
    ''' XONXOFF in drawer-only mode (folder setting "Cassetto") on COM49: of the three jobs only the
    ''' drawer's command reaches the line, once at the receipt's close and once at the invoice's.
    ''' </summary>
    <Fact>
    Public Sub XonXoffCassetto_ScontrinoEFatturaApronoIlCassetto()
        Linea(49)
        Assert.Equal(FatturaElettronica, ScontrinoFatturaChiusura("XONXOFF", 49, "Cassetto"))
        Dim presi As String = Stampato("a" & ChrW(7), 2, Path.Combine(_dati, "COM49.jsonl"))
        Assert.Equal("a" & ChrW(7) & "a" & ChrW(7), presi)
    End Sub

    ''' <summary>
    ''' OPOS FISCAL PRINTER (stubs/Interop.OposFiscalPrinter_1_11_Lib, its journal in OPOS_JOURNAL), its
    ''' profile in the registry as the OPOS setup writes it, where the driver sets its port: the
    ''' receipt's items and cash payment, the invoice as a non-fiscal document to ROSSI SRL and the Z report.
    ''' </summary>
    <Fact>
    Public Sub Opos_ScontrinoFatturaEChiusura()
        Dim giornale As String = Path.Combine(_dati, "opos.txt")
        Dim profilo As String = "SOFTWARE\OLEforRetail\ServiceOPOS\FiscalPrinter\Prova" & Guid.NewGuid().ToString("N")
        Microsoft.Win32.Registry.LocalMachine.CreateSubKey(profilo).Close()
        Environment.SetEnvironmentVariable("OPOS_JOURNAL", giornale)
        Dim messaggi As String()
        Try
            messaggi = ScontrinoFatturaChiusura("OPOS FISCAL PRINTER", 7, profilo)
            Assert.Equal("COM7", Microsoft.Win32.Registry.LocalMachine.OpenSubKey(profilo).GetValue("Port"))
        Finally
            Environment.SetEnvironmentVariable("OPOS_JOURNAL", Nothing)
            Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree(profilo)
        End Try
        Dim righe As String() = File.ReadAllLines(giornale)
        Assert.Equal(FatturaElettronica, messaggi)
        Assert.Equal({"FISCAL RECEIPT", "ACQUA NATURALE  1.50  REP 1", "CAFFE X 2,00  2.40  REP 2", "TOTAL 3.90  PAYMENT 0 5.00", "CHANGE 1.10", "END FISCAL RECEIPT"}, righe.Take(6).ToArray())
        Assert.Equal({"NON FISCAL", New String("-"c, 30), "      DOCUMENTO".PadRight(30), "      NUMERO : /A8".PadRight(30)}, righe.SkipWhile(Function(r) r <> "NON FISCAL").Take(4).ToArray())
        Assert.Contains("ROSSI SRL".PadRight(30), righe)
        Assert.Contains("20100 - MILANO (MI)".PadRight(30), righe)
        Assert.Contains("TOTALE DOC.         3,90".PadRight(30), righe)
        Assert.Equal("Z REPORT", righe.Last())
    End Sub

    ''' <summary>
    ''' CUSTOM KUBE F on COM3 (stubs/KubeF's libCeFdll.so beside the program, its log in
    ''' CEF_STANDIN_LOG): the receipt's items and cash payment, the invoice's rows as a non-fiscal
    ''' document to ROSSI SRL and the Z report are written on the link as the printer's commands.
    ''' </summary>
    <Fact>
    Public Sub KubeF_ScontrinoFatturaEChiusura()
        Dim registro As String = Path.Combine(_dati, "cefdll.log")
        Environment.SetEnvironmentVariable("CEF_STANDIN_LOG", registro)
        Dim messaggi As String()
        Try
            messaggi = ScontrinoFatturaChiusura("CUSTOM KUBE F", 3, "")
        Finally
            Environment.SetEnvironmentVariable("CEF_STANDIN_LOG", Nothing)
        End Try
        Dim righe As String() = File.ReadAllLines(registro).Select(Function(r) r.Substring(20)).ToArray()
        Assert.Equal(FatturaElettronica, messaggi)
        Assert.Equal("VbCEFOpen COM3 9600 parity 0 data 8 stop 1 flow 0 -> 0", righe(0))
        Assert.Contains("VbCEFWrite 3101101" & "22" & "ACQUA NATURALE".PadRight(22) & "000000150 -> 0", righe)
        Assert.Contains("VbCEFWrite 300408CONTANTE000000500 -> 0", righe)
        Assert.Contains("VbCEFWrite 4003132" & "      NUMERO : /A8".PadRight(32) & " -> 0", righe)
        Assert.Contains("VbCEFWrite 4003132" & "ROSSI SRL".PadRight(32) & " -> 0", righe)
        Assert.Equal({"VbCEFWrite 2002 -> 0", "VbCEFWrite 2102 -> 0", "VbCEFClose -> 0"}, righe.Skip(righe.Length - 3).ToArray())
    End Sub

    ''' <summary>
    ''' STAMPANTE DI SISTEMA named CASSA01, listed by the print service (stubs/DeviceStandIns "ipp",
    ''' which libcups reaches through CUPS_SERVER): this driver prints no fiscal document, so of the
    ''' three jobs only the invoice reaches the printer, as one job of one page for CASSA01 that holds
    ''' the invoice's rows.
    ''' </summary>
    <Fact>
    Public Sub StampanteDiSistema_ScontrinoFatturaEChiusura()
        ServizioDiStampa(Path.Combine(_dati, "ipp.jsonl"), "--printer CASSA01")
        Dim messaggi As String()
        Try
            messaggi = ScontrinoFatturaChiusura("STAMPANTE DI SISTEMA", 1, "CASSA01")
        Finally
            ' Mono keeps the list of printers it last read and reads it again only while empty: it is left empty, as the next print service found expects
            Environment.SetEnvironmentVariable("CUPS_SERVER", Nothing)
            Esegui(Sub() Assert.Empty(Drawing.Printing.PrinterSettings.InstalledPrinters))
        End Try
        Assert.Equal(FatturaElettronica, messaggi)
        Dim stampati As String() = File.ReadAllLines(Path.Combine(_dati, "ipp.jsonl")).Where(Function(r) r.Contains("""document"":{") AndAlso r.Contains("""pages"":")).ToArray()
        Assert.Single(stampati)
        Assert.Contains("/printers/CASSA01""", stampati(0))
        Assert.Contains("""pages"":1", stampati(0))
        ' the page's texts, as cairo's PostScript draws them: each run of glyphs an array of characters in parentheses
        Dim pagina As String = File.ReadAllText(Directory.GetFiles(_dati, "job-*.ps").Single()).Replace(vbLf, "")
        Dim testi As String() = Text.RegularExpressions.Regex.Matches(pagina, "\[([^\]]*)\]TJ").Cast(Of Text.RegularExpressions.Match)().Select(
            Function(m) String.Concat(Text.RegularExpressions.Regex.Matches(m.Groups(1).Value, "\(((?:\\.|[^\\)])*)\)").Cast(Of Text.RegularExpressions.Match)().Select(Function(c) c.Groups(1).Value))).ToArray()
        Assert.Contains("ROSSI SRL", testi)
        Assert.Contains("TOTALE DOC.         3,90", testi)
    End Sub

    ''' <summary>
    ''' An order ticket (Plancia._Comanda) on STAMPANTE DI SISTEMA CASSA01 with the custom trailer (the
    ''' order count after the size marker, "ↄF1030", then the time, as A012 writes it): one job of one
    ''' page for CASSA01 whose texts hold the article and the count alone.
    ''' </summary>
    <Fact>
    Public Sub StampanteDiSistema_ComandaConLaCodaPersonalizzata()
        ServizioDiStampa(Path.Combine(_dati, "ipp.jsonl"), "--printer CASSA01")
        Dim tabella As New DataTable()
        For Each colonna As String In (Colonne & "|VARIAZIONESUTOT|TOTALESCONTRINO|PAGTICKET|PAGCREDITO|PAGCONTANTE|RESTOTICKET|SCONTRINOFINALE|" &
                                       "GRUPPOCOMANDA|QUANTITACOMANDA|REPARTO|DESCRIZIONE|PREZZO|QUANTITA|PRZQTA|IVA|DEDICATA").Split("|"c)
            tabella.Columns.Add(colonna.Split(":"c)(0))
        Next
        tabella.Rows.Add(1, "STAMPANTE DI SISTEMA", 9600, "0", 8, 1, 0, "CASSA01", 0, 20, 2, 0, 0, 0, 0, 0, 0, False, 1, 1, 1, "1".PadRight(21) & "LASAGNE", 8, 1, 8, 10, True)
        Dim messaggi As List(Of String)
        Try
            messaggi = Esegui(Sub() Plancia._Comanda(tabella, "TAVOLO 4" & vbCrLf & "13/12/2017 12:30", "ↄF1030" & 27 & vbCrLf & vbCrLf & "13/12/2017 12:30:00"))
        Finally
            ' Mono keeps the list of printers it last read and reads it again only while empty: it is left empty, as the next print service found expects
            Environment.SetEnvironmentVariable("CUPS_SERVER", Nothing)
            Esegui(Sub() Assert.Empty(Drawing.Printing.PrinterSettings.InstalledPrinters))
        End Try
        Assert.Empty(messaggi)
        Dim stampati As String() = File.ReadAllLines(Path.Combine(_dati, "ipp.jsonl")).Where(Function(r) r.Contains("""document"":{") AndAlso r.Contains("""pages"":")).ToArray()
        Assert.Single(stampati)
        Assert.Contains("/printers/CASSA01""", stampati(0))
        Assert.Contains("""pages"":1", stampati(0))
        Dim pagina As String = File.ReadAllText(Directory.GetFiles(_dati, "job-*.ps").Single()).Replace(vbLf, "")
        Dim testi As String() = Text.RegularExpressions.Regex.Matches(pagina, "\[([^\]]*)\]TJ").Cast(Of Text.RegularExpressions.Match)().Select(
            Function(m) String.Concat(Text.RegularExpressions.Regex.Matches(m.Groups(1).Value, "\(((?:\\.|[^\\)])*)\)").Cast(Of Text.RegularExpressions.Match)().Select(Function(c) c.Groups(1).Value))).ToArray()
        Assert.Contains(testi, Function(t) t.Contains("LASAGNE"))
        Assert.Contains("27", testi)
    End Sub

    ''' <summary>
    ''' The customer displays among the till's devices, RCH POS on COM46 and EPSON DM-D110 on COM48:
    ''' the cash given on the main window's change key (B013, a 5 euro note) and the bill's close on
    ''' A012 show the bill's total and the change on both, the RCH POS writing each character at its
    ''' place (US "$" column row character), the DM-D110 both rows after a clear (FF).
    ''' </summary>
    <Fact>
    Public Sub Display_LaChiusuraDelContoMostraTotaleEResto()
        Linea(46)
        Linea(48)
        ScriviRisposte("SP_REGISTRATORI_MISCONF_POSTAZIONE", Dispositivi(Dispositivo("DISPLAY RCH POS", 46, ""), Dispositivo("DISPLAY EPSON DM-D110", 48, "")))
        Dim messaggi As List(Of String) = Programma(Function(principale, n)
                                                        If n = 1 Then
                                                            principale.A012_Scontrino1.CaricaDatiContoAttivo(1)
                                                            Chiama(principale, "_pbp_T13_Click", Nothing, EventArgs.Empty)
                                                            Return True
                                                        End If
                                                        principale.A012_Scontrino1._btnChiudiConto_Click(Nothing, Nothing)
                                                        Return False
                                                    End Function,
                                                    Sub(f)
                                                        If TypeOf f Is B013_ImpostazioneResto Then
                                                            CType(f, B013_ImpostazioneResto)._btnADD_5E.PerformClick()
                                                            Chiama(f, "_btnChiudi_Click")
                                                        End If
                                                    End Sub)
        Assert.Empty(messaggi)
        Dim epson As String = Stampato("1,10", 1, Path.Combine(_dati, "COM48.jsonl"))
        Assert.Contains(ChrW(12).ToString(), epson)
        Dim righe As String() = epson.Substring(epson.LastIndexOf(ChrW(12)) + 1).Select(Function(c, i) New With {c, i}).GroupBy(Function(x) x.i \ 20, Function(x) x.c).Select(Function(g) New String(g.ToArray())).ToArray()
        Dim rch As String = Stampato(ChrW(31) & "$" & ChrW(20) & ChrW(2), 1, Path.Combine(_dati, "COM46.jsonl"))
        Dim posti As Char(,) = New Char(2, 20) {}
        For Each m As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(rch.Substring(rch.LastIndexOf(ChrW(27) & "@")), ChrW(31) & "\$([\x01-\x14])([\x01\x02])(.)", Text.RegularExpressions.RegexOptions.Singleline)
            posti(AscW(m.Groups(2).Value), AscW(m.Groups(1).Value)) = m.Groups(3).Value(0)
        Next
        Dim riga = Function(r As Integer) New String(Enumerable.Range(1, 20).Select(Function(c) posti(r, c)).ToArray())
        For Each display As String() In {righe, New String() {riga(1), riga(2)}}
            Assert.Equal(3.9D, Decimal.Parse(display(0)))
            Assert.Equal(1.1D, Decimal.Parse(display(1)))
        Next
    End Sub
End Class
