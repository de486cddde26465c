Namespace Utilities.Generiche
    Public Class operazioniSuFile
        ' ''=============================
        ' ''
        ' ''Cancella un file tramite path
        ' ''
        ' ''=============================

        ''' <summary>
        ''' Path + nome file + ext
        ''' </summary>
        Public Sub deleteFile(ByVal percorso_file_dati As String)
            Try
                ' The attempt count lives on the instance and is shared across the recursive
                ' retries, and across any overlapping calls on the same instance.
                _nPassaggi = _nPassaggi + 1
                If IO.File.Exists(percorso_file_dati) Then
                    IO.File.Delete(percorso_file_dati)
                End If
                ' Reset after a successful delete, and also when the file is missing.
                _nPassaggi = 0
            Catch ex As IO.IOException
                ' Only IOException is retried, at once and with no delay, one stack frame per
                ' attempt. After 350 attempts it returns silently without deleting. Other
                ' exceptions reach the caller.
                If _nPassaggi >= 350 Then
                    _nPassaggi = 0
                    Exit Sub
                End If
                deleteFile(percorso_file_dati)
            End Try
        End Sub

        Private _nPassaggi As Integer = 0

#Region "Funzioni Statiche"
#Region "STRINGHE"
        ''' <summary>
        ''' Formatta una stringa "str" rispetto alla lunghezza "lun" composta da soli caratteri numerici
        ''' </summary>
        ''' <param name="str">Stringa da formattare</param>
        ''' <param name="lun">Lunghezza complessiva della stringa formattata</param>
        ''' <param name="allSin">Se TRUE i caratteri vengono allineati a Sinistra sennò altrimenti a Destra</param>
        ''' <returns>Stringa formattata alla lunghezza specificata</returns>
        ''' <remarks>
        ''' Non Gestisce le Stringhe che hanno al loro interno Punti o Virgole ecc...
        ''' </remarks>
        Public Shared Function UniformaStringa(ByVal str As String, ByVal lun As Integer, ByVal allSin As Boolean) As String
            Dim _str As String = ""

            Try
                ' Longer input is cut to the first lun characters. Example: ("42", 5, False) gives
                ' "   42", and ("42", 5, True) gives "42   ".
                If Len(str) >= lun Then
                    _str = Mid(str, 1, lun)
                Else
                    If allSin = True Then
                        _str = str & Space(lun - Len(str))
                    Else
                        _str = Space(lun - Len(str)) & str
                    End If
                End If

                Return _str


            Catch ex As Exception
                Throw ex
            End Try
        End Function
        ''' <summary>
        ''' Same rules as UniformaStringa but pads with "0": ("42", 5, False) gives "00042", and
        ''' ("42", 5, True) gives "42000".
        ''' </summary>
        Public Shared Function UniformaStringaZeri(ByVal str As String, ByVal lun As Integer, ByVal allSin As Boolean) As String
            Dim _str As String = ""

            Try
                If Len(str) >= lun Then
                    _str = Mid(str, 1, lun)
                Else
                    If allSin = True Then
                        _str = str & StrDup(lun - Len(str), "0")
                    Else
                        _str = StrDup(lun - Len(str), "0") & str
                    End If
                End If

                Return _str


            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Aggiunge \ (o / se Ftp = TRUE) se termina con l\(o /) oppure si.
        ''' </summary>
        Public Shared Function AdjustDir(ByVal path As String, Optional ByVal Ftp As Boolean = False) As String
            If Ftp Then
                ' The separator is added only when missing: "a/b" becomes "a/b/", and "a/b/" stays
                ' as it is.
                Return path & IIf(path.EndsWith("/"), "", "/")
            Else
                Return path & IIf(path.EndsWith("\"), "", "\")
            End If
        End Function
#End Region

#End Region
    End Class
End Namespace
