' Wraps a native cash-handling library behind shared functions that turn .NET values into the
' native calls and decode what comes back. Connection settings come from Libreria_Impostazioni;
' text results come back through preallocated null-filled buffers that are cut at the first null;
' status words are unpacked bit by bit into arrays. Cash contents travel as "value:count" lists,
' which SafePay_EMETTI_Controllato builds and SafePay_TOTALbyString sums. Setting the shared
' SIMULA flag makes most wrappers skip the library and answer from SIMULA_Tot and SIMULA_Dep
' instead, so those two fields act as a simulated cash store shared by every caller.
Imports System.Runtime.InteropServices
Public Class DISPOSITIVO_SafePay
''' <summary>
''' Each Declare binds one export of the native library; ByVal String parameters are marshalled as
''' null-terminated text, so the wrappers pass prefilled buffers wherever the library writes text
''' back, and ByRef Int32 parameters let it return an amount or a status word.
''' </summary>
Private Declare Function CCC_ProtocolSelect Lib "CCC.dll" ( _
                                                            ByVal Connection As String _
                                                         ) As Integer
Private Declare Function CCC_ProtocolStartV Lib "CCC.dll" ( _
                                                            ByVal Major as INT16, _
                                                            ByVal Minor as INT16 _
                                                         ) As Integer
Private Declare Function CCC_ProtocolStop Lib "CCC.dll" ( _
                                                         ) As Integer
Private Declare Sub CCC_LoggingStart Lib "CCC.dll" ( _
                                                   ByVal Level as Byte, _
                                                   ByVal LogFile as string _
                                                 )
Private Declare Sub CCC_LoggingStop Lib "CCC.dll" ( _
                                                )
Private Declare Function CCC_LogIn Lib "CCC.dll" ( _
                                                   ByVal OperatorId as String, _
                                                   ByVal DateTime as string _
                                                 ) As Integer
Private Declare Function CCC_LogOut Lib "CCC.dll" ( _
                                                          ) As Integer
Private Declare Function CCC_Deposit Lib "CCC.dll" ( _
                                                   ByRef Amount as int32 _
                                                 ) As Integer
Private Declare Function CCC_Dispense Lib "CCC.dll" ( _
                                                   ByRef Amount as Int32, _
                                                   ByVal Trans_Type as Byte, _
                                                   ByVal Cash_Cnt as string, _
                                                   ByVal ISO4217 as string, _
                                                   ByVal Exchange_Mode As Byte _
                                                 ) As Integer
Private Declare Function CCC_SimulateDispense Lib "CCC.dll" ( _
                                                   ByRef Amount as Int32, _
                                                   ByVal Trans_Type as Byte, _
                                                   ByVal Cash_Cnt as string, _
                                                   ByVal ISO4217 as string, _
                                                   ByVal Exchange_Mode As Byte _
                                                 ) As Integer
Private Declare Function CCC_Check Lib "CCC.dll" ( _
                                                   ) As Integer
Private Declare Function CCC_Message Lib "CCC.dll" ( _
                                                   ByVal Buf As String _
                                                 ) As Integer
Private Declare Function CCC_Status Lib "CCC.dll" ( _
                                                   ByRef Status As int32 _
                                                 ) As Integer
Private Declare Function CCC_FullStatus Lib "CCC.dll" ( _
                                                   ByRef  FullStatus As int32 _
                                                 ) As Integer
Private Declare Function CCC_EmptyStatus Lib "CCC.dll" ( _
                                                   ByRef EmptyStatus As int32 _
                                                 ) As Integer
Private Declare Function CCC_OpenCover Lib "CCC.dll" ( _
                                                   ByVal Cover_Id as Byte _
                                                 ) As Integer
Private Declare Function CCC_NoteTransfer Lib "CCC.dll" ( _
                                                   ByVal Cassette_Loc as Byte, _
                                                   ByVal Dump_Mode AS Int16 _
                                                 ) As Integer
Private Declare Function CCC_SetCassetteState Lib "CCC.dll" ( _
                                                   ByVal Cassette_Loc as Byte, _
                                                   ByVal New_State as Byte _
                                                 ) As Integer
Private Declare Function CCC_GetCurrencyInfo Lib "CCC.dll" ( _
                                                   ByVal Currency_Support As String, _
                                                   ByVal Currency_Accept As String _
                                                 ) As Integer
Private Declare Function CCC_GetCurrencyUnitInfo Lib "CCC.dll" ( _
                                                   ByVal ISO4217 As String, _
                                                   ByVal Unit_Support As String, _
                                                   ByVal Unit_Accept As String _
                                                 ) As Integer
Private Declare Function CCC_GetCashCount Lib "CCC.dll" ( _
                                                   ByVal ISO4217 as string, _
                                                   ByVal Cash_Cnt As String _
                                                 ) As Integer
Private Declare Function SP_BeginDeposit Lib "CCC.dll" ( _
                                                   ByVal ISO4217 as string _
                                                 ) As Integer
Private Declare Function SP_GetDeposit Lib "CCC.dll" ( _
                                                   ByRef Amount as Int32, _
                                                   ByVal Trans_Type as Byte, _
                                                   ByVal Cash_Cnt as string, _
                                                   ByVal ISO4217 as string _
                                                 ) As Integer
Private Declare Function SP_EndDeposit Lib "CCC.dll" ( _
                                                 ) As Integer
''' <summary>
''' When True, the wrappers that test it return fixed or simulated values and never touch the
''' device; SafePay_ProtocolSelect, SafePay_Deposit, SafePay_Message, the currency queries,
''' SafePay_OpenCover, SafePay_SetCassetteState, SafePay_NoteTransfer and
''' SafePay_Status/FullStatus/EmptyStatus do not test it.
''' </summary>
Public Shared SIMULA As Boolean = False
''' <summary>
''' Simulated cash held, in cents: dispensing subtracts from it, SafePay_SP_GetDepositFIXED moves
''' the pending deposit into it, and SafePay_TOTALE reports it.
''' </summary>
Public Shared SIMULA_Tot As Decimal = 40634D
''' <summary>
''' Simulated pending deposit, in cents, raised by SafePay_SIMULA_ADD, reported by SafePay_DEPOSITO
''' and cleared by a return or a completed get.
''' </summary>
Public Shared SIMULA_Dep As Decimal = 1100D
''' <summary>
''' Builds the connection descriptor from the configured channel; for "tcp" it is
''' "pro:&lt;pro&gt;;cha:tcp;addr:&lt;addr&gt;;port:&lt;port&gt;;reentrant:&lt;reentrant&gt;", for
''' "rs232" only pro, cha and addr. Any other channel leaves the descriptor as an empty string,
''' which is still passed on.
''' </summary>
Public Shared Function SafePay_ProtocolSelect() As Integer
    Dim ris As Integer = -1
    Try
        Dim Connection As String = ""
        If (Libreria_Impostazioni._VG_SafePay_cha = "rs232") Then
            Connection = "pro:" + Libreria_Impostazioni._VG_SafePay_pro + ";cha:rs232;addr:" + Libreria_Impostazioni._VG_SafePay_addr
        ElseIf (Libreria_Impostazioni._VG_SafePay_cha = "tcp") Then
            Connection = "pro:" + Libreria_Impostazioni._VG_SafePay_pro + ";cha:tcp;addr:" + Libreria_Impostazioni._VG_SafePay_addr + ";port:" + Libreria_Impostazioni._VG_SafePay_port + ";reentrant:" + Libreria_Impostazioni._VG_SafePay_reentrant
        End If
        ris = CCC_ProtocolSelect(Connection)
    Catch ex As Exception
        Throw ex
    End Try
    Return ris
End Function
''' <summary>
''' In simulation returns the fixed code 202 without calling the library.
''' </summary>
Public Shared Function SafePay_ProtocolStart() As Integer
    Dim ris As Integer = -1
    Try
        If (SIMULA) Then
            ris = 202
            Return ris
        End If
        ' The major version is always 2; the minor comes from the third character of the
        ' configured version (for "2.1" that is "1", giving 2.1), and any character other than 0,
        ' 1 or 2 keeps the default minor 2.
        Dim Minor As Int16 = 2
        Select Case (Mid(Libreria_Impostazioni._VG_SafePay_version, 3, 1))
            Case "0", "1", "2"
                Minor = CShort(Mid(Libreria_Impostazioni._VG_SafePay_version, 3, 1))
            Case Else
        End Select
        ' The return code is rewritten as its hexadecimal digits read back as a decimal number,
        ' e.g. 18 becomes "12" and then 12; a code whose hexadecimal form contains a letter makes
        ' CInt throw.
        ris = CInt(Hex(CCC_ProtocolStartV(2, Minor)))
    Catch ex As Exception
        Throw ex
    End Try
    Return ris
