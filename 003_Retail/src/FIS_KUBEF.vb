' Drives a fiscal receipt printer through the native CeFdll.dll library by building fixed-layout
' ASCII command strings and sending them one at a time. SET_CLASS must run first: it stores the
' port settings used to open the link and the totals, payments and customer data that the closing
' and display routines read later. Each printout follows an open, add, close order: an *_OPEN
' method calls COM_OPEN, the *_ADD* methods send item and discount lines, and the matching *_CLOSE
' method sends the closing commands and calls COM_CLOSE. Every write goes through VbCEFWriteDebug,
' which can build a text log that COM_CLOSE saves to a file. Text, prices, quantities and
' department numbers are padded to fixed widths by the support functions at the bottom.
#Region "Imports"

Imports System.Runtime.InteropServices

#End Region

Public Class FIS_KUBEF

    Implements InterfacciaGenerale

#Region "Dichiarazioni"
    ''' <summary>
    ''' Log buffer built by VbCEFWriteDebug when a debug path is configured. COM_OPEN and COM_CTRL
    ''' clear it at each open, and COM_CLOSE saves it to a file, so each file covers one session.
    ''' </summary>
    Private _DebugDll_String As String = ""
    ''' <summary>
    ''' The amount, payment and customer fields below are assigned only in SET_CLASS. The close and
    ''' display routines read them, so they keep the last values set until SET_CLASS runs again.
    ''' </summary>
    Private _VARIAZIONESUTOT As Decimal = 0
    Private _TOTALESCONTRINO As Decimal = 0
    Private _PAGTICKET As Decimal = 0
    Private _PAGCREDITO As Decimal = 0
    Private _PAGCONTANTE As Decimal = 0
    Private _RESTOTICKET As Decimal = 0
    Private _SCONTRINOFINALE As Boolean = False
    Private _MISURATORE As String = ""
    Private _NONFISCALE As Boolean = False
    Private _BAUD As Integer = 0
    Private _PARITA As String = ""
    Private _DATO As Integer = 0
    Private _STOP As Integer = 0
    ''' <summary>
    ''' Serial port number passed to VbCEFOpen. COM_OPEN also uses it in its failure message.
    ''' </summary>
    Private _PORTA As Integer = 0
    ''' <summary>
    ''' Holds the caller's value plus the global adjustment added in SET_CLASS. COM_OPEN parses it
    ''' into the flow-control byte.
    ''' </summary>
    Private _FLUSSO As Integer = 0
    ''' <summary>
    ''' An empty or blank value selects the serial link. Any other value is passed to VbCEFOpenEth
    ''' as the network address.
    ''' </summary>
    Private _PERCORSO As String = ""
    Private _RULLO As Integer = 0
    Private _DISPLAYSIZE As Integer = 0
    Private _DISPLAYRIGHE As Integer = 0
    Private _PARTITAIVA As String = ""
    Private _CODICEFISCALE As String = ""
    ''' <summary>
    ''' FIS_CLOSE reads this table only when a VAT number or fiscal code is present, and DOC_CLOSE
    ''' reads it every time. Both print the "RIGA" column of each row, so the table must be set and
    ''' have that column before either runs.
    ''' </summary>
    Private _TABSCOPARLANTE As DataTable = Nothing
    Private _RESIDUOBP As Decimal = 0
    Private _DESCRESIDUOBP As String = ""
    ''' <summary>
    ''' Change owed to the customer, computed in SET_CLASS from all three payment amounts and never
    ''' negative. NFIS_CLOSE and DISP_LOADTOTRES print it.
    ''' </summary>
    Private _RESTOCALCOLATO As Decimal = 0
    Private _FORMAPAGAMENTO_DESCRIZIONE As String = ""
    Private _FORMAPAGAMENTO_CODICE As String = ""
    Private _TOTALE_COMPLESSIVO As Decimal = 0
#End Region


