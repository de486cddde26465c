' Calls the native BelnezaLybro.dll. OpenSetup runs its setup entry; the four other methods share
' one entry point and pick the operation with a type code from 1 to 4. They exchange text through
' a 1024-character, space-padded buffer that the DLL can overwrite. Article data comes back in
' that buffer itself, while sale data comes back in a file whose path the DLL writes into it.
Imports System.IO
Imports System.IO.Ports
Imports System.Runtime.InteropServices

''' <summary>
''' Wrapper over BelnezaLybro.dll. Each method returns the DLL's code, or a negative value set here when
''' the call itself throws, for example if the DLL cannot be loaded.
''' </summary>
Public NotInheritable Class I_Lybro
    ' gestione IO Lybro

    Private Declare Function BELNEZASetupLybro Lib "BelnezaLybro.dll" () As Integer
    ''' <summary>
    ''' The buffer is passed ByRef as an ANSI BSTR, so text the DLL writes back replaces the
    ''' String's contents.
    ''' </summary>
    Private Declare Function BELNEZALybroFunc Lib "BelnezaLybro.dll" (ByVal handle As Int32, <MarshalAs(UnmanagedType.AnsiBStr)> ByRef buffer As String, ByVal tipo As Int32, ByVal debug As Int32) As Integer

    Public Shared Function OpenSetup() As Int32
        Dim retVal As Integer = -1
        Try
            retVal = BELNEZASetupLybro()
        Catch ex As Exception
            retVal = -1
        End Try
        Return retVal
    End Function

    Public Shared Function LetturaCodiceArticolo(ByVal handle As Int32, ByVal code As String, ByRef datiArticolo As String, Optional ByVal debug As Boolean = False) As Int32
        Dim retVal As Integer = -1
        Try
            ' Pads the code to 1024 characters, for example "ABC" plus 1021 spaces. A code longer
            ' than 1024 makes New String throw, and the method returns -2.
            Dim LybroBuffer As String = code & New String(" "c, 1024 - Len(code))
            retVal = BELNEZALybroFunc(handle, LybroBuffer, 1, IIf(debug, 1, 0))

            ' Only a return of 1 counts as success, and then the trimmed buffer is the article
            ' data; any other value leaves datiArticolo empty.
            If retVal = 1 Then
                datiArticolo = LybroBuffer.Trim
            Else
                datiArticolo = ""
            End If
        Catch ex As Exception
            retVal = -2
        End Try
        Return retVal
    End Function

    Public Shared Function LetturaVenditaClienteAlunno(ByVal handle As Int32, ByRef datiVendita As String, Optional ByVal debug As Boolean = False) As Int32
        Dim retVal As Integer = -101
        Dim LybroBuffer As String

        Try
            LybroBuffer = New String(" "c, 1024)
            retVal = BELNEZALybroFunc(handle, LybroBuffer, 2, IIf(debug, 1, 0))
            datiVendita = ""
            ' A return from 1 to 999999 with a non-blank buffer means the buffer holds a file
            ' path, whose whole text becomes datiVendita. If reading that file fails, -102 is
            ' returned with datiVendita already empty.
            If retVal >= 1 AndAlso retVal <= 999999 _
            AndAlso LybroBuffer.Trim <> "" Then
                datiVendita = System.IO.File.ReadAllText(LybroBuffer.Trim)
            End If
        Catch ex As Exception
            retVal = -102
        End Try
        Return retVal
    End Function

    Public Shared Function AnnullaVenditaClienteAlunno(ByVal handle As Int32, ByVal codiceCliente As Int32, Optional ByVal debug As Boolean = False) As Int32
        Dim retVal As Integer = -101
        Try
            Dim data As String = codiceCliente.ToString.Trim
            ' The customer code is sent as text padded to 1024 characters, and the DLL's return
            ' value is passed through unchanged.
            Dim LybroBuffer As String = data + New String(" "c, 1024 - Len(data))
            retVal = BELNEZALybroFunc(handle, LybroBuffer, 3, IIf(debug, 1, 0))

        Catch ex As Exception
            retVal = -102
        End Try
        Return retVal
    End Function

    Public Shared Function InvioVenditaArticolo(ByVal handle As Int32, ByVal datiVendita As String, Optional ByVal debug As Boolean = False) As Int32
        Dim retVal As Integer = -101
        Try
            ' Same padding; sale data longer than 1024 characters makes New String throw, giving
            ' -102.
            Dim LybroBuffer As String = (datiVendita + New String(" "c, 1024 - Len(datiVendita)))
            retVal = BELNEZALybroFunc(handle, LybroBuffer, 4, IIf(debug, 1, 0))

        Catch ex As Exception
            retVal = -102
        End Try
        Return retVal
    End Function

End Class