End Function
Public Shared Function SafePay_ProtocolStop() As Integer
    Dim ris As Integer = -1
    Try
        If (SIMULA) Then
            ris = 0
            Return ris
        End If
        ris = CCC_ProtocolStop()
    Catch ex As Exception
        Throw ex
    End Try
    Return ris
End Function
Public Shared Sub SafePay_LoggingStart(ByVal Level As Byte, ByVal LogFile As String)
    Try
        If (SIMULA) Then
            Exit Sub
        End If
        CCC_LoggingStart(Level, LogFile)
    Catch ex As Exception
        Throw ex
    End Try
End Sub
Public Shared Sub SafePay_LoggingStop()
    Try
        If (SIMULA) Then
            Exit Sub
        End If
        CCC_LoggingStop()
    Catch ex As Exception
        Throw ex
    End Try
End Sub
''' <summary>
''' The login time is sent as a 14-digit local timestamp (year, month, day, hour, minute, second).
''' </summary>
Public Shared Function SafePay_LogIn(ByVal userName As String) As Integer
    Dim ris As Integer = -1
    Try
        Dim orarioLogin As String = Format(Now, "yyyyMMddHHmmss")
        If (SIMULA) Then
            ris = 0
            Return ris
        End If
        ris = CCC_LogIn(userName, orarioLogin)
    Catch ex As Exception
        Throw ex
    End Try
    Return ris
End Function
Public Shared Function SafePay_LogOut() As Integer
    Dim ris As Integer = -1
    Try
        If (SIMULA) Then
            ris = 0
            Return ris
        End If
        ris = CCC_LogOut()
    Catch ex As Exception
        Throw ex
    End Try
    Return ris
End Function
''' <summary>
''' Gives the amount the library reports through its ByRef argument, or -1 when the call returns a
''' nonzero code; unlike SafePay_DEPOSITO it does not test SIMULA.
''' </summary>
Public Shared Function SafePay_Deposit() As Integer
    Dim ris As Integer = -1
    Try
        Dim Amount As Int32 = 0
        Dim res As Integer
        res = CCC_Deposit(Amount)
        If (res <> 0) Then
            Return ris
        End If
        ris = Amount
    Catch ex As Exception
        Throw ex
    End Try
    Return ris
End Function
''' <summary>
''' The 1536-character null buffer gives the library room to write its text; the message is what
''' precedes the first null, trimmed. If the library leaves no null at all, InStr returns 0 and
''' Substring(0, -1) throws.
''' </summary>
Public Shared Function SafePay_Message() As String
    Dim ris As String = ""
    Try
        Dim Buf As String
        Buf = New String(Chr(0), 1024 + 512)
        Dim Ok As Integer = CCC_Message(Buf)
        Buf = Buf.Substring(0, InStr(1, Buf, Chr(0)) - 1)
        ris = Buf.Trim()
    Catch ex As Exception
        Throw ex
    End Try
    Return ris
