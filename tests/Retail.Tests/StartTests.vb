' Tests the program's start-up and its licence check against a copy of the install folder, with
' the process working folder moved into that copy. The constructor prepares the shared state that
' both tests rely on: the copied tree, the current directory and the native library beside the
' loaded assembly. Dispose restores the current directory. EseguiConInterfaccia drives real forms
' from a timer on its own STA thread, and the first test reaches the main window through its
' flags. The second test shows that without activation the guard refuses, and that form A002
' rejects a typed key.
Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' The start (mainModule): a copy of the install root 003_Retail/install in a temp folder, the
''' program's working folder two below it, and stubs/SqlServerStandIn answering from its data folder.
''' </summary>
Public Class StartTests
    Inherits Banco

    ''' <summary>
    ''' Field initializers run after the base constructor, so _dati is already set when this path is
    ''' built.
    ''' </summary>
    Private ReadOnly _radice As String = Path.Combine(_dati, "radice")
    Private ReadOnly _cartellaLavoro As String
    ''' <summary>
    ''' Captured during field initialization, before the constructor body changes the process-wide
    ''' current directory.
    ''' </summary>
    Private ReadOnly _cartellaIniziale As String = Directory.GetCurrentDirectory()

    Public Sub New()
        Copia(Path.Combine(Radice("003_Retail/install"), "003_Retail", "install"), _radice)
        _cartellaLavoro = Path.Combine(_radice, "bin", "Retail")
        Directory.CreateDirectory(_cartellaLavoro)
        ' Relative paths used by the program resolve from here, two levels below the copied root.
        Directory.SetCurrentDirectory(_cartellaLavoro)
        ' xunit loads a shadow copy of Retail.exe: the native user32 stand-in (stubs/User32) goes beside it
        Dim user32 As String = Path.Combine(Path.GetDirectoryName(GetType(Guardian).Assembly.Location), "libuser32.so")
        ' Location gives the shadow copy and CodeBase gives the build folder. The existence check
        ' keeps File.Copy from throwing when an earlier test already placed the file.
        If Not File.Exists(user32) Then File.Copy(Path.Combine(Path.GetDirectoryName(New Uri(GetType(Guardian).Assembly.CodeBase).LocalPath), "libuser32.so"), user32)
        ' Its result is discarded here.
        Guardian.PASSAGGIO_GUARDIA()
    End Sub

    Public Overrides Sub Dispose()
        ' Set back first, so later tests do not resolve relative paths inside this test's folder.
        Directory.SetCurrentDirectory(_cartellaIniziale)
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Runs the action on a thread of its own with a message loop, handing every open form to the
    ''' driver each 200 ms (modal windows included), and fails after 25 s.
    ''' </summary>
    Private Shared Sub EseguiConInterfaccia(ByVal azione As Action, ByVal pilota As Action(Of Form))
        Dim errore As Exception = Nothing
        Dim t As New Thread(Sub()
                                ' A Windows Forms timer ticks only through the message loop of the
                                ' thread that created it. Ticks therefore arrive only while azione
                                ' pumps messages, for example inside Application.Run or
                                ' ShowDialog.
                                Using timer As New Windows.Forms.Timer With {.Interval = 200}
                                    AddHandler timer.Tick, Sub()
                                                               ' ToList takes a snapshot, because pilota may close
                                                               ' or dispose forms and so change OpenForms during
                                                               ' the loop.
                                                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                                                   If f.Visible Then pilota(f)
                                                               Next
                                                           End Sub
                                    timer.Start()
                                    Try
                                        azione()
                                    Catch ex As Exception
                                        ' Kept and rethrown on the test thread, since an exception
                                        ' left on this thread would not fail the test.
                                        errore = ex
                                    End Try
                                End Using
                            End Sub)
        ' As a background thread, a loop that never ends cannot keep the process alive after the
        ' join times out.
        t.IsBackground = True
        ' Windows Forms needs a single-threaded apartment.
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Assert.True(t.Join(TimeSpan.FromSeconds(25)), "the windows did not close")
        If errore IsNot Nothing Then Throw New Exception("error on the UI thread", errore)
    End Sub

    <Fact>
    Public Sub AvvioOltreIlControllo_GiungeAllaFinestraPrincipale()
        ' the stand-in answers from a copy of its data folder
        Copia(Path.Combine(Radice("stubs/SqlServerStandIn/data"), "stubs", "SqlServerStandIn", "data"), _dati)
        AvviaServer()
        Dim xml As New SostitutoHandlerXml(Path.Combine(_radice, "Configs", "Impostazioni.xml"))
        ' The first ';' segment of the connection string, less its prefix. For "Data
        ' Source=host;Initial Catalog=x" this gives "host". The segment must start with "Data
        ' Source=".
        xml.SetValue("//serverdb/@nome", GestioneDB.CNS.Split(";"c)(0).Substring("Data Source=".Length))
        mainModule.CaricaImpostazioni()
        Guardian._Versione = Guardian.Versioni.Enterprise
        Guardian._TempoResiduo = 365

        Dim finestre As New List(Of String)
        Dim messaggi As New List(Of String)
        Dim operatori As New List(Of String)
        ' These flags make the driver a small sequence: log in once, ask the main window to close
        ' once, decline, then dispose it once.
        Dim loginFatto As Boolean = False, chiusuraChiesta As Boolean = False, chiusuraRifiutata As Boolean = False
        EseguiConInterfaccia(
            Sub() mainModule.AvvioApplicazione(False),
            Sub(f As Form)
                ' Order of first appearance is kept, which the assertion on the window list
                ' depends on.
                If Not finestre.Contains(f.GetType().Name) Then finestre.Add(f.GetType().Name)
                If TypeOf f Is A005_LogForm AndAlso Not loginFatto Then
                    loginFatto = True
                    Dim login As A005_LogForm = CType(f, A005_LogForm)
                    operatori.AddRange(login._lstNomeUtente.Items.Cast(Of Object)().Select(Function(o) o.ToString()))
                    login._lstNomeUtente.SelectedIndex = 0
                    login._txtPassword.Text = "1234"
                    ' clicked after this tick: a box it opens must find the driver ticking
                    login.BeginInvoke(New Action(Sub() login._btnEntra.PerformClick()))
                ElseIf TypeOf f Is V030_CommonMessageViewer Then
                    Dim testo As String = CType(f, V030_CommonMessageViewer)._lblMessaggio.Text
                    If Not messaggi.Contains(testo) Then messaggi.Add(testo)
                    ' the only question expected is the main window's "close the program?": declined,
                    ' since once confirmed the main window ends the whole process (End)
                    If testo = "Chiudere l'applicazione?" Then chiusuraRifiutata = True : f.DialogResult = DialogResult.Cancel Else f.DialogResult = DialogResult.OK
                ElseIf TypeOf f Is A010_Principale Then
                    Dim principale As A010_Principale = CType(f, A010_Principale)
                    ' its licence timer refuses in 30 s and then ends the process: the test stops it
                    principale._timerShareware.Enabled = False
                    ' The first tick that sees the main window requests Close after the tick ends.
                    ' The confirmation box that Close opens then receives the Cancel above.
                    If Not chiusuraChiesta Then
                        chiusuraChiesta = True
                        principale.BeginInvoke(New Action(Sub() principale.Close()))
                    ElseIf chiusuraRifiutata AndAlso Not Application.OpenForms.OfType(Of V030_CommonMessageViewer)().Any(Function(v) v.Visible) Then
                        chiusuraRifiutata = False
                        ' the window stayed open; disposing it ends Application.Run without the closing path
                        principale.BeginInvoke(New Action(Sub() principale.Dispose()))
                    End If
                End If
            End Sub)

        ' Exactly one distinct message appeared, and each window type was seen at least once, in
        ' this order.
        Assert.Equal({"Chiudere l'applicazione?"}, messaggi.ToArray())
        Assert.Equal({"A003_SplashScreen", "A005_LogForm", "A010_Principale", "V030_CommonMessageViewer"}, finestre.ToArray())
        Assert.Equal({"AMMINISTRATORE"}, operatori.ToArray())
        Assert.Equal("RAD001OP00000001", Operatore._codice.Trim())
        Dim journal As String = File.ReadAllText(Path.Combine(_dati, "journal.jsonl"))
        Assert.Contains("""SP_LOGIN_UTENTE""", journal)
        Assert.Contains("""1234""", journal)
    End Sub

    <Fact>
    Public Sub ControlloLicenza_SenzaAttivazione_RifiutaEdA002RifiutaUnaChiaveDigitata()
        ' No server is started and no data is copied, so only the local licence state is examined.
        mainModule.CaricaImpostazioni()
        Guardian._Versione = Guardian.Versioni.Enterprise
        Guardian._Mod_BAR = True
        ' Without activation the guard returns CONTATORE_NON_VALIDO. It also resets the version
        ' and clears the module flag set just above.
        Assert.Equal(Guardian.Rapporto_Guardia.CONTATORE_NON_VALIDO, Guardian.PASSAGGIO_GUARDIA())
        Assert.Equal(Guardian.Versioni.Nessuna_Versione, Guardian._Versione)
        Assert.False(Guardian._Mod_BAR)

        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using a002 As New A002_Attivazione(Nothing, Nothing, 0, 0)
                    a002.Show()
                    a002._bnCreazioneChiaveRichiesta.PerformClick()
                    ' The request key is spread over six boxes and totals 25 characters. The same
                    ' text must be the only .kar file under the copied root, because Single throws
                    ' on zero or several matches.
                    Dim richiesta As String = String.Concat({a002._txtRA, a002._txtRB, a002._txtRC, a002._txtRD, a002._txtRE, a002._txtRF}.Select(Function(c) c.Text))
                    Assert.Equal(25, richiesta.Length)
                    Assert.Equal(richiesta, File.ReadAllText(Directory.GetFiles(_radice, "*.kar", SearchOption.AllDirectories).Single()))
                    a002._bnAttivazioneTelefonica.PerformClick()
                    ' Six boxes of 10 characters plus 4 in the last make a 64-character key.
                    For Each casella As TextBox In {a002._txtKA, a002._txtKB, a002._txtKC, a002._txtKD, a002._txtKE, a002._txtKF}
                        casella.Text = "ABCDE12345"
                    Next
                    a002._txtKG.Text = "ABCD"
                    a002._bnConferma.PerformClick()
                    a002.Close()
                End Using
            End Sub)

        ' The rejection arrives as one message made of two localized lines joined by a line break.
        Assert.Equal({Localizzazione._DG("00090534") & vbCrLf & Localizzazione._DG("00090535")}, messaggi.ToArray())
        Assert.Equal("Codice di sblocco non valido", Localizzazione._DG("00090534"))
        ' A rejected key writes no .kat file, and the guard still refuses afterwards.
        Assert.Empty(Directory.GetFiles(_radice, "*.kat", SearchOption.AllDirectories))
        Assert.Equal(Guardian.Rapporto_Guardia.CONTATORE_NON_VALIDO, Guardian.PASSAGGIO_GUARDIA())
    End Sub

End Class
