Imports System.Diagnostics
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' The multi-company orders screens (job 15), against stubs/SqlServerStandIn started on a data
''' folder of the test's own.
''' </summary>
Public Class OrdersTests
    Implements IDisposable

    Private ReadOnly _dati As String = Path.Combine(Path.GetTempPath(), "RetailOrdini-" & Guid.NewGuid().ToString("N"))
    Private _server As Process

    Public Sub New()
        Directory.CreateDirectory(_dati)
        ' behind the licence check: the test sets the state that the activation would set
        Guardian._Versione = Guardian.Versioni.Enterprise
        Guardian._TempoResiduo = 365
        AppParameters._radiceCodiceEntita = "RAD"
        AppParameters._radiceAzienda = "001"
        Operatore._codice = "OP001"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If _server IsNot Nothing Then
            If Not _server.HasExited Then _server.Kill()
            _server.Dispose()
        End If
        Directory.Delete(_dati, True)
    End Sub

    ''' <summary>Writes the answers (key, JSON) and starts the stand-in on a free port.</summary>
    Private Sub AvviaServer(ParamArray risposte As String())
        For i As Integer = 0 To risposte.Length - 1 Step 2
            File.WriteAllText(Path.Combine(_dati, risposte(i) & ".json"), risposte(i + 1))
        Next
        Dim cartella As String = Path.GetDirectoryName(New Uri(GetType(OrdersTests).Assembly.CodeBase).LocalPath)
        Do Until File.Exists(Path.Combine(cartella, "stubs", "SqlServerStandIn", "bin", "Debug", "SqlServerStandIn.exe"))
            cartella = Path.GetDirectoryName(cartella)
        Loop
        Dim exe As String = Path.Combine(cartella, "stubs", "SqlServerStandIn", "bin", "Debug", "SqlServerStandIn.exe")
        _server = Process.Start(New ProcessStartInfo("mono", """" & exe & """ 0 """ & _dati & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        Dim riga As String = _server.StandardOutput.ReadLine()
        GestioneDB.CNS = "Data Source=127.0.0.1," & riga.Substring(riga.LastIndexOf(":"c) + 1) & ";Initial Catalog=RETAIL;User ID=sa;Password=x"
    End Sub

    ''' <summary>The stand-in's journal lines that call the procedure.</summary>
    Private Function Chiamate(ByVal procedura As String) As String()
        Using lettore As New StreamReader(New FileStream(Path.Combine(_dati, "journal.jsonl"), FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            Return lettore.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Where(Function(l) l.Contains("""name"":""" & procedura & """") OrElse l.Contains("""type"":""" & procedura & """")).ToArray()
        End Using
    End Function

    ''' <summary>Runs the action on a UI thread of its own; every 200 ms each message box is read and confirmed and each report window closed; returns the messages' texts.</summary>
    Private Shared Function Esegui(ByVal azione As Action) As List(Of String)
        Dim messaggi As New List(Of String)
        Dim errore As Exception = Nothing
        Dim t As New Thread(Sub()
                                Using timer As New Windows.Forms.Timer With {.Interval = 200}
                                    AddHandler timer.Tick, Sub()
                                                               For Each f As V030_CommonMessageViewer In Application.OpenForms.OfType(Of V030_CommonMessageViewer)().ToList()
                                                                   messaggi.Add(f._lblMessaggio.Text)
                                                                   f.DialogResult = DialogResult.OK
                                                               Next
                                                               For Each f As NuovaReportViewer In Application.OpenForms.OfType(Of NuovaReportViewer)().ToList()
                                                                   f.Close()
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
        Assert.True(t.Join(TimeSpan.FromSeconds(60)), "the screen did not return")
        If errore IsNot Nothing Then Throw New Exception("error on the UI thread: " & String.Join(" | ", messaggi), errore)
        Return messaggi
    End Function

    Private Shared Sub Chiama(ByVal a187 As A187_MultiAzOrdiniRicevuti, ByVal metodo As String, ParamArray argomenti As Object())
        GetType(A187_MultiAzOrdiniRicevuti).GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(a187, argomenti)
    End Sub

    ''' <summary>
    ''' Job 15, A187's DDT for a received order: with the order's lines in the grid, 'STAMPA DDT'
    ''' writes the DDT with the number shown and the order's customer, then records as a retail
    ''' sale tied to the new DDT code only the lines marked changed, with their fulfilled quantity,
    ''' all in one committed transaction.
    ''' </summary>
    <Fact>
    Public Sub DdtOrdineRicevuto_RegistratoConNumeroERigheDellaGriglia()
        AvviaServer("SP_MULTIAZ_SELECT_ORDINI_FOR_PERIFERICO", "{""results"":[{""columns"":[""IDRIGA:bigint"",""CODICE"",""DENOMINAZIONE"",""CODUNITA"",""QTARICHIESTA:decimal(18,9)""," &
                    """QTAEVASA:decimal(18,9)"",""QTADAEVADERE:decimal(18,9)"",""GIACENZA:decimal(18,9)"",""UPDATED:bit""],""rows"":[" &
                    "[101,""A001"",""ACQUA"",""PZ"",10,6,4,50,true],[102,""A002"",""PANE"",""PZ"",5,0,5,20,false],[103,""A003"",""LATTE"",""LT"",3,3,0,9,true]]}]}",
                    "SP_MULTIAZ_STAMPA_DDT_PERMESSA", "{""output"":{""@esito"":2}}",
                    "SP_MULTIAZ_CALCOLO_TOTALI_BY_ORDINE_RICEVUTO", "{""output"":{""@errCode"":0,""@importoTotaleDocumento"":""9.00"",""@arrotondamento"":""0.00""}}",
                    "SP_ADE_CHECK_CLIENTE", "{""output"":{""@result"":true}}",
                    "SP_MULTIAZ_GET_DDT", "{""results"":[{""columns"":[""QUANTITA"",""PREZZOUNITARIO"",""PREZZOTOTALE"",""VALSCMAG"",""ALIQIVA""],""rows"":[[""6.00"",""1.00"",""6.00"",""0"",""22.00""]]}],""output"":{""@errCode"":0}}",
                    "SP_SELECT_PROGID_DDT_EMESSI", "{""output"":{""@progid"":7}}",
                    "SP_INSERT_DDT_EMESSI", "{""output"":{""@code"":""DDT0000000000007""},""rowsAffected"":1}",
                    "SP_AUTOINCID_SCONTRINI", "{""output"":{""@code"":""SCO0000000000001""}}",
                    "SP_MULTIAZ_PREPARA_ORDINE_DA_EVADERE_SU_PERIFERICO", "{""output"":{""@esito"":true}}")
        Esegui(Sub()
                   Using a187 As New A187_MultiAzOrdiniRicevuti(Nothing, Nothing, 0, 0)
                       ' what the screen's Load and the choice of the order set (merchant, order, customer, DDT number)
                       Dim campi As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
                       GetType(A187_MultiAzOrdiniRicevuti).GetField("_Esercente", campi).SetValue(a187, New Esercente With {._codice = "ES1", ._FE_sezionale = "/A", ._DA_Iban = ""})
                       GetType(A187_MultiAzOrdiniRicevuti).GetField("_codiceOrdine", campi).SetValue(a187, "ORD1")
                       GetType(A187_MultiAzOrdiniRicevuti).GetField("_codCliente", campi).SetValue(a187, "CL1")
                       GetType(A187_MultiAzOrdiniRicevuti).GetField("_clienteCorrente", campi).SetValue(a187, New _Strutture.Cliente With {.codice = "CL1", .denominazione = "Filiale Nord"})
                       Chiama(a187, "gestioneComboListaEsigibilitaIVA", AdE.EsigibilitaIVAType.I)
                       a187._txt_nDdt.Text = "15"
                       ' the grid's rows exist once its window does, as on the shown screen
                       a187._dgv_lista.Handle.ToString()
                       Chiama(a187, "riempigrigliaOrdini")
                       Assert.Equal(3, a187._dgv_lista.Rows.Count)
                       Chiama(a187, "_bn_stampa_Evasi_Click", Nothing, EventArgs.Empty)
                   End Using
               End Sub)
        Dim ddt As String = Chiamate("SP_INSERT_DDT_EMESSI").Single()
        Assert.Contains("""name"":""@numero"",""type"":""int"",""out"":false,""value"":15", ddt)
        Assert.Contains("""name"":""@codCliente"",""type"":""nchar(16)"",""out"":false,""value"":""CL1", ddt)
        Dim vendite As String() = Chiamate("SP_MULTIAZ_SIMULAZIONE_INSERT_VENDITA_FOR_DDT")
        Assert.Equal(2, vendite.Length)
        Assert.Contains("""name"":""@idriga"",""type"":""bigint"",""out"":false,""value"":101", vendite(0))
        Assert.Contains("""name"":""@quantita"",""type"":""decimal(18,9)"",""out"":false,""value"":6", vendite(0))
        Assert.Contains("""value"":""DDT0000000000007", vendite(0))
        Assert.Contains("""name"":""@idriga"",""type"":""bigint"",""out"":false,""value"":103", vendite(1))
        Assert.Contains("""name"":""@quantita"",""type"":""decimal(18,9)"",""out"":false,""value"":3", vendite(1))
        ' DDT and sale lines in the first transaction, which is committed
        Assert.Contains("""tran"":1,", ddt)
        Assert.All(vendite, Sub(v) Assert.Contains("""tran"":1,", v))
        Assert.Contains("""tran"":1", Chiamate("commit")(0))
        Assert.Empty(Chiamate("rollback"))
    End Sub

End Class