End Function
''' <summary>
''' In simulation returns a fixed list in the same "value:count" form the device uses, with ";"
''' between the coin values and the note values.
''' </summary>
Public Shared Function SafePay_GetCashCount() As _
    String
    Dim ris As String = ""
    Try
        If (SIMULA) Then
            ris = "1:97,2:96,5:95,10:97,20:45,100:20,200:20;500:14,1000:4,2000:3,5000:1,10000:1"
            Return ris
        End If
        Dim res As Integer
        Dim ISO4217 As String
        Dim Cash_Cnt As String
        ISO4217 = New String(Chr(0), 1024 + 512)
        Cash_Cnt = New String(Chr(0), 1024 + 512)
        ' The library writes the currency code and the count list into the two buffers; Split on
        ' Chr(0) keeps only the text before the first null, and a nonzero result code yields "---"
        ' instead of the list.
        res = CCC_GetCashCount(ISO4217, Cash_Cnt)
        ISO4217 = Split(ISO4217, Chr(0))(0)
        Cash_Cnt = Split(Cash_Cnt, Chr(0))(0)
        ris = IIf(res = 0, Cash_Cnt.Trim(), "---")
    Catch ex As Exception
        Throw ex
    End Try
    Return ris
End Function
''' <summary>
''' Returns the supported and accepted currencies as "[supported]accepted", or an empty string when
''' the library returns a nonzero code.
''' </summary>
Public Shared Function SafePay_GetCurrencyInfo() As _
    String
    Dim ris As String = ""
    Try
        Dim res As Integer
        Dim Currency_Suppor As String
        Dim Currency_Accept As String
        Currency_Suppor = New String(Chr(0), 1024 + 512)
        Currency_Accept = New String(Chr(0), 1024 + 512)
        res = CCC_GetCurrencyInfo(Currency_Suppor, Currency_Accept)
        Currency_Suppor = Split(Currency_Suppor, Chr(0))(0)
        Currency_Accept = Split(Currency_Accept, Chr(0))(0)
        ris = IIf(res = 0, "[" + Currency_Suppor + "]" + Currency_Accept, "")
    Catch ex As Exception
        Throw ex
    End Try
    Return ris
