Imports System.IO
Imports System.Reflection
Imports Retail

''' <summary>
''' The devices the program reaches through Windows native libraries, each through its own driver
''' class against its native stand-in (stubs/SafePay libCCC.so, stubs/VeriFone libIAE17.so), the
''' stand-in's log in the test's folder.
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

End Class
