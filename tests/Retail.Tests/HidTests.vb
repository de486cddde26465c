Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' The HID card reader of the main window in the running program (behind the licence check, as
''' StartTests starts it): a copy of the install root with the reader switched on, stubs/WinSCard
''' holding the card of a file of the test's own, stubs/SqlServerStandIn answering from a copy of
''' its data folder.
''' </summary>
Public Class HidTests
    Inherits Banco

    Private ReadOnly _radice As String = Path.Combine(_dati, "radice")
    Private ReadOnly _cartellaIniziale As String = Directory.GetCurrentDirectory()

    ' The main window types the card's code with SendKeys, which Mono sends to the active window's
    ' focused control. Bare Xvfb has no window manager to make the shown window active: the test
    ' gives it the X input focus, as the till's desktop does.
    <DllImport("libX11.so.6")> Private Shared Function XOpenDisplay(ByVal nome As IntPtr) As IntPtr
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XSetInputFocus(ByVal display As IntPtr, ByVal finestra As IntPtr, ByVal ritorno As Integer, ByVal tempo As IntPtr) As Integer
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XCloseDisplay(ByVal display As IntPtr) As Integer
    End Function

    Public Sub New()
        Copia(Path.Combine(Radice("003_Retail/install"), "003_Retail", "install"), _radice)
        Copia(Path.Combine(Radice("stubs/SqlServerStandIn/data"), "stubs", "SqlServerStandIn", "data"), _dati)
        Dim cartellaLavoro As String = Path.Combine(_radice, "bin", "Retail")
        Directory.CreateDirectory(cartellaLavoro)
        Directory.SetCurrentDirectory(cartellaLavoro)
    End Sub

    Public Overrides Sub Dispose()
        Directory.SetCurrentDirectory(_cartellaIniziale)
        Environment.SetEnvironmentVariable("WINSCARD_STANDIN_CARD", Nothing)
        Environment.SetEnvironmentVariable("WINSCARD_STANDIN_LOG", Nothing)
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' A card put on the HID reader while the receipt's article box has the focus: its 8-digit UID,
    ''' padded to 16 characters and framed as a "BAY" badge, is typed into the box with Enter, and
    ''' the receipt looks up the fidelity barcode of that badge; none is found, and it says so.
    ''' </summary>
    <Fact>
    Public Sub CartaPosta_BadgeCercatoDalloScontrino()
        Dim carta As String = Path.Combine(_dati, "carta.txt")
        Environment.SetEnvironmentVariable("WINSCARD_STANDIN_CARD", carta)
        Environment.SetEnvironmentVariable("WINSCARD_STANDIN_LOG", Path.Combine(_dati, "winscard.log"))
        AvviaServer()
        Dim xml As New SostitutoHandlerXml(Path.Combine(_radice, "Configs", "Impostazioni.xml"))
        xml.SetValue("//serverdb/@nome", GestioneDB.CNS.Split(";"c)(0).Substring("Data Source=".Length))
        xml.SetValue("//HIDCARDREADER_ATTIVO", "True")
        xml.SetValue("//HIDCARDREADER_TIMESCAN", "100")
        mainModule.CaricaImpostazioni()
        Guardian._Versione = Guardian.Versioni.Enterprise
        Guardian._TempoResiduo = 365
        Guardian._HandycapProgramma = False

        Dim messaggi As New List(Of String)
        Dim passo As Integer = 0, fine As Date
        Dim errore As Exception = Nothing
        Dim t As New Thread(
            Sub()
                Using timer As New Windows.Forms.Timer With {.Interval = 200}
                    AddHandler timer.Tick,
                        Sub()
                            Dim aperte As List(Of Form) = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).ToList()
                            For Each f As Form In aperte
                                If TypeOf f Is A005_LogForm Then
                                    Dim login As A005_LogForm = CType(f, A005_LogForm)
                                    If Not login.Enabled Then Continue For
                                    login._lstNomeUtente.SelectedIndex = 0
                                    login._txtPassword.Text = "1234"
                                    login.BeginInvoke(New MethodInvoker(AddressOf login._btnEntra.PerformClick))
                                ElseIf TypeOf f Is V030_CommonMessageViewer Then
                                    Dim testo As String = CType(f, V030_CommonMessageViewer)._lblMessaggio.Text
                                    If Not messaggi.Contains(testo) Then messaggi.Add(testo)
                                    ' the licence check's refusal ends the process once answered: it stays open
                                    If Not testo.StartsWith(Localizzazione._DG("00400571")) Then f.DialogResult = DialogResult.OK
                                End If
                            Next
                            Dim principale As A010_Principale = aperte.OfType(Of A010_Principale)().FirstOrDefault()
                            If principale Is Nothing OrElse aperte.Any(Function(f) f.Modal) Then Exit Sub
                            passo += 1
                            Select Case passo
                                Case 1
                                    Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
                                    XSetInputFocus(display, principale.Handle, 2, IntPtr.Zero)
                                    XCloseDisplay(display)
                                Case 2
                                    ' Mono's MDI window, once active, focuses its MdiClient: the operator's click in the box
                                    principale.A012_Scontrino1._txtCodArticolo.Focus()
                                    File.WriteAllText(carta, "uid=1A2B3C4D" & vbLf)
                                    fine = Date.Now.AddSeconds(5)
                                Case Else
                                    If messaggi.Contains("Nessuna Fidelity associata al Badge") OrElse Date.Now > fine Then Application.ExitThread()
                            End Select
                        End Sub
                    timer.Start()
                    Try
                        mainModule.AvvioApplicazione(False)
                    Catch ex As Exception
                        errore = ex
                    End Try
                End Using
            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Assert.True(t.Join(TimeSpan.FromSeconds(25)), "the windows did not close; messages: " & String.Join(" | ", messaggi))
        If errore IsNot Nothing Then Throw New Exception("error on the UI thread", errore)

        Assert.Equal("""BAY000000001A2B3C4D""", Valore(Chiamate("SP_SELECT_BARCODE_BYBADGE").Single(), "@badge"))
        Assert.Contains("Nessuna Fidelity associata al Badge", messaggi)
    End Sub

End Class
