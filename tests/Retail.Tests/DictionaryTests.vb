Imports System.Diagnostics
Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' The dictionary (install/LINGUA/ITA.xml, loaded as the start loads it) names the modes of the
''' registry screens whose save compares its button's caption with a dictionary text.
''' </summary>
Public Class DictionaryTests
    Implements IDisposable

    Private ReadOnly _dati As String = Path.Combine(Path.GetTempPath(), "RetailDictionary-" & Guid.NewGuid().ToString("N"))
    Private _server As Process

    Public Sub New()
        Directory.CreateDirectory(_dati)
        ' behind the licence check: the test sets the state that the activation would set
        Guardian._Versione = Guardian.Versioni.Enterprise
        Guardian._TempoResiduo = 365
        AppParameters._radiceCodiceEntita = "RAD"
        AppParameters._radiceAzienda = "001"
        Dim cartella As String = Path.GetDirectoryName(New Uri(GetType(DictionaryTests).Assembly.CodeBase).LocalPath)
        Do Until File.Exists(Path.Combine(cartella, "003_Retail", "install", "LINGUA", "ITA.xml"))
            cartella = Path.GetDirectoryName(cartella)
        Loop
        Libreria_Impostazioni._VG_linguaRoot = Path.Combine(cartella, "003_Retail", "install", "LINGUA", "ITA.xml")
        Localizzazione.CaricoDizionarioLocalizzazione()
        _server = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(cartella, "stubs", "SqlServerStandIn", "bin", "Debug", "SqlServerStandIn.exe") & """ 0 """ & _dati & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        Dim riga As String = _server.StandardOutput.ReadLine()
        GestioneDB.CNS = "Data Source=127.0.0.1," & riga.Substring(riga.LastIndexOf(":"c) + 1) & ";Initial Catalog=RETAIL;User ID=sa;Password=x"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not _server.HasExited Then _server.Kill()
        _server.Dispose()
        Directory.Delete(_dati, True)
    End Sub

    ''' <summary>
    ''' Operators (A023): an operator loaded from the search puts the screen in update mode, whose
    ''' save updates it under its code; the screen then goes back to the insert caption, the one
    ''' the save's insert branch compares with.
    ''' </summary>
    <Fact>
    Public Sub Operatori_CaricatoSiAggiornaPoiTornaInInserimento()
        File.WriteAllText(Path.Combine(_dati, "SP_UPDATE_OPERATORI.json"), "{""rowsAffected"":1}")
        File.WriteAllText(Path.Combine(_dati, "SP_OPERATORI_CONSUMI_SELECT.json"), "{""output"":{""@result"":true}}")
        File.WriteAllText(Path.Combine(_dati, "SP_OPERATORI_CONSUMI_DELETE.json"), "{""output"":{""@result"":true}}")
        Dim captions As New List(Of String)
        Dim errore As Exception = Nothing
        Dim messaggi As New List(Of String)
        Dim t As New Thread(Sub()
                                ' every 200 ms a message box is read and confirmed
                                Dim timer As New Windows.Forms.Timer With {.Interval = 200}
                                AddHandler timer.Tick, Sub()
                                                           For Each f As V030_CommonMessageViewer In Application.OpenForms.OfType(Of V030_CommonMessageViewer)().ToList()
                                                               messaggi.Add(f._lblMessaggio.Text)
                                                               f.DialogResult = DialogResult.OK
                                                           Next
                                                       End Sub
                                timer.Start()
                                Try
                                    Using a023 As New A023_Operatori(Nothing, Nothing, 0, 0)
                                        a023.Show()
                                        captions.Add(a023._bnInserisce.Text)
                                        a023.Operatore = New _Strutture.Operatore With {.codice = "OP007", .denominazione = "BIANCHI LUCA", .cognome = "BIANCHI",
                                            .nome = "LUCA", .utente = "LUCA", .password = "1234", .comune = "ROMA", .tipologiaoperatore = "CASSIERE", .noScadenzaPwd = True, .dataInizioPwd = Today, .dataFinePwd = Today.AddYears(1)}
                                        captions.Add(a023._bnInserisce.Text)
                                        a023._txtTelefono.Text = "02 1234567"
                                        a023._bnInserisce.PerformClick()
                                        captions.Add(a023._bnInserisce.Text)
                                    End Using
                                Catch ex As Exception
                                    errore = ex
                                End Try
                                timer.Dispose()
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Assert.True(t.Join(TimeSpan.FromSeconds(20)), "the screen did not return; messages: " & String.Join(" | ", messaggi))
        If errore IsNot Nothing Then Throw New Exception("error on the UI thread", errore)
        Assert.Empty(messaggi)
        Assert.Equal({Localizzazione._DG("00440512"), Localizzazione._DG("00440538"), Localizzazione._DG("00440512")}, captions.ToArray())
        Dim righe As String() = File.ReadAllLines(Path.Combine(_dati, "journal.jsonl"))
        Dim aggiornamento As String = righe.Single(Function(l) l.Contains("""name"":""SP_UPDATE_OPERATORI"""))
        Assert.Contains("""name"":""@codeOperatore"",""type"":""varchar(5)"",""out"":false,""value"":""OP007""", aggiornamento)
        Assert.Contains("""02 1234567""", aggiornamento)
        Assert.DoesNotContain(righe, Function(l) l.Contains("""name"":""SP_INSERT_OPERATORI"""))
        Assert.Contains(righe, Function(l) l.Contains("""commit"""))
    End Sub

End Class