End Function
''' <summary>
''' Returns "[currency code]supported units"; the accepted-units buffer is filled by the library but
''' is not included in the result, which is empty when the call fails.
''' </summary>
Public Shared Function SafePay_GetCurrencyUnitInfo() _
    As _
    String
    Dim ris As String = ""
    Try
        Dim res As Integer
        Dim ISO4217 As String
        Dim Unit_support As String
        Dim Unit_accept As String
        ISO4217 = New String(Chr(0), 1024 + 512)
        Unit_support = New String(Chr(0), 1024 + 512)
        Unit_accept = New String(Chr(0), 1024 + 512)
        res = CCC_GetCurrencyUnitInfo(ISO4217, Unit_support, Unit_accept)
        ISO4217 = Split(ISO4217, Chr(0))(0)
        Unit_support = Split(Unit_support, Chr(0))(0)
        Unit_accept = Split(Unit_accept, Chr(0))(0)
        ris = IIf(res = 0, "[" + ISO4217 + "]" + Unit_support, "")
    Catch ex As Exception
        Throw ex
    End Try
    Return ris
End Function
Public Shared Function SafePay_OpenCover() As Integer
    Dim ris As Integer = -1
    Try
        ' The cover identifier passed is always 1.
        Dim Cover_id As Byte = CByte("1")
        ris = CCC_OpenCover(Cover_id)
    Catch ex As Exception
        Throw ex
    End Try
    Return ris
End Function
''' <summary>
''' Only the first character of numeroCassetto is used as the cassette location and the new state is
''' always 0; an empty string makes Substring throw and a non-digit makes CByte throw.
''' </summary>
Public Shared Function SafePay_SetCassetteState( _
    ByVal numeroCassetto As String _
) As Integer
    Dim ris As Integer = -1
    Try
        Dim Cassette_Loc As Byte
        Dim New_State As Byte
        Cassette_Loc = CByte(numeroCassetto.Substring(0, 1))
        New_State = &H0
        ris = CCC_SetCassetteState(Cassette_Loc, New_State)
    Catch ex As Exception
        Throw ex
    End Try
    Return ris
End Function
''' <summary>
''' The cassette location is the first character of numeroCassetto and the dump mode the first two
''' characters of mode, e.g. "05" gives 5; a mode shorter than two characters makes Substring throw.
''' </summary>
Public Shared Function SafePay_NoteTransfer(ByVal numeroCassetto As _
    String, ByVal mode As String) As Integer
    Dim ris As Integer = -1
    Try
        Dim Cassette_Loc As Byte
        Dim Dump_Mode As Int16
        Cassette_Loc = CByte(numeroCassetto.Substring(0, 1))
        Dump_Mode = CShort(mode.Substring(0, 2))
        ' The result code goes through the same hexadecimal-digits-as-decimal conversion as
        ' SafePay_ProtocolStart.
        ris = CInt(Hex(CCC_NoteTransfer(Cassette_Loc, Dump_Mode)))
    Catch ex As Exception
        Throw ex
    End Try
    Return ris
End Function
Public Shared Function SafePay_Check() As Integer
    Dim ris As Integer = -1
    Try
        ' In simulation the initial -1 is returned.
        If (SIMULA) Then
            Return ris
        End If
        ris = CCC_Check()
    Catch ex As Exception
        Throw ex
    End Try
    Return ris
End Function
Public Shared Function SafePay_DEPOSITA_UNUSED(ByVal _
    tipoTransazione As Byte) As Integer
    Dim ris As Integer = -1
    Try
    Catch ex As Exception
        Throw ex
    End Try
    Return ris
