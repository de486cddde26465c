' Moves files between local disk and an FTP server. One call uploads a file, another downloads a
' file and can delete it on the server, and a third lists the names in a remote directory. The
' download and list calls do their work on a separate thread. They hand it a parameter object that
' carries the inputs in and the result or caught exception back out. Meanwhile the calling thread
' waits and keeps pumping Windows Forms messages. Failures reach callers as exceptions, not as
' return codes.
Option Explicit On

Imports System
Imports System.Runtime.InteropServices
Imports MultiDriver
Imports Microsoft.PointOfService
Imports System.Data.SQLite
Imports System.Data.OleDb
Imports System.Windows.Forms.DataVisualization.Charting
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Neurotec.Biometrics
Imports Neurotec.Biometrics.Client
Imports Neurotec.Licensing
Imports Neurotec.IO
Imports Neurotec
Imports Neurotec.Devices
Imports Neurotec.Media
Imports System.Collections.Generic
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Public NotInheritable Class F_Ftp

    ''' <summary>
    ''' Upload di un file su server FTP
    ''' </summary>
    ''' <param name="ftpAddress">Indirizzo Server FTP</param>
    ''' <param name="ftpUser">Username FTP</param>
    ''' <param name="ftpPassword">Password FTP</param>
    ''' <param name="fileToUpload">file da caricare (path completo)</param>
    ''' <param name="targetFileName">file di destinazione (path completo). Se si vuole scrivere nella stessa cartella basta mettere solo il nome del file </param>
    ''' <param name="deleteAfterUpload">se True dopo upload correttamente eseguito cancella il file originale da FileToUpload</param>
    ''' <returns>True se upload correttamente eseguito</returns>
    ''' <remarks>Controllare Firewall FTP per accettare connessioni in uscita e in ingresso</remarks>
    Public Shared Function UploadFTPFiles(ByVal ftpAddress As String, _
                                   ByVal ftpUser As String, _
                                   ByVal ftpPassword As String, _
                                   ByVal fileToUpload As String, _
                                   ByVal targetFileName As String, _
                                   ByVal deleteAfterUpload As Boolean _
                                    ) As Boolean

        ' res becomes True only after the server's reply arrives. Every exception is rethrown, so
        ' a call that returns always returns True.
        Dim res As Boolean = False
        Try

            'leggo le credenziali e allineo lo slash finale
            Dim credential As New System.Net.NetworkCredential(ftpUser, ftpPassword)
            If Not ftpAddress.EndsWith("/") Then ftpAddress = ftpAddress & "/"

            'oggetto richiesta
            Dim ftpRequest As System.Net.FtpWebRequest = Nothing
            ftpRequest = System.Net.WebRequest.Create(ftpAddress & targetFileName)

            'imposto i parametri della richiesta
            ftpRequest.KeepAlive = False
            ftpRequest.Method = System.Net.WebRequestMethods.Ftp.UploadFile
            ftpRequest.Credentials = credential
            ' With UsePassive False the transfer runs in active mode: the server opens the data
            ' connection back to this machine. That is why inbound FTP connections must be allowed
            ' as well as outbound ones.
            ftpRequest.UsePassive = False
            ftpRequest.Timeout = 180000 ' 3 minuti timeout di attesa

            'transfer del file
            Using fs As New System.IO.FileStream(fileToUpload, IO.FileMode.Open)

                ' The whole file is loaded into memory. The upper bound Length-1 gives an array of
                ' exactly Length bytes, and zero bytes for an empty file. A file beyond Int32
                ' range makes Convert.ToInt32 throw OverflowException.
                Dim fileContents(Convert.ToInt32(fs.Length - 1)) As Byte
                fs.Read(fileContents, 0, fileContents.Length)
                ' The local file is closed before any network traffic. That also lets the later
                ' delete succeed while still inside this Using block.
                fs.Close()

                ' ContentLength has to be set before GetRequestStream is called; it is the number
                ' of bytes just read.
                ftpRequest.ContentLength = fileContents.Length
                Using requestStream As System.IO.Stream = ftpRequest.GetRequestStream()
                    requestStream.Write(fileContents, 0, fileContents.Length)
                    requestStream.Close()
                End Using

                ' GetResponse waits for the server's completion reply. The local file is deleted
                ' only after that, so a failed upload throws before anything is removed.
                Using response As System.Net.FtpWebResponse = ftpRequest.GetResponse
                    If deleteAfterUpload Then My.Computer.FileSystem.DeleteFile(fileToUpload)
                    response.Close()
                End Using

            End Using

            res = True
        Catch ex As Exception
            Throw ex
        End Try
        Return res
    End Function


    ''' <summary>
    ''' Parameter object handed to DownloadSingleFile on its worker thread. The first six fields are
    ''' inputs; result and exept are written by the worker and read by DownloadSingleFileTHREADED
    ''' after the thread ends.
    ''' </summary>
    Public NotInheritable Class DownloadSingleFileTHREADED_PAR
        Public ftpAddress As String
        Public ftpUser As String
        Public ftpPassword As String
        Public fileToDownload As String
        Public downloadTargetFolder As String
        Public deleteAfterDownload As Boolean

        Public result As Boolean
        Public exept As Exception
    End Class
    ''' <summary>
    ''' Same hand-off for ListRemoteFiles: ftpAddress is the directory to list, and result receives
    ''' the names found there.
    ''' </summary>
    Public NotInheritable Class ListRemoteFilesTHREADED_PAR
        Public ftpAddress As String
        Public ftpUser As String
        Public ftpPassword As String

        Public result As List(Of String)
        Public exept As Exception
    End Class

    ''' <summary>
    ''' Download di un singolo file dal server
    ''' </summary>
    ''' <param name="ftpAddress">server</param>
    ''' <param name="ftpUser">username</param>
    ''' <param name="ftpPassword">password</param>
    ''' <param name="fileToDownload">file da scaricare</param>
    ''' <param name="downloadTargetFolder">target locale</param>
    ''' <param name="deleteAfterDownload">se True dopo download corretto cancella dal server</param>
    ''' <returns></returns>
    ''' <remarks>Attenzione se Firewall si raccomanda di verificare che FTP sia aperto sia in entrata che in uscita</remarks>
    Public Shared Function DownloadSingleFileTHREADED(ByVal ftpAddress As String, _
                                           ByVal ftpUser As String, _
                                           ByVal ftpPassword As String, _
                                           ByVal fileToDownload As String, _
                                           ByVal downloadTargetFolder As String, _
                                           ByVal deleteAfterDownload As Boolean _
                                            ) As Boolean

        Dim res As Boolean = False
        Try
            Dim ThreadPars As New DownloadSingleFileTHREADED_PAR
            With ThreadPars
                .ftpAddress = ftpAddress
                .ftpUser = ftpUser
                .ftpPassword = ftpPassword
                .fileToDownload = fileToDownload
                .downloadTargetFolder = downloadTargetFolder
                .deleteAfterDownload = deleteAfterDownload

                .result = False
                .exept = Nothing
            End With

            ' Runs DownloadSingleFile on a new thread and spins until it ends, calling
            ' Application.DoEvents so the form keeps responding. The call returns only when the
            ' download and any delete have finished or failed.
            Dim th As New Threading.Thread(AddressOf DownloadSingleFile)
            th.Start(ThreadPars)
            While th.IsAlive
                Application.DoEvents()
            End While

            ' A worker exception is rethrown as a new plain Exception that carries only its
            ' message. Callers therefore never see the original exception type or its stack.
            If Not IsNothing(ThreadPars.exept) Then
                Throw New Exception(ThreadPars.exept.Message)
            End If

            res = ThreadPars.result

        Catch ex As Exception
            Throw ex
        End Try
        Return res
    End Function
    Public Shared Sub DownloadSingleFile(ByVal parsObj As Object)

        ' parsObj must be a DownloadSingleFileTHREADED_PAR. result starts False and becomes True
        ' only after the download and, when requested, the delete have both succeeded.
        Dim ThreadPars As DownloadSingleFileTHREADED_PAR = parsObj
        ThreadPars.result = False

        Dim objRequest As System.Net.FtpWebRequest = Nothing
        Dim objResponse As System.Net.FtpWebResponse = Nothing

        Try
            ' No separator is inserted here, unlike in the upload, so ftpAddress must end with "/"
            ' or fileToDownload must start with one.
            Dim url As String = ThreadPars.ftpAddress & ThreadPars.fileToDownload
            Dim fileName As Object = System.IO.Path.GetFileName(url) ' Get the filename
            fileName = fileName.Replace("/", "\") ' Make sure all folderseparators are "\"s
            fileName = ThreadPars.downloadTargetFolder & fileName ' Concatenate download directory

            My.Computer.Network.DownloadFile(url, fileName, ThreadPars.ftpUser, ThreadPars.ftpPassword)

            ' Do we need to delete the file?
            If ThreadPars.deleteAfterDownload Then
                ' create a request to delete the file
                objRequest = System.Net.FtpWebRequest.Create(url)
                With objRequest
                    .Credentials = New System.Net.NetworkCredential(ThreadPars.ftpUser, ThreadPars.ftpPassword)
                    .Method = System.Net.WebRequestMethods.Ftp.DeleteFile
                End With

                ' The delete is a second FTP request on the same URL, sent only after the download
                ' has completed without an exception.
                objResponse = objRequest.GetResponse()
                objResponse.Close()
                objRequest = Nothing
            End If
            ThreadPars.result = True
        Catch ex As Exception
            ' The exception is stored rather than thrown, because an exception left unhandled on
            ' this worker thread would not be caught by the caller's Try.
            ThreadPars.exept = ex
        Finally
            ' If we're still connected then close the connection
            If Not objResponse Is Nothing Then
                objResponse.Close()
                objResponse = Nothing
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Returns the names in the FTP directory at ftpAddress. It uses the same worker thread and
    ''' DoEvents wait as DownloadSingleFileTHREADED, and the same message-only rethrow on failure.
    ''' </summary>
    Public Shared Function ListRemoteFilesTHREADED(ByVal ftpAddress As String, _
                                           ByVal ftpUser As String, _
                                           ByVal ftpPassword As String _
                                            ) As List(Of String)

        Dim res As List(Of String) = Nothing

        Try
            Dim ThreadPars As New ListRemoteFilesTHREADED_PAR

            With ThreadPars
                .ftpAddress = ftpAddress
                .ftpUser = ftpUser
                .ftpPassword = ftpPassword

                .result = Nothing
                .exept = Nothing
            End With

            Dim th As New Threading.Thread(AddressOf ListRemoteFiles)
            th.Start(ThreadPars)
            While th.IsAlive
                Application.DoEvents()
            End While

            If Not IsNothing(ThreadPars.exept) Then
                Throw New Exception(ThreadPars.exept.Message)
            End If

            res = ThreadPars.result

        Catch ex As Exception
            Throw ex
        End Try
        Return res

    End Function
    ''' <summary>
    ''' Worker for ListRemoteFilesTHREADED; parsObj must be a ListRemoteFilesTHREADED_PAR.
    ''' </summary>
    Public Shared Sub ListRemoteFiles(ByVal parsObj As Object)
        Dim ThreadPars As ListRemoteFilesTHREADED_PAR = parsObj
        Dim res As New List(Of String)
        Dim objRequest As System.Net.FtpWebRequest = Nothing
        Dim objResponse As System.Net.FtpWebResponse = Nothing
        Dim objReader As System.IO.StreamReader = Nothing
        Dim reader As String = ""

        Try
            objRequest = System.Net.WebRequest.Create(ThreadPars.ftpAddress)
            With objRequest
                .Credentials = New System.Net.NetworkCredential(ThreadPars.ftpUser, ThreadPars.ftpPassword)
                ' ListDirectory asks the server for bare names, one per line, rather than a
                ' detailed listing with sizes and dates.
                .Method = System.Net.WebRequestMethods.Ftp.ListDirectory
            End With

            objResponse = objRequest.GetResponse()
            objReader = New System.IO.StreamReader(objResponse.GetResponseStream)

            If objReader IsNot Nothing Then
                reader = objReader.ReadLine
                ' ReadLine returns Nothing at the end of the stream, which ends the loop. An empty
                ' directory therefore yields an empty list rather than Nothing.
                While reader IsNot Nothing
                    res.Add(reader)
                    reader = objReader.ReadLine
                End While
            End If

        Catch ex As Exception
            ThreadPars.exept = ex
            ' The jump lands after Finally has closed the response and reader, at the same point
            ' normal completion reaches, so result is assigned either way. On error it holds
            ' whatever lines were read before the failure, but the wrapper throws before reading
            ' it.
            GoTo Done
        Finally
            If Not objResponse Is Nothing Then
                objResponse.Close()
                objResponse = Nothing
            End If
            If Not objReader Is Nothing Then
                objReader.Close()
                objReader = Nothing
            End If
        End Try

Done:
        ThreadPars.result = res
        res = Nothing
    End Sub

End Class
