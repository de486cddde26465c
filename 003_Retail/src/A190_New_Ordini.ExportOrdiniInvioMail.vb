' Part of the orders form: handlers that open the easy-control, import/export and old-orders
' dialogs, then reload the order grids, plus a check that asks the database whether order
' generation logged errors. Export reads per-supplier settings and the order rows, then writes
' either a semicolon-separated text file or an XML dump of the rows. When the WSTGS setting is
' true, the XML is Rijndael-encrypted, Base64-encoded and posted as multipart form data to the
' configured path, which is then used as the URL. Mail sending builds one PDF of the order per row
' of mail parameters and sends it by SMTP. Each database helper opens its own connection from CNS
' and releases it with KillConn in Finally, and reads the current order fields (_codOrdine,
' _codFornitore, _tipoOrdine).
Imports System.Data
Imports System.Data.SqlClient
Imports System.Math
Imports System.Net
Imports System.Windows.Forms.DataVisualization.Charting
Imports Retail.AppParameters
Imports Retail.crystalConnection
Imports Retail.StringEncrypt
Imports Retail.TabellaDettaglioPromo
Imports Retail.TabellaPromo
Imports Retail.Utilities.invii
Imports Retail.D0_Interlocutore
Imports System.Drawing.Printing


Partial Public Class A190_New_Ordini
    Inherits System.Windows.Forms.Form

    'INIZIO VARIABILI GENERALI DI TIPO PUBBLICO

    'FINE VARIABILI GENERALI DI TIPO PUBBLICO

    'GESTIONE DELEGATI E EVENTI PER COMUNICAZIONE TRA FORM
    Public Delegate Sub richiestaAperturaRemotaAnagraficaProdottoEventHandler(ByVal codiceProdotto As String, ByVal disattivaPannello As Boolean)
    'FINE GESTIONE DELEGATI E EVENTI E GESTIONE AVVISO DI TERMINE PROCEDURE

    'INIZIO VARIABILI GENERALI DI TIPO PRIVATO
    'FINE VARIABILI GENERALI DI TIPO PRIVATO

