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
        AddHandler l.cartaVergineRilevata, Sub() _eventi.Add("vergine")
        AddHandler l.cartaVergineRimossa, Sub() _eventi.Add("vergine rimossa")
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

    <Fact>
    Public Sub CartaVergine_FormattataDiventaCarta()
        Dim carta As New StandInAzzurraCard(True)
        StandInAzzurraReader.Insert(carta)
        Using l As DISPOSITIVO_GQ8CardsReader = Lettore()
            Attendi("vergine")
            Assert.True(l._FLAG_cartaVerginePresente)
            Assert.Equal("", l.CODICE)

            l.FORMATTA()
            Attendi("aggiunta " & carta.Code & " 0")
            Assert.Contains("vergine rimossa", _eventi)
            Assert.False(l._FLAG_cartaVerginePresente)
        End Using
    End Sub

    ''' <summary>
    ''' An area is written in the order B040 builds it and read back where B040 looks for each field
    ''' (sub-areas at characters 11 and 13, the dates from 15 and 23, accesses at 31, daily at 35);
    ''' a packet whose checksum does not match is refused.
    ''' </summary>
    <Fact>
    Public Sub Area_ScrittaERiletta_ChecksumErratoRifiutato()
        StandInAzzurraReader.Insert(New StandInAzzurraCard(False))
        Using l As DISPOSITIVO_GQ8CardsReader = Lettore()
            Dim ris As String = l.SCRIVI_AREA(3, "80", "05", "00A30200", "0046050F", "012C", "0A", "4E")
            Assert.Equal("5500", Mid(ris, 5, 4))

            Dim area As String = l.LEGGI_AREA(3)
            Assert.Equal("80", Mid(area, 11, 2))
            Assert.Equal("05", Mid(area, 13, 2))
            Assert.Equal("00A30200", Mid(area, 15, 8))
            Assert.Equal("012C", Mid(area, 31, 4))
            Assert.Equal("0A", Mid(area, 35, 2))

            Assert.NotEqual("5500", Mid(l.SCRIVI_AREA(3, "80", "05", "00A30200", "0046050F", "012C", "0A", "00"), 5, 4))
            Assert.Equal("5500", Mid(l.SCRIVI_AREA(23, "", "", "", "", "", "", ""), 5, 4))
        End Using
    End Sub

End Class