End Function
''' <summary>
''' Dispenses an amount in cents in two steps: a dry run through CCC_SimulateDispense, and only when
''' that returns 0, the real CCC_Dispense; the result is the code of the last call made. In
''' simulation the amount is taken from SIMULA_Tot and 0 is returned.
''' </summary>
Public Shared Function SafePay_EMETTI(ByVal _
    valoreDaEmettereInCentesimi As Integer, Optional ByVal _
    tipoTransazione As Byte = 0) As Integer
    Dim ris As Integer = -1
    Try
        If (SIMULA) Then
            SIMULA_Tot -= CDec(valoreDaEmettereInCentesimi)
            ris = 0
            Return ris
        End If
        Dim Amount As Int32 = valoreDaEmettereInCentesimi
        Dim Cash_Cnt As New String(Chr(0), 1024 + 512)
        Dim ISO4217 As New String(Chr(0), 1024 + 512)
        Dim Trans_Type As Byte = tipoTransazione
        ' Mid writes "EUR" over the first three characters of the null-filled buffer, so the
        ' library reads a null-terminated "EUR".
        Mid(ISO4217, 1) = "EUR"
        Dim Exchange_Mode As Byte = Libreria_Impostazioni._VG_SafePay_exchangeMode
        ris = CCC_SimulateDispense(Amount, Trans_Type, Cash_Cnt, ISO4217, Exchange_Mode)
        If (ris = 0) Then
            ' The real dispense gets fresh buffers and a fresh amount, so any value the dry run
            ' wrote back through its ByRef and buffer arguments is not passed on.
            Dim Amount1 As Int32 = valoreDaEmettereInCentesimi
            Dim Cash_Cnt1 As New String(Chr(0), 1024 + 512)
            Dim ISO42171 As New String(Chr(0), 1024 + 512)
            Mid(ISO42171, 1) = "EUR"
            Dim Trans_Type1 As Byte = tipoTransazione
            Dim Exchange_Mode1 As Byte = Libreria_Impostazioni._VG_SafePay_exchangeMode
            ris = CCC_Dispense(Amount1, Trans_Type1, Cash_Cnt1, ISO42171, Exchange_Mode1)
        End If
    Catch ex As Exception
        Throw ex
    End Try
    Return ris
End Function
''' <summary>
''' Dispenses an exact set of pieces instead of an amount: each argument is a count of one coin or
''' note, and the counts are turned into the device's "value:count" list with values in cents. In
''' simulation the same total is subtracted from SIMULA_Tot, e.g. moneta050 = 2 and banconota010 = 1
''' subtract 50*2 + 10*100 = 1100.
''' </summary>
Public Shared Function SafePay_EMETTI_Controllato( _
    ByVal moneta001 As Integer, _
    ByVal moneta002 As Integer, _
    ByVal moneta005 As Integer, _
    ByVal moneta010 As Integer, _
    ByVal moneta020 As Integer, _
    ByVal moneta050 As Integer, _
    ByVal moneta100 As Integer, _
    ByVal moneta200 As Integer, _
    ByVal banconota005 As Integer, _
    ByVal banconota010 As Integer, _
    ByVal banconota020 As Integer, _
    ByVal banconota050 As Integer, _
    ByVal banconota100 As Integer, _
    ByVal banconota200 As Integer, _
    ByVal banconota500 As Integer, _
    Optional ByVal tipoTransazione As Byte = 0 _
) As Integer
    Dim ris As Integer = -1
    Try
        If (SIMULA) Then
            SIMULA_Tot -= CDec(moneta001 * 1 + moneta002 * 2 + moneta005 * _
            5 + moneta010 * 10 + moneta020 * 20 + moneta050 * 50 + moneta100 * _
            100 + moneta200 * 200 + (banconota005 * 5 + banconota010 * 10 + _
            banconota020 * 20 + banconota050 * 50 + banconota100 * 100 + banconota200 * _
            200 + banconota500 * 500) * 100)
            ris = 0
            Return ris
        End If
        ' Amount stays 0 because the pieces to dispense are given only by the list.
        Dim Amount As Int32 = 0
        ' pref holds the separator placed before the next entry: empty before the first one, then
        ' ",".
        Dim bankNoteStr As String = ""
        Dim pezzi As Integer = 0
        Dim bankNoteAndBalanceStr As String = ""
        Dim pref As String = ""
        ' Coin entries use their value in cents directly, from 1 to 200.
        bankNoteStr = "1"
        pezzi = moneta001
        If (pezzi > 0) Then
            bankNoteAndBalanceStr = bankNoteAndBalanceStr & pref & _
             bankNoteStr & ":" & pezzi.ToString()
            pref = ","
        End If
        bankNoteStr = "2"
        pezzi = moneta002
        If (pezzi > 0) Then
            bankNoteAndBalanceStr = bankNoteAndBalanceStr & pref & _
             bankNoteStr & ":" & pezzi.ToString()
            pref = ","
        End If
        bankNoteStr = "5"
        pezzi = moneta005
        If (pezzi > 0) Then
            bankNoteAndBalanceStr = bankNoteAndBalanceStr & pref & _
             bankNoteStr & ":" & pezzi.ToString()
            pref = ","
        End If
        bankNoteStr = "10"
        pezzi = moneta010
        If (pezzi > 0) Then
            bankNoteAndBalanceStr = bankNoteAndBalanceStr & pref & _
             bankNoteStr & ":" & pezzi.ToString()
            pref = ","
        End If
        bankNoteStr = "20"
        pezzi = moneta020
        If (pezzi > 0) Then
            bankNoteAndBalanceStr = bankNoteAndBalanceStr & pref & _
             bankNoteStr & ":" & pezzi.ToString()
            pref = ","
        End If
        bankNoteStr = "50"
        pezzi = moneta050
        If (pezzi > 0) Then
            bankNoteAndBalanceStr = bankNoteAndBalanceStr & pref & _
             bankNoteStr & ":" & pezzi.ToString()
            pref = ","
        End If
        bankNoteStr = "100"
        pezzi = moneta100
        If (pezzi > 0) Then
            bankNoteAndBalanceStr = bankNoteAndBalanceStr & pref & _
             bankNoteStr & ":" & pezzi.ToString()
            pref = ","
        End If
        bankNoteStr = "200"
        pezzi = moneta200
        If (pezzi > 0) Then
            bankNoteAndBalanceStr = bankNoteAndBalanceStr & pref & _
             bankNoteStr & ":" & pezzi.ToString()
            pref = ","
        End If
        ' The coin and note groups are separated by ";" only when at least one coin entry exists;
        ' otherwise the first note entry starts the list with no separator.
        pref = If(bankNoteAndBalanceStr = "", "", ";")
        ' Note values are written in cents, so a 5 note is "500" and a 500 note is "50000"; e.g.
        ' moneta050 = 2 and banconota010 = 1 produce "50:2;1000:1".
        bankNoteStr = "500"
        pezzi = banconota005
        If (pezzi > 0) Then
            bankNoteAndBalanceStr = bankNoteAndBalanceStr & pref & _
             bankNoteStr & ":" & pezzi.ToString()
            pref = ","
        End If
        bankNoteStr = "1000"
        pezzi = banconota010
        If (pezzi > 0) Then
            bankNoteAndBalanceStr = bankNoteAndBalanceStr & pref & _
             bankNoteStr & ":" & pezzi.ToString()
            pref = ","
        End If
        bankNoteStr = "2000"
        pezzi = banconota020
        If (pezzi > 0) Then
            bankNoteAndBalanceStr = bankNoteAndBalanceStr & pref & _
             bankNoteStr & ":" & pezzi.ToString()
            pref = ","
        End If
        bankNoteStr = "5000"
        pezzi = banconota050
        If (pezzi > 0) Then
            bankNoteAndBalanceStr = bankNoteAndBalanceStr & pref & _
             bankNoteStr & ":" & pezzi.ToString()
            pref = ","
        End If
        bankNoteStr = "10000"
        pezzi = banconota100
        If (pezzi > 0) Then
            bankNoteAndBalanceStr = bankNoteAndBalanceStr & pref & _
             bankNoteStr & ":" & pezzi.ToString()
            pref = ","
        End If
        bankNoteStr = "20000"
        pezzi = banconota200
        If (pezzi > 0) Then
            bankNoteAndBalanceStr = bankNoteAndBalanceStr & pref & _
             bankNoteStr & ":" & pezzi.ToString()
            pref = ","
        End If
        bankNoteStr = "50000"
        pezzi = banconota500
        If (pezzi > 0) Then
            bankNoteAndBalanceStr = bankNoteAndBalanceStr & pref & _
             bankNoteStr & ":" & pezzi.ToString()
            pref = ","
        End If
        ' With every count zero or negative nothing is sent and 0 is returned as if the dispense
        ' had succeeded.
        If (bankNoteAndBalanceStr = "") Then
            ris = 0
            Return ris
        End If
        Dim ISO4217 As New String(Chr(0), 1024 + 512)
        Dim Trans_Type As Byte = tipoTransazione
        Mid(ISO4217, 1) = "EUR"
        ' Here the exchange mode is always 0, not the configured one used by SafePay_EMETTI.
        Dim Exchange_Mode As Byte = 0
        ris = CCC_Dispense(Amount, Trans_Type, bankNoteAndBalanceStr, ISO4217, Exchange_Mode)
    Catch ex As Exception
        Throw ex
    End Try
    Return ris
End Function
''' <summary>
''' Spreads the 32-bit status word over a 32-element array, STATUS(I) being bit I; e.g. 5 sets
''' elements 0 and 2. The array is replaced only when the call returns 0, so on failure the caller's
''' array is left as passed.
''' </summary>
Public Shared Function SafePay_Status(ByRef STATUS() As Boolean) As _
    Integer
    Dim ris As Integer = -1
    Try
        Dim iSta As Integer = 0
        ris = CCC_Status(iSta)
        If (ris = 0) Then
            ' K is a Long so it can reach 2^31 without overflowing; the negative Integer status is
            ' sign-extended, so bit 31 is still found by the And.
            Dim K As Long = 1
            STATUS = New Boolean(31) {}
            For I As Integer = 0 To 31
                STATUS(I) = False
                If ((iSta And K) <> 0) Then
                    STATUS(I) = True
                End If
                K *= 2
            Next
        End If
    Catch ex As Exception
        Throw ex
    End Try
    Return ris
