Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' The cash machines, payment terminals and card readers (jobs 20 and 21) through their own
''' screens and driver classes, each against its stand-in in stubs/ started with a journal and a
''' data folder of the test's own. The screens are opened as their callers open them.
''' </summary>
Public Class SweepdevTests
    Inherits Banco

    Private ReadOnly _culturaDiPrimaPredefinita As Globalization.CultureInfo = Globalization.CultureInfo.DefaultThreadCurrentCulture

    Public Sub New()
        ' the culture the program is written for, on the threads it starts too
        Globalization.CultureInfo.DefaultThreadCurrentCulture = Globalization.CultureInfo.GetCultureInfo("it-IT")
    End Sub

    Public Overrides Sub Dispose()
        Operatore._permessi = New Operatore._tipologiaOperatore
        Globalization.CultureInfo.DefaultThreadCurrentCulture = _culturaDiPrimaPredefinita
        MyBase.Dispose()
    End Sub

    ''' <summary>Starts the stand-in on a free port and returns the port.</summary>
    Private Function Avvia(ByVal modo As String) As Integer
        Dim riga As String = AvviaStandInDispositivo(modo, Giornale())
        Return CInt(riga.Substring(riga.LastIndexOf(":"c) + 1))
    End Function

    Private Function Giornale() As String
        Return Path.Combine(_dati, "journal.jsonl")
    End Function

    Private Function RigheGiornale() As String()
        If Not File.Exists(Giornale()) Then Return New String() {}
        Using lettore As New StreamReader(New FileStream(Giornale(), FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            Return lettore.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        End Using
    End Function

    ''' <summary>What the stand-in received, one string a request: the body of an HTTP request, else all it journaled.</summary>
    Private Function Ricevuti() As String()
        Return RigheGiornale().Select(Function(r)
                                          Dim ricevuto = Newtonsoft.Json.Linq.JObject.Parse(r)("received")
                                          If ricevuto.Type = Newtonsoft.Json.Linq.JTokenType.Object AndAlso ricevuto("body") IsNot Nothing Then Return CStr(ricevuto("body"))
                                          Return ricevuto.ToString()
                                      End Function).ToArray()
    End Function

    ''' <summary>
    ''' B065 from the main window's button (mode 1, no amount): the levels of the stand-in's pieces
    ''' are shown; Incasso starts the collection, whose end is imported. A payout of 7,50 typed
    ''' after Prelievo is paid in full (nothing left to pay, the pieces taken); one of 5000 with
    ''' 1.886,50 in the machine pays what it holds and is reported as not paid out.
    ''' </summary>
    <Fact>
    Public Sub CashDro_DalPannelloLivelliIncassoEdErogazione()
        _VG_CashDro_IpAddress = "127.0.0.1:" & Avvia("cashdro")
        _VG_CashDro_UID = "admin"
        _VG_CashDro_PWD = "segreta"
        Operatore._permessi.CASHKEEPER_EMISSIONE = True
        Dim totale As String = "", righe As String() = Nothing, erogati As New List(Of String)
        Dim messaggi = Esegui(Sub()
                                  Using form As New B065_DispositivoCashDro(Nothing, Nothing, 0D, 0D, 1, 0)
                                      form.Show()
                                      totale = form._lblTotale.Text
                                      form._btnIncasso.PerformClick()
                                      Attendi(Function() RigheGiornale().Any(Function(r) r.Contains("setOperationImported")))
                                      For n As Integer = 2 To 3
                                          form._btnPrelievo.PerformClick()
                                          Attendi(Function() RigheGiornale().Count(Function(r) r.Contains("setOperationImported")) = n)
                                          erogati.Add(String.Join(" ", {form._lblCAMBIO, form._lblTotale, form._lblCount_00500, form._lblCount_00200, form._lblCount_00050}.Select(Function(l) l.Text)))
                                      Next
                                      form.Close()
                                  End Using
                              End Sub, New Queue(Of String)({"7.5", "5000"}))
        Assert.Equal({"Erogazione non riuscita."}, messaggi.ToArray())
        Assert.Equal(Format(1894D, "#,##0.00"), totale)
        ' still to pay, the machine's total and its 5 euro, 2 euro and 50 cent pieces
        Assert.Equal({Format(0D, "#,##0.00") & " " & Format(1886.5D, "#,##0.00") & " 19 49 49", Format(3113.5D, "#,##0.00") & " " & Format(0D, "#,##0.00") & " 0 0 0"}, erogati.ToArray())
        righe = RigheGiornale()
        Assert.Contains(righe, Function(r) r.Contains("operation=startOperation") AndAlso r.Contains("type=16") AndAlso r.Contains("posuser=RAD001OP00000001"))
        Assert.Contains(righe, Function(r) r.Contains("operation=setOperationImported"))
    End Sub

    ''' <summary>
    ''' B065 as the receipt opens it for a cash payment of 12,50 (mode 0) with the machine off (no
    ''' one listens at its address): the screen says the service is unavailable and closes, and
    ''' the receipt's ShowDialog returns.
    ''' </summary>
    <Fact>
    Public Sub CashDro_PagamentoConMacchinaSpenta()
        Dim libera As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        libera.Start()
        _VG_CashDro_IpAddress = "127.0.0.1:" & CType(libera.LocalEndpoint, Net.IPEndPoint).Port
        libera.Stop()
        Dim esito As DialogResult = DialogResult.None
        Dim messaggi = Esegui(Sub()
                                  Using form As New B065_DispositivoCashDro(Nothing, Nothing, 0, 0, 0, 1250)
                                      esito = form.ShowDialog()
                                  End Using
                              End Sub)
        Assert.Equal({"Servizio non disponibile."}, messaggi.ToArray())
        Assert.Equal(DialogResult.Cancel, esito)
    End Sub

    ''' <summary>
    ''' B065 from the main window's button (mode 1) while the process checks HTTPS certificates its
    ''' own way (here the standard check, which refuses a self-signed certificate): the screen still
    ''' reaches the machine behind its self-signed certificate and shows its levels, and the
    ''' process's check is the same afterwards.
    ''' </summary>
    <Fact>
    Public Sub CashDro_IlControlloDeiCertificatiDelProcessoRestaQuelloDiPrima()
        _VG_CashDro_IpAddress = "127.0.0.1:" & Avvia("cashdro")
        _VG_CashDro_UID = "admin"
        _VG_CashDro_PWD = "segreta"
        Operatore._permessi.CASHKEEPER_EMISSIONE = True
        Dim controllo As Net.Security.RemoteCertificateValidationCallback = Function(s, c, ch, errori) errori = Net.Security.SslPolicyErrors.None
        Dim diPrima = Net.ServicePointManager.ServerCertificateValidationCallback, dopo As Net.Security.RemoteCertificateValidationCallback = Nothing
        Dim totale As String = "", messaggi As List(Of String)
        Net.ServicePointManager.ServerCertificateValidationCallback = controllo
        Try
            messaggi = Esegui(Sub()
                                  Using form As New B065_DispositivoCashDro(Nothing, Nothing, 0D, 0D, 1, 0)
                                      form.Show()
                                      totale = form._lblTotale.Text
                                      form.Close()
                                  End Using
                              End Sub)
            dopo = Net.ServicePointManager.ServerCertificateValidationCallback
        Finally
            Net.ServicePointManager.ServerCertificateValidationCallback = diPrima
        End Try
        Assert.Empty(messaggi)
        Assert.Equal(Format(1894D, "#,##0.00"), totale)
        Assert.Same(controllo, dopo)
    End Sub

    ''' <summary>
    ''' B068 from the main window's button (mode 1): the login carries the operator's number, a
    ''' withdrawal typed on the keypad is asked, followed until paid out and acknowledged; the
    ''' machine's state fills the coin levels.
    ''' </summary>
    <Fact>
    Public Sub VNE_DalPannelloPrelievoDaTastierino()
        _VG_VNEAutomaticCash_URL = "http://127.0.0.1:" & Avvia("vne") & "/selfcashapi"
        Operatore._codice = "RAD001OP00000042"
        Operatore._permessi.CASHKEEPER_EMISSIONE = True
        Operatore._permessi.CASHKEEPER_VEDICONTENUTO = True
        Dim monete As String = "", erogato As String = ""
        Dim messaggi = Esegui(Sub()
                                  Using form As New B068_DispositivoVNEAutomaticCash(Nothing, Nothing, 0, 0, 1, 0)
                                      form.Show()
                                      form._btnCMD_10.PerformClick()
                                      Attendi(Function() Ricevuti().Contains("{""tipo"":12}") AndAlso form._lblCoinSubTot.Text <> "")
                                      monete = form._lblCoinSubTot.Text
                                      form.Close()
                                  End Using
                              End Sub, New Queue(Of String)({"12.5"}))
        Assert.Empty(messaggi)
        Dim ricevuto = Ricevuti()
        Assert.Contains("{""tipo"":40,""opName"":42}", ricevuto)
        Assert.Contains("{""tipo"":10,""importo"":1250,""taglio"":""all""}", ricevuto)
        Assert.Contains("{""tipo"":41}", ricevuto)
        ' 50 coins of each value (194,00) less the 2,00 and 0,50 coins of the 12,50 paid out with a 10,00 note
        Assert.Equal(Format(191.5D, "0.00") & " €", monete)
    End Sub

    ''' <summary>
    ''' B064 from the main window's button (mode 1) on the CKeeperLibV2 stand-in: 20,00 taken in lands
    ''' as one 20 note in the recycler, 20,00 paid out takes it back; a second payout finds no cash.
    ''' </summary>
    <Fact>
    Public Sub CashKeeper_DalPannelloIncassoEdEmissione()
        Operatore._permessi.CASHKEEPER_EMISSIONE = True
        Dim dopoIncasso As String = "", totaleBanconote As String = "", dopoEmissione As String = ""
        Dim messaggi = SchermoCashKeeper(Sub(form)
                                             form._btnIncassa.PerformClick()
                                             dopoIncasso = form._lbl_02000_VALORE.Text
                                             totaleBanconote = form._lblTotBanconote.Text
                                             form._btnEmetti.PerformClick()
                                             dopoEmissione = form._lbl_02000_VALORE.Text
                                             form._btnEmetti.PerformClick()
                                         End Sub, "20", "20", "20")
        Assert.Equal({"Emissione non riuscita."}, messaggi.ToArray())
        Assert.Equal("1", dopoIncasso)
        Assert.Equal(GestioneMatematica.stdFRM(20), totaleBanconote)
        Assert.Equal("0", dopoEmissione)
        Dim comandi = File.ReadAllLines(Path.Combine(_dati, "ckeeper.log")).Select(Function(r) r.Substring(r.IndexOf(" "c) + 1)).ToArray()
        Assert.Equal({"Connect 127.0.0.1:8001", "Totalize 2000", "Pay 2000", "Pay 2000", "Disconnect"}, comandi)
    End Sub

    ''' <summary>
    ''' B066 as the receipt opens it for a cash payment of 12,50 (mode 0) on the CashGuard stand-in:
    ''' the customer puts in 10,00 and 5,00, the machine reports them, and once they cover the
    ''' receipt the screen passes the amount due and closes the receipt's cash transaction.
    ''' </summary>
    <Fact>
    Public Sub CashGuard_PagamentoDelloScontrino()
        Dim cassetta As String = Path.Combine(_dati, "cashguard-payin.txt")
        Environment.SetEnvironmentVariable("CASHGUARD_PAYIN", cassetta)
        Dim scontrino As A012_Scontrino = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(A012_Scontrino)), A012_Scontrino)
        GC.SuppressFinalize(scontrino)
        scontrino._trigger_TransazioneCashGuardAperta = True
        Dim versato As String = "", cambio As String = "", livello As Integer, comandi As String = "", master As String = "", info As String = "", messaggio As String = ""
        Try
            Dim messaggi = Esegui(Sub()
                                      Assert.True(B066_DispositivoCashGuard.STARTUP_DEVICE())
                                      Using form As New B066_DispositivoCashGuard(scontrino, Nothing, 0, 0, 0, 1250)
                                          AddHandler form.Shown, Sub() File.AppendAllText(cassetta, "1000" & vbLf & "500" & vbLf)
                                          form.ShowDialog()
                                          versato = form._lblDEPOSITO.Text
                                          cambio = form._lblCAMBIO.Text
                                      End Using
                                      DirectCast(_ClassCashGuard, cgactivexapi._clsCashGuard).infoCG(livello, comandi, master, info, messaggio)
                                  End Sub)
            Assert.Empty(messaggi)
        Finally
            B066_DispositivoCashGuard.TERMINATE_DEVICE()
            Environment.SetEnvironmentVariable("CASHGUARD_PAYIN", Nothing)
        End Try
        Assert.False(scontrino._trigger_TransazioneCashGuardAperta)
        Assert.Equal(GestioneMatematica.stdFRM(15), versato)
        Assert.Equal(GestioneMatematica.stdFRM(-2.5D), cambio)
        ' the machine keeps the 12,50 due
        Assert.Equal(1250, livello)
    End Sub

    ''' <summary>
    ''' B060 as the main window opens it for the device's management (mode 1) on the Glory stand-in:
    ''' the status, the inventory of the pieces held (shown by value and in total) and the event
    ''' registration to this machine bring it to IDLE, ready for an operation.
    ''' </summary>
    <Fact>
    Public Sub Glory_DalPannelloInventario()
        _VG_GLORYCashEVO_WebServiceURL = "http://127.0.0.1:" & Avvia("glory") & "/axis2/services/BrueBoxService"
        _VG_GLORYCashEVO_ApplicationMode = "127.0.0.1"
        Operatore._permessi.GLORYCASHEVO_INVENTARIO = True
        Dim scontrino As A012_Scontrino = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(A012_Scontrino)), A012_Scontrino)
        GC.SuppressFinalize(scontrino)
        Dim stato As Integer, guida As String = "", totale As String = "", monete As String = "", pezzi500 As String = ""
        Dim messaggi = Esegui(Sub()
                                  ' as the receipt keeps it: created once, hidden between operations, never closed
                                  Dim form As New B060_DispositivoGloryCashEVO(scontrino, Nothing, 0D, 0D, 1, 0)
                                  form.Show()
                                  Attendi(Function() form.statoController = 11 AndAlso form._guidance = "IDLE", 15)
                                  stato = form.statoController
                                  guida = form._guidance
                                  totale = form._lblTotale.Text
                                  monete = form._lblTotMonete.Text
                                  pezzi500 = form._lblCount_00500.Text
                                  form.Visible = False
                                  ' the event listener lives as long as the program; here it is stopped while this
                                  ' window's thread still answers its trace calls
                                  Dim ascolto = CType(GetType(B060_DispositivoGloryCashEVO).GetField("_threadASCOLTO", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form), Thread)
                                  ascolto.Abort()
                                  Attendi(Function() Not ascolto.IsAlive, 5)
                              End Sub)
        Assert.Empty(messaggi)
        Assert.Equal(11, stato)
        Assert.Equal("IDLE", guida)
        ' the stand-in holds 50 coins of each value and 20 notes of 5, 10, 20 and 50
        Assert.Equal(Format(1894D, "#,##0.00"), totale)
        Assert.Equal(Format(194D, "#,##0.00"), monete)
        Assert.Equal("20", pezzi500)
        Dim ricevuto = Ricevuti()
        Assert.Contains(ricevuto, Function(r) r.Contains("<InventoryRequest"))
        Assert.Contains(ricevuto, Function(r) r.Contains("<RegisterEventRequest") AndAlso r.Contains("<Url>127.0.0.1</Url>") AndAlso r.Contains("<Port>55561</Port>"))
    End Sub

End Class
