' Checks for, creates, writes and reads keys and values under HKEY_LOCAL_MACHINE. Each routine
' opens percorso, or percorso and chiave joined by a backslash, read-only for checks and reads or
' writable for changes, then closes the handle before returning. Exceptions pass to the caller.
Imports Microsoft.Win32

Public Module GestioneRegistroSistema

    '*********************************************************************************
    Public Function verificaEsistenzaChiaveRegistro_LOCAL_MACHINE(ByVal percorso As String, Optional ByVal chiave As String = "") As Boolean

        Dim chiaveEsiste As Boolean = False

        Try
            Dim key As RegistryKey = Nothing

            ' An empty chiave checks percorso alone; percorso "Software\X" with chiave "Cfg" opens
            ' "Software\X\Cfg".
            If chiave = "" Then
                key = Registry.LocalMachine.OpenSubKey(percorso, False)
            Else
                key = Registry.LocalMachine.OpenSubKey(percorso & "\" & chiave, False)
            End If

            ' OpenSubKey returns Nothing for an absent key, so True means a handle was obtained;
            ' it is closed at once because only existence matters.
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
            Using parentKey As RegistryKey = Registry.LocalMachine.OpenSubKey(percorso, True)
                ' CreateSubKey also opens an existing subkey, so repeated calls succeed; the
                ' returned handle is closed immediately.
                parentKey.CreateSubKey(chiave).Close()
            End Using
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

            Using key
                ' tipo is cast to RegistryValueKind, so it must be one of that enumeration's
                ' numeric values.
                key.SetValue(sottoChiave, valore, CType(tipo, Microsoft.Win32.RegistryValueKind))
            End Using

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

            Using key
                ' A missing value name yields the default "", so an absent value reads the same as
                ' an empty one.
                ret = key.GetValue(sottoChiave, "").ToString
            End Using

        Catch exSetKey As Exception
            Throw exSetKey
        End Try

        Return ret

    End Function

End Module