End Function
Public Shared Function SafePay_FullStatus(ByRef STATUS As Byte()) As _
    Integer
    Dim ris As Integer = -1
    Try
        Dim iSta As Integer = 0
        ris = CCC_FullStatus(iSta)
        If (ris = 0) Then
            Dim K As Integer = 1
            STATUS = New Byte(9) {}
            For I As Integer = 0 To 9
                STATUS(I) = 0
                If ((iSta And K) <> 0) Then
                    STATUS(I) = 1
                End If
                K *= 2
                If ((iSta And K) <> 0) Then
                    STATUS(I) = 2
                End If
                K *= 2
            Next
        End If
    Catch ex As Exception
        Throw ex
    End Try
    Return ris
End Function
Public Shared Function SafePay_EmptyStatus(ByRef STATUS() As Byte) As _
    Integer
    Dim ris As Integer = -1
    Try
        Dim iSta As Integer = 0
        ris = CCC_EmptyStatus(iSta)
        If (ris = 0) Then
            Dim K As Integer = 1
            STATUS = New Byte(7) {}
            For I As Integer = 0 To 7
                STATUS(I) = 0
                If ((iSta And K) <> 0) Then
                    STATUS(I) = 1
                End If
                K *= 2
                If ((iSta And K) <> 0) Then
                    STATUS(I) = 2
                End If
                K *= 2
                If ((iSta And K) <> 0) Then
                    STATUS(I) = 4
                End If
                K *= 2
            Next
        End If
    Catch ex As Exception
        Throw ex
    End Try
    Return ris
