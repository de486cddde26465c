' Runs the pending remote updates for this workstation. It reads the queued rows, then dispatches
' each row by its type code to stored procedures that insert or update an article, or run a script
' and then mark the row. Failures are written to a pulse log instead of being shown. Every DB_
' helper opens its own connection from GestioneDB.CNS, rethrows any error and releases the
' connection in Finally, so no connection or transaction is shared between calls. The file also
' declares the result holder for the run, minute-precision date/string converters, a Win32
' input-info structure and the two enums that key the form's dynamic-panel indexer.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Web.Extensions
Imports System.Math
Imports System.Web.Services
Imports Retail.SuperMasterTable_Viewer

Partial Public Class A010_Principale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The Object parameter is cast to the holder class before the Try, so its result field is the
    ''' only channel back to the caller: -500 when the loop finished, -990 when the run itself
    ''' failed.
    ''' </summary>
    Private Sub ESECUZIONE_AGGIORNAMENTI_PENDENTI(ByVal parsObj As Object)
        Dim pars As ESECUZIONE_AGGIORNAMENTI_PENDENTI_THREADED_PAR = parsObj
        ' Every path through the Try below overwrites this. It survives only when the outer
        ' catch's own DB_PULSE_INSERT throws, and in that case the exception also leaves the
        ' method.
        pars.result = -1000

        Try
            Dim TableAggSCR As DataTable
            ' The stored procedure decides which rows count as pending for this caller identifier.
            ' Any error here goes straight to the outer catch.
            TableAggSCR = DB_AGGTAB2016_RECORDS_TO_EXECUTE_SELECT(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE)

            ' Select with no filter returns every row of the table as an array, so an empty result
            ' skips the loop and still ends with -500.
            Dim dr As DataRow() = TableAggSCR.Select()
            If dr.Length > 0 Then
                Dim currRow As DataRow = Nothing
                For Each currRow In dr
                    ' Each row has its own Try, so one failing row is logged and the loop moves on
                    ' to the next.
                    Try


                        ' The code is trimmed before matching. Any other value, including an empty
                        ' one from a null column, matches no case and the row is skipped without a
                        ' log entry.
                        Select Case currRow("TIPORECORD_IAS").ToString.Trim

                            ' INS sends INSERIMENTO True and ONLYSETEXECUTE False, and it is the
                            ' only case that forwards the row's purchase price and its use flag.
                            ' Row values are converted implicitly to the declared parameter types,
                            ' so a null in any of these columns throws and is logged by the
                            ' per-row catch.
                            Case "INS"
                                'inserisce i dati e lo segna come da eseguire
                                DB_AGGTAB2016_EXECUTE_INSERT_UPDATE(currRow("ID"), _
                                                                    AppParameters.Radice, _
                                                                    AppParameters.Azienda, _
                                                                    Operatore._codice, _
                                                                    currRow("DENOMINAZIONE"), _
                                                                    currRow("AAMS"), _
                                                                    currRow("PESO"), _
                                                                    currRow("PREZZO"), _
                                                                    currRow("BARCODE_ARTICOLO"), _
                                                                    currRow("BARCODE_CONFEZIONE"), _
                                                                    currRow("ARTICOLI_IN_CONFEZIONE"), _
                                                                    True, _
                                                                    False, _
                                                                    currRow("ID_GRUPPO"), _
                                                                    _WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, _
                                                                    currRow("PREZZOACQ"), _
                                                                    currRow("USA_PREZZOACQ")
                                                                    )

                            ' AGG differs from INS in two ways: INSERIMENTO is False, and the
                            ' purchase price is sent as 0 with its flag False, so the row's own
                            ' purchase-price columns are not passed on.
                            Case "AGG"
                                DB_AGGTAB2016_EXECUTE_INSERT_UPDATE(currRow("ID"), _
                                                                    AppParameters.Radice, _
                                                                    AppParameters.Azienda, _
                                                                    Operatore._codice, _
                                                                    currRow("DENOMINAZIONE"), _
                                                                    currRow("AAMS"), _
                                                                    currRow("PESO"), _
                                                                    currRow("PREZZO"), _
                                                                    currRow("BARCODE_ARTICOLO"), _
                                                                    currRow("BARCODE_CONFEZIONE"), _
                                                                    currRow("ARTICOLI_IN_CONFEZIONE"), _
                                                                    False, _
                                                                    False, _
                                                                    currRow("ID_GRUPPO"), _
                                                                    _WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, _
                                                                    0, _
                                                                    False _
                                                                    )

                            Case "SCR"
                                ' The script runs first, on its own connection. If it throws, the
                                ' marking call below is not reached and the row goes to the
                                ' per-row log.
                                DB_AGGTAB2016_EXECUTE_SCRIPT(currRow("SCRIPT"))
                                ' Only the row ID, the group and the caller are taken from the
                                ' row. The article fields go as empty strings and zeros, with
                                ' INSERIMENTO False and ONLYSETEXECUTE True.
                                DB_AGGTAB2016_EXECUTE_INSERT_UPDATE(currRow("ID"), _
                                                                    AppParameters.Radice, _
                                                                    AppParameters.Azienda, _
                                                                    Operatore._codice, _
                                                                        "", _
                                                                        "", _
                                                                        0, _
                                                                        0, _
                                                                        "", _
                                                                        "", _
                                                                        0, _
                                                                        False, _
                                                                        True, _
                                                                        currRow("ID_GRUPPO"), _
                                                                        _WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, _
                                                                        0, _
                                                                        False _
                                                                        )

                        End Select
                    Catch ex As Exception
                        ' Per-row failures are logged with code 8000 and the row ID. If this
                        ' insert throws, control jumps to the outer catch and the remaining rows
                        ' are not processed.
                        DB_PULSE_INSERT(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, 8000, "Private Function ESECUZIONE_AGGIORNAMENTI_PENDENTI():  SCR: Errore nell'inserimento del record avente ID: " & currRow("ID").ToString & " " & ex.Message)
                    End Try
                Next
            End If

            ' This value is set even when some rows failed, so per-row errors can be seen only in
            ' the pulse log.
            pars.result = -500

        Catch ex As Exception
            ' This is reached when reading the queue fails or when a per-row log write fails. It
            ' uses the same code 8000, with the method name as prefix.
            DB_PULSE_INSERT(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, 8000, "ESECUZIONE_AGGIORNAMENTI_PENDENTI(): " & ex.Message)

            pars.result = -990
        End Try

    End Sub


    ''' <summary>
    ''' Reads fixed positions through the 1-based Mid: characters 1-4 are the year, 5-6 the month,
    ''' 7-8 the day, 9-10 the hour and 11-12 the minute, and seconds are always 0. The substrings
    ''' are converted to integers implicitly.
    ''' </summary>
    Private Function YYYYMMDDHHMMtoDATE(ByVal stringaData As String) As Date
        Dim D As New Date
        Try
            Dim sYear As String = Mid(stringaData, 1, 4)
            Dim sMonth As String = Mid(stringaData, 5, 2)
            Dim sDay As String = Mid(stringaData, 7, 2)
            Dim sHour As String = Mid(stringaData, 9, 2)
            Dim sMinute As String = Mid(stringaData, 11, 2)
            ' A short string, non-digits or an out-of-range part (for example a month of "13")
            ' throws here, and the empty catch returns the default Date value instead.
            D = New Date(sYear, sMonth, sDay, sHour, sMinute, 0)
        Catch ex As Exception

        End Try
        Return D
    End Function

    ''' <summary>
    ''' This is the inverse of YYYYMMDDHHMMtoDATE. Each part is zero-padded, so hour 7 becomes "07"
    ''' and the result is always twelve digits for four-digit years. Seconds are dropped, so a round
    ''' trip truncates to the minute.
    ''' </summary>
    Private Function DATEtoYYYYMMDDHHMM(ByVal Data As Date) As String
        Dim Risultato As String = ""
        Try

            Dim S_Year As String = Format(Data.Year, "0000")
            Dim S_Month As String = Format(Data.Month, "00")
            Dim S_Day As String = Format(Data.Day, "00")
            Dim S_Hour As String = Format(Data.Hour, "00")
            Dim S_Minute As String = Format(Data.Minute, "00")

            Risultato = S_Year & S_Month & S_Day & S_Hour & S_Minute

        Catch ex As Exception

        End Try
        Return Risultato
    End Function

    ''' <summary>
    ''' Writes one log row (caller, numeric code, text) through SP_AGGTAB2016_PULSE_INSERT. Unlike
    ''' the converters above, it rethrows, so callers inside catch blocks can themselves throw.
    ''' </summary>
    Private Sub DB_PULSE_INSERT(ByVal chiamante As String, ByVal codice As Int32, ByVal descrittivo As String)

        Dim myCn As New SqlConnection

        Try
            myCn.ConnectionString = GestioneDB.CNS
            myCn.Open()

            ' The caller is limited to 100 characters and the description to 4000 in the parameter
            ' definitions, so a longer exception message passed in must fit within these sizes.
            Dim myCmd As SqlClient.SqlParameter() = New SqlClient.SqlParameter() _
            {
                GestioneDB.GetPar__IN("@CHIAMANTE", chiamante, SqlDbType.NVarChar, 100), _
                GestioneDB.GetPar__IN("@CODICE", codice, SqlDbType.Int), _
                GestioneDB.GetPar__IN("@DESCRITTIVO", descrittivo, SqlDbType.NVarChar, 4000) _
            }

            Dim myT As SqlClient.SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(myCn, myT, "SP_AGGTAB2016_PULSE_INSERT", myCmd)
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(myCn)
        End Try

    End Sub

    ''' <summary>
    ''' No return type is declared, so the result is an Object. It starts as Nothing, and the method
    ''' returns whatever Risultato holds after ExecSPScalar has been given it.
    ''' </summary>
    Private Function DB_CONFIGS_GET(ByVal chiamante As String, ByVal descrittivo As String)

        Dim Risultato = Nothing
        Dim myCn As New SqlConnection

        Try
            myCn.ConnectionString = GestioneDB.CNS
            myCn.Open()

            Dim myCmd As SqlClient.SqlParameter() = New SqlClient.SqlParameter() _
            {
                GestioneDB.GetPar__IN("@CHIAMANTE", chiamante, SqlDbType.NVarChar, 100), _
                GestioneDB.GetPar__IN("@DESCRITTIVO", descrittivo, SqlDbType.NVarChar, 4000) _
            }

            Dim myT As SqlClient.SqlTransaction = Nothing
            GestioneDB.ExecSPScalar(myCn, myT, "SP_AGGTAB2016_CONFIGS_GET", myCmd, Risultato)
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(myCn)
        End Try
        Return Risultato
    End Function

    ''' <summary>
    ''' Queues one record in the table that the execution loop later reads. The type, the article
    ''' fields, the script text and the group match the columns that
    ''' ESECUZIONE_AGGIORNAMENTI_PENDENTI reads back.
    ''' </summary>
    Private Sub DB_AGGTAB2016_INS_AGG_SCR_INSERT(ByVal chiamante As String, _
                                                 ByVal datarecord_ias As Date, _
                                                 ByVal tiporecord_ias As String, _
                                                 ByVal nomerecord_ias As String, _
                                                 ByVal idrecord_ias As Long, _
                                                 ByVal effettuato As Boolean, _
                                                 ByVal dataesecuzione As Date, _
                                                 ByVal esito As Byte, _
                                                 ByVal aams As String, _
                                                 ByVal denominazione As String, _
                                                 ByVal prezzo As Decimal, _
                                                 ByVal peso As Decimal, _
                                                 ByVal barcode_articolo As String, _
                                                 ByVal barcode_confezione As String, _
                                                 ByVal articoli_in_confezione As Decimal, _
                                                 ByVal script As String, _
                                                 ByVal idgruppo As Int32, _
                                                 ByVal prezzoAcq As Decimal, _
                                                 ByVal usaPrezzoAcq As Boolean _
                                                 )

        Dim myCn As New SqlConnection

        Try
            myCn.ConnectionString = GestioneDB.CNS
            myCn.Open()

            ' The two dates are sent as SmallDateTime, which keeps minutes but not seconds, the
            ' same precision as the YYYYMMDDHHMM strings. Sale price, weight and pack count go as
            ' Float, while the purchase price goes as decimal(18,9).
            Dim myCmd As SqlClient.SqlParameter() = New SqlClient.SqlParameter() _
            {
                GestioneDB.GetPar__IN("@CHIAMANTE", chiamante, SqlDbType.NVarChar, 100), _
                GestioneDB.GetPar__IN("@DATARECORD_IAS", datarecord_ias, SqlDbType.SmallDateTime), _
                GestioneDB.GetPar__IN("@TIPORECORD_IAS", tiporecord_ias, SqlDbType.NVarChar, 10), _
                GestioneDB.GetPar__IN("@NOMERECORD_IAS", nomerecord_ias, SqlDbType.NVarChar, 100), _
                GestioneDB.GetPar__IN("@IDRECORD_IAS", idrecord_ias, SqlDbType.BigInt), _
                GestioneDB.GetPar__IN("@EFFETTUATO", effettuato, SqlDbType.Bit), _
                GestioneDB.GetPar__IN("@DATAESECUZIONE", dataesecuzione, SqlDbType.SmallDateTime), _
                GestioneDB.GetPar__IN("@ESITO", esito, SqlDbType.TinyInt), _
                GestioneDB.GetPar__IN("@AAMS", aams, SqlDbType.NVarChar, 50), _
                GestioneDB.GetPar__IN("@DENOMINAZIONE", denominazione, SqlDbType.NVarChar, 200), _
                GestioneDB.GetPar__IN("@PREZZO", prezzo, SqlDbType.Float), _
                GestioneDB.GetPar__IN("@PESO", peso, SqlDbType.Float), _
                GestioneDB.GetPar__IN("@BARCODE_ARTICOLO", barcode_articolo, SqlDbType.NVarChar, 50), _
                GestioneDB.GetPar__IN("@BARCODE_CONFEZIONE", barcode_confezione, SqlDbType.NVarChar, 50), _
                GestioneDB.GetPar__IN("@ARTICOLI_IN_CONFEZIONE", articoli_in_confezione, SqlDbType.Float), _
                GestioneDB.GetPar__IN("@SCRIPT", script, SqlDbType.NVarChar, 4000), _
                GestioneDB.GetPar__IN("@ID_GRUPPO", idgruppo, SqlDbType.Int), _
                GestioneDB.GetParDecimal__IN("@PREZZOACQ", prezzoAcq, 18, 9), _
                GestioneDB.GetPar__IN("@USA_PREZZOACQ", usaPrezzoAcq, SqlDbType.Bit) _
            }

            Dim myT As SqlClient.SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(myCn, myT, "SP_AGGTAB2016_INS_AGG_SCR_INSERT", myCmd)
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(myCn)
        End Try

    End Sub

    ''' <summary>
    ''' The function name doubles as the result variable. The empty table named RESULTS is created
    ''' before the Try and filled in place, so on success the caller gets the filled table, and on
    ''' error the exception is rethrown.
    ''' </summary>
    Private Function DB_AGGTAB2016_RECORDS_TO_EXECUTE_SELECT(ByVal chiamante As String) As DataTable

        DB_AGGTAB2016_RECORDS_TO_EXECUTE_SELECT = New DataTable("RESULTS")
        Dim myCn As New SqlConnection

        Try
            myCn.ConnectionString = GestioneDB.CNS
            myCn.Open()

            Dim myCmd As SqlClient.SqlParameter() = New SqlClient.SqlParameter() _
            {
                GestioneDB.GetPar__IN("@CHIAMANTE", chiamante, SqlDbType.NVarChar, 100) _
            }

            Dim myT As SqlClient.SqlTransaction = Nothing
            GestioneDB.FillDataTableBySPInTransazione(myCn, myT, "SP_AGGTAB2016_RECORDS_TO_EXECUTE_SELECT", myCmd, DB_AGGTAB2016_RECORDS_TO_EXECUTE_SELECT)
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(myCn)
        End Try

    End Function

    ''' <summary>
    ''' Applies one queued row: it inserts or updates an article, or with ONLYSETEXECUTE True only
    ''' marks the row, as the three cases of the execution loop call it. The AAMS column arrives
    ''' here as codartfornitore. key, keyaz and utente are fixed-length NChar values of 3, 3 and 16
    ''' characters.
    ''' </summary>
    Private Sub DB_AGGTAB2016_EXECUTE_INSERT_UPDATE(ByVal ID_tab_INS_AGG_SCR As Long, _
                                                    ByVal key As String, _
                                                    ByVal keyaz As String, _
                                                    ByVal utente As String, _
                                                    ByVal denominazione As String, _
                                                    ByVal codartfornitore As String, _
                                                    ByVal peso As Decimal, _
                                                    ByVal prezzovendita As Decimal, _
                                                    ByVal barcode As String, _
                                                    ByVal barcodeconfezione As String, _
                                                    ByVal articoliinconfezione As Int32, _
                                                    ByVal INSERIMENTO As Boolean, _
                                                    ByVal ONLYSETEXECUTE As Boolean, _
                                                    ByVal IDGRUPPO As Integer, _
                                                    ByVal CHIAMANTE As String, _
                                                    ByVal prezzoAcq As Decimal, _
                                                    ByVal usaPrezzoAcq As Boolean _
                                                    )
        Dim myCn As New SqlConnection

        Try
            myCn.ConnectionString = GestioneDB.CNS
            myCn.Open()

            Dim myCmd As SqlClient.SqlParameter() = New SqlClient.SqlParameter() _
            {
                GestioneDB.GetPar__IN("@ID", ID_tab_INS_AGG_SCR, SqlDbType.BigInt), _
                GestioneDB.GetPar__IN("@key", key, SqlDbType.NChar, 3), _
                GestioneDB.GetPar__IN("@keyaz", keyaz, SqlDbType.NChar, 3), _
                GestioneDB.GetPar__IN("@utente", utente, SqlDbType.NChar, 16), _
                GestioneDB.GetPar__IN("@denominazione", denominazione, SqlDbType.VarChar, 100), _
                GestioneDB.GetPar__IN("@codartfornitore", codartfornitore, SqlDbType.NChar, 16), _
                GestioneDB.GetPar__IN("@peso", peso, SqlDbType.Float), _
                GestioneDB.GetPar__IN("@prezzovendita", prezzovendita, SqlDbType.Float), _
                GestioneDB.GetPar__IN("@barcode", barcode, SqlDbType.NChar, 20), _
                GestioneDB.GetPar__IN("@barcodeconfezione", barcodeconfezione, SqlDbType.NChar, 20), _
                GestioneDB.GetPar__IN("@articoliinconfezione", articoliinconfezione, SqlDbType.Int), _
                GestioneDB.GetPar__IN("@INSERIMENTO", INSERIMENTO, SqlDbType.Bit), _
                GestioneDB.GetPar__IN("@ONLYSETEXECUTE", ONLYSETEXECUTE, SqlDbType.Bit), _
                GestioneDB.GetPar__IN("@ID_GRUPPO", IDGRUPPO, SqlDbType.Int), _
                GestioneDB.GetPar__IN("@CHIAMANTE", CHIAMANTE, SqlDbType.NVarChar, 100), _
                GestioneDB.GetParDecimal__IN("@PREZZOACQ", prezzoAcq, 18, 9), _
                GestioneDB.GetPar__IN("@USA_PREZZOACQ", usaPrezzoAcq, SqlDbType.Bit) _
            }

            Dim myT As SqlClient.SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(myCn, myT, "SP_AGGTAB2016_EXECUTE_INSERT_UPDATE", myCmd)
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(myCn)
        End Try

    End Sub

    ''' <summary>
    ''' The text is run as a command on a fresh connection with no parameters, so each script's
    ''' success or failure is independent of the marking call that follows it.
    ''' </summary>
    Private Sub DB_AGGTAB2016_EXECUTE_SCRIPT(ByVal script As String)
        Dim myCn As New SqlConnection

        Try
            myCn.ConnectionString = GestioneDB.CNS
            myCn.Open()
            Dim myT As SqlClient.SqlTransaction = Nothing
            GestioneDB.ExecCMD(myCn, myT, script)
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(myCn)
        End Try
    End Sub

    Private Function DB_AGGTAB2016_FILES_INSERT_DISTINCT(ByVal nomeFile As String, _
                                                          ByVal codPostazione As String _
                                                          ) As Boolean
        Dim myCn As New SqlConnection

        Try
            myCn.ConnectionString = GestioneDB.CNS
            myCn.Open()

            Dim myCmd As SqlClient.SqlParameter() = New SqlClient.SqlParameter() _
            {
                GestioneDB.GetPar__IN("@NOMEFILE", nomeFile, SqlDbType.NVarChar, 200), _
                GestioneDB.GetPar__IN("@CODPOSTAZIONE", codPostazione, SqlDbType.NChar, 10), _
                GestioneDB.GetPar_OUT("@INSERITO", 0, SqlDbType.Bit) _
            }

            Dim myT As SqlClient.SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(myCn, myT, "SP_AGGTAB2016_FILES_INSERT_DISTINCT", myCmd)
            ' The index 2 must match the position of @INSERITO in the array above, so reordering
            ' the parameters changes what this returns.
            Return myCmd(2).Value

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(myCn)
        End Try

    End Function

    ''' <summary>
    ''' Removes the file and workstation pair through SP_AGGTAB2016_FILES_DELETE, using the same
    ''' parameter sizes as the insert above.
    ''' </summary>
    Private Sub DB_AGGTAB2016_FILES_DELETE(ByVal nomeFile As String, _
                                                          ByVal codPostazione As String _
                                                          )
        Dim myCn As New SqlConnection

        Try
            myCn.ConnectionString = GestioneDB.CNS
            myCn.Open()

            Dim myCmd As SqlClient.SqlParameter() = New SqlClient.SqlParameter() _
            {
                GestioneDB.GetPar__IN("@NOMEFILE", nomeFile, SqlDbType.NVarChar, 200), _
                GestioneDB.GetPar__IN("@CODPOSTAZIONE", codPostazione, SqlDbType.NChar, 10) _
            }

            Dim myT As SqlClient.SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(myCn, myT, "SP_AGGTAB2016_FILES_DELETE", myCmd)

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(myCn)
        End Try

    End Sub

    ''' <summary>
    ''' The shared result object for ESECUZIONE_AGGIORNAMENTI_PENDENTI. The codes written to result
    ''' are -1000 during the run, -500 when it finishes and -990 when it fails.
    ''' </summary>
    Public NotInheritable Class ESECUZIONE_AGGIORNAMENTI_PENDENTI_THREADED_PAR
        Public result As Integer
        Public exept As Exception
    End Class

    ''' <summary>
    ''' Matches the Win32 LASTINPUTINFO layout, with both fields marshalled as 32-bit unsigned
    ''' values. By the Win32 rule, cbSize must hold the structure's size before it is passed to
    ''' GetLastInputInfo.
    ''' </summary>
    Public Structure LASTINPUTINFO
        <MarshalAs(UnmanagedType.U4)> Public cbSize As Integer
        <MarshalAs(UnmanagedType.U4)> Public dwTime As Integer
    End Structure

    ''' <summary>
    ''' The values are zero-based button positions, one less than the number in the name, so
    ''' Pulsante_05 is 4. Together with StatiPanDin they form the two keys of the form's
    ''' dynamic-panel indexer.
    ''' </summary>
    Public Enum PulsantiPanDin As Integer
        Pulsante_01 = 0
        Pulsante_02 = 1
        Pulsante_03 = 2
        Pulsante_04 = 3
        Pulsante_05 = 4
        Pulsante_06 = 5
        Pulsante_07 = 6
        Pulsante_08 = 7
        Pulsante_09 = 8
        Pulsante_10 = 9
        Pulsante_11 = 10
        Pulsante_12 = 11
        Pulsante_13 = 12
        Pulsante_14 = 13
    End Enum

    ''' <summary>
    ''' DISATTIVO (0) is the state passed to ImpostaPannelloDinamico to switch off the dynamic panel
    ''' before some screens open. The other values select a panel page and serve as the first key of
    ''' the indexer.
    ''' </summary>
    Public Enum StatiPanDin As Integer
        DISATTIVO = 0
        ANAGRAFICHE = 1
        ARTICOLI = 2
        PERSONE = 3
        ANAGRAFICHESECONDARIE = 4
        EDICOLA = 5
        MAPPE = 6
        SETTAGGI = 7
        DOCUMENTI = 8
        STAMPE = 9
        VENDITA = 10
        RISTORANTE = 11
    End Enum

End Class
