Imports System.Drawing
Imports System.Runtime.Serialization
Imports System.Windows.Forms
Imports AzzurraReader
Imports Retail

''' <summary>
''' B040_DispositivoAzzurra, the Azzurra card dialog of the main window, on the stand-in reader of
''' stubs/AzzurraReader (see AzzurraReaderTests for the port and LD_PRELOAD). B040 only reads the
''' main window's _AZZURRA_Device, so the main window is an uninitialised A010_Principale holding it.
''' </summary>
Public Class B040DispositivoAzzurraTests
    Inherits Banco

    Private Const PORTA As Integer = 88
    Private ReadOnly _cartellaDiPrima As String = Environment.CurrentDirectory

    Public Sub New()
        Environment.CurrentDirectory = _dati
        StandInAzzurraReader.CardFile = Nothing
        StandInAzzurraReader.Start("COM" & PORTA)
    End Sub

    Public Overrides Sub Dispose()
        StandInAzzurraReader.Remove()
        Environment.CurrentDirectory = _cartellaDiPrima
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Choosing an area shows what the card holds (sub-areas, dates, limits, the counters of area
    ''' + 20); the write sends it back with the changes and a checksum the reader accepts.
    ''' </summary>
    <Fact>
    Public Sub Area_LettaModificataERiscritta()
        Dim carta As New StandInAzzurraCard(False)
        ' sub-areas 9 and 1, 8; from 1/3/2025 to 31/12/2025 ((days since 1/1/1990 + 1) * 86400, lowest
        ' byte first); 300 accesses, 10 a day; checksum
        carta.Areas(2) = Hex("018100022542801BB743012C0AAC")
        carta.Areas(22) = Hex("0000000007020000000000000000")
        StandInAzzurraReader.Insert(carta)

        ' every message box is recorded and closed with OK
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Dim principale As A010_Principale = CType(FormatterServices.GetUninitializedObject(GetType(A010_Principale)), A010_Principale)
                GC.SuppressFinalize(principale)
                Using lettore As New DISPOSITIVO_GQ8CardsReader(PORTA, 20, True)
                    ' the card is seen before the reader is handed to the main window, whose handlers
                    ' would type its code
                    Dim vista As Boolean = False
                    AddHandler lettore.cartaAggiunta, Sub(c, v) vista = True
                    Attendi(Function() vista, 5)
                    principale._AZZURRA_Device = lettore

                    Using dialogo As New B040_DispositivoAzzurra(principale, Nothing, 0D, 0D)
                        dialogo.Show()
                        Assert.Equal(_VG_AZZURRAREADER_PREFISSO & "00" & carta.Code & _VG_AZZURRAREADER_CODA, dialogo._lblCodice.Text)

                        dialogo._rdbAREA_2.Checked = True
                        Assert.Equal(Color.Red, dialogo._btnSub01.BackColor)
                        Assert.Equal(Color.Silver, dialogo._btnSub02.BackColor)
                        Assert.Equal(Color.Red, dialogo._btnSub08.BackColor)
                        Assert.Equal(Color.Red, dialogo._btnSub09.BackColor)
                        Assert.Equal(F_Data.GetDataStandard(#3/1/2025#, 2), dialogo._lblValidaDal.Text)
                        Assert.Equal(F_Data.GetDataStandard(#12/31/2025#, 2), dialogo._lblFinoAl.Text)
                        Assert.Equal("300", dialogo._lblAccessi.Text)
                        Assert.Equal("10", dialogo._lblAccessiGiornalieri.Text)
                        Assert.Equal("7", dialogo._lblAccessiATTUALI.Text)
                        Assert.Equal("2", dialogo._lblAccessiGiornalieriATTUALI.Text)

                        dialogo._btnSub02.PerformClick()
                        dialogo._lblAccessi.Text = "500"
                        dialogo._btnScriviArea.PerformClick()
                    End Using
                End Using
            End Sub)

        Assert.Equal({"Scrittura eseguita correttamente."}, messaggi.ToArray())
        Assert.Equal(Hex("018300022542801BB74301F40A76"), carta.Area(2))
    End Sub

    Private Shared Function Hex(ByVal s As String) As Byte()
        Return Enumerable.Range(0, s.Length \ 2).Select(Function(i) Convert.ToByte(s.Substring(i * 2, 2), 16)).ToArray()
    End Function

End Class
