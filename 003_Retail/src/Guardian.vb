''' <summary>
''' The licence check. The edition, the module flags and the remaining time come only from a valid
''' activation on record (..\..\License\BELNEZAKeyManager.kat). The key format is not part of this
''' source, so no key on record or typed in A002 is ever valid here: the check refuses and the
''' program stays Nessuna_Versione with every module off.
''' </summary>
Public NotInheritable Class Guardian

    Private Const PERCORSOATTIVAZIONE As String = "..\..\License\BELNEZAKeyManager.kat"

    Public Enum Versioni
        Nessuna_Versione
        Standard
        Professional
        Enterprise
        Demo
        Not_For_Resale
    End Enum

    Public Enum Rapporto_Guardia
        RAPPORTO_OK
        SERVIZI_SCADUTI
        DEMO_TERMINATA
        CONTATORE_NON_VALIDO
        AGGIORNAMENTO_CONTATORE_NON_RIUSCITO
        ERRORE_GENERICO
    End Enum

    Public Shared _Versione As Versioni = Versioni.Nessuna_Versione
    Public Shared _HandycapProgramma As Boolean = True
    Public Shared _TempoResiduo As Long = -1
    Public Shared _SerialeMode As Integer = 0

    Public Shared _Mod_TABACCHI As Boolean = False
    Public Shared _Mod_BAR As Boolean = False
    Public Shared _Mod_EDICOLA As Boolean = False
    Public Shared _Mod_RISTORANTE As Boolean = False
    Public Shared _Mod_BEAUTY As Boolean = False
    Public Shared _Mod_PLAYA As Boolean = False
    Public Shared _Mod_MULTIAZIENDA As Boolean = False
    Public Shared _Mod_SHOP As Boolean = False
    Public Shared _Mod_CashHandling As Boolean = False
    Public Shared _Mod_CloudServices As Boolean = False
    Public Shared _Mod_InterfVending As Boolean = False
    Public Shared _Mod_LABELSYSTEM As Boolean = False

    ''' <summary>
    ''' Reads the activation on record. With none, or one that cannot be verified, the state is
    ''' reset to no edition and the result is CONTATORE_NON_VALIDO.
    ''' </summary>
    Public Shared Function PASSAGGIO_GUARDIA() As Rapporto_Guardia
        Try
            Dim chiave As String = ""
            Dim percorso As String = PERCORSOATTIVAZIONE.Replace("\"c, IO.Path.DirectorySeparatorChar)
            If IO.File.Exists(percorso) Then chiave = IO.File.ReadAllText(percorso).Trim()
            If Not ChiaveValida(chiave) Then
                _Versione = Versioni.Nessuna_Versione
                _HandycapProgramma = True
                _TempoResiduo = -1
                _Mod_TABACCHI = False : _Mod_BAR = False : _Mod_EDICOLA = False : _Mod_RISTORANTE = False
                _Mod_BEAUTY = False : _Mod_PLAYA = False : _Mod_MULTIAZIENDA = False : _Mod_SHOP = False
                _Mod_CashHandling = False : _Mod_CloudServices = False : _Mod_InterfVending = False : _Mod_LABELSYSTEM = False
                Return Rapporto_Guardia.CONTATORE_NON_VALIDO
            End If
            Return Rapporto_Guardia.RAPPORTO_OK
        Catch ex As Exception
            Return Rapporto_Guardia.ERRORE_GENERICO
        End Try
    End Function

    ''' <summary>
    ''' An activation is 64 characters whose fields only the key format can verify; that format is
    ''' not here, so no key passes.
    ''' </summary>
    Private Shared Function ChiaveValida(ByVal chiave As String) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Field n of an activation key (0 customer code, 1 company code, 2 workstation serial,
    ''' 3 partita IVA). The key format is not here, so no field can be read: the result is empty.
    ''' </summary>
    Public Shared Function GETDATA_KEYATT(ByVal attivazione As String, ByVal campo As Integer) As String
        Return String.Empty
    End Function

    ''' <summary>
    ''' The workstation serial: 20 characters from the machine name and the first network
    ''' address, the same on every call on one machine.
    ''' </summary>
    Public Shared Function GetHWSerial(ByVal modalita As Integer) As String
        Dim sorgente As String = Environment.MachineName
        For Each nic As Net.NetworkInformation.NetworkInterface In Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
            Dim mac As String = nic.GetPhysicalAddress().ToString()
            If mac.Trim("0"c) <> "" Then sorgente &= mac : Exit For
        Next
        Using sha As Security.Cryptography.SHA1 = Security.Cryptography.SHA1.Create()
            Dim h As Byte() = sha.ComputeHash(Text.Encoding.UTF8.GetBytes(sorgente & modalita))
            Return BitConverter.ToString(h).Replace("-", "").Substring(0, 20)
        End Using
    End Function

    ''' <summary>
    ''' The digits of a number, each shifted by its position, so the request does not show the
    ''' partita IVA in clear.
    ''' </summary>
    Public Shared Function CodificaNumero(ByVal numero As String) As String
        Dim risultato As New Text.StringBuilder()
        For i As Integer = 0 To numero.Length - 1
            If Char.IsDigit(numero(i)) Then risultato.Append((CInt(AscW(numero(i)) - 48 + i) Mod 10).ToString()) Else risultato.Append(numero(i))
        Next
        Return risultato.ToString()
    End Function

    ''' <summary>
    ''' The key request, hex digits (the coded partita IVA and the serial), 4 bits each, as upper-case
    ''' base-32 text: 25 characters for 31 digits, within A002's six boxes (44), read out in groups of 8.
    ''' </summary>
    Public Shared Function Encode(ByVal testo As String) As String
        Const ALFABETO As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ234567"
        Dim risultato As New Text.StringBuilder()
        Dim buffer As Integer = 0, bit As Integer = 0
        For Each c As Char In testo
            buffer = (buffer << 4) Or Convert.ToInt32(c.ToString(), 16) : bit += 4
            While bit >= 5
                risultato.Append(ALFABETO((buffer >> (bit - 5)) And 31)) : bit -= 5
            End While
        Next
        If bit > 0 Then risultato.Append(ALFABETO((buffer << (5 - bit)) And 31))
        Return risultato.ToString()
    End Function

    ''' <summary>
    ''' Settings such as the HID reader key may be stored in the key format, which is not here:
    ''' the value is handed back as stored.
    ''' </summary>
    Public Shared Function Decode(ByVal testo As String) As String
        Return testo
    End Function

End Class
