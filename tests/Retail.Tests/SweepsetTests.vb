Imports System.Diagnostics
Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' The sweep of jobs 19, 22 and 25: each test opens the screen as the main window's OPEN_... method
''' builds it, behind the licence check, on a copy of the install root (its Configs/Impostazioni.xml
''' read by mainModule.CaricaImpostazioni) and stubs/SqlServerStandIn on a data folder of its own.
''' </summary>
Public Class SweepsetTests
    Implements IDisposable

    Private ReadOnly _dati As String = Path.Combine(Path.GetTempPath(), "RetailSweepset-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _cartellaIniziale As String = Directory.GetCurrentDirectory()
    Private _server As Process

    Public Sub New()
        Dim radiceRepo As String = Path.GetDirectoryName(New Uri(GetType(SweepsetTests).Assembly.CodeBase).LocalPath)
        Do Until Directory.Exists(Path.Combine(radiceRepo, "003_Retail", "install"))
            radiceRepo = Path.GetDirectoryName(radiceRepo)
        Loop
        Copia(Path.Combine(radiceRepo, "003_Retail", "install"), Path.Combine(_dati, "radice"))
        Directory.CreateDirectory(Path.Combine(_dati, "radice", "bin", "Retail"))
        Directory.SetCurrentDirectory(Path.Combine(_dati, "radice", "bin", "Retail"))
        mainModule.CaricaImpostazioni()
        ' behind the licence check: the test sets the state that the activation would set
        Guardian._Versione = Guardian.Versioni.Enterprise
        Guardian._TempoResiduo = 365
        Operatore._codice = "OP001"
        _server = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(radiceRepo, "stubs", "SqlServerStandIn", "bin", "Debug", "SqlServerStandIn.exe") & """ 0 """ & _dati & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        Dim riga As String = _server.StandardOutput.ReadLine()
        GestioneDB.CNS = "Data Source=127.0.0.1," & riga.Substring(riga.LastIndexOf(":"c) + 1) & ";Initial Catalog=RETAIL;User ID=sa;Password=x"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.SetCurrentDirectory(_cartellaIniziale)
        If Not _server.HasExited Then _server.Kill()
        _server.Dispose()
        Directory.Delete(_dati, True)
    End Sub

    Private Shared Sub Copia(ByVal origine As String, ByVal destinazione As String)
        Directory.CreateDirectory(destinazione)
        For Each f As String In Directory.GetFiles(origine)
            File.Copy(f, Path.Combine(destinazione, Path.GetFileName(f)))
        Next
        For Each d As String In Directory.GetDirectories(origine)
            If Path.GetFileName(d) <> "bin" Then Copia(d, Path.Combine(destinazione, Path.GetFileName(d)))
        Next
    End Sub

    ''' <summary>Writes the stand-in's answers (key, JSON); it reads them at every call.</summary>
    Private Sub Risposte(ParamArray risposte As String())
        For i As Integer = 0 To risposte.Length - 1 Step 2
            File.WriteAllText(Path.Combine(_dati, risposte(i) & ".json"), risposte(i + 1))
        Next
    End Sub

    ''' <summary>The stand-in's journal lines that call the procedure.</summary>
    Private Function Chiamate(ByVal procedura As String) As String()
        Using lettore As New StreamReader(New FileStream(Path.Combine(_dati, "journal.jsonl"), FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            Return lettore.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Where(Function(l) l.Contains("""name"":""" & procedura & """")).ToArray()
        End Using
    End Function

    ''' <summary>
    ''' Runs the action on a UI thread of its own with the shop's culture (it-IT); every 200 ms each
    ''' message box is read and confirmed. Returns the texts of the message boxes.
    ''' </summary>
    Private Shared Function Esegui(ByVal azione As Action) As List(Of String)
        Dim messaggi As New List(Of String)
        Dim errore As Exception = Nothing
        Dim t As New Thread(Sub()
                                Thread.CurrentThread.CurrentCulture = New CultureInfo("it-IT")
                                Using timer As New Windows.Forms.Timer With {.Interval = 200}
                                    AddHandler timer.Tick, Sub()
                                                               For Each f As V030_CommonMessageViewer In Application.OpenForms.OfType(Of V030_CommonMessageViewer)().ToList()
                                                                   messaggi.Add(f._lblMessaggio.Text)
                                                                   f.DialogResult = DialogResult.OK
                                                               Next
                                                           End Sub
                                    timer.Start()
                                    Try
                                        azione()
                                    Catch ex As Exception
                                        errore = ex
                                    End Try
                                End Using
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Assert.True(t.Join(TimeSpan.FromSeconds(25)), "the screen did not return")
        If errore IsNot Nothing Then Throw New Exception("error on the UI thread", errore)
        Return messaggi
    End Function

    ''' <summary>One merchant as SP_ESERCENTE_CARICADATI gives it (listOfEsercenti reads every column).</summary>
    Private Shared Function Esercente(ByVal codice As String, ByVal denominazione As String) As String
        Dim colonne As String() = ("ISDEFAULT CODICE_AZIENDA PERSONA_GIURIDICA DA_PAESE_ASSEGNANTE DA_CODICE DA_CFISCALE DA_DENOMINAZIONE DA_COGNOME DA_NOME DA_TITOLO DA_EORI_CODE DA_REGIME_FISCALE " &
            "DA_IBAN DA_INDIRIZZO DA_COMUNE DA_PROV DA_NUMCIVICO DA_CAP DA_NAZIONE DA_TELEFONO DA_FAX DA_MAIL FE_CODICE FE_PAESE_ASSEGNANTE FE_SEZIONALE FE_SEZIONALE_TIPO FE_PATH_XML_FILE " &
            "FE_DIVIDI_GG REA_ENABLED REA_UFFICIOCODE REA_NUMERO REA_CAPSOC REA_SOCIOUNICO REA_STATOLIQ SO_ENABLED SO_CAP SO_COMUNE SO_INDIRIZZO SO_NAZIONE SO_NUMCIVICO SO_PROV RF_ENABLED " &
            "RF_PERSONA_GIURIDICA RF_CFISCALE RF_CODICE RF_COGNOME RF_DENOMINAZIONE RF_EORICODE RF_PAESE_ASSEGNANTE RF_NOME RF_TITOLO PEC_ENABLED PEC_BCC_ENABLED PEC_MAIL_ADE PEC_MAIL_ESERCENTE " &
            "PEC_PORTA PEC_PWD PEC_SMTP PEC_USR PEC_INVIA_A_INTERMEDIARIO SE_ENABLED SE_PERSONA_GIURIDICA SE_CFISCALE SE_CODICE SE_COGNOME SE_DENOMINAZIONE SE_EORICODE SE_PAESE_ASSEGNANTE SE_NOME " &
            "SE_TITOLO SEM_ENABLED SEM_TIPOSOGGETTO ELIMINATO CODE FE_MAIL FE_TELEFONO FE_TIPOCARTELLA HO_ENABLED HO_URL HO_USR HO_PWD HO_IV HO_AZIENDA NF_CODICE").Split(" "c)
        Dim valori As New Dictionary(Of String, String) From {
            {"ISDEFAULT", "true"}, {"PERSONA_GIURIDICA", "true"}, {"FE_SEZIONALE_TIPO", "true"}, {"RF_PERSONA_GIURIDICA", "true"}, {"SE_PERSONA_GIURIDICA", "true"}, {"PEC_PORTA", "0"},
            {"DA_REGIME_FISCALE", """RF01"""}, {"REA_SOCIOUNICO", """SU"""}, {"REA_STATOLIQ", """LN"""}, {"SEM_TIPOSOGGETTO", """CC"""}, {"FE_TIPOCARTELLA", """SA"""},
            {"CODICE_AZIENDA", """001"""}, {"CODE", """" & codice & """"}, {"DA_DENOMINAZIONE", """" & denominazione & """"}, {"DA_PAESE_ASSEGNANTE", """IT"""}, {"DA_NAZIONE", """IT"""}}
        Dim riga As String = String.Join(",", colonne.Select(Function(c) If(valori.ContainsKey(c), valori(c),
            If(c.Contains("ENABLED") OrElse c = "FE_DIVIDI_GG" OrElse c = "ELIMINATO" OrElse c = "PEC_INVIA_A_INTERMEDIARIO", "false", """"""))))
        Return "{""results"":[{""columns"":[" & String.Join(",", colonne.Select(Function(c) """" & c & """")) & "],""rows"":[[" & riga & "]]}]}"
    End Function

    ''' <summary>
    ''' Job 19, settings (A140, G07): the screen reads Impostazioni.xml and the current skin,
    ''' language and document; a skin outside the three is refused; the name changed on the screen is
    ''' written to the file with the language path and document code the stand-in gives, the skin is
    ''' saved, and the restart notice is shown.
    ''' </summary>
    <Fact>
    Public Sub Impostazioni_SalvaNelFileEAvvisaDelRiavvio()
        Dim anteprima As String = Path.Combine(_dati, "green.png")
        Using b As New Drawing.Bitmap(4, 4)
            b.Save(anteprima)
        End Using
        Risposte("SP_ESERCENTE_CARICADATI", Esercente("E01", "BAR CENTRALE SRL"),
                 "SP_SELECT_SKIN_ATTUALE", "{""output"":{""@descrizione"":""GREEN"",""@path"":" & Newtonsoft.Json.JsonConvert.ToString(anteprima) & "}}",
                 "SP_SELECT_LINGUA_ATTUALE", "{""output"":{""@descrizione"":""ITALIANO""}}",
                 "SP_SELECT_DOCUMENTO_ATTUALE", "{""output"":{""@descrizione"":""SCONTRINO""}}",
                 "SP_SELECT_ORDINI_FAST", "{""results"":[{""columns"":[""ID:int"",""DENOMINAZIONE""],""rows"":[[1,""ORDINE BAR""]]}]}",
                 "SP_UPDATE_LINGUA_ATTUALE", "{""output"":{""@path"":""LINGUA/ITA.xml""}}",
                 "SP_SELECT_COD_DOCUMENTO_FROM_DESCRIZIONE", "{""output"":{""@coddocumento"":""1""}}")
        ' as the start loads the merchants before the main window
        Using esercenti As New listOfEsercenti
            Libreria_Impostazioni._VG_Esercenti_LISTA = esercenti._lista_
        End Using
        Dim ragioneSociale As String = Nothing
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Dim a140 As New A140_Impostazioni(Nothing, Nothing, 0, 0)
                a140.Show()
                ragioneSociale = a140._txt_rag_soc.Text
                Assert.Equal("GREEN", a140._cmb_skin.Text)
                a140._cmb_skin.Text = "BLU"
                a140._bnAggiorna.PerformClick()
                a140._cmb_skin.Text = "GREEN"
                a140._txt_rag_soc.Text = "Bar Centrale"
                a140._bnAggiorna.PerformClick()
                Assert.True(a140.IsDisposed)
            End Sub)
        Assert.Equal("Negozio di prova", ragioneSociale)
        Assert.Equal({"Shin non impostata", "Per Rendere effettive le Modifiche,  Chiudere e Riaprire il Programma."}, messaggi.ToArray())
        Dim xml As New SostitutoHandlerXml(Path.Combine(_dati, "radice", "Configs", "Impostazioni.xml"))
        Assert.Equal("Bar Centrale", xml.GetValue("//cliente/text()"))
        Assert.Equal("LINGUA/ITA.xml", xml.GetValue("//linguaRoot/text()"))
        Assert.Equal("1", xml.GetValue("//documentoDefault/text()"))
        Assert.Contains("""value"":""GREEN""", Chiamate("SP_UPDATE_SKIN_ATTUALE").Single())
    End Sub

    ''' <summary>
    ''' Job 22, vending machines (C001, D07): "add distributor" on the LaserVideo page inserts a row
    ''' of type 1 and shows it; starting the connector with that row's settings still empty is refused.
    ''' </summary>
    <Fact>
    Public Sub Distributori_AggiuntoUnLaserVideo_AvvioSenzaSettaggiRifiutato()
        Guardian._Mod_InterfVending = True
        Risposte("SP_VENDING_MACHINES_SETTINGS_INSERT_RIGA", "{""output"":{""@esito"":true}}")
        Dim righe As New List(Of Integer)
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using c001 As New C001_VendingMachine_Anagrafica(Nothing, Nothing, 0, 0)
                    c001.Show()
                    righe.Add(c001._dgvLSRV.Rows.Count)
                    ' the row the procedure adds, as the settings list gives it back
                    Risposte("SP_LSRV_SELECT_SETTINGS", "{""results"":[{""columns"":[""IDRIGA:int"",""COD_POSTAZIONE"",""COD_CLIENTE"",""COD_OPERATORE"",""URL_REFERENCE"",""GATE_REFERENCE"",""IDTOUCH:int""]," &
                             """rows"":[[7,"""","""","""","""","""",1]]}]}")
                    c001.AddMachine.PerformClick()
                    righe.Add(c001._dgvLSRV.Rows.Count)
                    c001._bnAvvia.PerformClick()
                End Using
            End Sub)
        Guardian._Mod_InterfVending = False
        Assert.Equal({0, 1}, righe.ToArray())
        Assert.Equal({"Settaggi Mancanti"}, messaggi.ToArray())
        Assert.Contains("""name"":""@tipo"",""type"":""tinyint"",""out"":false,""value"":1", Chiamate("SP_VENDING_MACHINES_SETTINGS_INSERT_RIGA").Single())
    End Sub

    ''' <summary>
    ''' Job 25, the numeric keypad (V006) as the receipt opens it for a price with two decimals and no
    ''' sign: a third decimal and the minus key are ignored, and Invio hands the value to the caller.
    ''' </summary>
    <Fact>
    Public Sub Tastierino_DueDecimaliSenzaSegno_ConfermaIlValore()
        Dim confermati As New List(Of Decimal)
        Dim display As String = Nothing
        Esegui(Sub()
                   Dim v006 As New V006_CommonKeypad(Nothing, "Prezzo", 0, False, True, False, 2)
                   AddHandler v006.valoreConfermato, Sub(valore, inPercentuale, suSingolo) confermati.Add(valore)
                   v006.Show()
                   For Each tasto As Button In {v006._btn1, v006._btn2, v006._btnPunto, v006._btn3, v006._btn4, v006._btn5, v006._btnNegativo}
                       tasto.PerformClick()
                   Next
                   display = v006._lblDisplay.Text
                   v006._btnInvio.PerformClick()
                   Assert.True(v006.IsDisposed OrElse Not v006.Visible)
               End Sub)
        Assert.Equal("12,34", display)
        Assert.Equal({12.34D}, confermati.ToArray())
    End Sub

End Class
