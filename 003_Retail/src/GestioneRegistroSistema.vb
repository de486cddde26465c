Imports Microsoft.Win32

Public Module GestioneRegistroSistema

    '*********************************************************************************
    Public Function verificaEsistenzaChiaveRegistro_LOCAL_MACHINE(ByVal percorso As String, Optional ByVal chiave As String = "") As Boolean

        Dim chiaveEsiste As Boolean = False

        Try
            Dim key As RegistryKey = Nothing

            If chiave = "" Then
                key = Registry.LocalMachine.OpenSubKey(percorso, False)
            Else
                key = Registry.LocalMachine.OpenSubKey(percorso & "\" & chiave, False)
            End If

            If Not key Is Nothing Then
                chiaveEsiste = True
                key.Close()
            End If
        Catch exChkKey As Exception
            Throw exChkKey
        End Try

        Return chiaveEsiste

    End Function

    '*********************************************************************************
    Public Sub creazioneSottoChiaveRegistro_LOCAL_MACHINE(ByVal percorso As String, ByVal chiave As String)

        Try
            Registry.LocalMachine.OpenSubKey(percorso, True).CreateSubKey(chiave)
        Catch exCreateKey As Exception
            Throw exCreateKey
        End Try

    End Sub

    '*********************************************************************************
    Public Sub scritturaSottoChiaveRegistro_LOCAL_MACHINE(ByVal percorso As String, ByVal sottoChiave As String, ByVal valore As String, ByVal tipo As Integer, Optional ByVal chiave As String = "")

        Try

            Dim key As RegistryKey = Nothing
            If chiave = "" Then
                key = Registry.LocalMachine.OpenSubKey(percorso, True)
            Else
                key = Registry.LocalMachine.OpenSubKey(percorso & "\" & chiave, True)
            End If

            key.SetValue(sottoChiave, valore, CType(tipo, Microsoft.Win32.RegistryValueKind))
            key.Close()

        Catch exSetKey As Exception
            Throw exSetKey
        End Try

    End Sub

    '*********************************************************************************
    Public Function letturaSottoChiaveRegistro_LOCAL_MACHINE(ByVal percorso As String, ByVal sottoChiave As String, ByVal chiave As String) As String

        Dim ret As String = ""

        Try

            Dim key As RegistryKey = Nothing
            If chiave = "" Then
                key = Registry.LocalMachine.OpenSubKey(percorso, False)
            Else
                key = Registry.LocalMachine.OpenSubKey(percorso & "\" & chiave, False)
            End If

            ret = key.GetValue(sottoChiave).ToString
            key.Close()

        Catch exSetKey As Exception
            Throw exSetKey
        End Try

        Return ret

    End Function

End Module
