Imports System.IO
Imports System.Text

''' <summary>
''' Funzioni sui file di testo e sui percorsi
''' </summary>
Public NotInheritable Class F_Files

    ' codifica: 0 = quella predefinita del sistema, altrimenti la code page indicata
    Private Shared Function Codifica(ByVal codePage As Integer) As Encoding
        If codePage = 0 Then Return Encoding.Default
        Return Encoding.GetEncoding(codePage)
    End Function

    ' i percorsi del programma usano "\": dove il separatore è un altro, lo si mette al suo posto
    Private Shared Function Locale(ByVal percorso As String) As String
        Return Replace(percorso, "\", Path.DirectorySeparatorChar)
    End Function

    ''' <summary>
    ''' Restituisce il nome del file (con estensione) contenuto nel percorso
    ''' </summary>
    Public Shared Function EstraiNome(ByVal percorso As String) As String
        Return Mid(percorso, InStrRev(Replace(percorso, "/", "\"), "\") + 1)
    End Function

    ''' <summary>
    ''' Restituisce la cartella che contiene il percorso (un livello più su), terminata dal separatore
    ''' </summary>
    Public Shared Function SaliLivello(ByVal percorso As String) As String
        Dim lavoro As String = Replace(percorso, "/", "\")
        If lavoro.EndsWith("\") Then lavoro = Mid(lavoro, 1, Len(lavoro) - 1)
        Return Mid(percorso, 1, InStrRev(lavoro, "\"))
    End Function

    ''' <summary>
    ''' Scrive il testo in un file nuovo (se il file esiste viene sovrascritto)
    ''' </summary>
    Public Shared Sub ScriviNuovo(ByVal percorso As String, ByVal testo As String, Optional ByVal codePage As Integer = 0)
        File.WriteAllText(Locale(percorso), testo, Codifica(codePage))
    End Sub

    ''' <summary>
    ''' Legge tutto il testo del file
    ''' </summary>
    Public Shared Function Leggi(ByVal percorso As String, Optional ByVal codePage As Integer = 0) As String
        Return File.ReadAllText(Locale(percorso), Codifica(codePage))
    End Function

    ''' <summary>
    ''' Legge il file restituendo una riga per elemento
    ''' </summary>
    Public Shared Function LeggiMatrice(ByVal percorso As String, Optional ByVal codePage As Integer = 0) As String()
        Return File.ReadAllLines(Locale(percorso), Codifica(codePage))
    End Function

    ''' <summary>
    ''' Elimina il file se esiste
    ''' </summary>
    Public Shared Sub Elimina(ByVal percorso As String)
        If File.Exists(Locale(percorso)) Then File.Delete(Locale(percorso))
    End Sub

End Class
