''' <summary>
''' Funzioni sugli appunti di sistema
''' </summary>
Public NotInheritable Class F_ClipBoard

    ''' <summary>
    ''' Copia il testo negli appunti
    ''' </summary>
    ''' <param name="testo">Testo da copiare</param>
    ''' <param name="mantieniInUscita">True: il testo resta negli appunti anche dopo la chiusura del programma</param>
    Public Shared Sub SetString(ByVal testo As String, Optional ByVal mantieniInUscita As Boolean = False)
        Clipboard.SetDataObject(testo, mantieniInUscita)
    End Sub

End Class
