' Runs the main form's web-update cycle from a timer. Each tick first checks that update
' configuration exists in the database. Then, on three independent minute-based schedules, it
' downloads new .dat files from FTP, passes the rows of local update files to
' DB_AGGTAB2016_INS_AGG_SCR_INSERT, and runs pending updates on a worker thread. The schedules
' share on/off, start-time and interval fields, plus a first-time flag that forces all three on
' the first complete tick. Each step reports progress and errors through DB_PULSE_INSERT codes:
' 5000s for steps, 6000 for an imported file, 8000 for errors and 9000 on shutdown. An exception
' escaping a tick disables the timer through WEBUPDATE_FINALIZZA.
Imports System.Threading
Imports System.Data.SqlClient
Imports System.IO

Partial Public Class A010_Principale
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' A step runs when its timer is on and at least its interval in minutes has passed since its
    ''' last run, or unconditionally on the first tick. For example, with Timer1TickMin = 10 and
    ''' Timer1Start at 10:00, a tick at 10:05 skips the FTP check, and the first tick from 10:10
    ''' runs it and moves Timer1Start to that moment.
    ''' </summary>
    Private Sub _timerWEBUPDATE_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _timerWEBUPDATE.Tick
        ' Static keeps the flag across calls. A tick arriving while another is still running
        ' returns at once instead of re-entering, which can happen because the pending-update wait
        ' pumps messages with Application.DoEvents. The Finally clears the flag on every exit,
        ' including the early Exit Sub.
        Static InEsec As Boolean = False
        If InEsec Then Exit Sub
        Try
            InEsec = True

            ' Without configuration the icon turns red and the tick ends. The timer stays enabled,
            ' so the check repeats on every tick until configuration appears.
            If Not WEBUPDATE_CFG_OK() Then
                _pcbWEBUPDATE.BackgroundImage = F_Media.GetImg(_VG_mainRoot & "\IMMAGINI\WEB UPDATE ICON\" & "EXP_RED.png")
                Exit Sub
            End If

            Dim _VL_NumFilesNew As Integer = 0
            Dim _VL_BDB_TabellaTotColonnaConsegnato As Integer = 0
            Dim _VL_BDB_UpdateRigheConsegnate_CNT As Integer = 0

            If (_WEBUPDATE_Timer1On _
                AndAlso DateDiff(DateInterval.Minute, _WEBUPDATE_Timer1Start, Now) >= _WEBUPDATE_Timer1TickMin) _
                OrElse _WEBUPDATE_FirstTime Then

                DB_PULSE_INSERT(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, 5010, "CTRL AGG. WEB " & Now.ToString)

                _VL_NumFilesNew = CONTROLLO_AGGIORNAMENTO_WEB()

                ' Only downloads are logged as events. A result of 0 (FTP settings blank or
                ' nothing new) and -990 (failure, already pulsed with code 8000) produce no event.
                Select Case _VL_NumFilesNew
                    Case 1
                        A012_Scontrino1.DB_EVENTI_SQL_INSERT(-5000, 30, "1 FILE AGGIORNAMENTO SCARICATO", "", 0)
                    Case Is > 1
                        A012_Scontrino1.DB_EVENTI_SQL_INSERT(-5000, 30, _VL_NumFilesNew & " FILES AGGIORNAMENTO SCARICATI", "", 0)
                End Select

                ' The start time is reset whether or not files arrived, because
                ' CONTROLLO_AGGIORNAMENTO_WEB handles its own errors; the next check waits a full
                ' interval from now.
                _WEBUPDATE_Timer1Start = Now
            End If

            If (_WEBUPDATE_Timer2On _
                AndAlso DateDiff(DateInterval.Minute, _WEBUPDATE_Timer2Start, Now) >= _WEBUPDATE_Timer2TickMin) _
                OrElse _WEBUPDATE_FirstTime Then

                DB_PULSE_INSERT(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, 5020, "CTRL FILES LOCALI " & Now.ToString)

                ' CONTROLLO_AGGIORNAMENTO_LOCALE returns a Boolean; stored in this Integer it
                ' becomes -1 for True and 0 for False.
                _VL_BDB_UpdateRigheConsegnate_CNT = CONTROLLO_AGGIORNAMENTO_LOCALE()

                _WEBUPDATE_Timer2Start = Now
            End If

            'ESEGUO I FILE PENDENTI
            If (_WEBUPDATE_Timer3On _
                AndAlso DateDiff(DateInterval.Minute, _WEBUPDATE_Timer3Start, Now) >= _WEBUPDATE_Timer3TickMin) _
                OrElse _WEBUPDATE_FirstTime Then

                ' The pulse text carries both the previous run time and the current time, so the
                ' log shows the real gap between pending-update runs.
                DB_PULSE_INSERT(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, 5030, "EXEC AGG. PENDENTI " & _WEBUPDATE_Timer3Start.ToString & " / " & Now.ToString)

                ' Blocks this tick until the worker thread finishes. An error stored by the worker
                ' comes back as an exception and lands in the Catch below, which stops the cycle.
                _VL_BDB_TabellaTotColonnaConsegnato = ESECUZIONE_AGGIORNAMENTI_PENDENTI_THREADED()

                _WEBUPDATE_Timer3Start = Now
            End If

            DB_PULSE_INSERT(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, 5000, "")
            ' The flag is cleared only after a tick completes all its steps. A tick that throws
            ' leaves it set, but that tick also disables the timer.
            _WEBUPDATE_FirstTime = False

        Catch ex As Exception
            ' Any exception reaching here, including one rethrown from the pending-update worker,
            ' is logged with code 8000, disables the timer and is shown to the user.
            DB_PULSE_INSERT(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, 8000, "Public Sub _Loop(): " & ex.Message)
            WEBUPDATE_FINALIZZA()
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            InEsec = False
        End Try
    End Sub

    ''' <summary>
    ''' Shuts the update cycle down by disabling the timer, showing the white icon and logging code
    ''' 9000. If any of that fails, the timer is still disabled, the icon goes red, and the error is
    ''' logged and shown.
    ''' </summary>
    Private Sub WEBUPDATE_FINALIZZA()
        Try
            _timerWEBUPDATE.Enabled = False
            _pcbWEBUPDATE.BackgroundImage = F_Media.GetImg(_VG_mainRoot & "\IMMAGINI\WEB UPDATE ICON\" & "EXP_WHITE.png")
            DB_PULSE_INSERT(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, 9000, "")
        Catch ex As Exception
            _timerWEBUPDATE.Enabled = False
            _pcbWEBUPDATE.BackgroundImage = F_Media.GetImg(_VG_mainRoot & "\IMMAGINI\WEB UPDATE ICON\" & "EXP_RED.png")
            DB_PULSE_INSERT(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, 8000, "Public Sub WEBUPDATE_FINALIZZA(): " & ex.Message)
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the configuration stored procedure returns at least one row and
    ''' AGGTAB2016_CFG holds at least one ID. Any failure, such as an unreachable database, also
    ''' yields False, so the caller cannot tell missing configuration from a connection error.
    ''' </summary>
    Private Function WEBUPDATE_CFG_OK() As Boolean
        Try
            Dim dt As New DataTable("T")
            Dim result As Object = Nothing

            ' Both queries share one opened connection, which Using disposes on every exit,
            ' including the early Return.
            Using cn = New SqlConnection(GestioneDB.CNS)
                cn.Open()
                GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_AGGTAB2016_MANAGE_CFG_SELECT", Nothing, dt)
                GestioneDB.ExecCMDScalar(cn, Nothing, "SELECT COUNT(ID) FROM AGGTAB2016_CFG", result)
                If dt.Rows.Count > 0 AndAlso CInt(result) > 0 Then
                    Return True
                End If
            End Using

            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the number of files downloaded by this call. It returns 0 when an FTP setting is
    ''' blank or nothing qualifies, and -990 when listing or a download still fails after its
    ''' retries; on that failure any count already reached is replaced by -990.
    ''' </summary>
    Private Function CONTROLLO_AGGIORNAMENTO_WEB() As Integer
        Dim result As Integer = 0

        Try
            If _WEBUPDATE_FTP_HOST = "" _
                OrElse _WEBUPDATE_FTP_HOST_DIR = "" _
                OrElse _WEBUPDATE_FTP_UID = "" _
                OrElse _WEBUPDATE_FTP_PWD = "" _
                Then
                Exit Function
            End If

            'ESTRAGGO I FILES SUL WEB (FTP)
            Dim remotefiles As New List(Of String)
            ' retry starts at 5 and is decremented before each repeat, so the list is requested up
            ' to six times. The sixth failure rethrows to the outer Catch.
            Dim retry As Integer = 5
            Do
                Try
                    remotefiles = F_Ftp.ListRemoteFilesTHREADED(_WEBUPDATE_FTP_HOST & _WEBUPDATE_FTP_HOST_DIR, _WEBUPDATE_FTP_UID, _WEBUPDATE_FTP_PWD)
                    DB_PULSE_INSERT(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, 5011, "LISTA RICEVUTA " & remotefiles.Count)
                    Exit Do
                Catch ex As Exception
                    If retry > 0 Then
                        retry -= 1
                        remotefiles.Clear()
                        Continue Do
                    Else
                        Throw ex
                    End If
                End Try
            Loop

            'SCARICO TUTTI I FILES NELLA DIRECTORY OGGETTO
            For Each _remfile As String In remotefiles
                ' Only entries whose extension, as returned with its leading dot, equals ".dat"
                ' are considered.
                If Path.GetExtension(_remfile) = ".dat" Then
                    Dim retry2 As Integer = 5
                    Do
                        Try
                            ' The file is downloaded only when DB_AGGTAB2016_FILES_INSERT_DISTINCT
                            ' returns True for this name and workstation. A False result leaves
                            ' the retry loop without downloading or counting the file.
                            If DB_AGGTAB2016_FILES_INSERT_DISTINCT(_remfile, AppParameters.Postazione) Then
                                ' Any existing local copy at the target path is removed before the
                                ' download writes the file.
                                F_Files.Elimina(_WEBUPDATE_FTP_DownloadPath & _remfile)
                                F_Ftp.DownloadSingleFileTHREADED(_WEBUPDATE_FTP_HOST & _WEBUPDATE_FTP_HOST_DIR, _WEBUPDATE_FTP_UID, _WEBUPDATE_FTP_PWD, _remfile, _WEBUPDATE_FTP_DownloadPath, False)
                                ' NT is the attempt number: 6 - retry2 gives 1 on the first try
                                ' and 3 after two failures.
                                DB_PULSE_INSERT(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, 5015, "DOWNLOAD FILE " & _remfile & " NT " & (6 - retry2).ToString)
                                result += 1
                            End If
                            Exit Do
                        Catch ex2 As Exception
                            ' On failure the file's record for this workstation is deleted, so the
                            ' next attempt, or a later cycle, can insert it again and repeat the
                            ' download. After the sixth failed attempt the exception ends the
                            ' whole file loop, and the remaining files wait for the next check.
                            DB_AGGTAB2016_FILES_DELETE(_remfile, AppParameters.Postazione)
                            If retry2 > 0 Then
                                retry2 -= 1
                                Continue Do
                            Else
                                Throw ex2
                            End If
                        End Try
                    Loop
                End If
            Next
        Catch ex As Exception
            DB_PULSE_INSERT(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, 8000, "CONTROLLO_AGGIORNAMENTO_WEB(): " & ex.Message)
            result = -990
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Imports each file in _WEBUPDATE_pathFileAggiornamenti that ends with
    ''' _WEBUPDATE_extFileAggiornamenti. Returns True once any file has been processed and renamed
    ''' to .sto. Returns False when none was, the folder is missing, or the scan itself fails; a
    ''' later file error does not undo an earlier True.
    ''' </summary>
    Private Function CONTROLLO_AGGIORNAMENTO_LOCALE() As Boolean
        Try
            If Directory.Exists(_WEBUPDATE_pathFileAggiornamenti) Then
                Dim files() As String = Directory.GetFiles(_WEBUPDATE_pathFileAggiornamenti, "*" & _WEBUPDATE_extFileAggiornamenti)
                If Not IsNothing(files) AndAlso files.GetUpperBound(0) > -1 Then
                    For i As Integer = 0 To files.GetUpperBound(0)
                        Dim fileNM As String = Path.GetFileName(files(i))
                        Dim tipoARR As String = ""
                        Dim dataARR As New DateTime
                        Dim dt As New DataTable
                        Try
                            ' The type is the first three characters of the name, compared
                            ' case-insensitively with the three configured prefixes. An unknown
                            ' prefix sends the file to the .err rename below.
                            tipoARR = Mid(fileNM, 1, 3)
                            Select Case tipoARR.ToUpper
                                Case _WEBUPDATE_prefxFileINSERT.ToUpper
                                Case _WEBUPDATE_prefxFileUPDATE.ToUpper
                                Case _WEBUPDATE_prefxFileSCRIPT.ToUpper
                                Case Else : Throw New Exception("Estrazione tipo dal Nome del file (" & fileNM & ") non riuscito")
                            End Select

                            If Mid(fileNM, 1, 3).ToUpper = _WEBUPDATE_prefxFileUPDATE.ToUpper Then
                                ' For update files, the name from its eighth character onward (Mid
                                ' is 1-based) goes to YYYYMMDDHHMMtoDATE. A result equal to
                                ' Nothing, which is DateTime.MinValue, rejects the file.
                                dataARR = YYYYMMDDHHMMtoDATE(Mid(fileNM, 8))
                                If dataARR = Nothing Then Throw New Exception("Estrazione data dal Nome del file (" & fileNM & ") non riuscita")
                            End If

                            Try
                                ' DTD processing is prohibited and no XmlResolver is set, so a
                                ' file containing a DOCTYPE fails to load instead of being
                                ' processed. Any read error is replaced by one message naming the
                                ' file.
                                Using xr As Xml.XmlReader = Xml.XmlReader.Create(files(i), New Xml.XmlReaderSettings With {.DtdProcessing = Xml.DtdProcessing.Prohibit, .XmlResolver = Nothing})
                                    dt.ReadXml(xr)
                                End Using
                            Catch ex As Exception : Throw New Exception("Estrapolazione DT dal file (" & fileNM & ") non riuscita")
                            End Try

                            Select Case tipoARR.ToUpper
                                Case _WEBUPDATE_prefxFileINSERT.ToUpper
                                    ' An empty filter selects every row, sorted oldest first by
                                    ' DATA_INSERIMENTO before being passed on.
                                    Dim righeInserimento As DataRow() = dt.Select("", "DATA_INSERIMENTO ASC")
                                    If righeInserimento.Length > 0 Then
                                        Dim rigaInserimento As DataRow = Nothing
                                        For Each rigaInserimento In righeInserimento
                                            Try
                                                ' Each row has its own Try. A missing date, an
                                                ' unconvertible field or a failed insert logs code
                                                ' 8000 with the file name and row ID, then moves to
                                                ' the next row, and the file is still renamed .sto
                                                ' afterwards.
                                                Dim dataInserimento As DateTime = rigaInserimento("DATA_INSERIMENTO")
                                                If dataInserimento = Nothing Then Throw New Exception("Estrazione data dal record ID (" & rigaInserimento("ID").ToString & ") non riuscita")
                                                ' Decimal.Parse turns PREZZO, PESO and
                                                ' ARTICOLI_IN_CONFEZIONE into text and parses them
                                                ' with the current culture, so the decimal separator
                                                ' in the file must match the machine's setting.
                                                DB_AGGTAB2016_INS_AGG_SCR_INSERT(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, _
                                                                                 dataInserimento, _
                                                                                 "INS", _
                                                                                 fileNM, _
                                                                                 CLng(rigaInserimento("ID").ToString), _
                                                                                 False, _
                                                                                 Now, _
                                                                                 0, _
                                                                                 rigaInserimento("AAMS").ToString, _
                                                                                 rigaInserimento("DENOMINAZIONE").ToString, _
                                                                                 Decimal.Parse(rigaInserimento("PREZZO")), _
                                                                                 Decimal.Parse(rigaInserimento("PESO")), _
                                                                                 rigaInserimento("BARCODE_ARTICOLO").ToString, _
                                                                                 rigaInserimento("BARCODE_CONFEZIONE").ToString, _
                                                                                 Decimal.Parse(rigaInserimento("ARTICOLI_IN_CONFEZIONE")), _
                                                                                 "", _
                                                                                 CInt(rigaInserimento("ID_GRUPPO")), _
                                                                                 CDec(rigaInserimento("PREZZOACQ")), _
                                                                                 CBool(rigaInserimento("USA_PREZZOACQ")))
                                            Catch ex As Exception
                                                DB_PULSE_INSERT(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, 8000, "Private Function CONTROLLO_AGGIORNAMENTO_LOCALE():  INS: Errore nell'inserimento del record del FILE: " & fileNM & " avente ID: " & rigaInserimento("ID").ToString & " " & ex.Message)
                                            End Try
                                        Next
                                    End If

                                Case _WEBUPDATE_prefxFileUPDATE.ToUpper
                                    ' Update rows go oldest first by DATA_AGGIORNAMENTO and supply
                                    ' only AAMS, DENOMINAZIONE, PREZZO and ID_GRUPPO. The weight,
                                    ' barcode, pack-size, script and purchase-price arguments are
                                    ' sent as zero, empty or False.
                                    Dim righeAggiornamento As DataRow() = dt.Select("", "DATA_AGGIORNAMENTO ASC")
                                    If righeAggiornamento.Length > 0 Then
                                        Dim rigaAggiornamento As DataRow = Nothing
                                        For Each rigaAggiornamento In righeAggiornamento
                                            Try
                                                Dim dataAggiornamento As DateTime = rigaAggiornamento("DATA_AGGIORNAMENTO")
                                                If dataAggiornamento = Nothing Then Throw New Exception("Estrazione data dal record ID (" & rigaAggiornamento("ID").ToString & ") non riuscita")
                                                DB_AGGTAB2016_INS_AGG_SCR_INSERT(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, _
                                                                                 dataAggiornamento, _
                                                                                 "AGG", _
                                                                                 fileNM, _
                                                                                 CLng(rigaAggiornamento("ID").ToString), _
                                                                                 False, _
                                                                                 Now, _
                                                                                 0, _
                                                                                 rigaAggiornamento("AAMS").ToString, _
                                                                                 rigaAggiornamento("DENOMINAZIONE").ToString, _
                                                                                 Decimal.Parse(rigaAggiornamento("PREZZO")), _
                                                                                 0, _
                                                                                 "", _
                                                                                 "", _
                                                                                 0, _
                                                                                 "", _
                                                                                 CInt(rigaAggiornamento("ID_GRUPPO")), _
                                                                                 0, _
                                                                                 False)
                                            Catch ex As Exception
                                                DB_PULSE_INSERT(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, 8000, "Private Function CONTROLLO_AGGIORNAMENTO_LOCALE():  AGG: Errore nell'inserimento del record del FILE: " & fileNM & " avente ID: " & rigaAggiornamento("ID").ToString & " " & ex.Message)
                                            End Try
                                        Next
                                    End If

                                Case _WEBUPDATE_prefxFileSCRIPT.ToUpper
                                    ' Script rows are ordered by DATA_INSERIMENTO and carry only
                                    ' the SCRIPT text. Every product argument is sent as zero or
                                    ' empty.
                                    Dim righeScript As DataRow() = dt.Select("", "DATA_INSERIMENTO ASC")
                                    If righeScript.Length > 0 Then
                                        Dim rigaScript As DataRow = Nothing
                                        For Each rigaScript In righeScript
                                            Try
                                                Dim dataScript As DateTime = rigaScript("DATA_INSERIMENTO")
                                                If dataScript = Nothing Then Throw New Exception("Estrazione data dal record ID (" & rigaScript("ID").ToString & ") non riuscita")
                                                DB_AGGTAB2016_INS_AGG_SCR_INSERT(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, _
                                                                                 dataScript, _
                                                                                 "SCR", _
                                                                                 fileNM, _
                                                                                 CLng(rigaScript("ID").ToString), _
                                                                                 False, _
                                                                                 Now, _
                                                                                 0, _
                                                                                 "", _
                                                                                 "", _
                                                                                 0, _
                                                                                 0, _
                                                                                 "", _
                                                                                 "", _
                                                                                 0, _
                                                                                 rigaScript("SCRIPT").ToString, _
                                                                                 0, _
                                                                                 0, _
                                                                                 False)
                                            Catch ex As Exception
                                                DB_PULSE_INSERT(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, 8000, "Private Function CONTROLLO_AGGIORNAMENTO_LOCALE():  SCR: Errore nell'inserimento del record del FILE: " & fileNM & " avente ID: " & rigaScript("ID").ToString & " " & ex.Message)
                                            End Try
                                        Next
                                    End If

                            End Select

                            DB_PULSE_INSERT(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, 6000, "TRASFERIMENTO FILE EFFETTUATO: " & fileNM & " " & Now.ToString)
                            ' The file is renamed to its name without the last four characters,
                            ' plus an underscore, the timestamp from F_Data.GetDataStandard(Now,
                            ' 3) and .sto. The next scan no longer picks it up, as long as the
                            ' configured extension is not .sto.
                            Dim newname As String = Mid(F_Files.EstraiNome(files(i)), 1, Len(F_Files.EstraiNome(files(i))) - 4) & "_" & F_Data.GetDataStandard(Now, 3) & ".sto"
                            My.Computer.FileSystem.RenameFile(files(i), newname)

                            CONTROLLO_AGGIORNAMENTO_LOCALE = True
                        Catch ex As Exception
                            ' A failing file is logged and renamed the same way with .err instead
                            ' of .sto, which keeps it out of later scans. Causes include a bad
                            ' prefix, a bad date, unreadable XML or a failed .sto rename. If the
                            ' .err rename also fails, the error is ignored and the file is tried
                            ' again on the next scan.
                            DB_PULSE_INSERT(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, 8000, "Private Function CONTROLLO_AGGIORNAMENTO_LOCALE(): " & ex.Message)
                            'INVECE DI _VG_BDB_CFG_RetryUpd_NT_StartOnError_MSG_MSL RINOMINO CON L'ERRORE
                            Try
                                Dim newname As String = Mid(F_Files.EstraiNome(files(i)), 1, Len(F_Files.EstraiNome(files(i))) - 4) & "_" & F_Data.GetDataStandard(Now, 3) & ".err"
                                My.Computer.FileSystem.RenameFile(files(i), newname)
                            Catch e2 As Exception

                            End Try
                        End Try
                    Next
                End If
            End If
        Catch ex As Exception
            DB_PULSE_INSERT(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, 8000, "CONTROLLO_AGGIORNAMENTO_LOCALE(): " & ex.Message)
            CONTROLLO_AGGIORNAMENTO_LOCALE = False
        End Try
    End Function


    ''' <summary>
    ''' Runs ESECUZIONE_AGGIORNAMENTI_PENDENTI on a separate thread with a shared parameter object
    ''' and waits for it here. Returns the worker's pars.result; -1000 is the starting value and
    ''' comes back unchanged if the worker never sets it.
    ''' </summary>
    Public Function ESECUZIONE_AGGIORNAMENTI_PENDENTI_THREADED() As Integer
        Dim result As Integer = 0
        Try
            Dim pars As New A010_Principale.ESECUZIONE_AGGIORNAMENTI_PENDENTI_THREADED_PAR
            pars.result = -1000
            pars.exept = Nothing

            ' The thread receives pars as its start argument and reports back only by writing
            ' result and exept on that same object.
            Dim th As New Thread(AddressOf ESECUZIONE_AGGIORNAMENTI_PENDENTI)
            th.Start(pars)
            ' Application.DoEvents processes window messages until the thread ends, keeping the
            ' form responsive. It also lets further timer ticks fire, which the InEsec guard in
            ' the tick handler turns away.
            Do While th.IsAlive
                Application.DoEvents()
            Loop

            ' An exception stored by the worker is rethrown as a new Exception carrying only its
            ' message, so its original type and stack trace are not passed on to the tick handler.
            If Not IsNothing(pars.exept) Then Throw New Exception(pars.exept.Message)

            result = pars.result

        Catch ex As Exception
            Throw ex
        End Try

        Return result
    End Function

End Class
