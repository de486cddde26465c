' Encrypts strings with AES-256 in CBC mode and Base64-encodes the result, and Decode reverses it;
' both build the cipher from the same shared key and IV fields, so values round-trip only while
' those fields stay unchanged.
Imports System.Security.Cryptography
Imports System.Text

Public Class DISPOSITIVO_CASHMATIC

    ''' <summary>
    ''' Read as ASCII, the key must give 32 bytes for KeySize 256, and the IV 16 bytes for BlockSize
    ''' 128.
    ''' </summary>
    Public Shared CASHMATIC_key As String = "CASHMATIC_AES_KEY_PLACEHOLDER_32"
    Public Shared CASHMATIC_iv As String = "IV_PLACEHOLDER16"

    Public Shared Function Encode(ByVal S As String) As String
        ' ASCII turns characters above 127 into '?', so such text does not round-trip.
        Dim inputbuffer() As Byte = Encoding.ASCII.GetBytes(S)
        Dim outputBuffer() As Byte
        Dim myRijndael As Rijndael = New RijndaelManaged
        myRijndael.BlockSize = 128
        myRijndael.KeySize = 256
        myRijndael.Key = ASCIIEncoding.ASCII.GetBytes(CASHMATIC_key)
        myRijndael.IV = ASCIIEncoding.ASCII.GetBytes(CASHMATIC_iv)
        myRijndael.Padding = PaddingMode.PKCS7
        myRijndael.Mode = CipherMode.CBC
        Dim myRijndaelEncryption As ICryptoTransform = myRijndael.CreateEncryptor()
        ' PKCS7 always pads, so a 5-character input gives 16 cipher bytes (24 Base64 characters)
        ' and a 16-character input gives 32 bytes.
        outputBuffer = myRijndaelEncryption.TransformFinalBlock(inputbuffer, 0, inputbuffer.Length)
        Return Convert.ToBase64String(outputBuffer)
    End Function


    Public Shared Function Decode(ByVal S As String) As String

        Try
            Dim inputbuffer() As Byte = Convert.FromBase64String(S)
            Dim outputBuffer() As Byte
            Dim myRijndael As Rijndael = New RijndaelManaged
            myRijndael.BlockSize = 128
            myRijndael.KeySize = 256
            myRijndael.Key = ASCIIEncoding.ASCII.GetBytes(CASHMATIC_key)
            myRijndael.IV = ASCIIEncoding.ASCII.GetBytes(CASHMATIC_iv)
            myRijndael.Padding = PaddingMode.PKCS7
            myRijndael.Mode = CipherMode.CBC
            Dim myRijndaelEncryption As ICryptoTransform = myRijndael.CreateDecryptor()
            outputBuffer = myRijndaelEncryption.TransformFinalBlock(inputbuffer, 0, inputbuffer.Length)
            Return ASCIIEncoding.ASCII.GetString(outputBuffer)
        Catch
            Return S
        End Try

    End Function
End Class