End Function
''' <summary>
''' Sums value times count over a cash list: ":" and ";" both become "," and the tokens are read in
''' pairs, so "1:97,2:96;500:1" gives 1*97 + 2*96 + 500*1 = 789. A null or empty input gives 0; the
''' list must hold complete pairs.
''' </summary>
Public Shared Function SafePay_TOTALbyString(ByVal stringa As String) As Integer
    Dim ris As Integer = 0
    Dim valori As String()
    Dim elenco As String
    Dim i As Integer
    Try
        elenco = Replace(stringa, ":", ",")
        elenco = Replace(elenco, ";", ",")
        If (IsNothing(elenco) = True OrElse elenco = "") Then
            Return ris
        End If

        ' A leading comma, as left by a list beginning with ";", is dropped so the pairs stay
        ' aligned.
        If (Mid(elenco, 1, 1) = ",") Then
            elenco = Mid(elenco, 2)
        End If

        valori = Split(elenco, ",")
        For i = 0 To UBound(valori) Step 2
            ris = CInt(ris + CDbl(valori(i)) * CDbl(valori(i + 1)))
        Next
    Catch ex As Exception
        Throw ex
    End Try
    Return ris
End Function
''' <summary>
''' Reports the cash held, in the same units as the list values: in simulation SIMULA_Tot, otherwise
''' the sum of the device's cash count list, or -1 when the count call fails.
''' </summary>
Public Shared Function SafePay_TOTALE() As Integer
    Dim ris As Integer = -1
    Try
        If (SIMULA) Then
            ris = CInt(SIMULA_Tot)
            Return ris
        End If
        Dim res As Integer
        Dim ISO4217 As String
        Dim Cash_Cnt As String
        ISO4217 = New String(Chr(0), 1024 + 512)
        Cash_Cnt = New String(Chr(0), 1024 + 512)
        res = CCC_GetCashCount(ISO4217, Cash_Cnt)
        ISO4217 = Split(ISO4217, Chr(0))(0)
        Cash_Cnt = Split(Cash_Cnt, Chr(0))(0)
        If (res = 0) Then
            ris = SafePay_TOTALbyString(Cash_Cnt)
        End If
    Catch ex As Exception
        Throw ex
    End Try
    Return ris
End Function
''' <summary>
''' Like SafePay_Deposit, but in simulation reports the pending SIMULA_Dep.
''' </summary>
Public Shared Function SafePay_DEPOSITO() As Integer
    Dim ris As Integer = -1
    Try
        If (SIMULA) Then
            ris = CInt(SIMULA_Dep)
            Return ris
        End If
        Dim Amount As Int32 = 0
        Dim res As Integer
        res = CCC_Deposit(Amount)
        If (res <> 0) Then
            Return ris
        End If
        ris = Amount
    Catch ex As Exception
        Throw ex
    End Try
    Return ris
