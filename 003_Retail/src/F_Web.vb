' Sends HTTP requests and returns the response body as a string: a GET, a POST of URL-encoded
' text, and a multipart/form-data POST that may include one file. Failures are not thrown but come
' back as text starting with "#ERR", so callers must test that prefix before treating the result
' as data. The multipart call builds the body itself. It writes the text fields first, then the
' optional file part through the two WriteMultipartFormData overloads, then a closing boundary,
' all with one boundary string generated per call.
Imports System.Data.SqlClient
Imports System.Data
Imports System.IO
Imports System.Drawing.Printing
Imports System.Collections.Generic
Imports System.drawing
Imports System.Drawing.imaging
Imports Microsoft.VisualBasic
Imports System.Threading
Imports System.Text
Imports System.Net
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports System.Web.Script.Serialization
Imports EldeRa
Imports EldeRa.Emoney
Imports Newtonsoft.Json

Public NotInheritable Class F_Web
    ''' <summary>
    ''' Request a URL and retrieve server response
    ''' </summary>
    ''' <param name="url">complete url</param>
    ''' <returns>#ERR </returns>
    ''' <remarks></remarks>
    Public Shared Function ExecuteGetRequest(ByVal url As String) As String
        ' Result shapes: "#ERR 1 :" plus the status text when the reply text is not "OK", or "#ERR
        ' " plus the exception message when anything throws.
        Dim res As String = "#ERR 0"
        Try
            If url.IndexOf("http://", StringComparison.OrdinalIgnoreCase) < 0 AndAlso url.IndexOf("https://", StringComparison.OrdinalIgnoreCase) < 0 Then url = "http://" & url
            Dim request As HttpWebRequest = WebRequest.Create(url)
            With request
                ' Sends the credentials of the process's current Windows user, for servers that
                ' use integrated authentication.
                .Credentials = CredentialCache.DefaultCredentials
                Using response As WebResponse = .GetResponse()
                    ' Only the exact status text "OK" counts as success. HttpWebRequest throws
                    ' WebException for error statuses such as 404 or 500, so those end in the
                    ' Catch. A 2xx reply with other text, such as "Created", gives "#ERR 1".
                    If CType(response, HttpWebResponse).StatusDescription = "OK" Then
                        Dim data As Stream = response.GetResponseStream()
                        Using reader As New IO.StreamReader(data)
                            res = reader.ReadToEnd()
                            reader.Close()
                        End Using
                    Else
                        res = "#ERR 1 :" & CType(response, HttpWebResponse).StatusDescription
                    End If
                    response.Close()
                End Using
            End With
        Catch ex As Exception
            res = "#ERR " & ex.Message
        End Try

        Return res
    End Function
    ''' <summary>
    ''' Execute a request using POST method on a server url and get the result after request.
    ''' </summary>
    ''' <param name="url">complete url</param>
    ''' <param name="postData">post data encoded on URL</param>
    ''' <returns>#ERR </returns>
    ''' <remarks></remarks>
    Public Shared Function ExecutePostRequestUrlEncoded(ByVal url As String, ByVal postData As String) As String
        Dim res As String = "#ERR 0"
        Try
            If url.IndexOf("http://", StringComparison.OrdinalIgnoreCase) < 0 AndAlso url.IndexOf("https://", StringComparison.OrdinalIgnoreCase) < 0 Then url = "http://" & url

            Dim request As HttpWebRequest = WebRequest.Create(url)
            ' Inside this block the request becomes a POST with Proxy set to Nothing, so it
            ' connects directly and ignores any system proxy. The timeout is (10 × 10,000,000
            ' ticks) \ 10,000 ticks per millisecond = 10000 ms. postData is sent as ASCII bytes,
            ' so any non-ASCII character goes out as "?"; the text must already be URL-encoded.
            With request
                'Set the Method property of the request to POST.
                .Method = "POST"
                'set proxy
                .Proxy = Nothing

                'define timeout
                .Timeout = (10 * TimeSpan.TicksPerSecond) \ TimeSpan.TicksPerMillisecond

                'Create POST data and convert it to a byte array.
                Dim byteArray As Byte() = New ASCIIEncoding().GetBytes(postData)
                'Set the ContentType property of the WebRequest.
                .ContentType = "application/x-www-form-urlencoded"
                'Set the ContentLength property of the WebRequest.
                .ContentLength = byteArray.Length

                'Get the request stream.
                Using dataStream As Stream = .GetRequestStream()
                    'Write the data to the request stream.
                    dataStream.Write(byteArray, 0, byteArray.Length)
                    'Close the Stream object.
                    dataStream.Close()
                End Using

                ' Same status rule as ExecuteGetRequest: the body is read only when the status
                ' text is exactly "OK".
                Using response As WebResponse = .GetResponse()
                    If CType(response, HttpWebResponse).StatusDescription <> "OK" Then
                        res = "#ERR 1 :" & (CType(response, HttpWebResponse)).StatusDescription
                    Else
                        Dim data As Stream = response.GetResponseStream()
                        Using reader As New IO.StreamReader(data)
                            res = reader.ReadToEnd()
                            reader.Close()
                        End Using
                    End If
                    response.Close()
                End Using

            End With
        Catch ex As Exception
            res = "#ERR " & ex.Message
        End Try

        Return res
    End Function

    ''' <summary>
    ''' Execute a request using POST method on a server url and get the result after request.
    ''' </summary>
    ''' <param name="url">complete url</param>
    ''' <param name="postData">post data multipart form data</param>
    ''' <param name="fileToUpload">[optional] set to Nothings if nothing to send. File to send multipart form data</param>
    ''' <returns>#ERR </returns>
    ''' <remarks></remarks>
    Public Shared Function ExecutePostRequestMultipartFormData(ByVal url As Uri, ByVal postData As Dictionary(Of String, String), ByVal fileToUpload As System.IO.FileInfo, ByVal fileMimeType As String, ByVal fileFormKey As String) As String
        Dim res As String = "#ERR 0"
        Try
            ' Add a form data, boundary string
            Dim formDataBoundary As String = "---------------------------"
            ' The boundary is a run of dashes plus the current tick count in hexadecimal, so it
            ' changes from call to call.
            formDataBoundary &= Date.Now.Ticks.ToString("x")

            ' Prepare web request...
            Dim myRequest As HttpWebRequest = System.Net.WebRequest.Create(url.AbsoluteUri)
            ' KeepAlive allows the connection to be reused. Default credentials and no proxy are
            ' set, as in the other calls.
            With myRequest
                .Method = "POST"
                .KeepAlive = True
                .Credentials = System.Net.CredentialCache.DefaultCredentials
                ' The boundary named in this header must match the one written at the start of
                ' every part and in the footer, otherwise the server cannot split the body.
                .ContentType = "multipart/form-data; boundary=" & formDataBoundary
                .Proxy = Nothing
            End With

            ' now the content
            Using requestStream As System.IO.Stream = myRequest.GetRequestStream
                ' postData
                WriteMultipartFormData(postData, requestStream, formDataBoundary)

                ' upload file if required
                If Not IsNothing(fileToUpload) Then
                    ' The file part always follows all text fields. fileMimeType and fileFormKey
                    ' are validated only when a file is given.
                    WriteMultipartFormData(fileToUpload, requestStream, formDataBoundary, fileMimeType, fileFormKey)
                End If

                ' Write footer data
                Dim formDataFooter As Byte() = System.Text.Encoding.UTF8.GetBytes("--" & formDataBoundary & "--")
                ' The closing delimiter is the boundary with "--" on both sides. Every part
                ' written before it already ends with CRLF, so the delimiter starts on its own
                ' line.
                requestStream.Write(formDataFooter, 0, formDataFooter.Length)

                ' Dispose of stream
                requestStream.Close()
            End Using

            'Get the response handle and read response stream
            Using response As WebResponse = myRequest.GetResponse()
                ' Status is judged by its text, as in the other two requests.
                Dim statusDescription As String = CType(response, HttpWebResponse).StatusDescription
                If statusDescription = "OK" Then
                    Dim data As Stream = response.GetResponseStream()
                    Using reader As New IO.StreamReader(data)
                        res = reader.ReadToEnd()
                        reader.Close()
                    End Using
                Else
                    res = "#ERR 1 :" & statusDescription
                End If
                response.Close()
            End Using
        Catch ex As Exception
            res = "#ERR " & ex.Message
        End Try

        Return res
    End Function
    ''' <summary>
    ''' Writes each dictionary entry as one form-data part. A Nothing or empty dictionary writes
    ''' nothing and returns before the stream and boundary are checked.
    ''' </summary>
    Private Shared Sub WriteMultipartFormData(ByVal dictionary As Dictionary(Of String, String), ByRef stream As System.IO.Stream, ByVal mimeBoundary As String)

        Try
            If dictionary Is Nothing OrElse dictionary.Count = 0 Then
                Return
            End If

            If stream Is Nothing Then
                Throw New ArgumentNullException("stream")
            End If

            If mimeBoundary Is Nothing Then
                Throw New ArgumentNullException("mimeBoundary")
            End If

            If mimeBoundary.Length = 0 Then
                Throw New ArgumentException("MIME boundary may not be empty.", "mimeBoundary")
            End If


            Const formDataTemplate As String = "--{0}" & vbNewLine & "Content-Disposition: form-data; name=""{1}""" & vbNewLine & vbNewLine & "{2}" & vbNewLine

            ' Parts are written in the order the dictionary enumerates its keys.
            For Each key As String In dictionary.Keys
                Dim formItem As String = String.Format(formDataTemplate, mimeBoundary, key, dictionary(key))
                Dim formItemBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(formItem)
                stream.Write(formItemBytes, 0, formItemBytes.Length)
            Next key
        Catch ex As Exception
            Throw ex
        End Try


    End Sub
    ''' <summary>
    ''' Writes one file part. It checks every argument first, so nothing reaches the stream if any
    ''' is invalid, then writes the header, the file's bytes and a closing CRLF.
    ''' </summary>
    Private Shared Sub WriteMultipartFormData(ByVal file As System.IO.FileInfo, ByRef stream As System.IO.Stream, _
       ByVal mimeBoundary As String, ByVal mimeType As String, ByVal formKey As String)
        Try

            If file Is Nothing Then
                Throw New ArgumentNullException("file")
            End If

            If Not file.Exists Then
                Throw New System.IO.FileNotFoundException("Unable to find file to write to stream.", file.FullName)
            End If

            If stream Is Nothing Then
                Throw New ArgumentNullException("stream")
            End If

            If mimeBoundary Is Nothing Then
                Throw New ArgumentNullException("mimeBoundary")
            End If

            If mimeBoundary.Length = 0 Then
                Throw New ArgumentException("MIME boundary may not be empty.", "mimeBoundary")
            End If

            If mimeType Is Nothing Then
                Throw New ArgumentNullException("mimeType")
            End If

            If mimeType.Length = 0 Then
                Throw New ArgumentException("MIME type may not be empty.", "mimeType")
            End If

            If formKey Is Nothing Then
                Throw New ArgumentNullException("formKey")
            End If

            If formKey.Length = 0 Then
                Throw New ArgumentException("Form key may not be empty.", "formKey")
            End If

            ' filename carries only file.Name, never the local folder. The blank line after
            ' Content-Type separates the part header from the raw bytes.
            Dim formDataTemplate As String = "--{0}" & vbNewLine & "Content-Disposition: form-data; name=""{1}""; filename=""{2}""" & vbNewLine & "Content-Type: {3}" & vbNewLine & vbNewLine
            Dim formItem As String = String.Format(formDataTemplate, mimeBoundary, formKey, file.Name, mimeType)
            Dim formItemBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(formItem)
            stream.Write(formItemBytes, 0, formItemBytes.Length)

            Using fileStream As New System.IO.FileStream(file.FullName, IO.FileMode.Open, IO.FileAccess.Read)
                ' Copies the file in 1024-byte chunks rather than loading it whole. The loop ends
                ' when Read returns 0 at end of file.
                Dim buffer(1023) As Byte
                Dim bytesRead As Integer = 0
                Do
                    bytesRead = fileStream.Read(buffer, 0, buffer.Length)
                    If bytesRead > 0 Then
                        stream.Write(buffer, 0, bytesRead)
                    End If
                Loop While bytesRead > 0

                fileStream.Close()
            End Using

            ' This CRLF ends the file part so that the next "--boundary", here the footer, starts
            ' on a new line.
            Dim lineChange As Byte() = System.Text.Encoding.UTF8.GetBytes(vbNewLine)
            stream.Write(lineChange, 0, lineChange.Length)

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

End Class
