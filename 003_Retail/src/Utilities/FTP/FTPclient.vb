' Lists, downloads, uploads and deletes files on an FTP server, building one FtpWebRequest per
' operation. Richiesta joins the host and remote path and sets binary mode with no keep-alive, so
' each call opens its own connection. LeggiRighe reads a listing response line by line, and
' ListDirectory and ListDirectoryDetail shape those lines into names or FTPfileInfo entries.
' FTPfileInfo tries a Unix-style line pattern first, then a Windows-style one. FTPdirectory holds
' the entries, and GetFiles filters them to files.
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions

Namespace Utilities.FTP

    ''' <summary>
    ''' Client FTP: elenchi, scaricamento, caricamento e cancellazione dei file sul server.
    ''' I percorsi remoti sono relativi alla radice del server (es. "/bolle/0001.bol").
    ''' </summary>
    Public Class FTPclient

        Private _host As String
        Private _utente As String
        Private _password As String

        Public Sub New(ByVal host As String, ByVal utente As String, ByVal password As String)
            _host = IIf(host.ToLower.StartsWith("ftp://"), host, "ftp://" & host)
            _utente = utente
            _password = password
        End Sub

        Private Function Richiesta(ByVal percorsoRemoto As String, ByVal metodo As String) As FtpWebRequest
            Dim richiestaFtp As FtpWebRequest = CType(WebRequest.Create(_host.TrimEnd("/"c) & "/" & percorsoRemoto.TrimStart("/"c)), FtpWebRequest)
            richiestaFtp.Credentials = New NetworkCredential(_utente, _password)
            richiestaFtp.Method = metodo
            richiestaFtp.UseBinary = True
            ' With KeepAlive False the connection is closed after each response, so no call
            ' depends on an earlier one.
            richiestaFtp.KeepAlive = False
            Return richiestaFtp
        End Function

        Private Function LeggiRighe(ByVal percorsoRemoto As String, ByVal metodo As String) As List(Of String)
            Dim righe As New List(Of String)
            Using risposta As FtpWebResponse = CType(Richiesta(percorsoRemoto, metodo).GetResponse, FtpWebResponse)
                Using lettore As New StreamReader(risposta.GetResponseStream)
                    Dim riga As String = lettore.ReadLine
                    While Not IsNothing(riga)
                        ' Lines that are empty or only whitespace are dropped; the rest are kept
                        ' untrimmed for the callers to parse.
                        If riga.Trim <> "" Then righe.Add(riga)
                        riga = lettore.ReadLine
                    End While
                End Using
            End Using
            Return righe
        End Function

        ''' <summary>
        ''' Nomi degli elementi contenuti nella cartella remota
        ''' </summary>
        Public Function ListDirectory(ByVal cartella As String) As List(Of String)
            Dim nomi As New List(Of String)
            ' With no slash in the line, LastIndexOf returns -1 and Substring(0) keeps the whole
            ' line, while "bolle/0001.bol" gives "0001.bol".
            For Each riga As String In LeggiRighe(cartella, WebRequestMethods.Ftp.ListDirectory)
                ' alcuni server restituiscono il percorso: tengo solo il nome
                nomi.Add(riga.Substring(riga.LastIndexOf("/"c) + 1))
            Next
            Return nomi
        End Function

        ''' <summary>
        ''' Elenco dettagliato (file e cartelle) della cartella remota
        ''' </summary>
        Public Function ListDirectoryDetail(ByVal cartella As String) As FTPdirectory
            Dim elenco As New FTPdirectory
            ' FullName is built as this folder plus the name, so the slash is added here: "/bolle"
            ' and "0001.bol" give "/bolle/0001.bol".
            Dim percorso As String = IIf(cartella.EndsWith("/"), cartella, cartella & "/")
            For Each riga As String In LeggiRighe(cartella, WebRequestMethods.Ftp.ListDirectoryDetails)
                Dim elemento As FTPfileInfo = FTPfileInfo.DaRigaElenco(riga, percorso)
                ' A line matching neither listing format, such as a "total 12" header, yields
                ' Nothing and is left out.
                If Not IsNothing(elemento) Then elenco.Add(elemento)
            Next
            Return elenco
        End Function

        ''' <summary>
        ''' Scarica il file remoto nel percorso locale
        ''' </summary>
        Public Sub Download(ByVal percorsoRemoto As String, ByVal percorsoLocale As String, Optional ByVal sovrascrivi As Boolean = False)
            ' This check runs before any request, so an existing file with sovrascrivi False
            ' throws without contacting the server; when overwriting, FileMode.Create truncates
            ' the file.
            If File.Exists(percorsoLocale) AndAlso Not sovrascrivi Then Throw New IOException("Il file " & percorsoLocale & " esiste già")
            Using risposta As FtpWebResponse = CType(Richiesta(percorsoRemoto, WebRequestMethods.Ftp.DownloadFile).GetResponse, FtpWebResponse)
                Using remoto As Stream = risposta.GetResponseStream, locale As New FileStream(percorsoLocale, FileMode.Create)
                    remoto.CopyTo(locale)
                End Using
            End Using
        End Sub

        ''' <summary>
        ''' Carica il file locale nel percorso remoto
        ''' </summary>
        Public Sub Upload(ByVal percorsoLocale As String, ByVal percorsoRemoto As String)
            Dim richiestaFtp As FtpWebRequest = Richiesta(percorsoRemoto, WebRequestMethods.Ftp.UploadFile)
            Using locale As New FileStream(percorsoLocale, FileMode.Open, FileAccess.Read), remoto As Stream = richiestaFtp.GetRequestStream
                locale.CopyTo(remoto)
            End Using
            ' The server's reply is only fetched after the Using has closed the request stream, so
            ' a rejected upload surfaces at this call.
            richiestaFtp.GetResponse.Close()
        End Sub

        ''' <summary>
        ''' Cancella il file remoto
        ''' </summary>
        Public Sub FtpDelete(ByVal percorsoRemoto As String)
            ' Deleting sends no data: GetResponse issues the command, and Close releases the
            ' reply.
            Richiesta(percorsoRemoto, WebRequestMethods.Ftp.DeleteFile).GetResponse.Close()
        End Sub

    End Class

    ''' <summary>
    ''' Elenco dettagliato di una cartella remota
    ''' </summary>
    Public Class FTPdirectory
        Inherits List(Of FTPfileInfo)

        ''' <summary>
        ''' Solo i file (non le cartelle), con l'estensione indicata se non è vuota (senza punto: "txt")
        ''' </summary>
        Public Function GetFiles(Optional ByVal estensione As String = "") As FTPdirectory
            Dim files As New FTPdirectory
            For Each elemento As FTPfileInfo In Me
                ' Directories are always skipped, whatever the extension.
                If elemento.IsDirectory Then Continue For
                ' The match ignores case and needs the dot: "txt" matches "A.TXT" but not "atxt".
                If estensione <> "" AndAlso Not elemento.Filename.ToLower.EndsWith("." & estensione.ToLower) Then Continue For
                files.Add(elemento)
            Next
            Return files
        End Function

    End Class

    ''' <summary>
    ''' Un elemento dell'elenco dettagliato
    ''' </summary>
    Public Class FTPfileInfo

        Public Property Filename As String
        Public Property FullName As String
        Public Property Size As Long
        Public Property IsDirectory As Boolean

        ' elenco Unix: "-rw-r--r-- 1 utente gruppo 1234 Jan 01 12:00 nome"
        Private Shared ReadOnly _unix As New Regex("^(?<dir>[\-dl])\S{9}\s+\d+\s+\S+\s+\S+\s+(?<size>\d+)\s+\w+\s+\d+\s+[\d:]+\s+(?<name>.+)$")
        ' elenco Windows: "01-01-20  12:00PM  <DIR>  nome" oppure "01-01-20  12:00PM  1234 nome"
        Private Shared ReadOnly _windows As New Regex("^\d{2}-\d{2}-\d{2,4}\s+\d{2}:\d{2}(AM|PM)?\s+(?<size><DIR>|\d+)\s+(?<name>.+)$")

        Friend Shared Function DaRigaElenco(ByVal riga As String, ByVal cartella As String) As FTPfileInfo
            Dim elemento As New FTPfileInfo
            Dim m As Match = _unix.Match(riga)
            If m.Success Then
                ' Only "d" marks a directory, so a line starting with "l" is treated as a file
                ' with its listed size.
                elemento.IsDirectory = m.Groups("dir").Value = "d"
                elemento.Size = CLng(m.Groups("size").Value)
            Else
                m = _windows.Match(riga)
                ' The Unix pattern wins when both could match; a line matching neither returns
                ' Nothing to the caller.
                If Not m.Success Then Return Nothing
                elemento.IsDirectory = m.Groups("size").Value = "<DIR>"
                ' A Windows directory line has "<DIR>" instead of a number, so its Size stays 0.
                If Not elemento.IsDirectory Then elemento.Size = CLng(m.Groups("size").Value)
            End If
            elemento.Filename = m.Groups("name").Value.Trim
            ' cartella is expected to end with "/", as ListDirectoryDetail guarantees.
            elemento.FullName = cartella & elemento.Filename
            Return elemento
        End Function

    End Class

End Namespace
