Imports System
Imports System.Web
Imports System.IO
Imports System.Net
Imports System.Security.Cryptography

Partial Public Class A091_StampeStatistiche
    Inherits System.Windows.Forms.Form

#Region "Enums"

    Private Enum ItemsListaArchivi
        <ComponentModel.Description("Tutti")> T = 0
        <ComponentModel.Description("Principale")> P = 1
        <ComponentModel.Description("Consumo Dipendenti")> D = 2
    End Enum

#End Region

#Region "Methods"

    ''' <summary>
    ''' Downloads semicolon-separated stock lines into dt, adding settaggio as a sixth value on
    ''' each row. res is 0 on success, 2 on a web error or non-OK status, and 1 on any other
    ''' error. Rows added before a failure stay in dt.
    ''' </summary>
    Private Sub stocksEVX(ByVal uriStocks As String, ByVal settaggio As Integer, ByRef dt As DataTable, ByRef res As Byte)


        Dim dataStream As Stream = Nothing
        Dim response As WebResponse = Nothing

        Dim request As WebRequest = Nothing

        Try

            request = WebRequest.Create(uriStocks)


            ' Set the Request method to "POST" and the ContentType header 
            ' so that the parameters will be urlEncoded using the 
            ' default Windows ANSI codepage.
            request.Method = "POST"
            ' The POST body is empty, so ContentLength is 0 and the service gets no
            ' parameters.
            Dim dataPost As String = String.Empty


            ' Create POST data and convert it to a byte array.
            Dim byteArray() As Byte = System.Text.Encoding.ASCII.GetBytes(dataPost)

            ' Set the ContentType property of the WebRequest.
            request.ContentType = "application/x-www-form-urlencoded"
            ' Set the ContentLength property of the WebRequest.
            request.ContentLength = byteArray.Length


            ' Get the request stream.
            dataStream = request.GetRequestStream()
            ' Write the data to the request stream.
            dataStream.Write(byteArray, 0, byteArray.Length)
            ' Close the Stream object.
            dataStream.Close()
            ' Get the response.

            response = request.GetResponse()

            ' A response that is not HTTP fails this cast and gives res = 1, not 2.
            If (CType(response, System.Net.HttpWebResponse)).StatusCode <> HttpStatusCode.OK Then
                Throw New WebException("Response Distributore Not Ok")
            End If

            ' Get the stream containing content returned by the server.
            dataStream = response.GetResponseStream()

            Using reader As New StreamReader(dataStream, System.Text.Encoding.UTF8)

                If Not reader Is Nothing Then

                    Dim line As String = String.Empty
                    Dim splittedline() As String

                    Do
                        line = reader.ReadLine()
                        If Not (line Is Nothing) Then

                            ' Blank or whitespace-only lines are skipped instead of being
                            ' split.
                            If line.Trim() = String.Empty Then
                                Continue Do
                            End If

                            splittedline = line.Split(CType(";", Char))
                            ' Each line must have at least five fields, or the index error
                            ' ends the download with res = 1. Extra fields are dropped and
                            ' values are not trimmed.
                            dt.Rows.Add(splittedline(0), splittedline(1), splittedline(2), splittedline(3), splittedline(4), settaggio)


                        End If
                    Loop While Not (line Is Nothing)

                End If

            End Using


            res = 0

        Catch ex As WebException

            res = 2
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)

        Catch ex As Exception

            res = 1
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)

        Finally

            If Not IsNothing(dataStream) Then
                dataStream.Close()
                dataStream = Nothing
            End If

            If Not IsNothing(request) Then
                request = Nothing
            End If

            If Not IsNothing(response) Then
                response.Close()
                response = Nothing
            End If

        End Try


    End Sub

    ''' <summary>
    ''' Controlla se è attivo l'interfacciamento con winEVAS e chiede all'utente se vuole o meno escludere le vendite dei distributori
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function escludiVenditeVendingMachineWithWs() As Boolean

        Try

            ' AndAlso asks the question only when machines are configured. True means the user
            ' chose to exclude the imported sales.
            If checkVendingMachinesWithWS() AndAlso Msg.Question("Si desidera escludere eventuali vendite importate dai distributori?", True, 0) Then 'ALTRIMENTI IN PRESENZA DI EVAS NON CONSIDERO I DISTRIBUTORI
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' On error the sales stay included.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Verifica se è attivo il collegamento con winEVAS per distributori
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function checkVendingMachinesWithWS() As Boolean

        Try

            Dim dtCheck = New DataTable("T")


            Using cn As New SqlClient.SqlConnection(CNS(0))

                cn.Open()

                'VERIFICO CHE SIA ATTIVO WINEVAS
                FillDataTableBySPInTransazione(cn, Nothing, "SP_VENDING_MACHINES_LIST_MACHINES", Nothing, dtCheck)

            End Using

            ' Any row returned by the procedure counts as an active link.
            If dtCheck.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Return False
        End Try

    End Function

#End Region

End Class
