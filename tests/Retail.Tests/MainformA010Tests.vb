Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports AzzurraReader
Imports Retail

''' <summary>
''' The main window's Azzurra reader in the running program (behind the licence check, as
''' StartTests starts it): a copy of the install root, stubs/SqlServerStandIn answering from a copy
''' of its data folder that gives the reader's port, and stubs/AzzurraReader linked at that port in
''' the working folder (needs LD_PRELOAD=libserialsignals.so, see AzzurraReaderTests).
''' </summary>
Public Class A010AzzurraTests
    Inherits Banco

    Private Const PORTA As Integer = 89
    Private ReadOnly _radice As String = Path.Combine(_dati, "radice")
    Private ReadOnly _cartellaIniziale As String = Directory.GetCurrentDirectory()

    Public Sub New()
        Copia(Path.Combine(Radice("003_Retail/install"), "003_Retail", "install"), _radice)
        Copia(Path.Combine(Radice("stubs/SqlServerStandIn/data"), "stubs", "SqlServerStandIn", "data"), _dati)
        ScriviRisposte("SP_GET_PHOTOEURO3_BY_POSTAZIONE", "{ ""output"": { ""@porta"": " & PORTA & " } }")
        Dim cartellaLavoro As String = Path.Combine(_radice, "bin", "Retail")
        Directory.CreateDirectory(cartellaLavoro)
        Directory.SetCurrentDirectory(cartellaLavoro)
        StandInAzzurraReader.CardFile = Nothing
        StandInAzzurraReader.JournalFile = Path.Combine(_radice, "azzurra.jsonl")
        StandInAzzurraReader.Start("COM" & PORTA)
    End Sub

    Public Overrides Sub Dispose()
        Directory.SetCurrentDirectory(_cartellaIniziale)
        StandInAzzurraReader.Remove()
        StandInAzzurraReader.JournalFile = Nothing
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' A blank card put on the reader opens B040 over the main window; formatting it there turns it
    ''' into a card, which closes the dialog by itself.
    ''' </summary>
    <Fact>
    Public Sub CartaVergine_AperturaDiB040_FormattazioneLaChiude()
        AvviaServer()
        Dim xml As New SostitutoHandlerXml(Path.Combine(_radice, "Configs", "Impostazioni.xml"))
        xml.SetValue("//serverdb/@nome", GestioneDB.CNS.Split(";"c)(0).Substring("Data Source=".Length))
        xml.SetValue("//AZZURRAREADER_ATTIVO", "True")
        xml.SetValue("//AZZURRAREADER_TIMESCAN", "50")
        ' the main window always builds the HID reader's timer with this interval, which must be > 0
        xml.SetValue("//HIDCARDREADER_TIMESCAN", "500")
        mainModule.CaricaImpostazioni()
        Guardian._Versione = Guardian.Versioni.Enterprise
        Guardian._TempoResiduo = 365

        Dim carta As New StandInAzzurraCard(True)
        Dim messaggi As New List(Of String)
        Dim b040Visto As Boolean = False, b040Chiuso As Boolean = False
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
                                    login._lstNomeUtente.SelectedIndex = 0
                                    login._txtPassword.Text = "1234"
                                    login._btnEntra.PerformClick()
                                ElseIf TypeOf f Is V030_CommonMessageViewer Then
                                    Dim testo As String = CType(f, V030_CommonMessageViewer)._lblMessaggio.Text
                                    If Not messaggi.Contains(testo) Then messaggi.Add(testo)
                                    ' the licence check's refusal ends the process once answered: it stays open
                                    If Not testo.StartsWith(Localizzazione._DG("00400571")) Then f.DialogResult = DialogResult.OK
                                ElseIf TypeOf f Is B040_DispositivoAzzurra AndAlso Not b040Visto Then
                                    b040Visto = True
                                    ' clicked after this tick, so that the pilot answers the question it opens
                                    Dim b040 As B040_DispositivoAzzurra = CType(f, B040_DispositivoAzzurra)
                                    b040.BeginInvoke(New Action(Sub() b040._btnFormatta.PerformClick()))
                                End If
                            Next
                            Dim principale As Form = aperte.FirstOrDefault(Function(f) TypeOf f Is A010_Principale)
                            If principale IsNot Nothing AndAlso Not aperte.Any(Function(f) TypeOf f Is B040_DispositivoAzzurra) Then
                                If StandInAzzurraReader.Card Is Nothing Then
                                    StandInAzzurraReader.Insert(carta)
                                ElseIf b040Visto AndAlso Not b040Chiuso Then
                                    b040Chiuso = True
                                    ' the main window's own close ends the process (End): the run stops its loop instead
                                    Application.ExitThread()
                                End If
                            End If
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

        Assert.True(b040Chiuso)
        Assert.Contains("Procedere con la formattazione?", messaggi)
        Assert.False(carta.Blank)
        Assert.NotEmpty(Chiamate("SP_GET_PHOTOEURO3_BY_POSTAZIONE"))
        Assert.Contains("""received"":""5000""", File.ReadAllText(StandInAzzurraReader.JournalFile))
    End Sub

End Class