#Region "Eventi"
    ''' <summary>
    ''' Runs the check procedure for the current order and reads its bit output. Only when that bit
    ''' is true does it build the error form and let the user choose between viewing the errors and
    ''' deleting their log.
    ''' </summary>
    Private Sub segnalaEventualiErroriGenerazione()
        Dim objConn As New SqlConnection
        Try
            objConn.ConnectionString = CNS
            objConn.Open()

            Dim par(1) As SqlParameter
            par(0) = GetPar__IN("@codOrdine", Me._codOrdine, SqlDbType.NChar, 16)
            ' The output parameter starts as False and is read back after the procedure has run. A
            ' DBNull value would fail the Boolean conversion, and the Catch block would then show
            ' the error.
            par(1) = GetPar_OUT("@esito", False, SqlDbType.Bit)

            EseguiSPInTransazione(objConn, Nothing, "SP_NEW_ORDINI_CHECK_BUGS", par)

            If par(1).Value Then
                ' The form is created before the question so that eliminaLogBugs can still be
                ' called on it when the user declines to view the errors.
                frmBugsOrdine = New A194_New_Ordini_Bugs(Me, Nothing, Nothing, Nothing, Me._codOrdine, CStr(Me._numeroOrdine))
                If Msg.Question("Sono Presenti Errori nella generazione, VISUALIZZARLI ?", True) Then
                    frmBugsOrdine.ShowDialog(Me)
                Else
                    frmBugsOrdine.eliminaLogBugs()
                End If
                If Not IsNothing(Me.frmBugsOrdine) Then
                    frmBugsOrdine.Dispose()
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            ' The field is cleared in Finally, even after a failure, so the next check never
            ' reuses a stale form.
            frmBugsOrdine = Nothing
            KillConn(objConn)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the rows of the current order by stored procedure. Unlike the other helpers, it
    ''' shows nothing itself: errors go to the caller.
    ''' </summary>
    Private Sub eliminaRigheOrdineForAbort()
        Dim objConn As New SqlConnection
        Try
            objConn.ConnectionString = CNS
            objConn.Open()

            Dim par(0) As SqlParameter
            par(0) = GetPar__IN("@codOrdine", Me._codOrdine, SqlDbType.NChar, 16)

            EseguiSPInTransazione(objConn, Nothing, "SP_NEW_ORDINI_DELETE_RIGHE_FOR_ABORT_UTENTE", par)
        Catch ex As Exception
            Throw ex
        Finally
            KillConn(objConn)
        End Try
    End Sub

    Private Sub _bn_easy_control_Click(sender As Object, e As EventArgs) Handles _bn_easy_control.Click
        Try
            ' The emptiness test uses whichever row grid is visible, MAXI or normal. With no order
            ' selected or no rows, the dialog is not opened.
            If Me._dgv_righeMAXI.Visible Then
                If Me._codOrdine = "" Or Me._dgv_righeMAXI.RowCount = 0 Then Exit Sub
            ElseIf Me._codOrdine = "" Or Me._dgv_righe.RowCount = 0 Then
                Exit Sub
            End If
            frmEasyControl = New A198_New_Ordini_Controllo_Easy(Me, Nothing, Nothing, Nothing, Me._codOrdine, Me._codFornitore, Me._numeroOrdine, Me._decimaliQta, Me._decimaliPrz)
            frmEasyControl.ShowDialog(Me)
            If Not IsNothing(Me.frmEasyControl) Then
                frmEasyControl.Dispose()
            End If
            ' The rows are reloaded after the dialog closes, so the grid is read fresh from the
            ' database.
            riempiGrigliaRigheOrdine()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            frmEasyControl = Nothing
        End Try
    End Sub

    Private Sub _bn_ImportExport_Click(sender As Object, e As EventArgs) Handles _bn_ImportExport.Click
        Try
            If Me._codOrdine = String.Empty Then
                Msg.Info("Selezionare prima l'Ordine nel riquadro a sinistra!", True)
                Exit Sub
            End If
            frmImportExport = New A199_New_Ordini_ImportExport(Me, Nothing, Nothing, Nothing, Me._codOrdine, CInt(Me._numeroOrdine), Me._codFornitore, Me._tipoOrdine, Me.TABELLACLIENTI, Me._ggVenditaStatistica, Me._decimaliPrz, Me._tipoGgVenditaStatistica, Me._codFornitoreOnlyNumeric, False)
            frmImportExport.ShowDialog(Me)
            If Not IsNothing(Me.frmImportExport) Then
                frmImportExport.Dispose()
            End If
            ' Generation errors are checked before the grid is refilled, so the user can view or
            ' discard them first.
            segnalaEventualiErroriGenerazione()
            riempiGrigliaRigheOrdine()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            frmImportExport = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Asks the database whether import/export applies to the current supplier and company. Because
    ''' the result starts as False and errors are only shown, any failure returns False.
    ''' </summary>
    Private Function abilitaPulsanteImportExport() As Boolean
        Dim abilita As Boolean = False
        Dim objConn As New SqlConnection
        Try
            objConn.ConnectionString = CNS
            objConn.Open()

            Dim par(2) As SqlParameter
            par(0) = GetPar__IN("@codFornitore", Me._codFornitore, SqlDbType.NChar, 16)
            par(1) = GetPar__IN("@codazienda", Azienda, SqlDbType.NChar, 3)
            par(2) = GetPar_OUT("@esito", False, SqlDbType.Bit)

            EseguiSPInTransazione(objConn, Nothing, "SP_NEW_ORDINI_ABILITA_IMPORTEXPORT", par)

            abilita = par(2).Value

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            KillConn(objConn)
        End Try
        Return abilita
    End Function

    ''' <summary>
    ''' Loads the automatic-export settings (action 1) for the supplier and company. On error the
    ''' table comes back empty rather than Nothing, so exportOrdini finds zero rows and does
    ''' nothing.
    ''' </summary>
    Private Function getSettaggiForExportAutomatico() As DataTable
        Dim dt As New DataTable("TABELLA")
        Dim objConn As New SqlConnection
        Try
            objConn.ConnectionString = CNS
            objConn.Open()

            Dim par(2) As SqlParameter
            par(0) = GetPar__IN("@codFornitore", Me._codFornitore, SqlDbType.NChar, 16)
            par(1) = GetPar__IN("@codazienda", Azienda, SqlDbType.NChar, 3)
            par(2) = GetPar__IN("@azione", 1, SqlDbType.Int)

            FillDataTableBySPInTransazione(objConn, Nothing, "SP_NEW_ORDINI_GET_DATI_FOR_EXPORT", par, dt)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            KillConn(objConn)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Fills the export rows of the current order and returns the supplier name through the ByRef
    ''' argument. If the procedure fails, the argument keeps the value the caller passed in.
    ''' </summary>
    Private Function getDatiOrdineExport(ByRef denFornitore As String) As DataTable
        Dim dt As New DataTable("ordine")
        Dim objConn As New SqlConnection
        Try
            objConn.ConnectionString = CNS
            objConn.Open()
            Dim par(3) As SqlParameter
            par(0) = GetPar__IN("@codOrdine", Me._codOrdine, SqlDbType.NChar, 16)
            par(1) = GetPar__IN("@tipoOrdine", Me._tipoOrdine, SqlDbType.TinyInt)
            par(2) = GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
            par(3) = GetPar_OUT("@denFornitore", "", SqlDbType.VarChar, 200)

            FillDataTableBySPInTransazione(objConn, Nothing, "SP_NEW_ORDINI_SELECT_RIGHE_ORDINE_FOR_EXPORT", par, dt)
            denFornitore = par(3).Value
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            KillConn(objConn)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Export needs exactly one settings row; zero or several rows skip it silently. It also needs
    ''' at least one order row. TIPOFILE 0 writes XML and 1 writes text; any other value writes no
    ''' file.
    ''' </summary>
    Private Sub exportOrdini()
        Try
            Dim dt As DataTable
            dt = getSettaggiForExportAutomatico()
            If dt.Rows.Count = 1 Then
                Dim dtOrdine As New DataTable("ordine")
                Dim denFornit As String = String.Empty
                dtOrdine = getDatiOrdineExport(denFornit)
                If dtOrdine.Rows.Count > 0 Then
                    ' Select() with no filter returns all rows as an array, and index 0 is the
                    ' single settings row checked above.
                    Dim rowSettaggi() As DataRow = dt.Select()

                    Select Case CInt(rowSettaggi(0)("TIPOFILE"))
                        Case 0
                            CreaFileXML(dtOrdine, denFornit, rowSettaggi(0)("PERCORSO"), rowSettaggi(0)("NOME"), ".xml", CBool(rowSettaggi(0)("WSTGS")))
                        Case 1
                            CreateFileTxt(dtOrdine, denFornit, rowSettaggi(0)("PERCORSO"), rowSettaggi(0)("NOME"), ".txt")
                    End Select
                    ' The message is chosen by WSTGS alone: true reports the web send, false
                    ' reports the folder in PERCORSO.
                    If CBool(rowSettaggi(0)("WSTGS")) Then
                        Msg.Info("Ordine Esportato con Successo Tramite Servizio BELNEZA!", True)
                    Else
                        Msg.Info("Ordine Esportato con Successo! in : " & CStr(rowSettaggi(0)("PERCORSO")), True)
                    End If

                End If

            End If
        Catch ex As Exception
            ' Helper failures are rethrown up to here, so one Catch reports errors from the file
            ' write, encryption step or web send.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
            Msg.Info("Ordine NON Esportato!", True)
        End Try
    End Sub

    ''' <summary>
    ''' The file name is percorso, nome, the order number, a ddMMyyyy-HHmmss timestamp and the
    ''' supplier name, joined with underscores. Because percorso is concatenated directly, it must
    ''' end with a path separator. Example: "C:\exp\", "ORD" and order 45 give
    ''' C:\exp\ORD_45_&lt;timestamp&gt;_&lt;supplier&gt;.txt.
    ''' </summary>
    Private Sub CreateFileTxt(ByVal dtordine As DataTable, ByVal denFornitore As String, ByVal percorso As String, ByVal nome As String, ByVal ext As String)
        Try 'INIZIO TRY GENERALE
            ' Creates the folder if it is missing, so an export to a new folder needs no setup.
            If Not System.IO.Directory.Exists(percorso) Then
                System.IO.Directory.CreateDirectory(percorso)
            End If
            ' The writer uses ASCII encoding, so any non-ASCII character in the row values is
            ' written as "?". The False argument truncates an existing file of the same name.
            Dim swriter As System.IO.StreamWriter = Nothing
            Dim row As DataRow
            'SE IL FORMAT è SBAGLIATO TUTTO VA A PUTTANE
            swriter = New System.IO.StreamWriter(percorso & nome & "_" & _numeroOrdine & "_" & Format(Now(), "ddMMyyyy-HHmmss") & "_" & denFornitore & ext, False, System.Text.Encoding.ASCII)
            Using swriter
                For Each row In dtordine.Rows
                    ' Each order row becomes one line of code, quantity and unit, ending in "#".
                    ' Example: code A1, quantity 3, unit PZ gives "A1;3;PZ;#".
                    swriter.WriteLine(row.Item("codice") & ";" & row.Item("qta") & ";" & row.Item("udm") & ";#")
                Next
                swriter.Close()
                swriter.Dispose()
                swriter = Nothing
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' On the web path the rows are serialised to a string, encrypted, and sent with percorso used
    ''' as the URL and "ordine" as the name part. On the file path they are written to percorso
    ''' &amp; nome &amp; ext, with no timestamp, so each export overwrites the previous file.
    ''' </summary>
    Private Sub CreaFileXML(ByVal dtordine As DataTable, ByVal denFornitore As String, ByVal percorso As String, ByVal nome As String, ByVal ext As String, ByVal tramiteBELNEZA As Boolean)
        Try 'INIZIO TRY GENERALE
            If tramiteBELNEZA Then
                Dim R As String
                Dim SW As New System.IO.StringWriter
                ' WriteSchema embeds the table schema in the XML, so the receiver can rebuild the
                ' column types.
                dtordine.WriteXml(SW, XmlWriteMode.WriteSchema)

                R = SW.ToString
                R = Encode(R)
                sendOnWebBELNEZA(R, percorso, "ordine", denFornitore, ext)
            Else
                dtordine.WriteXml(percorso & nome & ext, XmlWriteMode.WriteSchema)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Sends the encrypted order as a multipart/form-data POST. Errors are passed back to the
    ''' caller, which shows them.
    ''' </summary>
    Private Sub sendOnWebBELNEZA(ByVal ord As String, ByVal url As String, ByVal nome As String, ByVal denFornitore As String, ByVal ext As String)
        Try
            Dim filedata As Byte() = System.Text.Encoding.UTF8.GetBytes(ord)
            ' A random file name is used as the multipart boundary, so it is very unlikely to
            ' appear inside the Base64 payload.
            Dim boundary = System.IO.Path.GetRandomFileName()
            Dim header As New System.Text.StringBuilder()
            ' The uploaded file name starts with AppParameters.ProprietarioPIVA and otherwise
            ' follows the same pattern as the text export.
            Dim nomefile = AppParameters.ProprietarioPIVA & "_" & nome & "_" & _numeroOrdine & "_" & Format(Now(), "ddMMyyyy-HHmmss") & "_" & denFornitore & ext
            ' Part header: a boundary line, a disposition line naming the field "userfile" and the
            ' file, then a content type. The empty line added by the last AppendLine ends the
            ' headers.
            header.AppendLine("--" & boundary)
            header.Append("Content-Disposition: form-data; name=""userfile"";")
            header.AppendFormat("filename=""{0}""", nomefile)
            header.AppendLine()
            header.AppendLine("Content-Type: application/octet-stream")
            header.AppendLine()
            ' The header is encoded as UTF-8 because the file name may contain non-ASCII supplier
            ' characters.
            Dim start = System.Text.Encoding.UTF8.GetBytes(header.ToString())
            'prepare end
            Dim [end] = System.Text.Encoding.ASCII.GetBytes(vbCrLf & "--" & boundary & "--" & vbCrLf)
            'create request
            Dim req = DirectCast(HttpWebRequest.Create(url), HttpWebRequest)
            req.ContentType = "multipart/form-data; boundary=" & boundary
            ' ContentLength must equal exactly the bytes written below, so it is built from byte
            ' lengths, not string lengths. Example: 100 + 44 + 20 bytes give 164.
            req.ContentLength = start.Length + filedata.Length + [end].Length
            req.Method = "POST"
            Dim strm = req.GetRequestStream()
            strm.Write(start, 0, start.Length)
            strm.Write(filedata, 0, filedata.Length)
            strm.Write([end], 0, [end].Length)
            ' The request stream is closed before GetResponse, which completes the upload.
            strm.Close()
            'get result
            Dim resp As String = ""
            Using resps = New System.IO.StreamReader(req.GetResponse().GetResponseStream())
                resp = resps.ReadToEnd()
            End Using
            ' The reply body must be "ok" apart from trailing spaces. RTrim removes only spaces,
            ' so a reply ending in a line break counts as a failure and raises the exception.
            If RTrim(resp) <> "ok" Then Throw New Exception("Send ko file: " & nomefile)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Encrypts with Rijndael using a 128-bit block and the default CBC mode with PKCS7 padding,
    ''' then Base64-encodes the result. The key and IV are the ASCII bytes of _key and _iv, so the
    ''' IV must be 16 bytes and the key a legal Rijndael length. Example: 20 UTF-8 bytes pad to 32
    ''' cipher bytes, which become 44 Base64 characters.
    ''' </summary>
    Private Function Encode(ByVal S As String) As String
        Dim result As String = ""
        Try
            Dim inputBytes() As Byte, outputBytes() As Byte
            Dim rijndael As New System.Security.Cryptography.RijndaelManaged
            rijndael.KeySize = 128
            rijndael.BlockSize = 128
            rijndael.Key = System.Text.Encoding.ASCII.GetBytes(_key)
            rijndael.IV = System.Text.Encoding.ASCII.GetBytes(_iv)
            inputBytes = System.Text.Encoding.UTF8.GetBytes(S)
            outputBytes = rijndael.CreateEncryptor().TransformFinalBlock(inputBytes, 0, inputBytes.Length)
            result = Convert.ToBase64String(outputBytes)
        Catch ex As Exception
            ' Any failure, such as a key of the wrong length, yields an empty string instead of an
            ' exception.
            result = ""
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Reverses Encode with the same key, IV and settings. On success OutByte receives the raw
    ''' decrypted bytes; any failure, such as bad Base64 or bad padding, returns "-1".
    ''' </summary>
    Private Function Decode(ByVal S As String, Optional ByRef OutByte As Byte() = Nothing) As String
        Dim result As String = ""
        Try
            Dim inputBytes() As Byte, outputBytes() As Byte
            Dim rijndael As New System.Security.Cryptography.RijndaelManaged
            rijndael.KeySize = 128
            rijndael.BlockSize = 128
            rijndael.Key = System.Text.Encoding.ASCII.GetBytes(_key)
            rijndael.IV = System.Text.Encoding.ASCII.GetBytes(_iv)
            inputBytes = Convert.FromBase64String(S)
            outputBytes = rijndael.CreateDecryptor().TransformFinalBlock(inputBytes, 0, inputBytes.Length)
            OutByte = outputBytes
            result = System.Text.Encoding.UTF8.GetString(outputBytes)
        Catch
            result = "-1"
        End Try
        Return result
    End Function

    ''' <summary>
    ''' After the old-orders dialog closes, the general settings are reloaded and the selection is
    ''' reset to all suppliers with no order. Every grid is then refilled, and the units and clients
    ''' grids are hidden.
    ''' </summary>
    Private Sub _btn_ordini_old_Click(sender As Object, e As EventArgs) Handles _btn_ordini_old.Click
        Try
            abilitaControlli()
            ' The import/export button is hidden here, so it is not available while no order is
            ' selected.
            Me._bn_ImportExport.Visible = False
            frmOrdiniOld = New A200_New_Ordini_OrdiniOld(Me, Nothing, Nothing, Nothing)
            frmOrdiniOld.ShowDialog(Me)
            If Not IsNothing(Me.frmOrdiniOld) Then
                frmOrdiniOld.Dispose()
            End If
            selectImpostazioniGenerali()

            Me._codFornitore = "TUTTI"
            Me._tipoOrdine = 0
            Me._codOrdine = ""
            Me._numeroOrdine = 0
            riempiGrigliaFornitori()
            riempiGrigliaTipoOrdine()
            riempiGrigliaNumeroOrdine()
            riempiGrigliaRigheOrdine()
            riempiGrigliaClienti()
            riempiGrigliaUnita()
            Me.impostaLayoutGrigliaProdotti()
            Me._dgv_unita.Visible = False
            Me._dgv_clienti.Visible = False
            Me._dgv_numero.ClearSelection()
            Me._dgv_fornitori.ClearSelection()

            Me._dgv_fornitori.ColumnHeadersDefaultCellStyle.BackColor = Color.LemonChiffon
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            frmOrdiniOld = Nothing
        End Try
    End Sub
#End Region

#Region "Invio Mail Ord Fornitore"
    ''' <summary>
    ''' After confirmation, one PDF is generated and one mail sent for each row of mail parameters.
    ''' A failure on any row throws, which skips the remaining rows. The form title shows the
    ''' progress and is restored in Finally.
    ''' </summary>
    Private Sub InvioMail()
        Dim tit As String = Me.Text
        Dim dt As New DataTable("T")
        Try
            If Not Msg.Question("Si desidera Inviare l'ordine al fornitore tramite Mail?", True) Then Exit Sub
            dt = LoadParametriMail()
            For i As Integer = 0 To dt.Rows.Count - 1 Step 1
                'CREO IL PDF
                If Not IsNothing(Me.InfoOrdini) Then Me.InfoOrdini.Dispose()
                InfoOrdini = New A192_New_Ordini_Info_Ordini(Me, Nothing, Nothing, Nothing, _codOrdine, _tipoOrdine, _numeroOrdine, _codFornitore, _VisibleKG, _Visibleconf, dt.Rows(i)("PATHFILE"))
                InfoOrdini.generazioneReportComuni()
                Msg.Info("Il file .PDF dell'ordine n. " & _numeroOrdine & " è salvato in : " & InfoOrdini._pathPDF_ & InfoOrdini._nomePDF_, True)
                'INVIO DELLA MAIL
                Me.Text = "     Invio Mail in corso....."
                Using _mail As New Retail.Utilities.invii.Mail
                    ' ENABLE_SSL chooses the send overload. The SSL call passes PORTA and no user
                    ' name. The plain call passes USR and PWD, with empty strings in two argument
                    ' slots.
                    If dt.Rows(i)("ENABLE_SSL") Then
                        'CODICE SPECIALE PER GESTIRE SSL E RELATIVA PORTA
                        If Not _mail.send(dt.Rows(i)("SMTP"), dt.Rows(i)("MITTENTE"), dt.Rows(i)("PWD"), dt.Rows(i)("DESTINATARIO"), dt.Rows(i)("OGGETTO"), dt.Rows(i)("BODY"), InfoOrdini._pathPDF_ & InfoOrdini._nomePDF_, dt.Rows(i)("BCC"), dt.Rows(i)("PORTA")) Then
                            ' A false return from send becomes an exception, so the loop stops and
                            ' the Catch block reports the failure.
                            Throw New Exception("Errore nell'invio della Mail.")
                        End If

                    Else
                        'CODICE TRADIZIONALE PER LA GESTIONE SENZA SSL
                        If Not _mail.send(dt.Rows(i)("SMTP"), dt.Rows(i)("MITTENTE"), String.Empty, dt.Rows(i)("USR"), dt.Rows(i)("PWD"), dt.Rows(i)("DESTINATARIO"), String.Empty, dt.Rows(i)("OGGETTO"), dt.Rows(i)("BODY"), InfoOrdini._pathPDF_ & InfoOrdini._nomePDF_, dt.Rows(i)("BCC")) Then
                            Throw New Exception("Errore nell'invio della Mail.")
                        End If

                    End If

                End Using
                Msg.Info("Mail Inviata Correttamente.", True)
            Next

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            ' The last PDF form is disposed whether the sending succeeded or failed.
            If Not IsNothing(Me.InfoOrdini) Then
                Me.InfoOrdini.Dispose()
                Me.InfoOrdini = Nothing
            End If
            dt.Clear()
            dt.Dispose()
            Me.Text = tit
        End Try

    End Sub

    Private Function LoadParametriMail() As DataTable
        Dim dt As DataTable = Nothing
        Dim objConn As New SqlConnection
        Try
            dt = New DataTable("T")
            objConn.ConnectionString = CNS
            objConn.Open()
            Dim par(1) As SqlParameter
            par(0) = GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
            par(1) = GetPar_OUT("@result", String.Empty, SqlDbType.NVarChar, 400)
            FillDataTableBySPInTransazione(objConn, Nothing, "SP_NEW_ORDINI_LOAD_DATI_MAIL", par, dt)
            'CONTROLLO ESISTENZA DELLO STORED SE INCOMPLETO NON PROCEDERE
            If CStr(par(1).Value) <> String.Empty Then
                ' The table is cleared in Catch before rethrowing, so a failed load leaves no
                ' partial rows.
                Throw New Exception(CStr(par(1).Value))
            End If
        Catch ex As Exception
            dt.Clear()
            Throw ex
        Finally
            KillConn(objConn)
        End Try
        Return dt
    End Function

#End Region

End Class
