''' <summary>
''' Funzioni di servizio dell'applicazione
''' </summary>
Public NotInheritable Class F_Application

    ''' <summary>
    ''' Libera la memoria non più referenziata (garbage collector e finalizzatori)
    ''' </summary>
    ''' <returns>False se la pulizia non è riuscita</returns>
    Public Shared Function Clean_GC() As Boolean
        Try
            GC.Collect()
            GC.WaitForPendingFinalizers()
            GC.Collect()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
