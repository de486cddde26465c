' Loads export settings and workstation codes through stored procedures and runs four export
' variants. Two of them write the rows a procedure returns to a file at a relative path the
' procedure also returns, then copy that file to a backup folder. One posts a short
' station-and-timestamp text as a multipart HTTP upload, and one writes a CSV for each pending
' date and records a checkpoint for that date. Each export first checks _HandycapProgramma and, if
' it is set, shows a message and returns. Every database call opens its own connection from
' CNS(0).
Imports System.Data.SqlClient
Imports System.Text
Imports System.Net
Imports System.IO
Public NotInheritable Class Exp_Corrispettivi
    Implements IDisposable
    ''' <summary>
    ''' Runs SP_EXPORT_CORRISPETTIVI with no parameters and maps each row to a
    ''' RowOfExp_Corrispettivi. Text columns that are DBNull become empty strings, so callers never
    ''' get Nothing in those fields. An empty result gives an empty list.
    ''' </summary>
    Public Function loadRows() As List(Of RowOfExp_Corrispettivi)
        Dim lst As New List(Of RowOfExp_Corrispettivi)
        Dim dtbQuery As DataTable = Nothing
        Try
            dtbQuery = New DataTable("T")
            Using CN As New SqlConnection(CNS(0))
                CN.Open()
                FillDataTableBySPInTransazione(CN, Nothing, "SP_EXPORT_CORRISPETTIVI", Nothing, dtbQuery)
            End Using
            If dtbQuery.Rows.Count = 0 Then
                Return lst
            Else
                For Each r As DataRow In dtbQuery.Rows
                    Using rig As New RowOfExp_Corrispettivi
                        With rig
                            ' TIPO_EXP is not null-checked, so a DBNull or a value outside 0–255
                            ' makes CByte throw and aborts the whole load.
                            ._tipo_ = CByte(r("TIPO_EXP"))
                            ._percorso_ = CStr(IIf(IsDBNull(r("PERCORSO")), String.Empty, r("PERCORSO")))
                            ._percorsoBCK_ = CStr(IIf(IsDBNull(r("PERCORSOBCK")), String.Empty, r("PERCORSOBCK")))
                            ._nomeFile_ = CStr(IIf(IsDBNull(r("NOMEFILE")), String.Empty, r("NOMEFILE")))
                            ._catTabacchi_ = CStr(IIf(IsDBNull(r("CATEGORIA_TABACCHI")), String.Empty, r("CATEGORIA_TABACCHI")))
                            ._catGratta_ = CStr(IIf(IsDBNull(r("CATEGORIA_GRATTAVINCI")), String.Empty, r("CATEGORIA_GRATTAVINCI")))
                            ._postazioneAbilitata_ = CStr(IIf(IsDBNull(r("CODPOSTAZIONEABILITATA")), String.Empty, r("CODPOSTAZIONEABILITATA")))
                        End With
                        lst.Add(rig)
                    End Using
                Next
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The table is cleared and disposed whether the load succeeds or throws; the values
            ' are already copied into the row objects by then.
            If Not IsNothing(dtbQuery) Then
                dtbQuery.Clear()
                dtbQuery.Dispose()
            End If
        End Try
        Return lst
    End Function
    Public Function loadPostazioni() As List(Of String)
        Dim result As New List(Of String)
        Dim dtbQuery As DataTable = Nothing
        Try
            dtbQuery = New DataTable("T")
            Using CN As New SqlClient.SqlConnection(CNS(0))
                CN.Open()
                Dim p() As SqlClient.SqlParameter
                ReDim p(0)
                p(0) = GetPar__IN("@prefx", String.Empty, SqlDbType.NVarChar, 100)
                FillDataTableBySPInTransazione(CN, Nothing, "SP_SELECT_POSTAZIONI", p, dtbQuery)
            End Using
            If dtbQuery.Rows.Count = 0 Then
                Return result
            Else
                For Each r As DataRow In dtbQuery.Rows
                    ' CStr on a DBNull throws, so a null CODICE aborts the whole list.
                    result.Add(CStr(r("CODICE")))
                Next
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If Not IsNothing(dtbQuery) Then
                dtbQuery.Clear()
                dtbQuery.Dispose()
            End If
        End Try
        Return result
    End Function


    ''' <summary>
    ''' Asks SP_EXPORT_CORRISPETTIVI_01 for the lines to export and for two relative paths. It
    ''' writes the first column of each returned row as one line of a UTF-8 file, then copies that
    ''' file over any existing backup.
    ''' </summary>
    Public Sub ExportCorrispettivi01(ByVal catTabacchi As String, ByVal catGratta As String, ByVal nomeFile As String, ByVal percorso As String, ByVal percorsoBck As String, ByVal codpostazione As String)
        Dim dtbCorrispettivo As DataTable = Nothing
        Dim pp() As SqlParameter
        Dim p As String
        Dim pBck As String
        Try
            ' When this flag is set, the user gets a message and the method returns normally with
            ' no file written, so a caller sees no difference from a successful run.
            If _HandycapProgramma Then
                Info("Servizi Scaduti, L'applicazione non può attivare i servizi esterni, Contattare Belneza.", True, 0)
                Exit Sub
            End If
            dtbCorrispettivo = New DataTable("T")
            Using Cn As New SqlConnection(CNS(0))
                Cn.Open()
                ReDim pp(6)
                pp(0) = GetPar__IN("@KEYAZ", AppParameters.Azienda, SqlDbType.NChar, 3)
                pp(1) = GetPar__IN("@CODPOSTAZIONE", codpostazione, SqlDbType.NChar, 10)
                pp(2) = GetPar__IN("@TABACCHI", catTabacchi, SqlDbType.NVarChar, 200)
                pp(3) = GetPar__IN("@GRATTA", catGratta, SqlDbType.NVarChar, 200)
                pp(4) = GetPar__IN("@NOMEFILE", nomeFile, SqlDbType.NVarChar, 1000)

                ' The two output parameters carry the relative file paths. They are read only
                ' after the procedure has run, while still inside the Using block.
                pp(5) = GetPar_OUT("@PERCORSO", String.Empty, SqlDbType.NVarChar, 4000)
                pp(6) = GetPar_OUT("@PERCORSOBCK", String.Empty, SqlDbType.NVarChar, 4000)
                FillDataTableBySPInTransazione(Cn, Nothing, "SP_EXPORT_CORRISPETTIVI_01", pp, dtbCorrispettivo)
                ' percorso is prefixed exactly as given, so it must end with a separator:
                ' "C:\exp\" plus "out\f.txt" gives "C:\exp\out\f.txt", but "C:\exp" would give
                ' "C:\expout\f.txt".
                p = percorso & CStr(pp(5).Value)
                pBck = percorsoBck & CStr(pp(6).Value)
            End Using

            ' Both target folders are created before writing, because StreamWriter and File.Copy
            ' fail when the directory does not exist.
            If Not Directory.Exists(System.IO.Path.GetDirectoryName(p)) Then
                Directory.CreateDirectory(System.IO.Path.GetDirectoryName(p))
            End If
            If Not Directory.Exists(System.IO.Path.GetDirectoryName(pBck)) Then
                Directory.CreateDirectory(System.IO.Path.GetDirectoryName(pBck))
            End If
            ' False means overwrite. Encoding.UTF8 used through a StreamWriter writes a byte-order
            ' mark at the start of the file.
            Using swrite As New StreamWriter(p, False, System.Text.Encoding.UTF8)
                ' If the procedure returns no rows, the file is still created empty and is still
                ' copied to the backup.
                For I As Integer = 0 To dtbCorrispettivo.Rows.Count - 1
                    swrite.WriteLine(dtbCorrispettivo.Rows(I).Item(0).ToString())
                Next
            End Using
            ' The copy runs only after the writer is closed, so the backup gets the complete
            ' content.
            File.Copy(p, pBck, True)
        Catch ex As Exception
            Throw ex
        Finally
            If Not IsNothing(dtbCorrispettivo) Then
                dtbCorrispettivo.Clear()
                dtbCorrispettivo.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as ExportCorrispettivi01, but the procedure takes only the company key and the
    ''' file is written in ASCII.
    ''' </summary>
    Public Sub ExportCorrispettivi02(ByVal percorso As String, ByVal percorsoBck As String)
        Dim dtbCorrispettivo As DataTable = Nothing
        Dim pp() As SqlParameter
        Dim p As String
        Dim pBck As String
        Try
            If _HandycapProgramma Then
                Info("Servizi Scaduti, L'applicazione non può attivare i servizi esterni, Contattare Belneza.", True, 0)
                Exit Sub
            End If
            dtbCorrispettivo = New DataTable("T")
            Using Cn As New SqlConnection(CNS(0))
                Cn.Open()
                ReDim pp(2)
                pp(0) = GetPar__IN("@KEYAZ", AppParameters.Azienda, SqlDbType.NChar, 3)
                pp(1) = GetPar_OUT("@PERCORSO", String.Empty, SqlDbType.NVarChar, 4000)
                pp(2) = GetPar_OUT("@PERCORSOBCK", String.Empty, SqlDbType.NVarChar, 4000)
                FillDataTableBySPInTransazione(Cn, Nothing, "SP_EXPORT_CORRISPETTIVI_02", pp, dtbCorrispettivo)
                p = percorso & CStr(pp(1).Value)
                pBck = percorsoBck & CStr(pp(2).Value)
            End Using

            If Not Directory.Exists(System.IO.Path.GetDirectoryName(p)) Then
                Directory.CreateDirectory(System.IO.Path.GetDirectoryName(p))
            End If
            If Not Directory.Exists(System.IO.Path.GetDirectoryName(pBck)) Then
                Directory.CreateDirectory(System.IO.Path.GetDirectoryName(pBck))
            End If
            ' ASCII encoding replaces any character outside 0–127 with '?', so accented text in
            ' the rows is not kept.
            Using swrite As New StreamWriter(p, False, System.Text.Encoding.ASCII)
                For I As Integer = 0 To dtbCorrispettivo.Rows.Count - 1
                    swrite.WriteLine(dtbCorrispettivo.Rows(I).Item(0).ToString())
                Next
            End Using
            File.Copy(p, pBck, True)
        Catch ex As Exception
            Throw ex
        Finally
            If Not IsNothing(dtbCorrispettivo) Then
                dtbCorrispettivo.Clear()
                dtbCorrispettivo.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Builds a one-line payload "STATION;dd/MM/yyyy HH:mm:ss;" and uploads it under nomeFile to
    ''' the URL held in percorso. percorsoBck is not used.
    ''' </summary>
    Public Sub ExportCorrispettivi03(ByVal percorso As String, ByVal percorsoBck As String, ByVal nomeFile As String, ByVal dataAttuale As Date)
        Try
            If _HandycapProgramma Then
                Info("Servizi Scaduti, L'applicazione non può attivare i servizi esterni, Contattare Belneza.", True, 0)
                Exit Sub
            End If
            With Me
                Dim url As String
                url = percorso
                ' The station code is trimmed and upper-cased, so " cassa1 " at day 5, month 3,
                ' 9:07:03 gives "CASSA1;05/03/<year> 09:07:03;". A False from the upload becomes
                ' an exception here; the server's reason was already logged inside
                ' InviaFileCorrispettivi03.
                If Not .InviaFileCorrispettivi03(url, AppParameters.Postazione.Trim.ToUpper & ";" & Format(DatePart(DateInterval.Day, dataAttuale), "00") & "/" & Format(DatePart(DateInterval.Month, dataAttuale), "00") & "/" & Format(DatePart(DateInterval.Year, dataAttuale), "0000") & " " & Format(DatePart(DateInterval.Hour, dataAttuale), "00") & ":" & Format(DatePart(DateInterval.Minute, dataAttuale), "00") & ":" & Format(DatePart(DateInterval.Second, dataAttuale), "00") & ";", nomeFile) Then Throw New Exception("Errore nell'esportazione dei corrispettivi, contattare BELNEZA.")
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' For each date listed by SP_EXPORT_CORRISPETTIVI_04_LIST for this station, writes one CSV of
    ''' that date's lines and records a checkpoint for the date. It then copies the file to the
    ''' backup folder if one is given.
    ''' </summary>
    Public Sub EsportCorrispettivi04(ByVal percorsoExp As String, ByVal percorsoExpBck As String)
        Dim nomeFileCorrente As String
        Dim dtbCorrispettivo As DataTable
        Try
            If _HandycapProgramma Then
                Info("Servizi Scaduti, L'applicazione non può attivare i servizi esterni, i dati dei corrispettivi non saranno esportai, Contattare Belneza.", True, 0)
                Exit Sub
            End If
            ' GetDirectoryName drops the last segment, so percorsoExp must end with a separator
            ' ("C:\exp\" checks "C:\exp") because file names are appended directly to it.
            If Not Directory.Exists(System.IO.Path.GetDirectoryName(percorsoExp)) Then
                Directory.CreateDirectory(System.IO.Path.GetDirectoryName(percorsoExp))
            End If

            dtbCorrispettivo = New DataTable("T")
            Using Cn As New SqlConnection(CNS(0))
                Cn.Open()
                Dim ppBASE() As SqlParameter
                ReDim ppBASE(0)
                ppBASE(0) = GetPar__IN("@CODPOSTAZIONE", AppParameters.Postazione, SqlDbType.NChar, 10)
                FillDataTableBySPInTransazione(Cn, Nothing, "SP_EXPORT_CORRISPETTIVI_04_LIST", ppBASE, dtbCorrispettivo)
            End Using
            ' Each date opens fresh connections for its fetch and its checkpoint. An exception
            ' stops the loop, and any earlier dates stay written and checkpointed.
            For Each r As DataRow In dtbCorrispettivo.Rows
                Dim dtbBase As New DataTable("T")
                Using Cn As New SqlConnection(CNS(0))
                    Cn.Open()
                    Dim pp() As SqlParameter
                    ReDim pp(2)
                    pp(0) = GetPar__IN("@CODPOSTAZIONE", AppParameters.Postazione, SqlDbType.NChar, 10)
                    pp(1) = GetPar__IN("@DATAINIZIO", r("DATAINIZIO"), SqlDbType.SmallDateTime, 0)
                    pp(2) = GetPar__IN("@DATAFINE", r("DATAINIZIO"), SqlDbType.SmallDateTime, 0)
                    FillDataTableBySPInTransazione(Cn, Nothing, "SP_EXPORT_CORRISPETTIVI_04", pp, dtbBase)

                End Using
                ' The name follows yyyyMMdd_<unix seconds>_<station>.csv, taken from DATAINIZIO.
                ' The timestamp separates files for the same date made in different seconds.
                nomeFileCorrente = Format(DatePart(DateInterval.Year, CDate(r("DATAINIZIO"))), "0000") & Format(DatePart(DateInterval.Month, CDate(r("DATAINIZIO"))), "00") & Format(DatePart(DateInterval.Day, CDate(r("DATAINIZIO"))), "00") & "_" & UnixLikeTimeStamp() & "_" & AppParameters.Postazione.Trim & ".csv"
                ' False turns off the byte-order mark, unlike the UTF8 writer in
                ' ExportCorrispettivi01.
                Dim encoding As New System.Text.UTF8Encoding(False)
                ' A date with no lines still gets a file, holding a single placeholder line of
                ' zero amounts and empty fields.
                If dtbBase.Rows.Count = 0 Then
                    Using sw As New StreamWriter(percorsoExp & nomeFileCorrente, False, encoding)
                        sw.WriteLine("0.00;0.00;0.00;0.00;;;")
                    End Using
                Else
                    Using Sw As New StreamWriter(percorsoExp & nomeFileCorrente, False, encoding)
                        For Each d As DataRow In dtbBase.Rows
                            ' WriteLine(Object) writes the value's ToString, so a DBNull RIGA
                            ' becomes an empty line.
                            Sw.WriteLine(d("RIGA"))
                        Next
                    End Using
                End If
                ' The checkpoint is recorded only after the file is closed, so a failure while
                ' writing throws before this date is marked.
                Using Cn As New SqlConnection(CNS(0))
                    Cn.Open()
                    Dim pp() As SqlParameter
                    ReDim pp(1)
                    pp(0) = GetPar__IN("@CODPOSTAZIONE", AppParameters.Postazione, SqlDbType.NChar, 10)
                    pp(1) = GetPar__IN("@CHECKPOINT", r("DATAINIZIO"), SqlDbType.SmallDateTime, 0)
                    EseguiSPInTransazione(Cn, Nothing, "SP_EXPORT_CORRISPETTIVI_04_CHECKPOINT", pp, 0)
                End Using
                ' A blank or whitespace-only backup path skips the copy. The path is trimmed only
                ' for this test and, like percorsoExp, must end with a separator.
                If Not percorsoExpBck.Trim = String.Empty Then
                    If Not Directory.Exists(System.IO.Path.GetDirectoryName(percorsoExpBck)) Then
                        Directory.CreateDirectory(System.IO.Path.GetDirectoryName(percorsoExpBck))
                    End If
                    File.Copy(percorsoExp & nomeFileCorrente, percorsoExpBck & nomeFileCorrente, True)
                End If
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Returns the whole seconds elapsed since the Unix epoch in UTC at the moment of the call.
    ''' </summary>
    Private Function UnixLikeTimeStamp() As Long
        'converto la data in "unix like" ovvero scarto le migliaia di secondi 
        Try
            Dim ut As DateTime = DateTime.UtcNow
            Dim Time1970 As New DateTime(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc)
            Dim intUnixTime As Double
            intUnixTime = (ut - Time1970).TotalSeconds
            ' CLng rounds to the nearest whole number rather than truncating: 1000.6 seconds gives
            ' 1001, and exact halves go to the even neighbour.
            Return CLng(intUnixTime)
        Catch ex As Exception
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Posts contenuto as the single file field of a multipart/form-data request. It returns True
    ''' only when the response body contains "OK". Any failure, including a body without "OK", is
    ''' logged through TraceErr and reported as False instead of being thrown.
    ''' </summary>
    Private Function InviaFileCorrispettivi03(ByVal url As String, ByVal contenuto As String, ByVal nome As String) As Boolean
        Dim _result As Boolean = False
        Try
            Dim boundary As String
            Dim boundaryBytes As Byte()
            Dim result As String
            'inserisco il protocollo http: se non è stato inserito
            If Not url.Contains("://") Then url = "http://" & url
            'definisco il boundary del multi-part form dati (in sostanza un campo per delimitare i campi spediti)
            boundary = "---------------------------" + DateTime.Now.Ticks.ToString("x")
            'definisco la codifica che verrà usata per i campi spediti nel form ... la codifica per il file invece verrà detta dopo... 
            ' il boundary mi definisce nel multi-part request verso i server dove si riferiscono informazioni di tipo differente asSCII/UTF8/Binary (multimediali) 
            boundaryBytes = ASCIIEncoding.ASCII.GetBytes(Convert.ToString("--") + boundary + vbCrLf)

            'creo la pagina web di richiesta
            Dim request As HttpWebRequest = WebRequest.Create(url)
            ' The boundary in the header must match the one written in the body, where each
            ' delimiter line adds a leading "--".
            request.ContentType = Convert.ToString("multipart/form-data; boundary=") + boundary
            request.Method = "POST"
            ' Setting Proxy to Nothing sends the request directly, bypassing any configured system
            ' proxy.
            request.Proxy = Nothing
            ' Timeout is in milliseconds and bounds both getting the request stream and waiting
            ' for the response.
            request.Timeout = 10000 '26/03/2020 riduco il tempo di attesa del caricamento come richiesto dai certificatori. 
            ' 10 secondi di time-out 

            'apro lo stream dei dati che vado ad inviare 
            Using strm As Stream = request.GetRequestStream()
                'spedisco il mio boundary 
                strm.Write(boundaryBytes, 0, boundaryBytes.Length)
                'spedisco le informazioni aggiuntive del file che non sono la trama del file stesso ma informazioni asSCII per lo scambio 
                Dim head As String = "Content-Disposition: form-data; name=""{0}""; filename=""{1}""" + vbCrLf + "Content-Type: {2}" + vbCrLf + vbCrLf
                ' nome is used both as the form field name and as the filename.
                Dim resp As String = System.String.Format(head, nome, nome, "application/binary")
                Dim headbytes As Byte() = System.Text.Encoding.UTF8.GetBytes(resp)
                strm.Write(headbytes, 0, headbytes.Length)

                'spedisco la trama del file codificato con la codifica UTF-8 
                'spedisco  il mio boundary
                Dim byteimgs As Byte() = System.Text.Encoding.UTF8.GetBytes(contenuto)
                strm.Write(byteimgs, 0, byteimgs.Length)
                ' The closing delimiter is CRLF, "--", the boundary, then "--". The CRLF before it
                ' marks the end of the file content.
                Dim trailingbounds As [Byte]() = System.Text.Encoding.ASCII.GetBytes(Convert.ToString(vbCrLf + "--") + boundary + "--" + vbCrLf)
                strm.Write(trailingbounds, 0, trailingbounds.Length)
            End Using
            'attendo la risposta dal server e la leggo
            result = String.Empty
            ' GetResponse throws on HTTP error statuses, which sends control to the Catch and
            ' yields False.
            Using sr As StreamReader = New StreamReader(request.GetResponse().GetResponseStream())
                result = sr.ReadToEnd()
            End Using
            ' The match is case-sensitive and can occur anywhere in the body, so "OK" or
            ' "...OK..." passes but "ok" does not.
            If result.IndexOf("OK", 0) <> -1 Then
                'successo nell'invio
                Return True
            Else
                'stampo il risultato 
                Throw New Exception(result)
            End If
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Return False
        Finally

        End Try
        Return _result
    End Function

#Region " Dispose "
    ''' <summary>
    ''' On the first call this forces a full garbage collection and waits for pending finalizers;
    ''' later calls only keep the flag set. The disposing argument is not read.
    ''' </summary>
    Protected Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            GC.Collect()
            GC.WaitForPendingFinalizers()
        End If
        Me.disposedValue = True
    End Sub
    Private disposedValue As Boolean = False ' Per rilevare chiamate ridondanti
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
''' <summary>
''' Holds one export configuration row as loadRows fills it; each property just reads and writes its
''' backing field.
''' </summary>
Public NotInheritable Class RowOfExp_Corrispettivi
    Implements IDisposable
    Private _tipo As Byte
    Private _percorso As String
    Private _percorsoBCK As String
    Private _nomeFile As String
    Private _catTabacchi As String
    Private _catGratta As String
    Private _postazioneAbilitata As String
    Public Property _tipo_() As Byte
        Get
            Return _tipo
        End Get
        Set(ByVal value As Byte)
            _tipo = value
        End Set
    End Property
    Public Property _percorso_() As String
        Get
            Return _percorso
        End Get
        Set(ByVal value As String)
            _percorso = value
        End Set
    End Property
    Public Property _percorsoBCK_() As String
        Get
            Return _percorsoBCK
        End Get
        Set(ByVal value As String)
            _percorsoBCK = value
        End Set
    End Property
    Public Property _nomeFile_() As String
        Get
            Return _nomeFile
        End Get
        Set(ByVal vaLue As String)
            _nomeFile = vaLue
        End Set
    End Property
    Public Property _catTabacchi_() As String
        Get
            Return _catTabacchi
        End Get
        Set(value As String)
            _catTabacchi = value
        End Set
    End Property
    Public Property _catGratta_() As String
        Get
            Return _catGratta
        End Get
        Set(value As String)
            _catGratta = value
        End Set
    End Property
    Public Property _postazioneAbilitata_() As String
        Get
            Return _postazioneAbilitata
        End Get
        Set(value As String)
            _postazioneAbilitata = value
        End Set
    End Property
#Region " Dispose "
    ''' <summary>
    ''' Same behaviour as Exp_Corrispettivi.Dispose: a forced collection on the first call and
    ''' nothing else.
    ''' </summary>
    Protected Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            GC.Collect()
            GC.WaitForPendingFinalizers()
        End If
        Me.disposedValue = True
    End Sub
    Private disposedValue As Boolean = False ' Per rilevare chiamate ridondanti
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
