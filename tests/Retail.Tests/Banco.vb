Imports System.Diagnostics
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' What the Retail test classes share: the state behind the licence check that the activation
''' would set, stubs/SqlServerStandIn started on a data folder of the test's own and its journal,
''' and a UI thread that answers the program's message boxes and keypads.
''' </summary>
Public MustInherit Class Banco
    Implements IDisposable

    Protected ReadOnly _dati As String = Path.Combine(Path.GetTempPath(), "Retail-" & Guid.NewGuid().ToString("N"))
    Protected _server As Process
    Private ReadOnly _culturaDiPrima As Globalization.CultureInfo = Thread.CurrentThread.CurrentCulture
    ''' <summary>The copy of the install root that Installa makes, the program's root.</summary>
    Protected ReadOnly _radice As String = Path.Combine(_dati, "radice")
    ''' <summary>The message boxes' texts of Programma's run under way.</summary>
    Protected _messaggi As New List(Of String)
    Private _cartellaDiPrima As String
    Private _errore As Exception
    Private ReadOnly _dispositivi As New List(Of Process)

    Protected Sub New()
        Directory.CreateDirectory(_dati)
        Guardian._Versione = Guardian.Versioni.Enterprise
        Guardian._TempoResiduo = 365
        AppParameters._radiceCodiceEntita = "RAD"
        AppParameters._radiceAzienda = "001"
        Operatore._codice = "RAD001OP00000001"
        ' the culture the program is written for (its keypad writes the decimal comma)
        Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.GetCultureInfo("it-IT")
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        Thread.CurrentThread.CurrentCulture = _culturaDiPrima
        If _cartellaDiPrima IsNot Nothing Then Directory.SetCurrentDirectory(_cartellaDiPrima)
        Environment.SetEnvironmentVariable("CUPS_SERVER", Nothing)
        For Each p As Process In _dispositivi
            If Not p.HasExited Then p.Kill()
            p.Dispose()
        Next
        If _server IsNot Nothing Then
            If Not _server.HasExited Then _server.Kill()
            _server.Dispose()
        End If
        Directory.Delete(_dati, True)
    End Sub

    ''' <summary>The folder of the repository that holds the relative path.</summary>
    Friend Shared Function Radice(ByVal relativo As String) As String
        Dim cartella As String = Path.GetDirectoryName(New Uri(GetType(Banco).Assembly.CodeBase).LocalPath)
        Do Until File.Exists(Path.Combine(cartella, relativo)) OrElse Directory.Exists(Path.Combine(cartella, relativo))
            cartella = Path.GetDirectoryName(cartella)
        Loop
        Return cartella
    End Function

    ''' <summary>Copies a folder of the repository (its 'bin' folders left out), as the install puts it on a till; a file already there (a test's own answer) stays.</summary>
    Protected Shared Sub Copia(ByVal origine As String, ByVal destinazione As String)
        Directory.CreateDirectory(destinazione)
        For Each f As String In Directory.GetFiles(origine)
            Dim copia As String = Path.Combine(destinazione, Path.GetFileName(f))
            If Not File.Exists(copia) Then File.Copy(f, copia)
        Next
        For Each d As String In Directory.GetDirectories(origine)
            If Path.GetFileName(d) <> "bin" Then Copia(d, Path.Combine(destinazione, Path.GetFileName(d)))
        Next
    End Sub

    ''' <summary>
    ''' Copies (once) the install root into _radice as the install puts it on a till and the
    ''' stand-in's start data into the data folder; the program's working folder, radice/bin/Retail,
    ''' becomes the current one until Dispose.
    ''' </summary>
    Protected Sub Installa()
        If _cartellaDiPrima IsNot Nothing Then Exit Sub
        Copia(Path.Combine(Radice("003_Retail/install"), "003_Retail", "install"), _radice)
        Copia(Path.Combine(Radice("stubs/SqlServerStandIn/data"), "stubs", "SqlServerStandIn", "data"), _dati)
        Directory.CreateDirectory(Path.Combine(_radice, "bin", "Retail"))
        _cartellaDiPrima = Directory.GetCurrentDirectory()
        Directory.SetCurrentDirectory(Path.Combine(_radice, "bin", "Retail"))
    End Sub

    ''' <summary>
    ''' Points the install's settings (Configs/Impostazioni.xml) at the stand-in, sets those given
    ''' (XPath, value) and reads them as the start does.
    ''' </summary>
    Protected Sub Imposta(ParamArray impostazioni As String())
        Dim xml As New SostitutoHandlerXml(Path.Combine(_radice, "Configs", "Impostazioni.xml"))
        xml.SetValue("//serverdb/@nome", GestioneDB.CNS.Split(";"c)(0).Substring("Data Source=".Length))
        For i As Integer = 0 To impostazioni.Length - 1 Step 2
            xml.SetValue(impostazioni(i), impostazioni(i + 1))
        Next
        mainModule.CaricaImpostazioni()
        Guardian._Versione = Guardian.Versioni.Enterprise
        Guardian._TempoResiduo = 365
    End Sub

    ''' <summary>
    ''' Runs the whole program behind the licence check on the install's copy (Installa): starts the
    ''' stand-in (unless started), reads the settings given (Imposta), starts the program on a UI
    ''' thread of its own and logs in through A005 with the first name and the password (1234 unless
    ''' given). Each message
    ''' box is read into _messaggi and answered by 'risposta' (OK when it gives Nothing; the licence's
    ''' refusal, which ends the process once answered, is left open); each keypad gets the next entry
    ''' of 'tastierino', each report window is closed (its parameters, name=value, added to
    ''' 'rapporti', its template's path to 'modelli'), each other window is handed once to 'altre', posted to it (with 'sbloccate', once
    ''' no modal window blocks it: a box its Load shows answered first). Once the main window
    ''' shows (its licence timer, which refuses in 30 s and ends the process, stopped) with no modal
    ''' window open, 'passo' runs step by step (1, 2, ...), posted to it, until it returns False; then
    ''' the program's message loop ends (the main window's own close ends the process: End), within
    ''' 'secondi'. Returns the message boxes' texts.
    ''' </summary>
    Protected Function Programma(ByVal passo As Func(Of A010_Principale, Integer, Boolean), Optional ByVal altre As Action(Of Form) = Nothing,
                                 Optional ByVal tastierino As Queue(Of String) = Nothing, Optional ByVal impostazioni As String() = Nothing,
                                 Optional ByVal password As Func(Of String) = Nothing, Optional ByVal risposta As Func(Of String, DialogResult?) = Nothing,
                                 Optional ByVal rapporti As List(Of String) = Nothing, Optional ByVal secondi As Integer = 90, Optional ByVal sbloccate As Boolean = False,
                                 Optional ByVal modelli As List(Of String) = Nothing) As List(Of String)
        Installa()
        If _server Is Nothing Then AvviaServer()
        Imposta(If(impostazioni, {}))
        _messaggi = New List(Of String)
        _errore = Nothing
        Dim n As Integer = 0, occupato As Boolean = False, fatto As Boolean = False, visti As New HashSet(Of Form)
        Dim t As New Thread(
            Sub()
                Dim ancora As Control = ContestoProprio()
                ' two timers: Mono does not raise a timer's Tick again while its handler runs
                Using osservatore As New Windows.Forms.Timer With {.Interval = 150}, attore As New Windows.Forms.Timer With {.Interval = 300}
                    AddHandler osservatore.Tick,
                        Sub()
                            For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible).ToList()
                                If TypeOf f Is V030_CommonMessageViewer Then
                                    Dim testo As String = CType(f, V030_CommonMessageViewer)._lblMessaggio.Text
                                    If testo.StartsWith(Localizzazione._DG("00400571")) Then
                                        If Not _messaggi.Contains(testo) Then _messaggi.Add(testo)
                                        Continue For
                                    ElseIf Not testo.StartsWith("GetAsyncKeyState") Then
                                        ' (the main window's keyboard timer calls the Win32 GetAsyncKeyState, which Mono lacks: its box is the start's)
                                        _messaggi.Add(testo)
                                    End If
                                    Dim r As DialogResult? = If(risposta Is Nothing, Nothing, risposta(testo))
                                    f.DialogResult = If(r.HasValue, r.Value, DialogResult.OK)
                                ElseIf TypeOf f Is A005_LogForm Then
                                    Dim login As A005_LogForm = CType(f, A005_LogForm)
                                    If Not login.Enabled Then Continue For
                                    login._lstNomeUtente.SelectedIndex = 0
                                    login._txtPassword.Text = If(password Is Nothing, "1234", password())
                                    ' posted, so that a box the login shows is answered by this timer
                                    login.BeginInvoke(New MethodInvoker(AddressOf login._btnEntra.PerformClick))
                                ElseIf TypeOf f Is V006_CommonKeypad AndAlso tastierino IsNot Nothing AndAlso tastierino.Count > 0 Then
                                    Dim k As V006_CommonKeypad = CType(f, V006_CommonKeypad)
                                    For Each c As Char In tastierino.Dequeue()
                                        CType(k.Controls.Find(If(c = "."c, "_btnPunto", "_btn" & c), True)(0), Button).PerformClick()
                                    Next
                                    k._btnInvio.PerformClick()
                                ElseIf TypeOf f Is NuovaReportViewer Then
                                    If rapporti IsNot Nothing Then
                                        For Each p In CObj(f.Controls(0)).ReportSource.ParameterValues
                                            rapporti.Add(p.Key & "=" & CStr(p.Value))
                                        Next
                                    End If
                                    If modelli IsNot Nothing Then modelli.Add(CStr(CObj(f.Controls(0)).ReportSource.FileName))
                                    f.Close()
                                ElseIf altre IsNot Nothing AndAlso Not TypeOf f Is A010_Principale AndAlso (Not sbloccate OrElse f.Enabled) AndAlso visti.Add(f) Then
                                    Dim finestra As Form = f
                                    Posta(f, Sub() altre(finestra))
                                End If
                            Next
                        End Sub
                    AddHandler attore.Tick,
                        Sub()
                            If _errore IsNot Nothing Then fatto = True : Application.ExitThread()
                            Dim principale As A010_Principale = Application.OpenForms.OfType(Of A010_Principale)().FirstOrDefault(Function(x) x.Visible)
                            If fatto OrElse occupato OrElse principale Is Nothing Then Exit Sub
                            principale._timerShareware.Enabled = False
                            If Application.OpenForms.Cast(Of Form)().Any(Function(x) x.Visible AndAlso x.Modal) Then Exit Sub
                            occupato = True
                            principale.BeginInvoke(New MethodInvoker(
                                Sub()
                                    Try
                                        n += 1
                                        fatto = Not passo(principale, n)
                                    Catch ex As Exception
                                        _errore = ex
                                        fatto = True
                                    End Try
                                    occupato = False
                                    If fatto Then Application.ExitThread()
                                End Sub))
                        End Sub
                    osservatore.Start()
                    attore.Start()
                    Try
                        mainModule.AvvioApplicazione(False)
                    Catch ex As Exception
                        _errore = ex
                    Finally
                        WindowsFormsSynchronizationContext.AutoInstall = True
                    End Try
                End Using
            End Sub)
        t.IsBackground = True
        t.CurrentCulture = Thread.CurrentThread.CurrentCulture
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Assert.True(t.Join(TimeSpan.FromSeconds(secondi)), "the program did not get through its steps (step " & n & "): " & String.Join(" | ", _messaggi))
        If _errore IsNot Nothing Then Throw New Exception("error on the UI thread: " & String.Join(" | ", _messaggi), _errore)
        Return _messaggi
    End Function

    ''' <summary>
    ''' The till's fiscal printer, EPSON FPMATE on the install's command folder (radice/FPMate/Comandi),
    ''' which stubs/DeviceStandIns (folder mode, its journal radice/fpmate.jsonl) takes and answers;
    ''' SP_REGISTRATORI_MISCONF_POSTAZIONE gives it. Returns that answer.
    ''' </summary>
    Protected Function Stampante() As String
        Dim comandi As String = Path.Combine(_radice, "FPMate", "Comandi") & Path.DirectorySeparatorChar
        Directory.CreateDirectory(comandi)
        AvviaStandInDispositivo("folder", Path.Combine(_radice, "fpmate.jsonl"), "--output """ & Path.Combine(_radice, "FPMate", "Output") & """ --ext Out", comandi)
        Dim registratori As String = "{""results"":[{""columns"":[""PORTA:int"",""MISURATORE:nvarchar(50)"",""BAUD:int"",""PARITA:nvarchar(5)"",""DATO:int"",""STOP:int"",""FLUSSO:int"",""PERCORSO:nvarchar(200)"",""RULLO:int"",""DISPLAYSIZE:int"",""DISPLAYRIGHE:int""]," &
                                     """rows"":[[1,""EPSON FPMATE"",9600,""0"",8,1,0,""" & comandi.Replace("\", "\\") & """,0,20,2]]}],""output"":{""@MINRULLO"":0}}"
        ScriviRisposte("SP_REGISTRATORI_MISCONF_POSTAZIONE", registratori)
        Return registratori
    End Function

    ''' <summary>Waits up to ten seconds for a device stand-in's journal (the printer's of Stampante unless given) to have taken the text (volte times); returns all it took.</summary>
    Protected Function Stampato(ByVal testo As String, Optional ByVal volte As Integer = 1, Optional ByVal giornale As String = Nothing) As String
        giornale = If(giornale, Path.Combine(_radice, "fpmate.jsonl"))
        Dim ricevuto As String = "", fine As Date = Now.AddSeconds(10)
        Do
            If File.Exists(giornale) Then
                Using lettore As New StreamReader(New FileStream(giornale, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                    ricevuto = String.Concat(lettore.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(r) CStr(Newtonsoft.Json.Linq.JObject.Parse(r)("received"))))
                End Using
            End If
            If ricevuto.Split({testo}, StringSplitOptions.None).Length > volte OrElse Now > fine Then Return ricevuto
            Thread.Sleep(100)
        Loop
    End Function

    ''' <summary>The open bill as SP_LEGGI_CONTO returns it, of the customer given (none: ""): rows of (code, description, quantity, price).</summary>
    Protected Shared Function Conto(ByVal cliente As String, ParamArray righe As String()()) As String
        Return Tabella("ID:bigint|CODARTICOLO:nchar(16)|GIACENZA:nvarchar(100)|DESCRIZIONE:nvarchar(1000)|CONFEZIONE:bit|QUANTITA:decimal(18,9)|EURO:decimal(18,9)|VAR:decimal(18,9)|ISRALRETOR:bit|C9:int|C10:int|C11:int|" &
                       "IDRIGA:bigint|CODLISTINO:nchar(2)|ESAUSTIVITA:bit|EROGATI:decimal(18,9)|C16:int|C17:int|C18:int",
                       righe.Select(Function(r, i) String.Format("{0},""{1}"",""10"",""1{2}"",false,{3},{4},0,false,null,null,null,{0},""L1"",false,0,null,null,null", i + 1, r(0), r(1).PadLeft(20 + r(1).Length, "0"c), r(2), r(3))).ToArray()).Replace(
                       "]}]}", "]}],""output"":{""@acconto"":0,""@codCliente"":""" & cliente & """,""@nomeAcconto"":""""}}")
    End Function

    ''' <summary>An article as SP_GET_ARTICOLO_FOR_SCONTRINO (and its _BY_BARCODE) finds it for the code read.</summary>
    Protected Shared Function Articolo(ByVal codice As String, ByVal descrizione As String, ByVal prezzo As String) As String
        Return Tabella("CODARTICOLO:nchar(16)|GIACENZA:nvarchar(100)|DESCRIZIONE:nvarchar(200)|CONFEZIONE:bit|EURO:decimal(18,9)|VAR:decimal(18,9)|VENDITALIBERA:bit|ISRALRETOR:bit|RICHIEDIQUANTITA:bit",
                       """" & codice & """,""10"",""" & descrizione.PadLeft(20 + descrizione.Length, "0"c) & """,false," & prezzo & ",0,false,false,false")
    End Function

    ''' <summary>The touch panel's one button (SP_TOUCH_P_SELECT_PULSANTI), at the top left, selling the code.</summary>
    Protected Shared Function PulsanteTouch(ByVal codice As String) As String
        Return Tabella("X:int|Y:int|FORMA:tinyint|TESTO:nvarchar(100)|IMMAGINE:nvarchar(255)|CODICE:nvarchar(100)|PREZZO:float|QUANTITA:float|FUTUREUSE:nvarchar(100)",
                       "0,0,0,""" & codice & ""","""",""" & codice & """,0,0,""11""")
    End Function

    ''' <summary>Runs the action on the window's message loop, so that the boxes it opens are answered; its error ends Programma's run.</summary>
    Protected Sub Posta(ByVal finestra As Control, ByVal azione As Action)
        finestra.BeginInvoke(New MethodInvoker(Sub()
                                                   Try
                                                       azione()
                                                   Catch ex As Exception
                                                       _errore = ex
                                                   End Try
                                               End Sub))
    End Sub

    ''' <summary>Writes the answers (key, JSON) and starts the stand-in on a free port.</summary>
    Protected Sub AvviaServer(ParamArray risposte As String())
        ScriviRisposte(risposte)
        Dim exe As String = Path.Combine(Radice("stubs/SqlServerStandIn/bin/Debug/SqlServerStandIn.exe"), "stubs/SqlServerStandIn/bin/Debug/SqlServerStandIn.exe")
        _server = Process.Start(New ProcessStartInfo("mono", """" & exe & """ 0 """ & _dati & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        Dim riga As String = _server.StandardOutput.ReadLine()
        GestioneDB.CNS = "Data Source=127.0.0.1," & riga.Substring(riga.LastIndexOf(":"c) + 1) & ";Initial Catalog=RETAIL;User ID=sa;Password=x"
    End Sub

    ''' <summary>Writes (or rewrites: the stand-in reads them at every call) the answers, key then JSON.</summary>
    Protected Sub ScriviRisposte(ParamArray risposte As String())
        For i As Integer = 0 To risposte.Length - 1 Step 2
            File.WriteAllText(Path.Combine(_dati, risposte(i) & ".json"), risposte(i + 1))
        Next
    End Sub

    ''' <summary>The stand-in's journal lines that call the procedure (or text key: INSERT.TABLE; or are of that kind: commit, rollback).</summary>
    Protected Function Chiamate(ByVal procedura As String) As String()
        Using lettore As New StreamReader(New FileStream(Path.Combine(_dati, "journal.jsonl"), FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            Return lettore.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Where(Function(l) l.Contains("""name"":""" & procedura & """") OrElse l.Contains("""key"":""" & procedura & """") OrElse l.Contains("""type"":""" & procedura & """")).ToArray()
        End Using
    End Function

    ''' <summary>The value of a parameter in a journal line, as JSON text ("ROSSI" with its quotes, 0.5, true, null).</summary>
    Protected Shared Function Valore(ByVal chiamata As String, ByVal parametro As String) As String
        Return Text.RegularExpressions.Regex.Match(chiamata, """name"":""" & parametro & """,""type"":""[^""]*"",""out"":\w+,""value"":(""(?:[^""\\]|\\.)*""|[^,}]*)").Groups(1).Value
    End Function

    ''' <summary>The transaction of a journal line, as the text ("tran":3) that the other lines of that transaction hold.</summary>
    Protected Shared Function TransazioneDi(ByVal chiamata As String) As String
        Return """tran"":" & Text.RegularExpressions.Regex.Match(chiamata, """tran"":(\d+)").Groups(1).Value
    End Function

    ''' <summary>
    ''' Runs the action on a UI thread of its own; every 100 ms each message box is read and
    ''' answered with 'risposta', each keypad gets the next entry of 'tastierino' typed and
    ''' confirmed, each report window is closed (its parameters, name=value, added to 'rapporti')
    ''' and the other open windows are handed to 'altre'. Returns the messages' texts.
    ''' </summary>
    Protected Shared Function Esegui(ByVal azione As Action, Optional ByVal tastierino As Queue(Of String) = Nothing,
                                     Optional ByVal altre As Action(Of Form) = Nothing, Optional ByVal rapporti As List(Of String) = Nothing,
                                     Optional ByVal risposta As DialogResult = DialogResult.OK, Optional ByVal secondi As Integer = 90) As List(Of String)
        Dim messaggi As New List(Of String)
        Dim errore As Exception = Nothing
        Dim t As New Thread(Sub()
                                ContestoProprio()
                                Using timer As New Windows.Forms.Timer With {.Interval = 100}
                                    AddHandler timer.Tick, Sub()
                                                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                                                   If TypeOf f Is V030_CommonMessageViewer Then
                                                                       messaggi.Add(CType(f, V030_CommonMessageViewer)._lblMessaggio.Text)
                                                                       f.DialogResult = risposta
                                                                   ElseIf TypeOf f Is V006_CommonKeypad AndAlso tastierino IsNot Nothing AndAlso tastierino.Count > 0 Then
                                                                       Dim k As V006_CommonKeypad = CType(f, V006_CommonKeypad)
                                                                       For Each c As Char In tastierino.Dequeue()
                                                                           CType(k.Controls.Find(If(c = "."c, "_btnPunto", "_btn" & c), True)(0), Button).PerformClick()
                                                                       Next
                                                                       k._btnInvio.PerformClick()
                                                                   ElseIf TypeOf f Is NuovaReportViewer Then
                                                                       If rapporti IsNot Nothing Then
                                                                           For Each p In CObj(f.Controls(0)).ReportSource.ParameterValues
                                                                               rapporti.Add(p.Key & "=" & CStr(p.Value))
                                                                           Next
                                                                       End If
                                                                       f.Close()
                                                                   ElseIf altre IsNot Nothing AndAlso f.Visible Then
                                                                       altre(f)
                                                                   End If
                                                               Next
                                                           End Sub
                                    timer.Start()
                                    Try
                                        azione()
                                    Catch ex As Exception
                                        errore = ex
                                    Finally
                                        WindowsFormsSynchronizationContext.AutoInstall = True
                                    End Try
                                End Using
                            End Sub)
        t.CurrentCulture = Thread.CurrentThread.CurrentCulture
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Assert.True(t.Join(TimeSpan.FromSeconds(secondi)), "the screen did not return: " & String.Join(" | ", messaggi))
        If errore IsNot Nothing Then Throw New Exception("error on the UI thread: " & String.Join(" | ", messaggi), errore)
        Return messaggi
    End Function

    ''' <summary>
    ''' Mono posts a BackgroundWorker's completion to the process's first UI thread, long gone when
    ''' tests run in turn: the calling thread's own context takes it instead (each new control would
    ''' put Mono's back unless AutoInstall is off; the caller restores it).
    ''' </summary>
    Private Shared Function ContestoProprio() As Control
        Dim ancora As New Control()
        ancora.CreateControl()
        WindowsFormsSynchronizationContext.AutoInstall = False
        SynchronizationContext.SetSynchronizationContext(New ContestoDelThread(ancora))
        Return ancora
    End Function

    ''' <summary>A UI thread's synchronization context: posts run on the thread of the given control.</summary>
    Private NotInheritable Class ContestoDelThread
        Inherits SynchronizationContext
        Private ReadOnly _ancora As Control
        Public Sub New(ByVal ancora As Control)
            _ancora = ancora
        End Sub
        Public Overrides Sub Post(ByVal d As SendOrPostCallback, ByVal state As Object)
            _ancora.BeginInvoke(d, state)
        End Sub
        Public Overrides Sub Send(ByVal d As SendOrPostCallback, ByVal state As Object)
            _ancora.Invoke(d, state)
        End Sub
        Public Overrides Function CreateCopy() As SynchronizationContext
            Return Me
        End Function
    End Class

    ''' <summary>Raises a protected On... event method of a control, as the user's input does.</summary>
    Protected Shared Sub Evento(ByVal controllo As Control, ByVal metodo As String, ByVal argomenti As EventArgs)
        controllo.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(controllo, New Object() {argomenti})
    End Sub

    ''' <summary>Calls a private method of a screen, as its own event handlers do.</summary>
    Protected Shared Function Chiama(ByVal schermo As Object, ByVal metodo As String, ParamArray argomenti As Object()) As Object
        Return schermo.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(schermo, argomenti)
    End Function

    ''' <summary>The file a template path names, read from the program's working folder as the program reads it.</summary>
    Protected Shared Function FileDelModello(ByVal modello As String) As String
        Return Path.GetFullPath(modello.Replace("\"c, Path.DirectorySeparatorChar))
    End Function

    ''' <summary>The open window of the type given (Nothing when none is open).</summary>
    Protected Shared Function Schermo(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault()
    End Function

    ''' <summary>Clicks the main window's route as the user does: the panel is set, then its button that carries the code.</summary>
    Protected Shared Sub Percorso(ByVal principale As A010_Principale, ByVal pannello As A010_Principale.StatiPanDin, ByVal codice As String)
        principale.ImpostaPannelloDinamico(pannello)
        Dim pulsante As PictureBoxPlus = {principale._pbp_S01, principale._pbp_S02, principale._pbp_S03, principale._pbp_S04, principale._pbp_S05, principale._pbp_S06, principale._pbp_S07,
                                          principale._pbp_S08, principale._pbp_S09, principale._pbp_S10, principale._pbp_S11, principale._pbp_S12, principale._pbp_S13, principale._pbp_S14}.First(Function(p) p.CODE = codice)
        Evento(pulsante, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Runs the program (Programma) on the screen its route opens: the first step clicks the route
    ''' (Percorso), each next step runs the next action on the open screen of the type given, and the
    ''' last action ends the run. Returns the message boxes' texts shown from the route's click on.
    ''' </summary>
    Protected Function ProgrammaSulPercorso(Of T As Form)(ByVal pannello As A010_Principale.StatiPanDin, ByVal codice As String, ByVal passi As Action(Of T)(),
                                                          Optional ByVal altre As Action(Of Form) = Nothing, Optional ByVal tastierino As Queue(Of String) = Nothing,
                                                          Optional ByVal impostazioni As String() = Nothing, Optional ByVal rapporti As List(Of String) = Nothing) As String()
        Dim avvisi As Integer
        Programma(Function(principale, n)
                      If n = 1 Then
                          avvisi = _messaggi.Count
                          Percorso(principale, pannello, codice)
                      Else
                          passi(n - 2)(Schermo(Of T)())
                      End If
                      Return n <= passi.Length
                  End Function, altre, tastierino, impostazioni, rapporti:=rapporti)
        Return _messaggi.Skip(avvisi).ToArray()
    End Function

    ''' <summary>Pumps the UI thread's messages until the condition holds or the seconds pass.</summary>
    Protected Shared Sub Attendi(ByVal condizione As Func(Of Boolean), Optional ByVal secondi As Integer = 10)
        Dim fine As Date = Now.AddSeconds(secondi)
        Do Until condizione() OrElse Now > fine
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Programma's steps for screens the main window opens and the test answers as they show: the first step runs 'apri', the run ends once 'fatto' gives True.</summary>
    Protected Shared Function ApriEAttendi(ByVal apri As Action(Of A010_Principale), ByVal fatto As Func(Of Boolean)) As Func(Of A010_Principale, Integer, Boolean)
        Return Function(principale, n)
                   If n = 1 Then apri(principale)
                   Return Not fatto()
               End Function
    End Function

    ''' <summary>A click of the mouse's left button inside a cell of the grid (row, column), as the user picks its row.</summary>
    Protected Shared Sub ClicCella(ByVal griglia As DataGrid, ByVal riga As Integer, ByVal colonna As Integer)
        Dim cella As Drawing.Rectangle = griglia.GetCellBounds(riga, colonna)
        Evento(griglia, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, cella.X + 2, cella.Y + 2, 0))
    End Sub

    ''' <summary>A click of the mouse's left button inside a cell of the grid (row, column), as the user gives it: the grid's own down, up and click.</summary>
    Protected Shared Sub ClicCella(ByVal griglia As DataGridView, ByVal riga As Integer, ByVal colonna As Integer)
        Dim cella As Drawing.Rectangle = griglia.GetCellDisplayRectangle(colonna, riga, False)
        For Each metodo As String In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            Evento(griglia, metodo, New MouseEventArgs(MouseButtons.Left, 1, cella.X + 5, cella.Y + 5, 0))
        Next
    End Sub

    ''' <summary>Starts stubs/DeviceStandIns (ended by Dispose) in the mode given on a free port (or the port, path or folder given), with the journal and the options given; returns its first line, once ready, which says where it listens.</summary>
    Protected Function AvviaStandInDispositivo(ByVal modo As String, ByVal giornale As String, Optional ByVal opzioni As String = "", Optional ByVal porta As String = "0") As String
        Dim exe As String = Path.Combine(Radice("stubs/DeviceStandIns/bin/Debug/DeviceStandIns.exe"), "stubs/DeviceStandIns/bin/Debug/DeviceStandIns.exe")
        _dispositivi.Add(Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & modo & " """ & porta & """ """ & giornale & """ " & opzioni) With {.UseShellExecute = False, .RedirectStandardOutput = True}))
        Return _dispositivi.Last().StandardOutput.ReadLine()
    End Function

    ''' <summary>
    ''' B064 from the main window's button (mode 1) on the CKeeperLibV2 stand-in, its calls logged to
    ''' ckeeper.log in the test's folder: <paramref name="uso"/> works the screen shown, the keypad
    ''' answering <paramref name="risposte"/>, and the device is ended after. Returns the messages shown.
    ''' </summary>
    Protected Function SchermoCashKeeper(ByVal uso As Action(Of B064_DispositivoCustomCashKeeper), ByVal ParamArray risposte() As String) As List(Of String)
        Environment.SetEnvironmentVariable("CKEEPERLIBV2_LOG", Path.Combine(_dati, "ckeeper.log"))
        _VG_CashKeeper_HostIP = "127.0.0.1"
        _ClassCashKeeper = New CKeeperLibV2.CKeeperClass()
        Try
            Assert.True(B064_DispositivoCustomCashKeeper.STARTUP_DEVICE())
            Return Esegui(Sub()
                              Using form As New B064_DispositivoCustomCashKeeper(Nothing, Nothing, 0D, 0D, 1, 0)
                                  form.Show()
                                  uso(form)
                                  form.Close()
                              End Using
                          End Sub, New Queue(Of String)(risposte))
        Finally
            B064_DispositivoCustomCashKeeper.TERMINATE_DEVICE()
            _ClassCashKeeper = Nothing
            Environment.SetEnvironmentVariable("CKEEPERLIBV2_LOG", Nothing)
        End Try
    End Function

    ''' <summary>Starts stubs/DeviceStandIns "ipp", the print service, with the journal and the options given, and points libcups at it (CUPS_SERVER, cleared by Dispose).</summary>
    Protected Sub ServizioDiStampa(ByVal giornale As String, Optional ByVal opzioni As String = "")
        Dim riga As String = AvviaStandInDispositivo("ipp", giornale, opzioni)
        Environment.SetEnvironmentVariable("CUPS_SERVER", riga.Substring(riga.LastIndexOf(" "c) + 1))
    End Sub

    ''' <summary>Answers each generalized search (Z010) as the user does: runs its query and clicks its first row, in the column given.</summary>
    Protected Shared Function SceltaDallaRicerca(ByVal colonna As Integer) As Action(Of Form)
        Return Sub(f)
                   If TypeOf f Is Z010_RicercaGeneralizzata Then
                       Dim z010 As Z010_RicercaGeneralizzata = CType(f, Z010_RicercaGeneralizzata)
                       z010._bnQuery.PerformClick()
                       ClicCella(z010._gridData, 0, colonna)
                   End If
               End Sub
    End Function

    ''' <summary>
    ''' The customer as SP_SELECT_FULL_CLIENTE_FROM_CODICE gives it (the search Z010 and A135 read every
    ''' column): an Italian company; with a VAT number given, also its address in Milan and its recipient code.
    ''' </summary>
    Protected Shared Function Cliente(ByVal denominazione As String, Optional ByVal piva As String = Nothing) As String
        Dim colonne As String() = ("DENOMINAZIONE COGNOME NOME NOMEBREVE NUMEROCELLULARE CODICEFISCALE FAX INDIRIZZOMAIL CODICECOMUNE PIVA TELEFONO CODICEPAGAMENTO VIA IBAN IBANDESC WEB " &
            "SCONTO MAGGIORAZIONE ALIQSCONTO ALIQMAGGIORAZIONE TIPOLOGIECLIENTI INORDINE NONINAUTOMATICO NOTE DATADINASCITA SESSOM PROFESSIONE VARIAZIONESUESENTI PERSONAFISICA " &
            "SOGGETTONONOBBLIGATOFE PAESEASSEGNANTE NUMEROCIVICO NAZIONE CODICEDESTINATARIO CODICECONDIZIONEPAGAMENTO CODICEMODALITAPAGAMENTO SPECIFICASTABILEORGANIZZAZIONE " &
            "STAORG_VIA STAORG_NUMEROCIVICO STAORG_NOMECOMUNE STAORG_CAP STAORG_PROVINCIA STAORG_NAZIONE SPECIFICARAPPRESENTANTEFISCALE RAPFIS_DENOMINAZIONE RAPFIS_COGNOME RAPFIS_NOME RAPFIS_IDCODICE RAPFIS_NAZIONE ASSOCIAZIONE").Split(" "c)
        Dim valori As New Dictionary(Of String, String) From {
            {"DENOMINAZIONE", """" & denominazione & """"}, {"NAZIONE", """IT"""}, {"PAESEASSEGNANTE", """IT"""}, {"DATADINASCITA", """2000-01-01"""},
            {"CODICECONDIZIONEPAGAMENTO", """TP02"""}, {"CODICEMODALITAPAGAMENTO", """MP01"""}}
        If piva IsNot Nothing Then
            valori("PIVA") = """" & piva & """" : valori("VIA") = """VIA MILANO""" : valori("NUMEROCIVICO") = """5"""
            valori("CODICECOMUNE") = """F205""" : valori("CODICEDESTINATARIO") = """ABC1234"""
        End If
        Dim riga As String = String.Join(",", colonne.Select(Function(c) If(valori.ContainsKey(c), valori(c),
            If({"SESSOM", "VARIAZIONESUESENTI", "PERSONAFISICA", "SOGGETTONONOBBLIGATOFE", "SPECIFICASTABILEORGANIZZAZIONE", "SPECIFICARAPPRESENTANTEFISCALE", "ASSOCIAZIONE", "INORDINE", "NONINAUTOMATICO"}.Contains(c), "false", """"""))))
        Return Tabella(String.Join("|", colonne), riga)
    End Function

    ''' <summary>A result set of the stand-in: columns (name:type, joined by |) and rows (JSON arrays' insides).</summary>
    Protected Shared Function Tabella(ByVal colonne As String, ParamArray righe As String()) As String
        Return "{""results"":[{""columns"":[" & String.Join(",", colonne.Split("|"c).Select(Function(c) """" & c & """")) & "],""rows"":[" & String.Join(",", righe.Select(Function(r) "[" & r & "]")) & "]}]}"
    End Function

    ''' <summary>
    ''' The answers for the article 1A0000000042 read by its code (A030, A037): ACQUA NATURALE 1L,
    ''' barcode 8001234567890, supplier's code ART-0042, sold at 0,45 (bought at 0,20) by the piece,
    ''' packed or not as given, with the names of its brand (FONTI), category (BEVANDE) and supplier (ROSSI SRL).
    ''' </summary>
    Protected Shared Function ArticoloPerCodice(ByVal inConfezione As Boolean) As String()
        Return {"SP_SELECT_ARTICOLI_BYCODE", Tabella("DENOMINAZIONE|INPROMOZIONE:bit|CODMARCA|CODGRUPPO|CODCATEGORIA|CODFORNITORE|CODEBARCODE|INCONFEZIONE:bit|DESCRIZIONETUCH|IMAGE|ANNOTAZIONI|CODARTFORNITORE|PREZZOVENDITA:float|PREZZO:float|AGIO:float|" &
                                                     "MODEVENDITA|MODEACQUISTO|UDMRIORDINO|PESO:float|VENDITALIBERA:bit|ARTICOLOCOMPOSTO:bit|GIACENZAIMPOSTABILECOMPOSTO:bit|DATAULTIMOAGGIORNAMENTO:datetime|VISUALIZZASUSTATISTICA:bit|TIPOAGIO:tinyint",
                                                     """ACQUA NATURALE 1L"",false,""M01"",""G01"",""C01"",""F0001"",""8001234567890""," & inConfezione.ToString().ToLower() & ","""","""","""",""ART-0042"",0.45,0.2,0,""pezzi"",""pezzi"",""pezzi"",1,false,false,false,""2024-05-31 18:30:00"",true,0"),
                "SP_SELECT_MARCA_FROM_CODICE", "{""output"":{""@value"":""FONTI""}}", "SP_SELECT_GRUPPO_FROM_CODICE", "{""output"":{""@value"":""""}}",
                "SP_SELECT_CATEGORIA_FROM_CODICE", "{""output"":{""@value"":""BEVANDE""}}", "SP_SELECT_FORNITORE_FROM_CODICE", "{""output"":{""@value"":""ROSSI SRL""}}"}
    End Function

    ''' <summary>
    ''' The answers for A030 finding the article 1A0000000042 by its barcode 8001234567890 (the single
    ''' piece's barcode): the article read by its code (ArticoloPerCodice), no packs to discard, no
    ''' reorder parameters, no lot.
    ''' </summary>
    Protected Shared Function ArticoloPerBarcode(ByVal inConfezione As Boolean) As String()
        Return ArticoloPerCodice(inConfezione).Concat({
            "SP_SELECT_ARTICOLI_CONFEZIONI_BY_BARCODES", "{""output"":{""@codArticolo"":""1A0000000042"",""@codConfezione"":"""",""@isArticoloSingolo"":true}}",
            "SP_SELECT_ARTICOLI_SCARTACONFEZIONE_BYCODE", "{""output"":{""@livelloGiacenza"":0,""@nConfDaScartare"":0}}",
            "SP_SELECT_PARAMETRI_ORDINE_ARTICOLO", "{""output"":{""@lottominimo"":0,""@tipocalcolo"":0,""@qtafissa"":0,""@livellogiac"":0,""@qtafissalivello"":0,""@scorta"":0,""@ggscorta"":0}}",
            "SP_SELECT_LOTTOSCADENZA", "{""output"":{""@LOTTO"":"""",""@SCADENZA"":""1900-01-01 00:00:00"",""@esito"":true}}"}).ToArray()
    End Function
End Class
