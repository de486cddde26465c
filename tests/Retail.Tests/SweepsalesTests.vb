Imports System.Diagnostics
Imports System.IO
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' The sweep of the sales jobs (3, 4, 5) in the running program: the start behind the licence
''' check (mainModule.AvvioApplicazione, as StartTests starts it) on a copy of the install root,
''' the login through A005, then the main window's own receipt (A012_Scontrino1) and login button.
''' stubs/SqlServerStandIn answers from a data folder of the test's own (the start data of
''' stubs/SqlServerStandIn/data plus the answers each test writes); the fiscal printer is the
''' EPSON FPMATE file driver, its command folder watched by stubs/DeviceStandIns in folder mode.
''' </summary>
Public Class SweepsalesTests
    Inherits Banco

    Private ReadOnly _comandi As String = Path.Combine(_dati, "radice", "FPMate", "Comandi") & Path.DirectorySeparatorChar

    Public Sub New()
        Installa()
        Guardian._HandycapProgramma = False
        ' the workstation's devices: the fiscal printer EPSON FPMATE on the command folder
        Stampante()
        ScriviRisposte("SP_INFOSEC_GET_STATO", "{""output"":{""@stato"":false}}")
        ScriviRisposte("SP_LISTINI_GET_CORRENTE", "{""output"":{""@codice"":""L1""}}")
        ScriviRisposte("SP_GET_CODPAGAMENTO_DEFAULT", "{""output"":{""@CODPAGAMENTO"":""CON""}}")
        ScriviRisposte("SP_NEW_TURNI_SELECT_PREDEFINITO", "{""output"":{""@codTurno"":""T1"",""@denominazione"":""PRANZO""}}")
        ScriviRisposte("SP_LEGGI_CONTO", Conto(""))
    End Sub

    ''' <summary>Types a code into the receipt's article box and presses Enter.</summary>
    Private Shared Sub Scansiona(ByVal scontrino As A012_Scontrino, ByVal codice As String)
        scontrino._txtCodArticolo.Text = codice
        Evento(scontrino._txtCodArticolo, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
    End Sub

    ''' <summary>
    ''' The fiscal receipt's rows as SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_SCONTRINO returns
    ''' them: the device, the receipt's totals and payments, one article per row.
    ''' </summary>
    Private Function Scontrino(ByVal totale As String, ParamArray articoli As String()) As String
        Dim righe = articoli.Select(Function(a) "[1,""EPSON FPMATE"",9600,""0"",8,1,0,""" & _comandi.Replace("\", "\\") & """,0,20,2,0," & totale & ",0,0," & totale & ",0,true,"""",1," & a & ",10,0,false]")
        Return "{""results"":[{""columns"":[""PORTA:int"",""MISURATORE:nvarchar(50)"",""BAUD:int"",""PARITA:nvarchar(5)"",""DATO:int"",""STOP:int"",""FLUSSO:int"",""PERCORSO:nvarchar(200)"",""RULLO:int"",""DISPLAYSIZE:int"",""DISPLAYRIGHE:int""," &
               """VARIAZIONESUTOT:decimal(18,2)"",""TOTALESCONTRINO:decimal(18,2)"",""PAGTICKET:decimal(18,2)"",""PAGCREDITO:decimal(18,2)"",""PAGCONTANTE:decimal(18,2)"",""RESTOTICKET:decimal(18,2)"",""SCONTRINOFINALE:bit"",""ANNULLORESO:nvarchar(50)"",""REPARTO:int""," &
               """DESCRIZIONE:nvarchar(1000)"",""PREZZO:decimal(18,2)"",""QUANTITA:decimal(18,3)"",""PRZQTA:decimal(18,2)"",""IVA:decimal(18,2)"",""VALORESCOMAG:decimal(18,2)"",""NONFISCALE:bit""],""rows"":[" & String.Join(",", righe) & "]}],""output"":{""@ultimoScontrinoSet"":true}}"
    End Function

    ''' <summary>
    ''' Jobs 4 and 5 on the main window's receipt: an unknown barcode is refused with its message;
    ''' ACQUA (1.50) is read, then CAFFE (1.20) with quantity 2 typed on the keypad first. Each is
    ''' written to the open bill with the price found and the quantity typed, and the bill's total
    ''' is worked out from its rows (1.50 + 2 x 1.20 = 3.90); the bill grid stays at its first
    ''' shown column (no sideways scroll). Closing the bill asks for a receipt
    ''' number, stores the receipt under it with the default cash payment in one transaction,
    ''' records the last sale with that total, and prints the receipt through Plancia on the EPSON
    ''' FPMATE driver: its command file reaches the printer's stand-in.
    ''' </summary>
    <Fact>
    Public Sub Scontrino_DueArticoliVenduti_ContoChiusoEStampato()
        ScriviRisposte("SP_SCARTA_CONFEZIONI_BY_CODARTICOLO", "{""output"":{""@scartoAvvenuto"":false}}")
        ScriviRisposte("SP_SELECT_IS_IVAESENTE_BY_BARCODE_BUONI_PASTO", "{""output"":{""@isEsente"":false}}")
        ScriviRisposte("SP_AUTOINCID_SCONTRINI", "{""output"":{""@code"":""RET0000000000042""}}")
        ScriviRisposte("SP_SELECT_TIPOLOGIAPAGAMENTO_BY_CODE", "{""output"":{""@value"":""CONTANTI""}}")
        ScriviRisposte("SP_REGISTRATORI_GET_INC_PROGRESSIVO", "{""output"":{""@contatoreStorico"":42,""@contatoreGiornaliero"":7}}")
        ScriviRisposte("SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_SCONTRINO", Scontrino("3.90", """1" & "ACQUA NATURALE".PadLeft(34, "0"c) & """,1.50,1,1.50", """1" & "CAFFE".PadLeft(25, "0"c) & """,1.20,2,2.40"))
        Dim totale As Decimal, righe As Integer, avvisi As Integer, scorrimento As Integer
        Programma(Function(principale, n)
                   Dim scontrino As A012_Scontrino = principale.A012_Scontrino1
                   Select Case n
                       Case 1
                           avvisi = _messaggi.Count
                           ScriviRisposte("SP_CHECK_BARCODE_EDICOLA", "{""output"":{""@rows"":0,""@isEdicola"":false,""@isVenditaAPeso"":false,""@pesoArticoloVenditaAPeso"":0,""@codArticoloVenditaAPeso"":""""}}")
                           Scansiona(scontrino, "8009")
                       Case 2
                           ScriviRisposte("SP_CHECK_BARCODE_EDICOLA", "{""output"":{""@rows"":1,""@isEdicola"":false,""@isVenditaAPeso"":false,""@pesoArticoloVenditaAPeso"":0,""@codArticoloVenditaAPeso"":""""}}")
                           ScriviRisposte("SP_GET_ARTICOLO_FOR_SCONTRINO_BY_BARCODE", Articolo("A001", "ACQUA NATURALE", "1.50"))
                           ScriviRisposte("SP_SCRIVI_CONTO", "{""output"":{""@IDRiga"":1},""rowsAffected"":1}")
                           ScriviRisposte("SP_LEGGI_CONTO", Conto("", {"A001", "ACQUA NATURALE", "1", "1.50"}))
                           Scansiona(scontrino, "8001")
                       Case 3
                           ScriviRisposte("SP_GET_ARTICOLO_FOR_SCONTRINO_BY_BARCODE", Articolo("A002", "CAFFE", "1.20"))
                           ScriviRisposte("SP_SCRIVI_CONTO", "{""output"":{""@IDRiga"":2},""rowsAffected"":1}")
                           ScriviRisposte("SP_LEGGI_CONTO", Conto("", {"A001", "ACQUA NATURALE", "1", "1.50"}, {"A002", "CAFFE", "2", "1.20"}))
                           scontrino._txtTastierinoOutput.Text = "2"
                           Scansiona(scontrino, "8002")
                           totale = scontrino.TOTCONTO
                           righe = scontrino._gridDataNEW.Rows.Count
                           scorrimento = scontrino._gridDataNEW.HorizontalScrollingOffset
                       Case 4
                           Evento(scontrino._btnChiudiConto, "OnClick", EventArgs.Empty)
                           Return False
                   End Select
                   Return True
               End Function)

        ' (the main window's keyboard timer calls the Win32 GetAsyncKeyState, which Mono lacks: its box is the start's, not the receipt's)
        Assert.Equal({Localizzazione._DG("88880537")}, _messaggi.Skip(avvisi).Where(Function(m) Not m.StartsWith("GetAsyncKeyState")).ToArray())
        Assert.Equal(2, righe)
        Assert.Equal(0, scorrimento)
        Assert.Equal(3.9D, totale)
        Dim scritture As String() = Chiamate("SP_SCRIVI_CONTO")
        Assert.Equal(2, scritture.Length)
        Assert.Contains("""name"":""@codarticolo"",""type"":""nchar(16)"",""out"":false,""value"":""A001""", scritture(0))
        Assert.Contains("""name"":""@prezzounitario"",""type"":""decimal(18,9)"",""out"":false,""value"":1.500000000", scritture(0))
        Assert.Contains("""name"":""@prezzounitario"",""type"":""decimal(18,9)"",""out"":false,""value"":1.200000000", scritture(1))
        Dim quantita As String = Chiamate("SP_UPDATE_QTA_RIGA").Single()
        Assert.Contains("""name"":""@IDRiga"",""type"":""bigint"",""out"":false,""value"":2", quantita)
        Assert.Contains("""value"":2.000000000", quantita)
        Dim chiusura As String = Chiamate("SP_NEWCHIUSURASCONTRINO_INSERT_SCONTRINO").Single()
        Assert.Contains("""value"":""RET0000000000042""", chiusura)
        Assert.Contains("""name"":""@codPagamento"",""type"":""nchar(16)"",""out"":false,""value"":""CON""", chiusura)
        Assert.Contains("""tran"":", chiusura)
        Dim ultimaVendita As String = Chiamate("INSERT.ULTIMAVENDITA").Single()
        Assert.Contains("""name"":""@totale"",""type"":""decimal(10,9)"",""out"":false,""value"":3.900000000", ultimaVendita)
        Assert.Single(Chiamate("SP_ERASE_CONTO"))
        Dim ricevuto As String = Stampato("printRecTotal")
        ' the driver writes its numbers in the current culture: it-IT, the decimal comma
        Assert.Contains("printRecItem|1|ACQUA NATURALE|1,000|1,50|1|1", ricevuto)
        Assert.Contains("printRecItem|1|CAFFE|2,000|1,20|1|1", ricevuto)
        Assert.Contains("printRecTotal|1|Pagamento Contanti|3,90|", ricevuto)
    End Sub

    ''' <summary>
    ''' Job 3, the operator change from the main window's login button: the operator is logged out
    ''' (no code while the login form is open), a wrong password is refused by the database with its
    ''' message and the form stays open; the right one logs the operator in again, with the name
    ''' chosen and the password typed sent each time.
    ''' </summary>
    <Fact>
    Public Sub Login_CambioOperatore_PasswordErrataRifiutata()
        Dim tentativi As Integer = 0, codiceDuranteIlLogin As String = Nothing, avvisi As Integer
        Dim password As Func(Of String) =
            Function()
                tentativi += 1
                Select Case tentativi
                    Case 2
                        codiceDuranteIlLogin = Operatore._codice
                        Return "0000"
                    Case 3
                        ScriviRisposte("SP_LOGIN_UTENTE", "{""output"":{""@CODOPERATORE"":""OP002"",""@CODTIPOLOGIAOPERATORE"":""ADMIN"",""@CODAZIENDA"":""001"",""@LOGGATO"":true}}")
                End Select
                Return "1234"
            End Function
        Programma(Function(principale, n)
                   If n = 1 Then
                       avvisi = _messaggi.Count
                       ScriviRisposte("SP_LOGIN_UTENTE", "{""output"":{""@LOGGATO"":false}}")
                       principale._pbp_LOGIN_Click(Nothing, Nothing)
                   End If
                   Return n < 2
               End Function, password:=password)

        Assert.Equal(3, tentativi)
        Assert.Equal("", codiceDuranteIlLogin)
        Assert.Equal({Localizzazione._DG("88880508")}, _messaggi.Skip(avvisi).Where(Function(m) Not m.StartsWith("GetAsyncKeyState")).ToArray())
        Assert.Equal("OP002", Operatore._codice.Trim())
        Assert.True(Operatore._connesso)
        Dim accessi As String() = Chiamate("SP_LOGIN_UTENTE")
        Assert.Equal(3, accessi.Length)
        Assert.Contains("""name"":""@PASSWORD"",""type"":""varchar(20)"",""out"":false,""value"":""0000""", accessi(1))
        Assert.Contains("""name"":""@PASSWORD"",""type"":""varchar(20)"",""out"":false,""value"":""1234""", accessi(2))
        Assert.All(accessi, Sub(a) Assert.Contains("""name"":""@UTENTE"",""type"":""varchar(100)"",""out"":false,""value"":""AMMINISTRATORE""", a))
    End Sub

End Class