End Function
''' <summary>
''' The Object argument is added to the Decimal field by late binding, so it must convert to a
''' number at run time.
''' </summary>
Public Shared Sub SafePay_SIMULA_ADD(ByVal valoreInCentesimi As Object)
    Try
        SIMULA_Dep += valoreInCentesimi
    Catch ex As Exception
        Throw ex
    End Try
End Sub
''' <summary>
''' Hands back the pending deposit by ending the current deposit session and starting a new one; the
''' result is 0 only when both calls return 0, and both are always made. In simulation the pending
''' deposit is cleared.
''' </summary>
Public Shared Function SafePay_RESTITUISCI_DEPOSITO() _
    As _
    Integer
    Dim ris As Integer = -1
    Try
        If (SIMULA) Then
            SIMULA_Dep = 0
            ris = 0
            Return ris
        End If
        Dim ris1 As Integer = SafePay_SP_EndDepositEND()
        Dim ris2 As Integer = SafePay_SP_BeginDepositSTART()
        If (ris1 = 0 And ris2 = 0) Then
            ris = 0
        End If
    Catch ex As Exception
        Throw ex
    End Try
    Return ris
End Function
''' <summary>
''' Opens a deposit session for "EUR", written into a null-filled buffer as in the dispensing
''' functions.
''' </summary>
Public Shared Function SafePay_SP_BeginDepositSTART() _
    As _
    Integer
    Dim ris As Integer = -1
    Try
        If (SIMULA) Then
            ris = 0
            Return ris
        End If
        Dim ISO4217 As String
        ISO4217 = New String(Chr(0), 1024 + 512)
        Mid(ISO4217, 1) = "EUR"
        ris = SP_BeginDeposit(ISO4217)
    Catch ex As Exception
        Throw ex
    End Try
    Return ris
End Function
''' <summary>
''' Collects the pending deposit. In simulation SIMULA_Dep is added to SIMULA_Tot and then cleared;
''' otherwise only the library's result code is returned, and the amount and cash list it writes
''' back are not used.
''' </summary>
Public Shared Function SafePay_SP_GetDepositFIXED(ByVal _
    tipoTransazione As Byte) As Integer
    Dim ris As Integer = -1
    Try
        If (SIMULA) Then
            SIMULA_Tot += SIMULA_Dep
            SIMULA_Dep = 0
            ris = 0
            Return ris
        End If
        Dim Amount As Int32 = 0
        Dim Cash_Cnt As New String(Chr(0), 1024 + 512)
        Dim ISO4217 As New String(Chr(0), 1024 + 512)
        Dim Trans_Type As Byte = tipoTransazione
        Mid(ISO4217, 1) = "EUR"
        ris = SP_GetDeposit(Amount, Trans_Type, Cash_Cnt, ISO4217)
    Catch ex As Exception
        Throw ex
    End Try
    Return ris
End Function
''' <summary>
''' Closes the deposit session; used with SafePay_SP_BeginDepositSTART by
''' SafePay_RESTITUISCI_DEPOSITO.
''' </summary>
Public Shared Function SafePay_SP_EndDepositEND() As _
    Integer
    Dim ris As Integer = -1
    Try
        If (SIMULA) Then
            ris = 0
            Return ris
        End If
        ris = SP_EndDeposit()
    Catch ex As Exception
        Throw ex
    End Try
    Return ris
End Function
End Class
