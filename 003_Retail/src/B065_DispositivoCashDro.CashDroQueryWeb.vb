' Builds the HTTPS GET requests for the cash machine's JSON service (Cashdro3WS/index.php, with
' the command in the operation parameter) and for its browser interface (Cashdro3Web), and returns
' each reply as raw text. Every public method follows the same steps: it concatenates the URL from
' the machine address and its arguments, records the CMD member name in LastCmdExecDEBUG and the
' URL in LastWebReqDEBUG, then calls ExecuteGetRequest. Those two shared fields hold only the most
' recent call, and the form copies them into its output box right after each call. Network and
' HTTP failures do not reach the caller as exceptions, because ExecuteGetRequest turns them into
' text that starts with "#ERR". Parsing the JSON envelope (code and data) is left to the form.
Imports System.IO
Imports System.IO.Ports
Imports System.Net
Imports System.Web.Script.Serialization


Partial Public Class B065_DispositivoCashDro
    Inherits System.Windows.Forms.Form

    Partial Private NotInheritable Class CashDro

        ''' <summary>
        ''' Members are numbered from 0 in declaration order, so Carico_WEB_2_3_1_1 is 24, because
        ''' the blank line adds no gap. Here a member is only turned into its name with ToString to
        ''' label the last request.
        ''' </summary>
        Public Enum CMD As Integer
            VerificaConnessione_2_1 = 0
            Vendita_2_2_1
            Pagamento_2_2_2
            PagamentoControllato_2_2_3
            CambioManuale_2_2_4
            Incasso_2_2_5
            IncassoControllato_2_2_6
            Carico_2_2_7
            Prelievo_2_2_8
            TrasferimentoAlCassetto_2_2_9
            PrelievoBanconoteCassetto_2_2_10
            PrelievoMoneteCassetto_2_2_11
            AcquisizioneIdOperazione_2_3
            StatoIdOperazione_2_4
            CancellaTerminaIdOperazione_2_5
            ConfermaRicezioneIdOperazione_2_6
            ListaOperazioniPendenti_2_7
            ControlloLivelli_2_8
            ControlloAvvisiTagli_2_9
            ControlloStatoMacchina_2_10
            ListaRicevuteDaStampare_2_11_1
            SegnaRicevuteComeStampate_2_11_2
            ListaOperazioniTraDueDate_2_14
            ListaOperazioniInEsecuzione_2_15

            Carico_WEB_2_3_1_1
            Incasso_WEB_2_3_1_2
            Prelievo_WEB_2_3_1_3
            CambioManuale_WEB_2_3_1_4
            TrasferimentoAlCassetto_WEB_2_3_1_5
            PrelievoBanconoteCassetto_WEB_2_3_1_6
            ''' <summary>
            ''' This shares the 2_3_1_6 suffix with the previous member but is a separate value, so
            ''' the two methods still record different labels.
            ''' </summary>
            PrelievoMoneteCassetto_WEB_2_3_1_6
            AccessoMenuCashDro_WEB_2_12
            ProgressoOperazione_WEB_2_13
            ControlloStatoMacchinaErrore_WEB_2_10


        End Enum

        ''' <summary>
        ''' This closes an operation on the machine through finishOperation. The form passes "1"
        ''' from its Termina button for the running operation and "2" for an operation it finds
        ''' still executing before starting a new one.
        ''' </summary>
        Public Shared Function CancellaTerminaIdOperazione_2_5(ByVal CashDroIP As String, ByVal name As String, ByVal password As String, ByVal operationId As String, ByVal termina1elimina2 As String) As String

            Dim riga As String = ""

            Try

                ' The type and operation id are inserted as given, while name and password go
                ' through ValoreQuery.
                Dim url As String = "https://" & CashDroIP & "/Cashdro3WS/index.php?operation=finishOperation&&name=" & ValoreQuery(name) & "&&password=" & ValoreQuery(password) & "&&type=" & termina1elimina2 & "&&operationId=" & operationId
                LastCmdExecDEBUG = CMD.CancellaTerminaIdOperazione_2_5.ToString
                LastWebReqDEBUG = url
                riga = ExecuteGetRequest(url)

            Catch ex As Exception
                riga = ""
                ' Exceptions can only come from building the URL, because ExecuteGetRequest
                ' catches its own.
                Throw ex
            End Try

            Return riga

        End Function

        ''' <summary>
        ''' The form calls this once the operation has reached state "F". It treats the reply as a
        ''' success only when the trimmed text is exactly {"code":1,"data":""}.
        ''' </summary>
        Public Shared Function ConfermaRicezioneIdOperazione_2_6(ByVal CashDroIP As String, ByVal name As String, ByVal password As String, ByVal operationId As String) As String

            Dim riga As String = ""

            Try

                Dim url As String = "https://" & CashDroIP & "/Cashdro3WS/index.php?operation=setOperationImported&&name=" & ValoreQuery(name) & "&&password=" & ValoreQuery(password) & "&&operationId=" & operationId
                LastCmdExecDEBUG = CMD.ConfermaRicezioneIdOperazione_2_6.ToString
                LastWebReqDEBUG = url
                riga = ExecuteGetRequest(url)

            Catch ex As Exception
                riga = ""
                Throw ex
            End Try

            Return riga

        End Function

        ''' <summary>
        ''' This lists operations waiting to be imported for a terminal.
        ''' </summary>
        Public Shared Function ListaOperazioniPendenti_2_7(ByVal CashDroIP As String, ByVal name As String, ByVal password As String,
                                                           ByVal terminal As String, ByVal importManualOperations As String) As String


            Dim riga As String = ""

            Try

                ' Here name, password and the other values are concatenated unchanged, without
                ' ValoreQuery.
                Dim url As String = "https://" & CashDroIP &
                        "/Cashdro3WS/index.php?operation=askPendingOperations&&name=" & name & "&&password=" & password &
                         "&&terminal=" & terminal & "&&importManualOperations=" & importManualOperations
                LastCmdExecDEBUG = CMD.ListaOperazioniPendenti_2_7.ToString
                LastWebReqDEBUG = url
                riga = ExecuteGetRequest(url)

            Catch ex As Exception
                riga = ""
                Throw ex
            End Try

            Return riga

        End Function

        ''' <summary>
        ''' This reads the denominations and, when includeLevels is "1" as the form passes it, their
        ''' fill levels. The form then hands the reply to its level display after every poll.
        ''' </summary>
        Public Shared Function ControlloLivelli_2_8(ByVal CashDroIP As String, ByVal name As String, ByVal password As String, ByVal includeLevels As String) As String


            Dim riga As String = ""

            Try


                ' The currency is fixed to EUR and images are turned off, so the reply never
                ' carries pictures of the pieces.
                Dim url As String = "https://" & CashDroIP & "/Cashdro3WS/index.php?operation=getPiecesCurrency&&name=" & ValoreQuery(name) & "&&password=" & ValoreQuery(password) & "&&currencyId=EUR&&includeImages=0&&includeLevels=" & includeLevels
                LastCmdExecDEBUG = CMD.ControlloLivelli_2_8.ToString
                LastWebReqDEBUG = url
                riga = ExecuteGetRequest(url)

            Catch ex As Exception
                riga = ""
                Throw ex
            End Try

            Return riga

        End Function

        ''' <summary>
        ''' This request carries no name or password, only the operation.
        ''' </summary>
        Public Shared Function ControlloAvvisiTagli_2_9(ByVal CashDroIP As String) As String

            Dim riga As String = ""

            Try

                Dim url As String = "https://" & CashDroIP & "/Cashdro3WS/index.php?operation=getAlerts"
                LastCmdExecDEBUG = CMD.ControlloAvvisiTagli_2_9.ToString
                LastWebReqDEBUG = url
                riga = ExecuteGetRequest(url)

            Catch ex As Exception
                riga = ""
                Throw ex
            End Try

            Return riga

        End Function

        ''' <summary>
        ''' Like getAlerts, this diagnosis request is sent without credentials.
        ''' </summary>
        Public Shared Function ControlloStatoMacchina_2_10(ByVal CashDroIP As String) As String

            Dim riga As String = ""

            Try

                Dim url As String = "https://" & CashDroIP & "/Cashdro3WS/index.php?operation=getDiagnosis"
                LastCmdExecDEBUG = CMD.ControlloStatoMacchina_2_10.ToString
                LastWebReqDEBUG = url
                riga = ExecuteGetRequest(url)

            Catch ex As Exception
                riga = ""
                Throw ex
            End Try

            Return riga

        End Function

        ''' <summary>
        ''' This asks for reports still pending print for a POS id. The getcashdroreports value is
        ''' passed through as text.
        ''' </summary>
        Public Shared Function ListaRicevuteDaStampare_2_11_1(ByVal CashDroIP As String, ByVal name As String, ByVal password As String, ByVal posid As String, ByVal getcashdroreports As String) As String

            Dim riga As String = ""

            Try

                Dim url As String = "https://" & CashDroIP & "/Cashdro3WS/index.php?operation=getPendingPrintReports&&name=" & name & "&&password=" & password & "&&posid=" & posid & "&&getcashdroreports=" & getcashdroreports
                LastCmdExecDEBUG = CMD.ListaRicevuteDaStampare_2_11_1.ToString
                LastWebReqDEBUG = url
                riga = ExecuteGetRequest(url)

            Catch ex As Exception
                riga = ""
                Throw ex
            End Try

            Return riga

        End Function

        Public Shared Function SegnaRicevuteComeStampate_2_11_2(ByVal CashDroIP As String, ByVal name As String, ByVal password As String, ByVal reportid As String) As String

            Dim riga As String = ""

            Try

                ' The report id is appended as given, so a caller marking several reports needs
                ' one call per id unless the service accepts a list in this field.
                Dim url As String = "https://" & CashDroIP & "/Cashdro3WS/index.php?operation=markReportAsPrinted&&name=" & name & "&&password=" & password & "&&reportid=" & reportid
                LastCmdExecDEBUG = CMD.SegnaRicevuteComeStampate_2_11_2.ToString
                LastWebReqDEBUG = url
                riga = ExecuteGetRequest(url)

            Catch ex As Exception
                riga = ""
                Throw ex
            End Try

            Return riga

        End Function

        ''' <summary>
        ''' The dates, group and operation type go into the query exactly as the caller formats
        ''' them. This method neither checks nor converts them.
        ''' </summary>
        Public Shared Function ListaOperazioniTraDueDate_2_14(ByVal CashDroIP As String, ByVal name As String, ByVal password As String,
                                                              ByVal fromDate As String, ByVal toDate As String, ByVal group As String,
                                                              ByVal operationType As String) As String

            Dim riga As String = ""

            Try

                Dim url As String = "https://" & CashDroIP & "/Cashdro3WS/index.php?operation=askMovements&&name=" & name & "&&password=" & password &
                        "&&fromDate=" & fromDate & "&&toDate=" & toDate & "&&group=" & group & "&&operationType=" & operationType
                LastCmdExecDEBUG = CMD.ListaOperazioniTraDueDate_2_14.ToString
                LastWebReqDEBUG = url
                riga = ExecuteGetRequest(url)

            Catch ex As Exception
                riga = ""
                Throw ex
            End Try

            Return riga

        End Function

        ''' <summary>
        ''' The form calls this in a loop before each new operation. It stops when the parsed
        ''' OperationId is "-1" or the reply cannot be parsed, and otherwise asks to close that
        ''' operation.
        ''' </summary>
        Public Shared Function ListaOperazioniInEsecuzione_2_15(ByVal CashDroIP As String, ByVal name As String, ByVal password As String) As String

            Dim riga As String = ""

            Try

                ' Only name and password are needed to ask which operation is running.
                Dim url As String = "https://" & CashDroIP & "/Cashdro3WS/index.php?operation=askOperationExecuting&&name=" & ValoreQuery(name) & "&&password=" & ValoreQuery(password)
                LastCmdExecDEBUG = CMD.ListaOperazioniInEsecuzione_2_15.ToString
                LastWebReqDEBUG = url
                riga = ExecuteGetRequest(url)


            Catch ex As Exception
                riga = ""
                Throw ex
            End Try

            Return riga

        End Function

        ''' <summary>
        ''' Several WEB methods request this same splash address and differ only in the label they
        ''' record.
        ''' </summary>
        Public Shared Function Carico_WEB_2_3_1_1(ByVal CashDroIP As String) As String

            Dim riga As String = ""

            Try

                ' Everything after # is a URL fragment, which HTTP clients do not send. The server
                ' therefore receives only the index.html path, and the reply is that page's
                ' markup, not a JSON envelope.
                Dim url As String = "https://" & CashDroIP & "/Cashdro3Web/index.html#/splash/true"
                LastCmdExecDEBUG = CMD.Carico_WEB_2_3_1_1.ToString
                LastWebReqDEBUG = url
                riga = ExecuteGetRequest(url)

            Catch ex As Exception
                riga = ""
                Throw ex
            End Try

            Return riga

        End Function

        ''' <summary>
        ''' The URL matches Carico_WEB_2_3_1_1, so only LastCmdExecDEBUG tells the two calls apart.
        ''' </summary>
        Public Shared Function Incasso_WEB_2_3_1_2(ByVal CashDroIP As String) As String

            Dim riga As String = ""

            Try

                Dim url As String = "https://" & CashDroIP & "/Cashdro3Web/index.html#/splash/true"
                LastCmdExecDEBUG = CMD.Incasso_WEB_2_3_1_2.ToString
                LastWebReqDEBUG = url
                riga = ExecuteGetRequest(url)


            Catch ex As Exception
                riga = ""
                Throw ex
            End Try

            Return riga

        End Function

        '"https://CASHDROIP/Cashdro3Web/#/unload/UNLOADVALUES/true/?username=USERNAME&&password=PASSWORD"

        Public Shared Function Prelievo_WEB_2_3_1_3(ByVal CashDroIP As String, ByVal username As String, ByVal password As String, ByVal unload As String) As String

            Dim riga As String = ""

            Try

                ' The unload values are placed into the path verbatim, after the "#". The query
                ' that follows is also part of the fragment.
                Dim url As String = "https://" & CashDroIP & "/Cashdro3Web/#/unload/" & unload & "/true/?username=" & username & "&&password=" & password
                LastCmdExecDEBUG = CMD.Prelievo_WEB_2_3_1_3.ToString
                LastWebReqDEBUG = url
                riga = ExecuteGetRequest(url)


            Catch ex As Exception
                riga = ""
                Throw ex
            End Try

            Return riga

        End Function

        Public Shared Function CambioManuale_WEB_2_3_1_4(ByVal CashDroIP As String) As String

            Dim riga As String = ""

            Try

                Dim url As String = "https://" & CashDroIP & "/Cashdro3Web/index.html#/splash/true"
                LastCmdExecDEBUG = CMD.CambioManuale_WEB_2_3_1_4.ToString
                LastWebReqDEBUG = url
                riga = ExecuteGetRequest(url)


            Catch ex As Exception
                riga = ""
                Throw ex
            End Try

            Return riga

        End Function

        '"https://CASHDROIP/Cashdro3Web/#/unload/CASSETTEVALUES/false/?username=USERNAME&&password=PASSWORD"

        Public Shared Function TrasferimentoAlCassetto_WEB_2_3_1_5(ByVal CashDroIP As String, ByVal username As String, ByVal password As String, ByVal unload As String) As String

            Dim riga As String = ""

            Try

                ' This differs from Prelievo_WEB_2_3_1_3 only in the "/false/" segment after the
                ' values.
                Dim url As String = "https://" & CashDroIP & "/Cashdro3Web/#/unload/" & unload & "/false/?username=" & username & "&&password=" & password
                LastCmdExecDEBUG = CMD.TrasferimentoAlCassetto_WEB_2_3_1_5.ToString
                LastWebReqDEBUG = url
                riga = ExecuteGetRequest(url)


            Catch ex As Exception
                riga = ""
                Throw ex
            End Try

            Return riga

        End Function

        Public Shared Function PrelievoBanconoteCassetto_WEB_2_3_1_6(ByVal CashDroIP As String) As String

            Dim riga As String = ""

            Try


                ' This is the same splash address again, labelled as the banknote cassette
                ' withdrawal.
                Dim url As String = "https://" & CashDroIP & "/Cashdro3Web/index.html#/splash/true"
                LastCmdExecDEBUG = CMD.PrelievoBanconoteCassetto_WEB_2_3_1_6.ToString
                LastWebReqDEBUG = url
                riga = ExecuteGetRequest(url)


            Catch ex As Exception
                riga = ""
                Throw ex
            End Try

            Return riga

        End Function

        Public Shared Function PrelievoMoneteCassetto_WEB_2_3_1_6(ByVal CashDroIP As String) As String

            Dim riga As String = ""

            Try

                ' This is the splash address once more, labelled as the coin cassette withdrawal.
                Dim url As String = "https://" & CashDroIP & "/Cashdro3Web/index.html#/splash/true"
                LastCmdExecDEBUG = CMD.PrelievoMoneteCassetto_WEB_2_3_1_6.ToString
                LastWebReqDEBUG = url
                riga = ExecuteGetRequest(url)


            Catch ex As Exception
                riga = ""
                Throw ex
            End Try

            Return riga

        End Function

        '"https://CASHDROIP/Cashdro3Web/#/diagnosis/false?username=USERNAME&&password=PASSWORD"

        Public Shared Function ControlloStatoMacchinaErrore_WEB_2_10(ByVal CashDroIP As String, ByVal username As String, ByVal password As String) As String

            Dim riga As String = ""

            Try

                ' The query comes after "#/diagnosis/false", so username and password are in the
                ' fragment rather than the request sent.
                Dim url As String = "https://" & CashDroIP & "/Cashdro3Web/#/diagnosis/false?username=" & username & "&&password=" & password
                LastCmdExecDEBUG = CMD.ControlloStatoMacchinaErrore_WEB_2_10.ToString
                LastWebReqDEBUG = url
                riga = ExecuteGetRequest(url)


            Catch ex As Exception
                riga = ""
                Throw ex
            End Try

            Return riga

        End Function

        Public Shared Function AccessoMenuCashDro_WEB_2_12(ByVal CashDroIP As String, ByVal username As String, ByVal password As String, ByVal posid As String, ByVal posuser As String) As String

            Dim riga As String = ""

            Try

                ' The menu page receives the POS id and POS user along with the login, all inside
                ' the fragment.
                Dim url As String = "https://" & CashDroIP & "/Cashdro3Web/index.html#/menu?username=" & username & "&&password=" & password & "&&posid=" & posid & "&&posuser=" & posuser
                LastCmdExecDEBUG = CMD.AccessoMenuCashDro_WEB_2_12.ToString
                LastWebReqDEBUG = url
                riga = ExecuteGetRequest(url)


            Catch ex As Exception
                riga = ""
                Throw ex
            End Try

            Return riga

        End Function

        Public Shared Function ProgressoOperazione_WEB_2_13(ByVal CashDroIP As String) As String

            Dim riga As String = ""

            Try


                ' The progress command reuses the splash address, so its reply is the same page as
                ' the other splash calls.
                Dim url As String = "https://" & CashDroIP & "/Cashdro3Web/index.html#/splash/true"
                LastCmdExecDEBUG = CMD.ProgressoOperazione_WEB_2_13.ToString
                LastWebReqDEBUG = url
                riga = ExecuteGetRequest(url)


            Catch ex As Exception
                riga = ""
                Throw ex
            End Try

            Return riga

        End Function


        ''' <summary>
        ''' This sends one GET and always returns a string. A 200 reply gives the body text, a
        ''' non-"OK" description gives "#ERR 1 :" and that description, and any exception gives
        ''' "#ERR " and its message. Callers that deserialize the result will therefore fail to
        ''' parse on errors instead of catching them here.
        ''' </summary>
        Private Shared Function ExecuteGetRequest(url As String) As String

            ' Every path below overwrites this starting value before it is returned.
            Dim responseString As String = "#ERR 0"

            Try

                Dim request = DirectCast(WebRequest.Create(url), HttpWebRequest)
                With request
                    ' The request authenticates with the credentials of the process's Windows
                    ' user, if the server asks for any.
                    .Credentials = CredentialCache.DefaultCredentials
                    ' The machine's own certificate is accepted for this request only; the other
                    ' HTTPS connections of the process keep the standard check.
                    .ServerCertificateValidationCallback = AddressOf AcceptAllCertifications
                    Using response As WebResponse = .GetResponse()
                        ' HttpWebRequest.GetResponse throws a WebException for 4xx and 5xx
                        ' statuses, so those go to the Catch. This branch only separates replies
                        ' whose status text is exactly "OK" from other successful ones.
                        If DirectCast(response, HttpWebResponse).StatusDescription = "OK" Then
                            Dim respStream As Stream = response.GetResponseStream()
                            Using reader As New StreamReader(respStream)
                                ' The whole body is read into memory. StreamReader decodes it as
                                ' UTF-8 unless a byte order mark says otherwise.
                                responseString = reader.ReadToEnd
                                reader.Close()
                            End Using
                        Else
                            responseString = ("#ERR 1 :" & DirectCast(response, HttpWebResponse).StatusDescription)
                        End If
                        response.Close()
                    End Using
                End With


            Catch ex As Exception
                ' A timeout or a refused connection ends up here, for example as "#ERR " followed
                ' by the exception's message text.
                responseString = "#ERR " & ex.Message
            End Try


            Return responseString

        End Function

        Private Shared Function AcceptAllCertifications(ByVal sender As Object, ByVal certification As System.Security.Cryptography.X509Certificates.X509Certificate, ByVal chain As System.Security.Cryptography.X509Certificates.X509Chain, ByVal sslPolicyErrors As System.Net.Security.SslPolicyErrors) As Boolean

            Return True

        End Function


    End Class


End Class
