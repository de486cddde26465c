''' <summary>
''' Funzioni sulle date
''' </summary>
Public NotInheritable Class F_Data

    ''' <summary>
    ''' Restituisce la data nel formato standard richiesto
    ''' </summary>
    ''' <param name="data">Data da formattare</param>
    ''' <param name="formato">0 = gg/mm/aaaa hh:mm:ss, 1 = gg/mm/aaaa, 2 = gg/mm/aa, 3 = aaaammgg_hhmmssmmm (per i nomi dei file)</param>
    Public Shared Function GetDataStandard(ByVal data As Date, Optional ByVal formato As Integer = 0) As String
        Select Case formato
            Case 1
                Return Format(data, "dd\/MM\/yyyy")
            Case 2
                Return Format(data, "dd\/MM\/yy")
            Case 3
                Return Format(data, "yyyyMMdd_HHmmssfff")
            Case Else
                Return Format(data, "dd\/MM\/yyyy HH:mm:ss")
        End Select
    End Function

    ''' <summary>
    ''' Restituisce il nome del giorno (numerato come DayOfWeek: 0 = domenica)
    ''' </summary>
    ''' <param name="formato">0 = nome intero, altrimenti le prime tre lettere</param>
    Public Shared Function GetNomeGiorno(ByVal numero As Byte, Optional ByVal formato As Integer = 0) As String
        Dim nomi() As String = {"Domenica", "Lunedì", "Martedì", "Mercoledì", "Giovedì", "Venerdì", "Sabato"}
        If numero > 6 Then Return ""
        Return IIf(formato = 0, nomi(numero), Mid(nomi(numero), 1, 3))
    End Function

    ''' <summary>
    ''' Restituisce il nome del mese (1 = gennaio)
    ''' </summary>
    ''' <param name="formato">0 = nome intero, altrimenti le prime tre lettere</param>
    Public Shared Function GetNomeMese(ByVal numero As Byte, Optional ByVal formato As Integer = 0) As String
        Dim nomi() As String = {"Gennaio", "Febbraio", "Marzo", "Aprile", "Maggio", "Giugno", "Luglio", "Agosto", "Settembre", "Ottobre", "Novembre", "Dicembre"}
        If numero < 1 OrElse numero > 12 Then Return ""
        Return IIf(formato = 0, nomi(numero - 1), Mid(nomi(numero - 1), 1, 3))
    End Function

End Class