#Region "###DLL###"

    ''' <summary>
    ''' Native entry points. COM_OPEN and COM_CTRL treat only a zero result from the open calls as
    ''' success. lpdwSysError receives the library's system error code by reference, and the
    ''' marshaler types named in the attributes handle string and array conversion.
    ''' </summary>
    Private Declare Function VbCEFOpen Lib "CeFdll.dll" (ByVal intCom As Integer, ByVal dwBaudRate As Integer, ByVal byParity As Byte,
ByVal byDataBit As Byte, ByVal byStopBit As Byte, ByVal byFlowControl As Byte, ByRef lpdwSysError As Integer) As Integer
    ''' <summary>
    ''' Called only through VbCEFWriteDebug, so every command sent can be logged.
    ''' </summary>
    Private Declare Function VbCEFWrite Lib "CeFdll.dll" (<MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef:=GetType(AnsiBStrMarshaler))> ByRef textcmd As String, ByRef lpdwSysError As Integer) As Integer
    ''' <summary>
    ''' NEXT_NSCONTRINO uses this right after sending a request, to read the reply into a byte
    ''' buffer and learn how many bytes arrived.
    ''' </summary>
    Private Declare Function VbCEFRead Lib "CeFdll.dll" (<MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef:=GetType(SafeArrayMarshaler))> ByRef RetData() As Byte, ByRef pdwByteRead As Integer, ByRef lpdwSysError As Integer) As Integer
    Private Declare Function VbCEFGetVersion Lib "CeFdll.dll" (<MarshalAs(UnmanagedType.SafeArray)> ByRef RetData As Byte(), ByRef lpdwSysError As Integer) As Integer
    Private Declare Function VbCEFClose Lib "CeFdll.dll" (ByRef lpdwSysError As Integer) As Integer

    ''' <summary>
    ''' Network variant of the open call. COM_OPEN passes _PERCORSO as the address and always uses
    ''' port 9100.
    ''' </summary>
    Private Declare Function VbCEFOpenEth Lib "CeFdll.dll" (<MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef:=GetType(AnsiBStrMarshaler))> ByRef textIp As String, ByVal dwPort As Integer, ByRef lpdwSysError As Integer) As Integer

    ''' <summary>
    ''' Sends one command and returns the native result unchanged. Callers store it in iRes but
    ''' never test it, so a failed write does not stop the rest of a printout sequence.
    ''' </summary>
    Private Function VbCEFWriteDebug(ByRef textcmd As String, ByRef lpdwSysError As Integer) As Integer
        VbCEFWriteDebug = -199

        Try
            VbCEFWriteDebug = VbCEFWrite(textcmd, lpdwSysError)

            ' Logging happens only when the global debug path is not blank. Each entry is the
            ' result, the command and the system error, separated by pipes and ending with CRLF.
            If _VG_REGISTRATORI_CustomDll_DebugPath.Trim <> "" Then
                _DebugDll_String = _DebugDll_String & VbCEFWriteDebug & "|" & textcmd & "|" & lpdwSysError & "|" & vbCrLf
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Metodo che va a caricare le variabili globali della classe
    ''' </summary>
    Public Sub SET_CLASS(ByVal VARIAZIONESUTOT As Decimal, ByVal TOTALESCONTRINO As Decimal, ByVal PAGTICKET As Decimal, ByVal PAGCREDITO As Decimal,
                         ByVal PAGCONTANTE As Decimal, ByVal RESTOTICKET As Decimal, ByVal SCONTRINOFINALE As Boolean, ByVal MISURATORE As String, ByVal NONFISCALE As Boolean, ByVal BAUD As Integer, ByVal PARITA As String, ByVal DATO As Integer, ByVal POTS As Integer, ByVal PORTA As Integer, ByVal FLUSSO As Integer, ByVal PERCORSO As String, ByVal RULLO As Integer, ByVal DISPLAYSIZE As Integer, ByVal DISPLAYRIGHE As Integer, ByVal PARTITAIVA As String, ByVal CODICEFISCALE As String, ByVal TABSCOPARLANTE As DataTable, ByVal RESIDUOBP As Decimal, ByVal DESCRESIDUOBP As String, ByVal FORMAPAGAMENTO_DESCRIZIONE As String, ByVal FORMAPAGAMENTO_CODICE As String, ByVal TOTALE_COMPLESSIVO As Decimal) Implements InterfacciaGenerale.SET_CLASS

        ' Stores the caller's values unchanged except for _FLUSSO and the derived _RESTOCALCOLATO.
        ' Call it before opening the port or printing totals.
        Try
            Me._VARIAZIONESUTOT = VARIAZIONESUTOT
            Me._TOTALESCONTRINO = TOTALESCONTRINO
            Me._PAGTICKET = PAGTICKET
            Me._PAGCREDITO = PAGCREDITO
            Me._PAGCONTANTE = PAGCONTANTE
            Me._RESTOTICKET = RESTOTICKET
            Me._SCONTRINOFINALE = SCONTRINOFINALE
            Me._MISURATORE = MISURATORE
            Me._NONFISCALE = NONFISCALE
            Me._BAUD = BAUD
            Me._PARITA = PARITA
            Me._DATO = DATO
            ' The POTS argument becomes the stop-bit setting that COM_OPEN later parses into a
            ' byte.
            Me._STOP = POTS
            Me._PORTA = PORTA
            ' The adjustment is applied once, here, so every later open uses the adjusted
            ' flow-control value.
            Me._FLUSSO = FLUSSO + _VG_REGISTRATORI_CUSTOM_AdjustFlusso
            Me._PERCORSO = PERCORSO
            Me._RULLO = RULLO
            Me._DISPLAYSIZE = DISPLAYSIZE
            Me._DISPLAYRIGHE = DISPLAYRIGHE
            Me._PARTITAIVA = PARTITAIVA
            Me._CODICEFISCALE = CODICEFISCALE
            Me._TABSCOPARLANTE = TABSCOPARLANTE
            Me._RESIDUOBP = RESIDUOBP
            Me._DESCRESIDUOBP = DESCRESIDUOBP
            ' Example: credit 0, ticket 5.00 and cash 20.00 against a total of 22.30 give 25.00 -
            ' 22.30 = 2.70 in change.
            Me._RESTOCALCOLATO = (_PAGCREDITO + _PAGTICKET + _PAGCONTANTE) - _TOTALESCONTRINO
            ' Underpayment is clamped. Payments of 10.00 against 22.30 give -12.30, which becomes
            ' 0, so no RESTO line is printed.
            If _RESTOCALCOLATO < 0 Then _RESTOCALCOLATO = 0
            Me._FORMAPAGAMENTO_DESCRIZIONE = FORMAPAGAMENTO_DESCRIZIONE
            Me._FORMAPAGAMENTO_CODICE = FORMAPAGAMENTO_CODICE
            Me._TOTALE_COMPLESSIVO = TOTALE_COMPLESSIVO
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

#Region "Funzioni COM"
    ''' <summary>
    ''' Tests the serial link by opening and closing it. Returns 0 on success, 1 when the open call
    ''' returns non-zero, and 5 when an exception occurs.
    ''' </summary>
    Public Function COM_CTRL() As Integer Implements InterfacciaGenerale.COM_CTRL
        Dim SysError As Integer
        Dim iRes As Integer
        Try
            Dim RetData(1000) As Byte
            ' With a network address set, the method returns 0 at once without trying to connect.
            If _PERCORSO.Trim = "" Then
                Me._DebugDll_String = ""
                ' Byte.Parse throws if a setting is not numeric or is above 255. The Catch turns
                ' that into the result 5.
                iRes = VbCEFOpen(_PORTA, _BAUD, Byte.Parse(_PARITA), Byte.Parse(_DATO), Byte.Parse(_STOP), Byte.Parse(_FLUSSO), SysError)
            Else
                Return 0
            End If
            ' On a failed open the method returns 1 without calling COM_CLOSE.
            If iRes <> 0 Then
                Return 1
            End If
            ' After a successful open the link is closed again. That also saves any debug log
            ' built during the test.
            Call COM_CLOSE()
        Catch ex As Exception
            Return 5
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Opens either the serial or the network link, depending on whether _PERCORSO is blank. Any
    ''' non-zero native result becomes an exception, so callers stop before sending commands.
    ''' </summary>
    Public Sub COM_OPEN() Implements InterfacciaGenerale.COM_OPEN
        Try
            Dim Risultato As Integer
            Dim SysError As Integer
            If _PERCORSO.Trim = "" Then
                ' The debug buffer is reset before each open, so the log saved by COM_CLOSE holds
                ' only this session's commands.
                Me._DebugDll_String = ""
                Risultato = VbCEFOpen(_PORTA, _BAUD, Byte.Parse(_PARITA), Byte.Parse(_DATO), Byte.Parse(_STOP), Byte.Parse(_FLUSSO), SysError)
            Else
                Me._DebugDll_String = ""
                ' The network path uses the fixed port 9100. The serial settings are ignored here.
                Risultato = VbCEFOpenEth(_PERCORSO, 9100, SysError)
            End If
            If Risultato <> 0 Then
                Throw New Exception("Apertura comunicazione non riuscita su porta " & _PORTA.ToString)
            End If
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the native link, then saves the session log when a debug path is set and the buffer
    ''' is not blank.
    ''' </summary>
    Public Sub COM_CLOSE() Implements InterfacciaGenerale.COM_CLOSE
        Try
            Dim Risultato As Integer
            Dim SysError As Integer
            ' The close result is not checked, so the log is saved even if the close fails.
            Risultato = VbCEFClose(SysError)
            If _VG_REGISTRATORI_CustomDll_DebugPath.Trim <> "" Then
                If _DebugDll_String.Trim <> "" Then
                    ' The file name is the GetDataStandard(Now, 3) text plus ".txt" inside the
                    ' debug folder. The buffer is not cleared here but at the next open, so a
                    ' second close in the same session writes it again.
                    F_Files.ScriviNuovo(_VG_REGISTRATORI_CustomDll_DebugPath & "\" & GetDataStandard(Now, 3) + ".txt", _DebugDll_String, 0)
                End If
            End If
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

#End Region

#Region "Stampa Fiscale"

    ''' <summary>
    ''' Opens the port and, only when ANNULLORESO is not blank, sends two reference commands for an
    ''' earlier receipt before the items are added.
    ''' </summary>
    Public Sub FIS_OPEN(ByVal ANNULLORESO As String, ByVal numeroChiusuraFiscale As String, ByVal numeroScontrinoFiscale As String, ByVal dataScontrinoFiscale As Date, ByVal serialeStampanteFiscale As String) Implements InterfacciaGenerale.FIS_OPEN
        Try
            Call Me.COM_OPEN()

            If ANNULLORESO.Trim <> "" Then
                Dim CMD As String = ""
                Dim iRes As Integer = 0
                Dim SysError As Integer = 0

                ' Layout: "7101R", the closure number, the receipt number, then the date as
                ' two-digit day, two-digit month and the last two digits of the year, a single
                ' flag digit, and the printer serial. The inputs are concatenated as given, with
                ' no padding.
                CMD = "7101" + "R" + numeroChiusuraFiscale + numeroScontrinoFiscale + Format(dataScontrinoFiscale.Day, "00") + Format(dataScontrinoFiscale.Month, "00") + Mid(Format(dataScontrinoFiscale.Year, "0000"), 3, 2) + "0" + serialeStampanteFiscale
                iRes = VbCEFWriteDebug(CMD, SysError)

                CMD = "7101" + "R" + numeroChiusuraFiscale + numeroScontrinoFiscale + Format(dataScontrinoFiscale.Day, "00") + Format(dataScontrinoFiscale.Month, "00") + Mid(Format(dataScontrinoFiscale.Year, "0000"), 3, 2) + "1" + serialeStampanteFiscale
                ' Same string as the previous command except that the flag digit is "1" instead of
                ' "0"; both are always sent in this order.
                iRes = VbCEFWriteDebug(CMD, SysError)

            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'AGGIUNTA ARTICOLO
    Public Sub FIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal barcode As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.FIS_ADDART
        ' Sends one item as a department sale of up to 22 description characters. When the
        ' quantity is not exactly 1 or -1, an extra text line showing price and quantity is sent
        ' first.
        Try
            Dim CMD As String = ""
            Dim iRes As Integer = 0
            Dim SysError As Integer = 0

            ' Zero and every positive quantity other than 1 take the two-line branch. Example:
            ' quantity 3 at 2.50 with prezzoPerQuantita 7.50 prints the "price X 3" text, then an
            ' item amount of 000000750.
            If quantita >= 0 Then
                If quantita = 1 Then
                    ' Layout: "31011", a two-digit department, "22", the description padded or cut
                    ' to 22 characters, and the 9-digit price in cents. The literal 22 matches the
                    ' width of the field that follows it.
                    CMD = "31011" + UniformaReparto(reparto) + "22" + UniformaStringa(descrizione, 22, True) + UniformaPrezzo(prezzo)
                    iRes = VbCEFWriteDebug(CMD, SysError)
                    Exit Sub
                Else
                    ' Information line only. The price text comes from stdFRM, and the whole line
                    ' is padded or cut to 32 characters.
                    CMD = "300213" + "2" + UniformaStringa(stdFRM(prezzo.ToString) + " X " + quantita.ToString, 32, True)
                    iRes = VbCEFWriteDebug(CMD, SysError)
                    CMD = "31011" + UniformaReparto(reparto) + "22" + UniformaStringa(descrizione, 22, True) + UniformaPrezzo(prezzoPerQuantita)
                    iRes = VbCEFWriteDebug(CMD, SysError)
                End If
            Else

                ' Quantity -1 sends prezzo unchanged, so the caller's sign reaches UniformaPrezzo
                ' as is.
                If quantita = -1 Then
                    CMD = "31011" + UniformaReparto(reparto) + "22" + UniformaStringa(descrizione, 22, True) + UniformaPrezzo(prezzo)
                    iRes = VbCEFWriteDebug(CMD, SysError)
                Else

                    CMD = "300213" + "2" + UniformaStringa(stdFRM(prezzo.ToString) + " X " + quantita.ToString, 32, True)
                    iRes = VbCEFWriteDebug(CMD, SysError)

                    ' For other negative quantities the negation of prezzoPerQuantita is sent. A
                    ' caller passing -5.00 produces the amount 000000500.
                    CMD = "31011" + UniformaReparto(reparto) + "22" + UniformaStringa(descrizione, 22, True) + UniformaPrezzo(-prezzoPerQuantita)
                    iRes = VbCEFWriteDebug(CMD, SysError)
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'AGGIUNTA SCONTO O MAGGIORAZIONE
    Public Sub FIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.FIS_ADDSCOMAG
        ' Sends a discount (negative variazione) or a surcharge (positive variazione). The amount
        ' is always sent as a positive value, and zero sends nothing.
        Try
            Dim CMD As String = ""
            Dim iRes As Integer = 0
            Dim SysError As Integer = 0

            Dim Descrizione As String = ""

            ' The global compatibility flag selects between two command sets. The default set uses
            ' 22-character descriptions. The compatibility set uses 10-character descriptions and
            ' sends "3003" first for variations on the total.
            If _VG_REGISTRATORI_customItalRetailCompatibility = False Then
                If Reparto = -1 Then
                    If variazione < 0 Then
                        If suTotale Then Descrizione = "Sconto_su_totale" Else Descrizione = "Sconto"
                        ' The discount is negated before formatting, so a variazione of -1.50 is
                        ' sent as 000000150.
                        CMD = "300132" + "2" + UniformaStringa(Descrizione, 22, True) + UniformaPrezzo(-variazione)
                        iRes = VbCEFWriteDebug(CMD, SysError)

                    ElseIf variazione > 0 Then
                        ' "Maggiorazione su totale" is 23 characters, so UniformaStringa cuts it
                        ' to "Maggiorazione su total".
                        If suTotale Then Descrizione = "Maggiorazione su totale" Else Descrizione = "Maggiorazione"
                        CMD = "300122" + "2" + UniformaStringa(Descrizione, 22, True) + UniformaPrezzo(variazione)
                        iRes = VbCEFWriteDebug(CMD, SysError)

                    End If
                Else
                    If variazione < 0 Then
                        ' With a department given, the department command prefix is used with the
                        ' two-digit code from UniformaReparto. Values outside 2 to 20 are sent as
                        ' department 01.
                        CMD = "31013" + UniformaReparto(Reparto) + "22" + UniformaStringa("Sconto", 22, True) + UniformaPrezzo(-variazione)
                        iRes = VbCEFWriteDebug(CMD, SysError)

                    ElseIf variazione > 0 Then
                        CMD = "31012" + UniformaReparto(Reparto) + "22" + UniformaStringa("Maggiorazione", 22, True) + UniformaPrezzo(variazione)
                        iRes = VbCEFWriteDebug(CMD, SysError)

                    End If
                End If
            Else
                'se col, comportamento vecchio
                If Reparto = -1 Then
                    If variazione < 0 Then
                        ' In a single-line If, every statement after Then, including the one after
                        ' the colon, runs only when suTotale is true.
                        If suTotale Then CMD = "3003" : iRes = VbCEFWriteDebug(CMD, SysError)
                        ' The compatibility layout uses a "0" and a 10-character description.
                        ' "Maggioraz" on the surcharge lines fits within that width.
                        CMD = "300131" + "0" + UniformaStringa("Sconto", 10, True) + UniformaPrezzo(-variazione)
                        iRes = VbCEFWriteDebug(CMD, SysError)

                    ElseIf variazione > 0 Then
                        If suTotale Then CMD = "3003" : iRes = VbCEFWriteDebug(CMD, SysError)
                        CMD = "300121" + "0" + UniformaStringa("Maggioraz", 10, True) + UniformaPrezzo(variazione)
                        iRes = VbCEFWriteDebug(CMD, SysError)

                    End If
                Else
                    If variazione < 0 Then
                        If suTotale Then CMD = "3003" : iRes = VbCEFWriteDebug(CMD, SysError)
                        CMD = "31013" + UniformaReparto(Reparto) + "10" + UniformaStringa("Sconto", 10, True) + UniformaPrezzo(-variazione)
                        iRes = VbCEFWriteDebug(CMD, SysError)

                    ElseIf variazione > 0 Then
                        If suTotale Then CMD = "3003" : iRes = VbCEFWriteDebug(CMD, SysError)
                        CMD = "31012" + UniformaReparto(Reparto) + "10" + UniformaStringa("Maggioraz", 10, True) + UniformaPrezzo(variazione)
                        iRes = VbCEFWriteDebug(CMD, SysError)
                    End If
                End If

            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'CHIUSURA SCONTRINO
    Public Sub FIS_CLOSE(ByVal numeroOrdinazione As Integer, ByVal righeAggiuntive As String, ByVal descrizioneOrdinazione As String) Implements InterfacciaGenerale.FIS_CLOSE
        ' Sends the payments, optional customer and order lines, and free text, then sends the
        ' closing command, cuts the paper, opens the drawer and closes the port. The order of the
        ' blocks fixes their order on the receipt.
        Try

            '"3004" RIBATTE IL TOTALE  
            '"3005" PAGAMENTO in TOTALE
            'e pagamento e sottrae al TOTLAE, fino a 0  
            Dim iRes As Integer = 0
            Dim SysError As Integer = 0
            Dim nCmd As String = ""

            '**********************PAGAMENTO GLOBALE*********************
            Dim importo As String = ""

            ' Each payment is sent only when its amount is above zero, always in the order ticket,
            ' then credit, then the cash-type amount. A zero payment sends nothing.
            iRes = 0 : SysError = 0
            If _PAGTICKET > 0 Then
                importo = UniformaPrezzo(_PAGTICKET)
                nCmd = "300511" + "BUONO PASTO" + importo
                iRes = VbCEFWriteDebug(nCmd, SysError)


            End If

            If _PAGCREDITO > 0 Then
                importo = UniformaPrezzo(_PAGCREDITO)
                nCmd = "300518" + "CORR. NON RISCOSSO" + importo
                iRes = VbCEFWriteDebug(nCmd, SysError)


            End If

            If _PAGCONTANTE > 0 Then
                ' The payment description picks the command used for _PAGCONTANTE. The match is
                ' case-insensitive and ignores surrounding spaces.
                Select Case _FORMAPAGAMENTO_DESCRIZIONE.ToUpper.Trim

                    Case "CARTA DI CREDITO", "CARTA DI PAGAMENTO"
                        importo = UniformaPrezzo(_PAGCONTANTE)
                        nCmd = "300615" + "PAG.ELETTRONICO" + importo
                        iRes = VbCEFWriteDebug(nCmd, SysError)

                    Case "BANCOMAT"
                        importo = UniformaPrezzo(_PAGCONTANTE)
                        nCmd = "300608" + "BANCOMAT" + importo
                        iRes = VbCEFWriteDebug(nCmd, SysError)

                    ' Any other description, including an empty one, is sent as cash.
                    Case Else
                        importo = UniformaPrezzo(_PAGCONTANTE)
                        nCmd = "300408" + "CONTANTE" + importo
                        iRes = VbCEFWriteDebug(nCmd, SysError)


                End Select


            End If

            ' The customer block is printed when either identifier is set: a blank line, then each
            ' identifier that is present, then all rows of _TABSCOPARLANTE.
            If _PARTITAIVA <> "" Or _CODICEFISCALE <> "" Then

                nCmd = "30101" + "32" + UniformaStringa("", 32, True)
                iRes = VbCEFWriteDebug(nCmd, SysError)

                If _PARTITAIVA <> "" Then
                    nCmd = "30101" + "32" + UniformaStringa("PARTITA IVA: " + _PARTITAIVA, 32, True)
                    iRes = VbCEFWriteDebug(nCmd, SysError)

                End If

                If _CODICEFISCALE <> "" Then
                    nCmd = "30101" + "32" + UniformaStringa("CODICE FISC: " + _CODICEFISCALE, 32, True)
                    iRes = VbCEFWriteDebug(nCmd, SysError)

                End If

                ' Select() with no filter returns every row. A missing table raises an exception,
                ' which aborts the close before the final commands are sent.
                Dim righe() As DataRow = _TABSCOPARLANTE.Select()
                If righe.Length > 0 Then
                    Dim riga As DataRow
                    For Each riga In righe

                        ' Each row's RIGA value is padded or cut to 32 characters. Longer text is
                        ' cut, not wrapped.
                        nCmd = "30101" + "32" + UniformaStringa(riga("RIGA"), 32, True)
                        iRes = VbCEFWriteDebug(nCmd, SysError)

                    Next
                End If


            End If

            '**********************NUM ORDINAZIONE*************************
            If descrizioneOrdinazione.Trim <> "" Then
                ''''''stampo riga vuota''''''
                nCmd = "30101" + "32" + UniformaStringa("", 32, True)
                iRes = VbCEFWriteDebug(nCmd, SysError)

                ' A "§" in the description splits it into separate 32-character lines. A non-blank
                ' description takes precedence, so numeroOrdinazione is printed only when the
                ' description is blank.
                If descrizioneOrdinazione.Contains("§") Then
                    Dim righeSplit() As String = descrizioneOrdinazione.Split("§")
                    If Not IsNothing(righeSplit) Then
                        For l As Integer = 0 To UBound(righeSplit)
                            nCmd = "30101" + "32" + UniformaStringa(righeSplit(l), 32, True)
                            iRes = VbCEFWriteDebug(nCmd, SysError)
                        Next
                    End If
                Else
                    nCmd = "30101" + "32" + UniformaStringa(descrizioneOrdinazione, 32, True)
                    iRes = VbCEFWriteDebug(nCmd, SysError)
                End If

                ''''''stampo riga vuota''''''
                nCmd = "30101" + "32" + UniformaStringa("", 32, True)
                iRes = VbCEFWriteDebug(nCmd, SysError)

            ElseIf numeroOrdinazione > 0 Then

                ''''''stampo riga vuota''''''
                nCmd = "30101" + "32" + UniformaStringa("", 32, True)
                ' Order-number block, framed by blank lines the same way as the description block.
                iRes = VbCEFWriteDebug(nCmd, SysError)


                nCmd = "30101" + "32" + UniformaStringa("ORDINAZIONE : " & numeroOrdinazione, 32, True)
                iRes = VbCEFWriteDebug(nCmd, SysError)


                ''''''stampo riga vuota''''''
                nCmd = "30101" + "32" + UniformaStringa("", 32, True)
                iRes = VbCEFWriteDebug(nCmd, SysError)

            End If

            '**********************RIGHE AGGIUNTIVE*****************************
            If righeAggiuntive.Trim <> "" Then
                ''''''stampo riga vuota''''''
                nCmd = "30101" + "32" + UniformaStringa("", 32, True)
                iRes = VbCEFWriteDebug(nCmd, SysError)

                ' righeAggiuntive is sent as one line and is not split, so only its first 32
                ' characters print.
                nCmd = "30101" + "32" + UniformaStringa(righeAggiuntive, 32, True)
                iRes = VbCEFWriteDebug(nCmd, SysError)

                nCmd = "30101" + "32" + UniformaStringa("", 32, True)
                iRes = VbCEFWriteDebug(nCmd, SysError)

            End If

            ' The closing command is sent before the cut, drawer and close calls. COM_CLOSE comes
            ' last so that these commands still reach the open link.
            nCmd = "3011"
            iRes = VbCEFWriteDebug(nCmd, SysError)

            'Qui effettuiamo la chiamata alla funzione CUT
            Call FUNZ_CUT()

            'Ci sta anche l'apertura cassetto
            Call FUNZ_OPENCASS()

            'Chiudiamo la porta
            Call Me.COM_CLOSE()



        Catch ex As Exception
            Throw ex
        End Try

    End Sub

#End Region

#Region "Stampa Fattura Fiscale"
    ''' <summary>
    ''' Opens the port and prints the invoice header: the total, a second setup command, then fixed
    ''' title, number, date and recipient lines, each as 32-character text. numeroFattura and
    ''' provenienza are not used.
    ''' </summary>
    Public Sub DOC_OPEN(ByVal denominazione As String, ByVal indirizzo As String, ByVal cap As String, ByVal codiceFiscale As String, ByVal partitaIva As String, ByVal numeroFattura As Integer, ByVal provenienza As String) Implements InterfacciaGenerale.DOC_OPEN
        Try
            Dim dataFattura As String = ""
            ' Assigning Now.Date to a String converts it with the current culture's date format,
            ' and that text is what prints after "DEL :".
            dataFattura = Now.Date()

            Me.COM_OPEN()
            Dim CMD As String = ""
            Dim iRes As Integer = 0
            Dim SysError As Integer = 0

            ' The first command carries _TOTALESCONTRINO, so SET_CLASS must already hold the
            ' invoice total.
            CMD = "400121" + UniformaPrezzo(_TOTALESCONTRINO)
            iRes = VbCEFWriteDebug(CMD, SysError)

            CMD = "4002"
            iRes = VbCEFWriteDebug(CMD, SysError)

            CMD = "4003132" + UniformaStringa("FATTURA", 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)

            CMD = "4003132" + UniformaStringa("", 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)

            ' The printed number comes from the global _VG_ADE_NumDocAttuale, not from the
            ' numeroFattura parameter.
            CMD = "4003132" + UniformaStringa("NUMERO : " + _VG_ADE_NumDocAttuale, 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)

            CMD = "4003132" + UniformaStringa("DEL :    " + dataFattura, 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)

            CMD = "4003132" + UniformaStringa("", 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)

            CMD = "4003132" + UniformaStringa("DESTINATARIO :", 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)

            CMD = "4003132" + UniformaStringa(Trim(denominazione), 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)
            CMD = "4003132" + UniformaStringa(Trim(indirizzo), 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)
            CMD = "4003132" + UniformaStringa(Trim(cap), 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)

            ' The VAT and fiscal code lines are printed only when the values are not empty.
            ' Address lines are printed even when blank.
            If partitaIva <> "" Then
                CMD = "4003132" + UniformaStringa("P.Iva " + Trim(partitaIva), 32, True)
                iRes = VbCEFWriteDebug(CMD, SysError)
            End If

            If codiceFiscale <> "" Then
                CMD = "4003132" + UniformaStringa("C.F. " + Trim(codiceFiscale), 32, True)
                iRes = VbCEFWriteDebug(CMD, SysError)
            End If

            CMD = "4003132" + UniformaStringa("", 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)

            CMD = "4003132" + UniformaStringa("", 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)

            CMD = "4003132" + UniformaStringa("DESCRIZIONE DEI BENI E SERVIZI", 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)
            CMD = "4003132" + UniformaStringa("------------------------------", 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)
            CMD = "4003132" + UniformaStringa("", 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)
            ' Column heading written as one literal with the spaces already in place, rather than
            ' built with UniformaStringa.
            CMD = "4003132                            EURO"
            iRes = VbCEFWriteDebug(CMD, SysError)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prints an invoice item on two 32-character lines: quantity X rounded price, then the
    ''' description with the line amount right-aligned in 10 characters. A fiscal item command is
    ''' added when the global KUBEF flag is set.
    ''' </summary>
    Public Sub DOC_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIVA As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.DOC_ADDART
        Try
            Dim STRINGA As String = ""

            Dim CMD As String = ""
            Dim iRes As Integer = 0
            Dim SysError As Integer = 0

            STRINGA = Me.UniformaStringa((quantita.ToString + " X " + stdRND(prezzo).ToString), 32, True)
            CMD = "4003132" + STRINGA
            iRes = VbCEFWriteDebug(CMD, SysError)
            STRINGA = UniformaStringa(descrizione, 22, True) + UniformaStringa(Format(prezzoPerQuantita, "0.00"), 10, False)
            CMD = "4003132" + STRINGA
            iRes = VbCEFWriteDebug(CMD, SysError)

            ' Example: quantity 2, amount 7.00 and department 3 give "4011R" + "000000700" +
            ' "0002000" + "03".
            If _VG_REGISTRATORI_KUBEF_40114010 = True Then
                CMD = "4011R" + UniformaPrezzo(prezzoPerQuantita) + UniformaQuantita(quantita) + UniformaReparto(reparto)
                iRes = VbCEFWriteDebug(CMD, SysError)

            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prints a discount or surcharge as text only, with the signed amount. A discount of -1.50
    ''' shows as -1.50, and zero prints nothing. Reparto is not used.
    ''' </summary>
    Public Sub DOC_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.DOC_ADDSCOMAG
        Try
            Dim Descrizione As String = ""
            Dim STRINGA As String = ""

            Dim CMD As String = ""
            Dim iRes As Integer = 0
            Dim SysError As Integer = 0

            If variazione < 0 Then
                If suTotale = True Then
                    Descrizione = "Sconto su totale"
                Else
                    Descrizione = "Sconto"
                End If
                ' The 22-character description plus the 10-character right-aligned amount make one
                ' 32-character line.
                STRINGA = UniformaStringa(Descrizione, 22, True) + UniformaStringa(Format(stdRND(variazione), "0.00"), 10, False)
                CMD = "4003132" + STRINGA
                iRes = VbCEFWriteDebug(CMD, SysError)
            ElseIf variazione > 0 Then
                If suTotale = True Then
                    Descrizione = "Maggiorazione su totale"
                Else
                    Descrizione = "Maggiorazione"
                End If
                STRINGA = UniformaStringa(Descrizione, 22, True) + UniformaStringa(Format(stdRND(variazione), "0.00"), 10, False)
                CMD = "4003132" + STRINGA
                iRes = VbCEFWriteDebug(CMD, SysError)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prints the invoice footer: separator, table rows, the total, and the date and time, then
    ''' sends the end command, opens the drawer and closes the port.
    ''' </summary>
    Public Sub DOC_CLOSE() Implements InterfacciaGenerale.DOC_CLOSE
        Try

            Dim dataFattura As String = ""
            Dim oraFattura As String = ""
            dataFattura = Now.Date()
            ' Hour and minute are joined without zero padding, so 9 hours and 5 minutes print as
            ' 9:5.
            oraFattura = Now.Hour() & ":" & Now.Minute()


            Dim CMD As String = ""
            Dim iRes As Integer = 0
            Dim SysError As Integer = 0

            ' The 40-dash literal is cut to 32 characters by UniformaStringa.
            CMD = "4003132" + UniformaStringa("----------------------------------------", 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)


            ' Unlike FIS_CLOSE, these rows print on every invoice, so _TABSCOPARLANTE must be set
            ' before any invoice is closed.
            Dim righe() As DataRow = _TABSCOPARLANTE.Select()

            If righe.Length > 0 Then

                Dim riga As DataRow
                For Each riga In righe

                    CMD = "4003132" + UniformaStringa(riga("RIGA"), 32, True)
                    iRes = VbCEFWriteDebug(CMD, SysError)

                Next

            End If
            'Aggiunto 15/10/2018: Inserito CHIUSURA BUONO FISCALE per KUBEF
            If _VG_REGISTRATORI_KUBEF_40114010 = True Then
                ' Sent only under the KUBEF flag, together with the per-item commands from
                ' DOC_ADDART, and carries the same _TOTALESCONTRINO as the total line.
                CMD = "40104" + UniformaPrezzo(_TOTALESCONTRINO)
                iRes = VbCEFWriteDebug(CMD, SysError)
            End If

            ' The total line uses a different prefix: a 22-character label followed by the 9-digit
            ' amount in cents, instead of formatted text.
            CMD = "4003F22" + UniformaStringa("TOTALE EURO", 22, True) + UniformaPrezzo(_TOTALESCONTRINO)
            iRes = VbCEFWriteDebug(CMD, SysError)
            CMD = "4003132" + UniformaStringa("", 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)
            CMD = "4003132" + UniformaStringa(dataFattura + "  " + oraFattura, 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)
            CMD = "4003132" + UniformaStringa("", 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)
            CMD = "4003132" + UniformaStringa("", 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)
            ' A cut is sent only when the KUBEF flag is off. With the flag on, no cut command is
            ' sent from this method.
            If _VG_REGISTRATORI_KUBEF_40114010 = False Then
                Call FUNZ_CUT()
            End If
            CMD = "4006"
            iRes = VbCEFWriteDebug(CMD, SysError)
            Call FUNZ_OPENCASS()
            Call Me.COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try


    End Sub
#End Region

#Region "Stampa Non Fiscale"
    ''' <summary>
    ''' Starts a non-fiscal receipt: opens the port, sends the opening command, prints the optional
    ''' custom header centred line by line, then a blank line and a right-aligned EURO heading.
    ''' </summary>
    Public Sub NFIS_OPEN(ByVal intestazionePersonalizzata As String) Implements InterfacciaGenerale.NFIS_OPEN
        Try
            Call COM_OPEN()

            Dim CMD As String = ""
            Dim iRes As Integer = 0
            Dim SysError As Integer = 0


            'avvisa in seguito che posso inserire delle istruzioni opzionali dopo c.o.
            CMD = "40011"
            iRes = VbCEFWriteDebug(CMD, SysError)

            If intestazionePersonalizzata.Trim <> "" Then
                ' The header is split at line breaks. The Replace below removes any line feed left
                ' in a piece, so only the visible text is centred.
                Dim righe() As String = intestazionePersonalizzata.Split(vbNewLine)
                For riga As Integer = 0 To UBound(righe)
                    ' CentraStringa pads the line, and the following UniformaStringa keeps exactly
                    ' 32 characters.
                    Dim azienda As String = CentraStringa(Replace(righe(riga), vbLf, ""), 32)
                    CMD = "4003132" + UniformaStringa(azienda, 32, True)
                    iRes = VbCEFWriteDebug(CMD, SysError)
                Next


            End If

            CMD = "4003132" + UniformaStringa("", 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)

            ' allSin False pads on the left, so "EURO" sits at the right edge of the 32 columns.
            CMD = "4003132" + UniformaStringa("EURO", 32, False)
            iRes = VbCEFWriteDebug(CMD, SysError)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Same two-line layout as DOC_ADDART, with no fiscal command. Department and VAT rate are not
    ''' used.
    ''' </summary>
    Public Sub NFIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDART

        Try
            ' Stampa su due righe 
            Dim STRINGA As String = ""

            Dim CMD As String = ""
            Dim iRes As Integer = 0
            Dim SysError As Integer = 0

            STRINGA = Me.UniformaStringa((quantita.ToString + " X " + stdRND(prezzo).ToString), 32, True)

            CMD = "4003132" + STRINGA
            iRes = VbCEFWriteDebug(CMD, SysError)

            STRINGA = UniformaStringa(descrizione, 22, True) + UniformaStringa(Format(prezzoPerQuantita, "0.00"), 10, False)

            CMD = "4003132" + STRINGA
            iRes = VbCEFWriteDebug(CMD, SysError)

        Catch ex As Exception
            Throw ex
        End Try


    End Sub

    ''' <summary>
    ''' Prints the signed variation as text. The description is cut to 22 characters and the amount
    ''' is right-aligned in 10. Zero prints nothing.
    ''' </summary>
    Public Sub NFIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAG
        Try
            Dim Descrizione As String = ""
            Dim STRINGA As String = ""

            Dim CMD As String = ""
            Dim iRes As Integer = 0
            Dim SysError As Integer = 0

            If variazione < 0 Then
                If suTotale = True Then
                    Descrizione = "Sconto su totale"
                Else
                    Descrizione = "Sconto"
                End If
                STRINGA = UniformaStringa(Descrizione, 22, True) + UniformaStringa(Format(stdRND(variazione), "0.00"), 10, False)

                CMD = "4003132" + STRINGA
                iRes = VbCEFWriteDebug(CMD, SysError)
            ElseIf variazione > 0 Then
                If suTotale = True Then
                    Descrizione = "Maggiorazione su totale"
                Else
                    Descrizione = "Maggiorazione"
                End If
                STRINGA = UniformaStringa(Descrizione, 22, True) + UniformaStringa(Format(stdRND(variazione), "0.00"), 10, False)
                CMD = "4003132" + STRINGA
                iRes = VbCEFWriteDebug(CMD, SysError)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prints the total and, when change is owed, the amount tendered and the change. Then it
    ''' prints the order line and the end command, opens the drawer and closes the port. No cut
    ''' command is sent.
    ''' </summary>
    Public Sub NFIS_CLOSE(ByVal numeroOrdinazione As Integer, ByVal descrizioneOrdinazione As String) Implements InterfacciaGenerale.NFIS_CLOSE
        Try
            Dim STRINGA As String = ""

            Dim CMD As String = ""
            Dim iRes As Integer = 0
            Dim SysError As Integer = 0

            ' A negative total skips the whole total block, including the blank line after it.
            If _TOTALESCONTRINO >= 0 Then
                STRINGA = "TOTALE EURO           " + UniformaStringa(Format(_TOTALESCONTRINO, "0.00"), 10, False)
                CMD = "4003432" + UniformaStringa(STRINGA, 32, True)
                iRes = VbCEFWriteDebug(CMD, SysError)

                If _RESTOCALCOLATO > 0 Then
                    ' The tendered amount is total plus change, which equals the sum of all three
                    ' payments. Example: total 22.30 with change 2.70 prints 25.00, even if part
                    ' of it was a meal ticket.
                    STRINGA = "CONTANTE              " + UniformaStringa(Format(_TOTALESCONTRINO + _RESTOCALCOLATO, "0.00"), 10, False)
                    CMD = "4003132" + UniformaStringa(STRINGA, 32, True)
                    iRes = VbCEFWriteDebug(CMD, SysError)

                    STRINGA = "RESTO                 " + UniformaStringa(Format(_RESTOCALCOLATO, "0.00"), 10, False)
                    CMD = "4003132" + UniformaStringa(STRINGA, 32, True)
                    iRes = VbCEFWriteDebug(CMD, SysError)
                End If

                CMD = "4003132" + UniformaStringa("", 32, True)
                iRes = VbCEFWriteDebug(CMD, SysError)
            End If


            ' A non-blank description wins over the number. Unlike FIS_CLOSE, the text is not
            ' split at "§" and is prefixed with "ORD : ".
            If descrizioneOrdinazione.Trim <> "" Then

                CMD = "4003132" + UniformaStringa("", 32, True)
                iRes = VbCEFWriteDebug(CMD, SysError)

                STRINGA = "ORD : " + descrizioneOrdinazione
                CMD = "4003132" + UniformaStringa(STRINGA, 32, True)
                iRes = VbCEFWriteDebug(CMD, SysError)

            ElseIf numeroOrdinazione > 0 Then

                CMD = "4003132" + UniformaStringa("", 32, True)
                iRes = VbCEFWriteDebug(CMD, SysError)

                STRINGA = "ORDINAZIONE : " & numeroOrdinazione
                CMD = "4003132" + UniformaStringa(STRINGA, 32, True)
                iRes = VbCEFWriteDebug(CMD, SysError)
            End If


            CMD = "4003132" + UniformaStringa("", 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)

            'feeding della carta
            CMD = "4004"
            iRes = VbCEFWriteDebug(CMD, SysError)
            Call FUNZ_OPENCASS()
            Call Me.COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Prints a self-contained meal-ticket balance slip. It opens and closes the port itself and
    ''' uses _DESCRESIDUOBP and _RESIDUOBP from SET_CLASS between two lines of '&gt;' characters.
    ''' </summary>
    Public Sub NFIS_RESBP() Implements InterfacciaGenerale.NFIS_RESBP
        Try
            Dim CMD As String = ""
            Dim iRes As Integer = 0
            Dim SysError As Integer = 0

            Call COM_OPEN()

            CMD = "40011"
            iRes = VbCEFWriteDebug(CMD, SysError)

            CMD = "4003132" + UniformaStringa("", 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)

            CMD = "4003132" + UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)

            CMD = "4003132" + UniformaStringa("", 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)

            CMD = "4003132" + UniformaStringa(_DESCRESIDUOBP, 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)

            CMD = "4003132" + UniformaStringa("", 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)


            ' The amount text with " EURO  " appended is right-aligned in 32 columns.
            CMD = "4003132" + UniformaStringa(stdFRM(_RESIDUOBP) + " EURO  ", 32, False)
            iRes = VbCEFWriteDebug(CMD, SysError)

            CMD = "4003132" + UniformaStringa("", 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)

            CMD = "4003132" + UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)

            CMD = "4003132" + UniformaStringa("", 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)

            CMD = "4004"
            iRes = VbCEFWriteDebug(CMD, SysError)

            Call COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Sends two start commands in this order on a link that must already be open. It neither opens
    ''' nor closes the port, and NFIS_CLOSEDOC sends the matching end pair.
    ''' </summary>
    Public Sub NFIS_OPENDOC() Implements InterfacciaGenerale.NFIS_OPENDOC
        Try
            Dim CMD As String = ""
            Dim iRes As Integer = 0
            Dim SysError As Integer = 0

            CMD = "30160"
            iRes = VbCEFWriteDebug(CMD, SysError)

            CMD = "40011"
            iRes = VbCEFWriteDebug(CMD, SysError)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Sends one free text line padded or cut to 32 characters. The prospect and order-ticket
    ''' routines send their text lines through this method. opzioni is not used.
    ''' </summary>
    Public Sub NFIS_FREEROW(ByVal stringa As String, Optional ByVal opzioni As Integer = 0) Implements InterfacciaGenerale.NFIS_FREEROW
        Try
            Dim CMD As String = ""
            Dim iRes As Integer = 0
            Dim SysError As Integer = 0

            ' Each € becomes E after padding. Both are one character, so the line stays 32
            ' characters long.
            CMD = Replace("4003132" + UniformaStringa(stringa, 32, True), "€", "E", 1)
            iRes = VbCEFWriteDebug(CMD, SysError)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Sends the end command, then the second closing command of the pair begun in NFIS_OPENDOC.
    ''' The port is left open.
    ''' </summary>
    Public Sub NFIS_CLOSEDOC() Implements InterfacciaGenerale.NFIS_CLOSEDOC
        Try
            Dim CMD As String = ""
            Dim iRes As Integer = 0
            Dim SysError As Integer = 0

            CMD = "4004"
            iRes = VbCEFWriteDebug(CMD, SysError)

            CMD = "30161"
            iRes = VbCEFWriteDebug(CMD, SysError)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens the port and starts a prospect. Each header line is centred to 32 characters and sent
    ''' through NFIS_FREEROW, followed by a blank line and a right-aligned EURO heading.
    ''' </summary>
    Public Sub NFIS_OPENPROS(ByVal intestazioneProspetto As String) Implements InterfacciaGenerale.NFIS_OPENPROS
        Try
            Call COM_OPEN()

            Dim CMD As String = ""
            Dim iRes As Integer = 0
            Dim SysError As Integer = 0
            CMD = "40011"
            iRes = VbCEFWriteDebug(CMD, SysError)

            ' There is no blank check here: an empty header still prints one line of 32 spaces,
            ' because splitting "" yields a single empty piece.
            Dim righe() As String = intestazioneProspetto.Split(vbNewLine)
            For riga As Integer = 0 To UBound(righe)
                Call Me.NFIS_FREEROW(CentraStringa(Replace(righe(riga), vbLf, ""), 32))
            Next

            CMD = "4003132" + UniformaStringa("", 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)

            CMD = "4003132" + UniformaStringa("EURO", 32, False)
            iRes = VbCEFWriteDebug(CMD, SysError)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prospect item on two lines, like NFIS_ADDART, but amounts are formatted with stdFRM and both
    ''' lines go through NFIS_FREEROW.
    ''' </summary>
    Public Sub NFIS_ADDARTPROS(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTPROS
        Try

            Dim STRINGA As String = ""
            STRINGA = Me.UniformaStringa((quantita.ToString + " X " + stdFRM(prezzo)), 32, True)
            Call Me.NFIS_FREEROW(STRINGA)
            STRINGA = UniformaStringa(descrizione, 22, True) + UniformaStringa(stdFRM(prezzoPerQuantita), 10, False)
            Call Me.NFIS_FREEROW(STRINGA)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prints the signed variation with stdFRM. Descriptions longer than 22 characters are cut, and
    ''' zero prints nothing.
    ''' </summary>
    Public Sub NFIS_ADDSCOMAGPROS(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGPROS
        Try
            Dim descrizione As String = ""
            Dim STRINGA As String = ""

            If variazione < 0 Then
                If suTotale = True Then
                    descrizione = "Sconto su totale"
                Else
                    descrizione = "Sconto"
                End If
                STRINGA = UniformaStringa(descrizione, 22, True) + UniformaStringa(stdFRM(variazione), 10, False)
                Call Me.NFIS_FREEROW(STRINGA)
            ElseIf variazione > 0 Then
                If suTotale = True Then
                    descrizione = "Maggiorazione su totale"
                Else
                    descrizione = "Maggiorazione"
                End If
                STRINGA = UniformaStringa(descrizione, 22, True) + UniformaStringa(stdFRM(variazione), 10, False)
                Call Me.NFIS_FREEROW(STRINGA)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Optionally prints a separator and the total, then the centred tail lines. It then sends the
    ''' end command and closes the port, with no drawer opening and no cut.
    ''' </summary>
    Public Sub NFIS_CLOSEPROS(ByVal codaProspetto As String, ByVal nascondiTotale As Boolean) Implements InterfacciaGenerale.NFIS_CLOSEPROS
        Try
            Dim STRINGA As String = ""
            Dim CMD As String = ""
            Dim iRes As Integer = 0
            Dim SysError As Integer = 0

            If nascondiTotale = False Then

                CMD = "4003132" + UniformaStringa("", 32, True)
                iRes = VbCEFWriteDebug(CMD, SysError)

                ' 32 dashes fill the line exactly. The next total line uses the 4003432 prefix
                ' instead of 4003132.
                Call Me.NFIS_FREEROW("--------------------------------")

                STRINGA = UniformaStringa("TOTALE", 22, True) + UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False)
                CMD = "4003432" + UniformaStringa(STRINGA, 32, True)
                iRes = VbCEFWriteDebug(CMD, SysError)

                CMD = "4003132" + UniformaStringa("", 32, True)
                iRes = VbCEFWriteDebug(CMD, SysError)

                CMD = "4003132" + UniformaStringa("", 32, True)
                iRes = VbCEFWriteDebug(CMD, SysError)
            End If

            ' Tail lines are split and centred the same way as the header in NFIS_OPENPROS.
            Dim righe() As String = codaProspetto.Split(vbNewLine)
            For riga As Integer = 0 To UBound(righe)
                Call Me.NFIS_FREEROW(CentraStringa(Replace(righe(riga), vbLf, ""), 32))
            Next

            CMD = "4003132" + UniformaStringa("", 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)

            CMD = "4004"
            iRes = VbCEFWriteDebug(CMD, SysError)

            Call Me.COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens the port and prints an order-ticket header centred line by line. No EURO heading is
    ''' printed, because item lines carry no prices.
    ''' </summary>
    Public Sub NFIS_OPENCMDA(ByVal intestazioneComanda As String) Implements InterfacciaGenerale.NFIS_OPENCMDA
        Try
            Call COM_OPEN()

            Dim CMD As String = ""
            Dim iRes As Integer = 0
            Dim SysError As Integer = 0
            CMD = "40011"
            iRes = VbCEFWriteDebug(CMD, SysError)

            Dim righe() As String = intestazioneComanda.Split(vbNewLine)
            For riga As Integer = 0 To UBound(righe)
                Call Me.NFIS_FREEROW(CentraStringa(Replace(righe(riga), vbLf, ""), 32))
            Next

            CMD = "4003132" + UniformaStringa("", 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDARTCMDA(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, ByVal dedicata As Boolean, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTCMDA
        Try
            Dim STRINGA As String = ""

            ' Only the description and " X " plus the quantity print, right-aligned in 10
            ' characters. Prices, department and VAT rate are ignored.
            STRINGA = UniformaStringa(descrizione, 22, True) + UniformaStringa(" X " + stdFRM(quantita), 10, False)
            Call Me.NFIS_FREEROW(STRINGA)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDSCOMAGCMDA(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGCMDA
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prints two blank lines, the centred tail lines and a final blank line, then sends the end
    ''' command and closes the port. No drawer opening or cut is sent.
    ''' </summary>
    Public Sub NFIS_CLOSECMDA(ByVal codaComanda As String) Implements InterfacciaGenerale.NFIS_CLOSECMDA
        Try
            Dim CMD As String = ""
            Dim iRes As Integer = 0
            Dim SysError As Integer = 0

            CMD = "4003132" + UniformaStringa("", 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)

            CMD = "4003132" + UniformaStringa("", 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)

            Dim righe() As String = codaComanda.Split(vbNewLine)
            For riga As Integer = 0 To UBound(righe)
                Call Me.NFIS_FREEROW(CentraStringa(Replace(righe(riga), vbLf, ""), 32))
            Next

            CMD = "4003132" + UniformaStringa("", 32, True)
            iRes = VbCEFWriteDebug(CMD, SysError)

            CMD = "4004"
            iRes = VbCEFWriteDebug(CMD, SysError)

            Call Me.COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region


#Region "Display"
    ''' <summary>
    ''' Shows text on the customer display: "7007" plus the message padded or cut to 40 characters.
    ''' The port must already be open, since this method does not open it.
    ''' </summary>
    Public Sub DISP_LOAD(ByVal messaggio As String) Implements InterfacciaGenerale.DISP_LOAD
        Dim iRes As Integer = 0
        Dim SysError As Integer = 0
        Dim CMD As String = ""
        Try
            'Codice comando che porta sul display il messaggio
            CMD = "7007" + UniformaStringa(messaggio, 40, True)

            iRes = VbCEFWriteDebug(CMD, SysError)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub DISP_LOAD2R(ByVal primaRiga As String, ByVal secondaRiga As String) Implements InterfacciaGenerale.DISP_LOAD2R
        Try
            Dim riga1 As String = ""
            Dim riga2 As String = ""

            'riga1
            Dim LSTR As Integer = 0

            riga1 = ""
            LSTR = Len(primaRiga)
            ' Each row is forced to exactly 20 characters. Longer text is cut and shorter text is
            ' padded on the right, so the 40-character message splits evenly into two display
            ' rows.
            If LSTR >= 20 Then
                riga1 = Mid(primaRiga, 1, 20)
            Else
                riga1 = primaRiga + Space(20 - Len(primaRiga))
            End If

            'riga2
            Dim L2STR As Integer = 0

            riga2 = ""
            L2STR = Len(secondaRiga)
            If L2STR >= 20 Then
                riga2 = Mid(secondaRiga, 1, 20)
            Else
                riga2 = secondaRiga + Space(20 - Len(secondaRiga))
            End If

            Call DISP_LOAD(riga1 + riga2)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Shows the total on the first row and the change from SET_CLASS on the second. Each row is a
    ''' 10-character label plus a 10-character right-aligned amount, 20 in all.
    ''' </summary>
    Public Sub DISP_LOADTOTRES() Implements InterfacciaGenerale.DISP_LOADTOTRES
        Try
            Dim riga1 As String = ""
            Dim riga2 As String = ""
            riga1 = ""
            riga2 = ""
            riga1 = "TOTALE:   " + UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False)
            riga2 = "RESTO:    " + UniformaStringa(stdFRM(_RESTOCALCOLATO), 10, False)
            Call DISP_LOAD(riga1 + riga2)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "Funzioni Fiscali"
    ''' <summary>
    ''' Sends a single report command. Like the other functions in this region except
    ''' NEXT_NSCONTRINO's read, it relies on a link already opened by the caller.
    ''' </summary>
    Public Sub FUNZ_RPTX() Implements InterfacciaGenerale.FUNZ_RPTX
        Try
            Dim CMD As String = ""
            Dim iRes As Integer = 0
            Dim SysError As Integer = 0

            CMD = "2103"
            iRes = VbCEFWriteDebug(CMD, SysError)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Sends two commands in a fixed order: "2002" first, then "2102".
    ''' </summary>
    Public Sub FUNZ_RPTZ() Implements InterfacciaGenerale.FUNZ_RPTZ
        Try
            Dim CMD As String = ""
            Dim iRes As Integer = 0
            Dim SysError As Integer = 0

            CMD = "2002"
            iRes = VbCEFWriteDebug(CMD, SysError)

            CMD = "2102"
            iRes = VbCEFWriteDebug(CMD, SysError)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Sends "70081" and then "1109". The close routines call this after their final print commands
    ''' and before COM_CLOSE.
    ''' </summary>
    Public Sub FUNZ_OPENCASS() Implements InterfacciaGenerale.FUNZ_OPENCASS
        Try
            Dim CMD As String = ""
            Dim iRes As Integer = 0
            Dim SysError As Integer = 0

            CMD = "70081"
            iRes = VbCEFWriteDebug(CMD, SysError)

            CMD = "1109"
            iRes = VbCEFWriteDebug(CMD, SysError)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' taglioCompleto chooses between two cut commands. FIS_CLOSE and DOC_CLOSE use the default,
    ''' which sends "3013".
    ''' </summary>
    Public Sub FUNZ_CUT(Optional ByVal taglioCompleto As Boolean = False) Implements InterfacciaGenerale.FUNZ_CUT
        Try
            Dim CMD As String = ""
            Dim iRes As Integer = 0
            Dim SysError As Integer = 0

            If taglioCompleto = True Then
                CMD = "3015"
                iRes = VbCEFWriteDebug(CMD, SysError)
            Else
                CMD = "3013"
                iRes = VbCEFWriteDebug(CMD, SysError)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Sends a request and reads the reply, then returns the number found in it plus one, as text.
    ''' Any read or parse failure is thrown to the caller.
    ''' </summary>
    Public Function NEXT_NSCONTRINO() As String Implements InterfacciaGenerale.NEXT_NSCONTRINO
        Dim Ris As String = ""
        Try
            Dim CMD As String = ""
            Dim iRes As Integer = 0
            Dim SysError As Integer = 0
            Dim BuffRicevuto(1000) As Byte
            Dim BytesLetti As Integer = 0

            ' Chiedere num scontrino
            CMD = "1004"
            iRes = VbCEFWriteDebug(CMD, SysError)

            ' The read result is not checked. Parsing relies only on the buffer contents.
            iRes = VbCEFRead(BuffRicevuto, BytesLetti, SysError)

            ' Characters at offsets 1 to 4 of the reply are parsed. Example: bytes reading "0041"
            ' there give 41 + 1 = "42". Non-numeric bytes make CInt throw.
            Ris = (CInt(System.Text.Encoding.ASCII.GetString(BuffRicevuto, 1, 4)) + 1).ToString
        Catch ex As Exception
            Throw ex
        End Try

        Return Ris
    End Function

    Public Function FIS_ANNULLO(ByVal numeroChiusuraFiscale As String, ByVal numeroScontrinoFiscale As String, ByVal dataScontrinoFiscale As Date, ByVal serialeStampanteFiscale As String) As Integer Implements InterfacciaGenerale.FIS_ANNULLO
        FIS_ANNULLO = -1
        Try

        Catch ex As Exception
            Throw ex
        End Try
        Return FIS_ANNULLO
    End Function
#End Region

#Region "FUNZIONI DI SUPPORTO"
    ''' <summary>
    ''' Fits text to exactly lun characters. Longer text is cut, and shorter text is padded on the
    ''' right (allSin True) or on the left. Example: "EURO" at width 8 with allSin False gives four
    ''' spaces then EURO.
    ''' </summary>
    Private Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional ByVal allSin As Boolean = True) As String
        Dim ris As String = ""
        Try
            If Len(str) >= lun Then
                ris = Mid(str, 1, lun)
            Else
                If allSin Then
                    ris = str + Space(lun - Len(str))
                Else
                    ris = Space(lun - Len(str)) + str
                End If
            End If
            Return ris
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Function substringLinea(ByRef stringaLavoro As String, ByVal start As Integer) As String
        Dim ris As String

        While Mid(stringaLavoro, start, 1) <> Chr(13) And start < Len(stringaLavoro)
            start = start + 1
        End While

        If Mid(stringaLavoro, start, 1) = Chr(13) Then
            ris = Mid(stringaLavoro, 1, start - 1)
        Else
            ris = Mid(stringaLavoro, 1, start)
        End If


        stringaLavoro = Mid(stringaLavoro, start + 1, Len(stringaLavoro))

        Return ris
    End Function

    ''' <summary>
    ''' Centres text within lun characters. Text as long as lun or longer is cut, and empty text
    ''' becomes lun spaces.
    ''' </summary>
    Private Function CentraStringa(ByVal str As String, ByVal lun As Integer) As String
        Dim ris As String = ""
        Try
            If Len(str) >= lun Then
                ris = Mid(str, 1, lun)
            Else
                If Len(str) = 0 Then
                    ris = Space(lun)
                Else
                    ' CInt rounds halves to even. Width 32 and a 5-character string give 27 / 2 =
                    ' 13.5, which becomes 14 leading spaces.
                    Dim metaSpazio As Integer = CInt((lun - Len(str)) / 2)
                    ris = Space(metaSpazio) + str
                    ris = ris + Space(lun - Len(str))
                End If

            End If
            Return ris
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Converts an amount to 9 digits of cents. Example: a rounded 12.50 becomes "1250", then is
    ''' left-padded to "000001250".
    ''' </summary>
    Public Shared Function UniformaPrezzo(ByVal prz As Decimal) As String
        Dim Ris As String = "000000000"
        Try
            Ris = Format(stdRND(prz) * 100, "0")
            ' Mid throws when its length is negative, so an amount needing more than 9 digits,
            ' 10,000,000.00 or more, raises an exception instead of being cut.
            Ris = Mid("000000000", 1, 9 - Len(Ris)) + Ris
            Return Ris
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns the department as two digits: 2 to 9 get a leading zero ("03"), and 10 to 20 are
    ''' used as is. Every other value, including 1, 0 and negatives, falls back to "01".
    ''' </summary>
    Public Shared Function UniformaReparto(ByVal rep As Integer) As String
        Dim Ris As String = "01"
        Try
            If rep > 1 And rep < 10 Then
                Ris = "0" + rep.ToString
            ElseIf rep > 9 And rep < 21 Then
                Ris = rep.ToString
            End If
            Return Ris
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Converts a quantity to 7 digits of thousandths after rounding to 3 decimals away from zero.
    ''' Example: 1.5 gives 1500, padded to "0001500".
    ''' </summary>
    Public Shared Function UniformaQuantita(ByVal qta As Decimal) As String
        Dim Ris As String = "0000000"
        Try
            ' As in UniformaPrezzo, a value needing more than 7 digits, 10,000 or more, makes Mid
            ' throw.
            Ris = Format(Math.Round(qta, 3, MidpointRounding.AwayFromZero) * 1000, "0")
            Ris = Mid("0000000", 1, 7 - Len(Ris)) + Ris
            Return Ris
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

End Class
