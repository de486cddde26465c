Imports System.IO
Imports System.Windows.Forms
Imports AzzurraReader
Imports Retail

''' <summary>
''' The Azzurra card jobs of the main window and B040 through the program's driver
''' (DISPOSITIVO_GQ8CardsReader), on the stand-in reader of stubs/AzzurraReader linked where the
''' driver opens its port ("COM<n>" in the working folder). The process needs
''' LD_PRELOAD=libserialsignals.so (stubs/DeviceStandIns) for the port's signal lines.
''' </summary>
Public Class AzzurraReaderTests
    Inherits Banco

    Private Const PORTA As Integer = 87
    Private ReadOnly _cartellaDiPrima As String = Environment.CurrentDirectory
    Private ReadOnly _eventi As New List(Of String)

    Public Sub New()
        Environment.CurrentDirectory = _dati
        StandInAzzurraReader.CardFile = Nothing
        StandInAzzurraReader.JournalFile = Path.Combine(_dati, "journal.jsonl")
        StandInAzzurraReader.Start("COM" & PORTA)
    End Sub

    Public Overrides Sub Dispose()
        StandInAzzurraReader.Remove()
        StandInAzzurraReader.JournalFile = Nothing
        Environment.CurrentDirectory = _cartellaDiPrima
        MyBase.Dispose()
    End Sub

    Private Function Lettore() As DISPOSITIVO_GQ8CardsReader
        Dim l As New DISPOSITIVO_GQ8CardsReader(PORTA, 20, True)
        AddHandler l.cartaAggiunta, Sub(c, v) _eventi.Add("aggiunta " & c & " " & v)
        AddHandler l.valoreCambiato, Sub(c, v) _eventi.Add("valore " & c & " " & v)
        AddHandler l.cartaRimossa, Sub(c) _eventi.Add("rimossa " & c)
        Return l
    End Function

    ''' <summary>Lets the scan timer run until the event is raised (at most 5 s).</summary>
    Private Overloads Sub Attendi(ByVal evento As String)
        Attendi(Function() _eventi.Contains(evento), 5)
        Assert.Contains(evento, _eventi)
    End Sub

    <Fact>
    Public Sub Carta_AggiuntaCaricataScaricataERimossa()
        Dim carta As New StandInAzzurraCard(False) With {.Value = 1000}
        StandInAzzurraReader.Insert(carta)
        Using l As DISPOSITIVO_GQ8CardsReader = Lettore()
            Attendi("aggiunta " & carta.Code & " 1000")
            Assert.Equal(carta.Code, l.CODICE)

            l.CARICA_SCARICA(500)
            l.CARICA_SCARICA(-1750)
            Assert.Equal(-250, l.VALORE)
            Assert.Equal(-250, carta.Value)
            Attendi("valore " & carta.Code & " -250")

            StandInAzzurraReader.Remove()
            Attendi("rimossa " & carta.Code)
            Assert.Equal("", l.CODICE)
        End Using
        Assert.Contains("""received"":""400000000" & "1F4""", File.ReadAllText(StandInAzzurraReader.JournalFile))
    End Sub

End Class
