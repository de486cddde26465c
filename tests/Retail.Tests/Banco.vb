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
    Private _stampante As Process

    Protected Sub New()
        Directory.CreateDirectory(_dati)
        Guardian._Versione = Guardian.Versioni.Enterprise
        Guardian._TempoResiduo = 365
        AppParameters._radiceCodiceEntita = "RAD"
        AppParameters._radiceAzienda = "001"
        Operatore._codice = "OP001"
        ' the culture the program is written for (its keypad writes the decimal comma)
        Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.GetCultureInfo("it-IT")
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        Thread.CurrentThread.CurrentCulture = _culturaDiPrima
        If _cartellaDiPrima IsNot Nothing Then Directory.SetCurrentDirectory(_cartellaDiPrima)
        If _stampante IsNot Nothing Then
            If Not _stampante.HasExited Then _stampante.Kill()
            _stampante.Dispose()
        End If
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

    ''' <summary>Copies a folder of the repository (its 'bin' folders left out), as the install puts it on a till.</summary>
    Protected Shared Sub Copia(ByVal origine As String, ByVal destinazione As String)
        Directory.CreateDirectory(destinazione)
        For Each f As String In Directory.GetFiles(origine)
            File.Copy(f, Path.Combine(destinazione, Path.GetFileName(f)))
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
    ''' 'rapporti'), each other window is handed once to 'altre', posted to it. Once the main window
    ''' shows (its licence timer, which refuses in 30 s and ends the process, stopped) with no modal
    ''' window open, 'passo' runs step by step (1, 2, ...), posted to it, until it returns False; then
    ''' the program's message loop ends (the main window's own close ends the process: End).
    ''' Returns the message boxes' texts.
    ''' </summary>
    Protected Function Programma(ByVal passo As Func(Of A010_Principale, Integer, Boolean), Optional ByVal altre As Action(Of Form) = Nothing,
                                 Optional ByVal tastierino As Queue(Of String) = Nothing, Optional ByVal impostazioni As String() = Nothing,
                                 Optional ByVal password As Func(Of String) = Nothing, Optional ByVal risposta As Func(Of String, DialogResult?) = Nothing,
                                 Optional ByVal rapporti As List(Of String) = Nothing) As List(Of String)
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
                                    f.Close()
                                ElseIf altre IsNot Nothing AndAlso Not TypeOf f Is A010_Principale AndAlso visti.Add(f) Then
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
        Assert.True(t.Join(TimeSpan.FromSeconds(25)), "the program did not get through its steps (step " & n & "): " & String.Join(" | ", _messaggi))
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
        Dim exe As String = Path.Combine(Radice("stubs/DeviceStandIns/bin/Debug/DeviceStandIns.exe"), "stubs/DeviceStandIns/bin/Debug/DeviceStandIns.exe")
        _stampante = Process.Start(New ProcessStartInfo("mono", """" & exe & """ folder """ & comandi & """ """ & Path.Combine(_radice, "fpmate.jsonl") & """ --output """ &
                                                        Path.Combine(_radice, "FPMate", "Output") & """ --ext Out") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        _stampante.StandardOutput.ReadLine()
        Dim registratori As String = "{""results"":[{""columns"":[""PORTA:int"",""MISURATORE:nvarchar(50)"",""BAUD:int"",""PARITA:nvarchar(5)"",""DATO:int"",""STOP:int"",""FLUSSO:int"",""PERCORSO:nvarchar(200)"",""RULLO:int"",""DISPLAYSIZE:int"",""DISPLAYRIGHE:int""]," &
                                     """rows"":[[1,""EPSON FPMATE"",9600,""0"",8,1,0,""" & comandi.Replace("\", "\\") & """,0,20,2]]}],""output"":{""@MINRULLO"":0}}"
        ScriviRisposte("SP_REGISTRATORI_MISCONF_POSTAZIONE", registratori)
        Return registratori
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

    ''' <summary>
    ''' Runs the action on a UI thread of its own; every 100 ms each message box is read and
    ''' answered with 'risposta', each keypad gets the next entry of 'tastierino' typed and
    ''' confirmed, each report window is closed (its parameters, name=value, added to 'rapporti')
    ''' and the other open windows are handed to 'altre'. Returns the messages' texts.
    ''' </summary>
    Protected Shared Function Esegui(ByVal azione As Action, Optional ByVal tastierino As Queue(Of String) = Nothing,
                                     Optional ByVal altre As Action(Of Form) = Nothing, Optional ByVal rapporti As List(Of String) = Nothing,
                                     Optional ByVal risposta As DialogResult = DialogResult.OK, Optional ByVal secondi As Integer = 25) As List(Of String)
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
End Class
