Imports System.Diagnostics
Imports System.IO
Imports Retail

''' <summary>
''' The device jobs through the program's own driver classes, each against its stand-in in
''' stubs/DeviceStandIns, started on a free port with a journal of the test's own.
''' </summary>
Public Class DevicesTests
    Implements IDisposable

    Private ReadOnly _cartella As String = Path.Combine(Path.GetTempPath(), "RetailDevices-" & Guid.NewGuid().ToString("N"))
    Private _standIn As Process

    Public Sub New()
        Directory.CreateDirectory(_cartella)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If _standIn IsNot Nothing Then
            If Not _standIn.HasExited Then _standIn.Kill()
            _standIn.Dispose()
        End If
        Directory.Delete(_cartella, True)
    End Sub

    ''' <summary>Starts the stand-in in the mode given and returns its port.</summary>
    Private Function Avvia(ByVal modo As String) As Integer
        Dim cartella As String = Path.GetDirectoryName(New Uri(GetType(DevicesTests).Assembly.CodeBase).LocalPath)
        Do Until File.Exists(Path.Combine(cartella, "stubs", "DeviceStandIns", "bin", "Debug", "DeviceStandIns.exe"))
            cartella = Path.GetDirectoryName(cartella)
        Loop
        Dim exe As String = Path.Combine(cartella, "stubs", "DeviceStandIns", "bin", "Debug", "DeviceStandIns.exe")
        _standIn = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & modo & " 0 """ & Giornale() & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        Dim riga As String = _standIn.StandardOutput.ReadLine()
        Return CInt(riga.Substring(riga.LastIndexOf(":"c) + 1))
    End Function

    Private Function Giornale() As String
        Return Path.Combine(_cartella, "journal.jsonl")
    End Function

    Private Function RigheGiornale() As String()
        Using lettore As New StreamReader(New FileStream(Giornale(), FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            Return lettore.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        End Using
    End Function

    <Fact>
    Public Sub LSRV_LeggeLeColonneDelDistributoreEVendeUnPezzo()
        Dim porta As Integer = Avvia("lsrv")
        Using distributore As New LSRV
            distributore._uriStocks_ = "http://127.0.0.1:" & porta & "/WsExportData.asmx"
            distributore._uriForSell_ = "http://127.0.0.1:" & porta & "/WsExportData.asmx"
            distributore._action_ = 0
            Dim colonne = distributore._listacolonne_
            Assert.Equal(0, CInt(distributore._stato_))
            Assert.Equal({"11", "12", "13"}, colonne.Keys.ToArray())
            Assert.Equal("ART001", colonne("11")._codiceProdottoAssegnato_)
            Assert.Equal(8, colonne("11")._level_)

            distributore._inputForSel = "ART001"
            Assert.Equal("Prodotto erogato, nel Distributore ne rimangono 7", distributore.InsertSell())
            distributore._inputForSel = "ART003"
            Assert.Equal("Prodotto esaurito nel Ditributore", distributore.InsertSell())
        End Using
        Assert.Contains(RigheGiornale(), Function(r) r.Contains("<codFIT>ART001</codFIT>"))
    End Sub

    <Fact>
    Public Sub Evx_LeggeLeColonneDallaPaginaDelDistributore()
        Dim porta As Integer = Avvia("evx")
        Using distributore As New Evx
            distributore._uriStocks_ = "127.0.0.1:" & porta & "/stock"
            distributore._action_ = 0
            Dim colonne = distributore._listacolonne_
            Assert.Equal(0, CInt(distributore._stato_))
            Assert.Equal(3, colonne.Count)
            Assert.Equal("8000000000024", colonne("12")._eanCodiceProdotto_)
            Assert.Equal(10, colonne("12")._maxLevel_)
        End Using
    End Sub

    <Fact>
    Public Sub Cashlogy_IncassoRestituisceLImportoInserito()
        Dim porta As Integer = Avvia("cashlogy")
        Dim risposta As String = Cls_SocketTCPClient.INVIA_Indipendente("127.0.0.1", porta, "#C#1#1#1250#0#0#0#", 5)
        Dim campi() As String = risposta.Split("#"c)
        ' as A012_Scontrino reads it: inserted = notes in + coins in
        Assert.Equal("0", campi(1))
        Assert.Equal(1250, CInt(campi(2)) + CInt(campi(4)))
        Assert.Contains(RigheGiornale(), Function(r) r.Contains("#C#1#1#1250#"))
    End Sub

End Class
