Imports System.IO
Imports System.Reflection
Imports Retail

''' <summary>
''' The devices the program reaches through Windows native libraries, each through its own driver
''' class against its native stand-in (stubs/SafePay libCCC.so, stubs/VeriFone libIAE17.so,
''' stubs/KubeF libCeFdll.so, stubs/WinSCard libwinscard.so), the stand-in's log in the test's folder.
''' </summary>
Public Class NativeDevicesTests
    Inherits Banco

    Private Function LogDelloStandIn(ByVal variabile As String) As String
        Dim file As String = Path.Combine(_dati, variabile.ToLower() & ".log")
        Environment.SetEnvironmentVariable(variabile, file)
        Return file
    End Function

    ''' <summary>
    ''' A SafePay cash payment as the bill's close runs it: a 20 euro note put in is reported as the
    ''' deposit, taken into the safe (its total grows by 2000 cents), and the 7.50 change is paid
    ''' out in pieces (the total falls by 750); change the safe cannot make is refused.
    ''' </summary>
    <Fact>
    Public Sub SafePay_DepositoPresoERestoErogato()
        Dim registro As String = LogDelloStandIn("CCC_STANDIN_LOG")
        Dim inserito As String = Path.Combine(_dati, "deposito.txt")
        Environment.SetEnvironmentVariable("CCC_STANDIN_DEPOSIT", inserito)
        File.WriteAllText(inserito, "2000:1")

        Assert.Equal(0, DISPOSITIVO_SafePay.SafePay_Check())
        Dim prima As Integer = DISPOSITIVO_SafePay.SafePay_TOTALE()
        Assert.Equal(2000, DISPOSITIVO_SafePay.SafePay_DEPOSITO())
        Assert.Equal(0, DISPOSITIVO_SafePay.SafePay_SP_GetDepositFIXED(2))
        Assert.Equal(prima + 2000, DISPOSITIVO_SafePay.SafePay_TOTALE())
        Assert.Equal(0, DISPOSITIVO_SafePay.SafePay_EMETTI(750))
        Assert.Equal(prima + 2000 - 750, DISPOSITIVO_SafePay.SafePay_TOTALE())
        Assert.Equal(0, DISPOSITIVO_SafePay.SafePay_DEPOSITO())
        Assert.NotEqual(0, DISPOSITIVO_SafePay.SafePay_EMETTI(prima + 2000))

        Dim righe As String = File.ReadAllText(registro)
        Assert.Contains("SP_GetDeposit type 2 EUR -> 0 2000 taken: ", righe)
        Assert.Contains("CCC_SimulateDispense type 0 mode 0 (amount) -> 0 750 paid: ", righe)
        Assert.Contains("CCC_Dispense type 0 mode 0 (amount) -> 0 750 paid: 1:0,2:0,5:0,10:0,20:0,50:1,100:0,200:1;500:1,", righe)
    End Sub

    ''' <summary>
    ''' A withdrawal from the running program: with SafePay on (started by the login) the main
    ''' window's cash button opens B041, whose withdrawal opens B042 with the safe's pieces; two
    ''' 5 euro notes taken there are paid out by the safe as those pieces.
    ''' </summary>
    <Fact>
    Public Sub SafePay_PrelievoDaB042()
        Dim registro As String = LogDelloStandIn("CCC_STANDIN_LOG")
        Dim scelti As String = ""
        Dim messaggi = Programma(
            Function(principale, n)
                Chiama(principale, "_pbp_X12_ClickPlus", principale._pbp_X12, EventArgs.Empty, False)
                Return False
            End Function,
            Sub(f)
                If TypeOf f Is B041_DispositivoSafePay Then
                    CType(f, B041_DispositivoSafePay)._btnPRELIEVOSafePay.PerformClick()
                    f.Close()
                ElseIf TypeOf f Is B042_DispositivoSafePayChange Then
                    Dim b042 = CType(f, B042_DispositivoSafePayChange)
                    b042._btnADD_5E.PerformClick()
                    b042._btnADD_5E.PerformClick()
                    scelti = b042._lbl_5E.Text
                    b042._btnEmetti.PerformClick()
                End If
            End Sub, impostazioni:={"//SafePay_state", "True"})
        Libreria_Impostazioni._VG_SafePay_state = False
        Assert.Equal({"Emissione riuscita"}, messaggi)
        Assert.Equal("x2", scelti)
        ' a withdrawal (type 2) of the pieces chosen
        Assert.Contains("CCC_Dispense type 2 mode 0 500:2 -> 0 1000 paid: ", File.ReadAllText(registro))
    End Sub

    ''' <summary>
    ''' A VeriFone card payment of 12.50 on the terminal at 127.0.0.1: the amount in cents and the
    ''' terminal id reach it, the approval comes back as "OK" and its ticket as lines.
    ''' </summary>
    <Fact>
    Public Sub VeriFone_PagamentoApprovatoConTicket()
        Dim registro As String = LogDelloStandIn("IAE17_STANDIN_LOG")
        Dim verifone As Type = GetType(B080_VeriFone).GetNestedType("VeriFone", BindingFlags.NonPublic)
        Dim argomenti As Object() = {30, False, "COM2", "09600N81", "127.0.0.1", 1010, "12345678", 1, 1250, ""}

        Dim esito As Object = verifone.GetMethod("RichiestaPagamento").Invoke(Nothing, argomenti)

        Assert.Equal("OK", esito)
        Assert.Contains("IMPORTO EUR 12,50" & vbCrLf, CStr(argomenti(9)))
        Assert.StartsWith(New String("*"c, 24) & vbCrLf & "PAGAMENTO" & vbCrLf & "TERMINALE 12345678" & vbCrLf, CStr(argomenti(9)))
        Dim righe As String = File.ReadAllText(registro)
        Assert.Contains("_IAE17_InitEth eth 127.0.0.1:1010", righe)
        Assert.Contains("_IAE17_Payment on eth 127.0.0.1:1010 timeout 30: amount 1250 paymentType 0 terminalId 12345678 ticket2Ecr 1", righe)
        Assert.Contains("_IAE17_Free", righe)
    End Sub

    ''' <summary>
    ''' A receipt printed through Plancia, as the bill's close prints it, on a workstation whose
    ''' printer is a CUSTOM KUBE F on COM3: the link is opened with the port's settings, each
    ''' article and the cash payment are written as the printer's commands, then the end of the
    ''' receipt, the cut and the drawer, and the link is closed; the next receipt's number is then
    ''' read from the printer.
    ''' </summary>
    <Fact>
    Public Sub KubeF_ScontrinoStampatoDaPlancia()
        Dim registro As String = LogDelloStandIn("CEF_STANDIN_LOG")
        Libreria_Impostazioni._VG_REGISTRATORI_CustomDll_DebugPath = ""
        Dim tabella As New DataTable()
        For Each colonna As String In {"PORTA", "MISURATORE", "BAUD", "PARITA", "DATO", "STOP", "FLUSSO", "PERCORSO", "RULLO", "DISPLAYSIZE", "DISPLAYRIGHE",
                                       "VARIAZIONESUTOT", "TOTALESCONTRINO", "PAGTICKET", "PAGCREDITO", "PAGCONTANTE", "RESTOTICKET", "SCONTRINOFINALE", "ANNULLORESO",
                                       "REPARTO", "DESCRIZIONE", "PREZZO", "QUANTITA", "PRZQTA", "IVA", "VALORESCOMAG"}
            tabella.Columns.Add(colonna)
        Next
        tabella.Rows.Add(3, "CUSTOM KUBE F", 9600, "0", 8, 1, 0, "", 0, 20, 2, 0, 3.9D, 0, 0, 5D, 0, True, "", 1, "1" & "ACQUA NATURALE".PadLeft(34, "0"c), 1.5D, 1, 1.5D, 10, 0)
        tabella.Rows.Add(3, "CUSTOM KUBE F", 9600, "0", 8, 1, 0, "", 0, 20, 2, 0, 3.9D, 0, 0, 5D, 0, True, "", 2, "1" & "CAFFE".PadLeft(25, "0"c), 1.2D, 2, 2.4D, 10, 0)

        Plancia._Scontrino(tabella, "", "", Nothing, "", 0, "", "", 0, "CONTANTI", "CON", 3.9D, "", "", Now, "")

        Dim righe As String() = File.ReadAllLines(registro).Select(Function(r) r.Substring(20)).ToArray()
        Assert.Equal({"VbCEFOpen COM3 9600 parity 0 data 8 stop 1 flow 0 -> 0",
                      "VbCEFWrite 3101101" & "22" & "ACQUA NATURALE".PadRight(22) & "000000150 -> 0"}, righe.Take(2).ToArray())
        Assert.Contains("VbCEFWrite 3002132" & "1,20 X 2".PadRight(32) & " -> 0", righe)
        Assert.Contains("VbCEFWrite 300408CONTANTE000000500 -> 0", righe)
        Dim fine As Integer = Array.IndexOf(righe, "VbCEFWrite 3011 -> 0")
        Assert.True(fine > 0)
        Assert.Equal("VbCEFClose -> 0", righe.Last())

        ' the next receipt's number: the printer's count as it answers "1004" ("0" and four digits), plus one
        Dim numero As String = Plancia._NProssimoScontrino(tabella)
        Dim conto As String = Text.RegularExpressions.Regex.Match(File.ReadAllText(registro), "VbCEFRead -> 0 ""0(\d{4})"" \(5 bytes").Groups(1).Value
        Assert.Equal((CInt(conto) + 1).ToString(), numero)
    End Sub

    ''' <summary>
    ''' A Mifare card put on the HID reader: the reader's scan finds it, reads its UID with the
    ''' PC/SC "get data" command and raises cartaAggiunta with the UID and the card's ATR.
    ''' </summary>
    <Fact>
    Public Sub HID_CartaPostaUIDLetto()
        Dim registro As String = LogDelloStandIn("WINSCARD_STANDIN_LOG")
        Dim carta As String = Path.Combine(_dati, "carta.txt")
        Environment.SetEnvironmentVariable("WINSCARD_STANDIN_CARD", carta)
        File.WriteAllText(carta, "uid=1A2B3C4D" & vbLf)
        Libreria_Impostazioni._VG_HIDCARDREADER_MODE = 0
        Dim lette As New List(Of String)
        Dim lettore As New DISPOSITIVO_HIDCardsReader(500, False)
        AddHandler lettore.cartaAggiunta, Sub(nome, stato, uid, atr) lette.Add(nome & "|" & stato & "|" & uid & "|" & atr)

        Chiama(lettore, "SCANNING", Nothing, EventArgs.Empty)

        Assert.Equal({"Stand-in HID Reader 0|20|1A2B3C4D|3B8F8001804F0CA000000306030001000000006A"}, lette)
        Assert.Contains("SCardTransmit 1 > FF CA 00 00 00 < 1A 2B 3C 4D 90 00", File.ReadAllText(registro))
    End Sub
End Class
