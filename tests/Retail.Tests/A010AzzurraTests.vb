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

    Public Sub New()
        Installa()
        ScriviRisposte("SP_GET_PHOTOEURO3_BY_POSTAZIONE", "{ ""output"": { ""@porta"": " & PORTA & " } }")
        StandInAzzurraReader.CardFile = Nothing
        StandInAzzurraReader.JournalFile = Path.Combine(_radice, "azzurra.jsonl")
        StandInAzzurraReader.Start("COM" & PORTA)
    End Sub

    Public Overrides Sub Dispose()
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
        Dim carta As New StandInAzzurraCard(True)
        Dim b040Visto As Boolean = False, b040Chiuso As Boolean = False
        Dim messaggi As List(Of String) = Programma(
            Function(principale, n)
                If Application.OpenForms.OfType(Of B040_DispositivoAzzurra)().Any(Function(f) f.Visible) Then Return True
                If StandInAzzurraReader.Card Is Nothing Then
                    StandInAzzurraReader.Insert(carta)
                    Return True
                End If
                b040Chiuso = b040Visto
                Return Not b040Chiuso
            End Function,
            Sub(f)
                If TypeOf f Is B040_DispositivoAzzurra AndAlso Not b040Visto Then
                    b040Visto = True
                    CType(f, B040_DispositivoAzzurra)._btnFormatta.PerformClick()
                End If
            End Sub, impostazioni:={"//AZZURRAREADER_ATTIVO", "True", "//AZZURRAREADER_TIMESCAN", "50"})

        Assert.True(b040Chiuso)
        Assert.Contains("Procedere con la formattazione?", messaggi)
        Assert.False(carta.Blank)
        Assert.NotEmpty(Chiamate("SP_GET_PHOTOEURO3_BY_POSTAZIONE"))
        Assert.Contains("""received"":""5000""", File.ReadAllText(StandInAzzurraReader.JournalFile))
    End Sub

End Class
