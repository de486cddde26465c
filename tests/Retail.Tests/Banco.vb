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
                                ' Mono posts a BackgroundWorker's completion to the process's first UI thread, long gone
                                ' when tests run in turn: this thread's own context takes it instead (each new control
                                ' would put Mono's back unless AutoInstall is off; it is restored below)
                                Dim ancora As New Control()
                                ancora.CreateControl()
                                WindowsFormsSynchronizationContext.AutoInstall = False
                                SynchronizationContext.SetSynchronizationContext(New ContestoDelThread(ancora))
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
