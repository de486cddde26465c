' Sends JSON commands by HTTP POST to the configured cash device address and supplies helpers for
' the form that drives that device. EseguiCMD calls HttpPostResponse, turns the returned bytes
' into text, and optionally shows the status code and the body in the form's test box. Other
' members map denomination values to picture-box images and level codes to colors, and store
' keypad results in form fields. SendDepositChange records a deposit event only when the amount
' differs from the last one it recorded. Closing the form is blocked while a dispensing code is
' set.
Imports System.Net
Imports System.Text
Imports System.Threading
Imports Retail.Libreria_MD

Imports MD_CashCode


Partial Public Class B068_DispositivoVNEAutomaticCash
    Inherits Form


    '**************************************************************************
    ''' <summary>
    ''' per la gestione del Movimento / Prelievo
    ''' </summary>
    '**************************************************************************
    Public Sub _btnAnnulla_Click(sender As Object, e As EventArgs) Handles _btnAnnulla.Click
        Try
            ' The form closes only when the button is enabled and the dispensing code is blank
            ' after trimming, so it cannot be closed mid-dispense.
            If _btnAnnulla.Enabled = False Then Exit Sub
            If _codiceErogazioneInCorso.Trim <> "" Then Exit Sub
            Me.Close()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    Private Sub _lblStatus_Click(sender As Object, e As EventArgs) Handles _lblStatus.Click
        ' Clicking the status label clears the test log box.
        _rtbTEST.Text = ""
    End Sub

    Private Sub EseguiCMD(ByVal parameters As String, ByRef status As HttpStatusCode, ByRef responseString As String, Optional noOutput As Boolean = False)
        Try
            status = HttpStatusCode.ExpectationFailed

            Dim jsonResponse = HttpPostResponse(_VG_VNEAutomaticCash_URL, parameters, status)
            If jsonResponse IsNot Nothing Then
                responseString = Encoding.UTF8.GetString(jsonResponse)
            Else
                ' A Nothing body, which HttpPostResponse returns on any failure, becomes the
                ' literal text "NULL", so callers always receive a string.
                responseString = "NULL"
            End If

            If Not noOutput Then
                ' When output is wanted, the status is shown as its numeric code, for example 200
                ' for OK.
                _lblStatus.Text = CInt(status)
                _rtbTEST.AppendText(responseString)
                _rtbTEST.ScrollToCaret()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Returns the response body bytes only on success. On a WebException that carries a response,
    ''' statusCode takes the server's HTTP code and Nothing is returned. Without a response, or on
    ''' any other exception, statusCode becomes ExpectationFailed (417).
    ''' </summary>
    Public Shared Function HttpPostResponse(ByVal url As String, ByVal content As String, ByRef statusCode As System.Net.HttpStatusCode) As Byte()

        Dim responseByteArray() As Byte = Nothing
        Dim requestStream As IO.Stream = Nothing
        Dim responseStream As IO.Stream = Nothing
        Dim response As Net.WebResponse = Nothing

        Try
            Dim request = Net.WebRequest.Create(url)
            ' WebRequest.Timeout is in milliseconds.
            request.Timeout = _VG_VNEAutomaticCash_Timeout
            request.Method = Net.WebRequestMethods.Http.Post
            Dim postData As Byte() = Encoding.UTF8.GetBytes(content)
            request.ContentType = "application/json"
            ' ContentLength is the UTF-8 byte count, not the character count; "é" counts as 2.
            request.ContentLength = postData.Length

            requestStream = request.GetRequestStream()
            requestStream.Write(postData, 0, postData.Length)
            requestStream.Close()

            response = request.GetResponse()
            responseStream = response.GetResponseStream()

            Dim ms As IO.MemoryStream = New IO.MemoryStream()
            Dim bytesRead As Integer = 0
            Dim tempBuffer(1023) As Byte

            ' Reads the body in 1024-byte chunks until Read returns 0; a 2500-byte body arrives as
            ' 1024, 1024 and 452.
            While True
                bytesRead = responseStream.Read(tempBuffer, 0, tempBuffer.Length)
                If bytesRead = 0 Then
                    Exit While
                End If
                ms.Write(tempBuffer, 0, bytesRead)
            End While

            responseByteArray = ms.ToArray()

            responseStream.Close()
            response.Close()
            ' Any response that GetResponse returns without throwing is reported as OK (200),
            ' whatever its exact success code.
            statusCode = HttpStatusCode.OK

        Catch webEx As Net.WebException
            If webEx.Response IsNot Nothing Then
                responseStream = webEx.Response.GetResponseStream()
                Dim sr As IO.StreamReader = New IO.StreamReader(responseStream)
                Dim responseString As String = sr.ReadToEnd()
                ' The cast assumes the request was HTTP.
                statusCode = CType(webEx.Response, Net.HttpWebResponse).StatusCode
                sr.Close()
                webEx.Response.Close()
            Else
                statusCode = HttpStatusCode.ExpectationFailed
            End If

        Catch ex As Exception
            statusCode = HttpStatusCode.ExpectationFailed
        Finally
            ' Whatever was opened is closed here; closing a stream that is already closed has no
            ' effect.
            If requestStream IsNot Nothing Then requestStream.Close()
            If responseStream IsNot Nothing Then responseStream.Close()
            If response IsNot Nothing Then response.Close()
        End Try

        Return responseByteArray
    End Function

    ''' <summary>
    ''' Returns the background image of the picture box that matches the denomination; any value
    ''' other than the seven listed gives Nothing.
    ''' </summary>
    Private Function GetImmagineByTaglio(ByVal taglio As Integer) As Image
        Dim retVal As Image = Nothing
        Try
            Select Case taglio
                Case 500
                    retVal = _pcb_00500.BackgroundImage
                Case 1000
                    retVal = _pcb_01000.BackgroundImage
                Case 2000
                    retVal = _pcb_02000.BackgroundImage
                Case 5000
                    retVal = _pcb_05000.BackgroundImage
                Case 10000
                    retVal = _pcb_10000.BackgroundImage
                Case 20000
                    retVal = _pcb_20000.BackgroundImage
                Case 50000
                    retVal = _pcb_50000.BackgroundImage
                Case Else
                    '    mancato il caso
            End Select
        Catch ex As Exception
            retVal = Nothing
        End Try
        Return retVal
    End Function
    Private Function GetColorByLevel(ByRef dict As Dictionary(Of String, Object), ByVal keyName As String) As Drawing.Color
        Dim retVal = SystemColors.Control
        Try
            ' 0, 1 and 2 map to lime, yellow and red. A missing key throws, and that is caught, so
            ' a missing key and any other value both give the default control color.
            Select Case dict(keyName)
                Case 0
                    retVal = Color.Lime
                Case 1
                    retVal = Color.Yellow
                Case 2
                    retVal = Color.Red
                Case Else
                    '    mancato il caso
            End Select
        Catch ex As Exception
            retVal = SystemColors.Control
        End Try
        Return retVal
    End Function



    Private Sub RicezioneDaTastierino(valore As Decimal, inPercentuale As Boolean, suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try
            ' Stores the confirmed value and percentage flag in form fields; the single-item flag
            ' is not stored.
            _bufferTastierino = valore
            _bufferInPercentuale = inPercentuale
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    Private Sub ValoreCambiatoDaTastierino(valore As Decimal, inPercentuale As Boolean, suSingolo As Boolean) Handles _tastNum.valoreCambiato
        ' Intermediate keypad changes are not acted on.
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            ' Cancellation is kept only as a flag in a form field.
            _bufferAnnulloTastierino = True
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub SendDepositChange(ByVal deposito As Decimal)
        Try
            ' The Static local keeps its value across calls and starts at 0, so a first call with
            ' 0 inserts nothing; calls with 10, 10 and 12 insert two events.
            Static _deposito As Decimal
            If deposito <> _deposito Then
                ' Called only from the receipt (daScontrino), whose caller is the A012_Scontrino.
                DirectCast(_chiamante, A012_Scontrino).DB_EVENTI_SQL_INSERT_WithoutCA(590, "Deposito aggiornato", "", deposito)
                ' Updated after the insert, so if the insert throws, the next call with the same
                ' amount tries again.
                _deposito = deposito
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
