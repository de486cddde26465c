Public NotInheritable Class EsercenteCriptaggio
    Implements IDisposable

    Private Shared _key As String = "PLACEHOLDER_KEY!"
    Private Shared _iv As String = "PLACEHOLDER_IV!!"
    Public WriteOnly Property KEY() As String
        Set(ByVal value As String)
            _key = value
        End Set
    End Property
    Public WriteOnly Property IV() As String
        Set(ByVal value As String)
            _iv = value
        End Set
    End Property
    '******************************************************************************
    ' Critpa una Stringa S e torna una Strinsa Cripatta 
    '******************************************************************************
    Public Shared Function Encode(ByVal S As String) As String
        Dim strRet As String = ""
        Try
            Dim CryptoN As New System.Security.Cryptography.RijndaelManaged
            'Imposta la chiave segreta per l'algoritmo.
            '*** 128 bit = 16 byte.
            '*** 192 bit = 24 byte.
            '*** 256 bit = 32 byte.
            CryptoN.KeySize = 128 ' 128 bit == 16 caratteri
            CryptoN.BlockSize = 128
            CryptoN.Key = System.Text.Encoding.ASCII.GetBytes(_key)
            CryptoN.IV = System.Text.Encoding.ASCII.GetBytes(_iv)
            'Crea un'istanza del cryptoTransform per crittografare 
            Dim DigitalData As Byte() = System.Text.Encoding.UTF8.GetBytes(S)
            Dim EncTransform As System.Security.Cryptography.ICryptoTransform = CryptoN.CreateEncryptor
            Dim Encr As Byte() = EncTransform.TransformFinalBlock(DigitalData, 0, DigitalData.Length)

            strRet = Convert.ToBase64String(Encr)

        Catch ex As Exception
            Throw ex
        End Try
        Return strRet
    End Function
    '******************************************************************************
    '******************************************************************************
    ' Decript una stringa S cripatta e torna in uscita la stringa Decripattata
    ' Opzionale voglio ottenerei la sequenza dei byte da mandare ad un BinaryWrite 
    '******************************************************************************
    Public Shared Function Decode(ByVal S As String, Optional ByRef OutByte As Byte() = Nothing) As String
        Dim strRet As String = ""
        Try
            Dim Crypto As New System.Security.Cryptography.RijndaelManaged
            'Imposta la chiave segreta per l'algoritmo.
            '*** 128 bit = 16 byte.
            '*** 192 bit = 24 byte.
            '*** 256 bit = 32 byte.
            Crypto.KeySize = 128
            Crypto.BlockSize = 128
            Crypto.Key = System.Text.Encoding.ASCII.GetBytes(_key)
            Crypto.IV = System.Text.Encoding.ASCII.GetBytes(_iv)
            'Crea un'istanza del cryptoTransform per decrittografare.
            Dim datiCriptati As Byte() = Convert.FromBase64String(S)
            Dim DecrTransform As System.Security.Cryptography.ICryptoTransform = Crypto.CreateDecryptor()
            Dim Decr As Byte() = DecrTransform.TransformFinalBlock(datiCriptati, 0, datiCriptati.Length)
            OutByte = Decr
            strRet = System.Text.Encoding.UTF8.GetString(Decr)
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
        End Try
        Return strRet
    End Function
    '******************************************************************************
    'Distruttore
    '******************************************************************************
    Private disposedValue As Boolean
    Protected Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            GC.Collect()
            GC.WaitForPendingFinalizers()

        End If
        Me.disposedValue = True
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Non modificare questo codice. Inserire il codice di finalizzazione in "Dispose(ByVal disposing As Boolean)".
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class
