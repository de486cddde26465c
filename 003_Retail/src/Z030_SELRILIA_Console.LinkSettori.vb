' Wraps the stored procedures and SQL commands for the LINK tables of impegni, oggetti and conti,
' and loads and saves the settori matrix. Each method opens its own connection from
' GestioneDB.CNS(0), builds its parameters, makes one call and releases the connection, so no
' connection or transaction is shared between calls. Errors are traced through
' GestioneErrori.TraceErr and shown through Msg.Err instead of being rethrown, so callers see only
' the side effect or a fallback return value. The methods read form state from _MATRICE_Settori,
' _ImpegniQueen and AppParameters.Postazione.
Partial Public Class Z030_SELRILIA_Console
    Inherits System.Windows.Forms.UserControl


#Region "Gestione Settori"

#End Region


#Region "LINK e Collegamento SegnoInfinito ABELT"
    Private Sub LINK_RESET(ByVal idimpegno As String)
        ' A blank or whitespace-only id returns before any connection is made, so nothing is
        ' reset.
        If idimpegno.Trim = "" Then Exit Sub
        Dim CNT As New SqlClient.SqlConnection
        Try
            CNT.ConnectionString = GestioneDB.CNS(0)
            CNT.Open()

            Dim p(0) As SqlClient.SqlParameter
            ' The id goes in as NVarChar with size 16, the same declaration every LINK method here
            ' uses for impegno ids.
            p(0) = GestioneDB.GetPar__IN("@IDIMPEGNO", idimpegno, SqlDbType.NVarChar, 16)

            GestioneDB.EseguiSPInTransazione(CNT, Nothing, "Z1_SELRILIA_LINK_IMPEGNI_CONTI_RESET", p, 0)

        Catch ex As Exception
            ' The failure is reported and swallowed, so the caller carries on as if the reset had
            ' run.
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' KillConn runs in Finally, so the connection is released on success and on failure
            ' alike.
            GestioneDB.KillConn(CNT)
        End Try
    End Sub
    ''' <summary>
    ''' Stores codscontrino against the impegno through the SET_PAGATO procedure; as in LINK_RESET,
    ''' a blank idimpegno skips the call.
    ''' </summary>
    Private Sub LINK_SET_PAGATO(ByVal idimpegno As String, ByVal codscontrino As String)
        If idimpegno.Trim = "" Then Exit Sub
        Dim CNT As New SqlClient.SqlConnection
        Try
            CNT.ConnectionString = GestioneDB.CNS(0)
            CNT.Open()

            Dim p(1) As SqlClient.SqlParameter
            ' This procedure takes the impegno id under the name @ID, not @IDIMPEGNO as the other
            ' LINK procedures do.
            p(0) = GestioneDB.GetPar__IN("@ID", idimpegno, SqlDbType.NVarChar, 16)
            p(1) = GestioneDB.GetPar__IN("@CODSCONTRINO", codscontrino, SqlDbType.NVarChar, 16)

            GestioneDB.EseguiSPInTransazione(CNT, Nothing, "Z1_SELRILIA_LINK_IMPEGNI_CONTI_SET_PAGATO", p, 0)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(CNT)
        End Try
    End Sub
    '----------------------------------------------------------------------
    Private Sub LINK_RESET_SYNC(ByVal idimpegno As String)
        ' Same blank-id guard and flow as LINK_RESET, but it calls the RESET_SYNC procedure on the
        ' oggetti-conti link table.
        If idimpegno.Trim = "" Then Exit Sub
        Dim CNT As New SqlClient.SqlConnection
        Try
            CNT.ConnectionString = GestioneDB.CNS(0)
            CNT.Open()

            Dim p(0) As SqlClient.SqlParameter
            p(0) = GestioneDB.GetPar__IN("@IDIMPEGNO", idimpegno, SqlDbType.NVarChar, 16)

            GestioneDB.EseguiSPInTransazione(CNT, Nothing, "Z1_SELRILIA_LINK_IMPEGNI_OGGETTI_CONTI_RESET_SYNC", p, 0)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(CNT)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the IDRIGA linked to an impegno and oggetto pair, or -1 when the call fails.
    ''' </summary>
    Private Function LINK_GET_IDRIGA(ByVal idimpegno As String, ByVal idimpegnooggetto As String) As Integer
        LINK_GET_IDRIGA = -1
        Dim CNT As New SqlClient.SqlConnection
        Try
            CNT.ConnectionString = GestioneDB.CNS(0)
            CNT.Open()

            Dim p(2) As SqlClient.SqlParameter
            p(0) = GestioneDB.GetPar__IN("@IDIMPEGNO", idimpegno, SqlDbType.NVarChar, 16)
            p(1) = GestioneDB.GetPar__IN("@IDIMPEGNOOGGETTO", idimpegnooggetto, SqlDbType.NVarChar, 16)
            ' The output parameter starts at -1 and is filled by the procedure.
            p(2) = GestioneDB.GetPar_OUT("@IDRIGA", -1, SqlDbType.Int, 0)
            GestioneDB.EseguiSPInTransazione(CNT, Nothing, "Z1_SELRILIA_LINK_IMPEGNI_OGGETTI_CONTI_GET_IDRIGA", p, 0)
            ' The value is read only after the procedure has run; if it comes back as DBNull, CInt
            ' throws and the Catch below turns the result into -1.
            LINK_GET_IDRIGA = CInt(p(2).Value)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            ' Resetting here makes sure a failure part way through never returns a value set
            ' earlier.
            LINK_GET_IDRIGA = -1
        Finally
            GestioneDB.KillConn(CNT)
        End Try
    End Function
    ''' <summary>
    ''' Unlike the reset methods, this one has no blank-id guard, so every call reaches the
    ''' procedure.
    ''' </summary>
    Private Sub LINK_INSERT_IDRIGA(ByVal idimpegno As String, ByVal idimpegnooggetto As String, ByVal idriga As Integer)
        Dim CNT As New SqlClient.SqlConnection
        Try
            CNT.ConnectionString = GestioneDB.CNS(0)
            CNT.Open()

            Dim p(2) As SqlClient.SqlParameter
            p(0) = GestioneDB.GetPar__IN("@IDIMPEGNO", idimpegno, SqlDbType.NVarChar, 16)
            p(1) = GestioneDB.GetPar__IN("@IDIMPEGNOOGGETTO", idimpegnooggetto, SqlDbType.NVarChar, 16)
            p(2) = GestioneDB.GetPar__IN("@IDRIGA", idriga, SqlDbType.Int, 0)
            GestioneDB.EseguiSPInTransazione(CNT, Nothing, "Z1_SELRILIA_LINK_IMPEGNI_OGGETTI_CONTI_INSERT_IDRIGA", p, 0)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(CNT)
        End Try
    End Sub
    ''' <summary>
    ''' Takes the same three parameters as LINK_INSERT_IDRIGA but calls the SET_SYNC_IDRIGA
    ''' procedure.
    ''' </summary>
    Private Sub LINK_SET_SYNC_IDRIGA(ByVal idimpegno As String, ByVal idimpegnooggetto As String, ByVal idriga As Integer)
        Dim CNT As New SqlClient.SqlConnection
        Try
            CNT.ConnectionString = GestioneDB.CNS(0)
            CNT.Open()

            Dim p(2) As SqlClient.SqlParameter
            p(0) = GestioneDB.GetPar__IN("@IDIMPEGNO", idimpegno, SqlDbType.NVarChar, 16)
            p(1) = GestioneDB.GetPar__IN("@IDIMPEGNOOGGETTO", idimpegnooggetto, SqlDbType.NVarChar, 16)
            p(2) = GestioneDB.GetPar__IN("@IDRIGA", idriga, SqlDbType.Int, 0)
            GestioneDB.EseguiSPInTransazione(CNT, Nothing, "Z1_SELRILIA_LINK_IMPEGNI_OGGETTI_CONTI_SET_SYNC_IDRIGA", p, 0)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(CNT)
        End Try
    End Sub
    '----------------------------------------------------------------------
    Private Sub LINK_DELETE_UNSYNC(idconto As Integer, ByVal idimpegno As String)
        ' Deletes unsynced links for one conto and impegno, scoped to this workstation through the
        ' postazione code.
        Dim CNT As New SqlClient.SqlConnection
        Try
            CNT.ConnectionString = GestioneDB.CNS(0)
            CNT.Open()

            Dim p(2) As SqlClient.SqlParameter
            p(0) = GestioneDB.GetPar__IN("@IDCONTO", idconto, SqlDbType.Int, 0)
            p(1) = GestioneDB.GetPar__IN("@IDIMPEGNO", idimpegno, SqlDbType.NVarChar, 16)
            ' The workstation code is sent as NChar of size 10, taken from
            ' AppParameters.Postazione and not from a parameter.
            p(2) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            GestioneDB.EseguiSPInTransazione(CNT, Nothing, "Z1_SELRILIA_LINK_IMPEGNI_OGGETTI_CONTI_DELETE_UNSYNC", p, 0)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(CNT)
        End Try
    End Sub

#End Region


#Region "GESTIONE DEI SETTORI"
    Private Function SETTORI_GET_DT() As DataTable
        ' The table is created before the Try, so a failed load still returns a DataTable object,
        ' which may be empty.
        SETTORI_GET_DT = New DataTable("SETTORI")
        Dim CNT As New SqlClient.SqlConnection

        Try
            CNT.ConnectionString = GestioneDB.CNS(0)
            CNT.Open()

            GestioneDB.FillDataTableBySPInTransazione(CNT, Nothing, "Z1_SELRILIA_SETTORI_SELECT", Nothing, SETTORI_GET_DT)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(CNT)
        End Try
    End Function

    ''' <summary>
    ''' Rewrites Z1_SELRILIA_SETTORI from _MATRICE_Settori as 40 rows of three unnamed columns,
    ''' matched by position.
    ''' </summary>
    Private Sub SETTORI_SAVE_MATRIX()
        Try
            Dim DTx_IMPEGNO As New DataTable
            Dim i As Int32

            ' The three columns hold 0, the index and the matrix value; the 3 passed to
            ' INSERT_BULK below equals this column count.
            For i = 1 To 3
                DTx_IMPEGNO.Columns.Add(New DataColumn)
            Next

            If Not IsNothing(_MATRICE_Settori) Then
                ' Indexes 0 to 39 are read, so the matrix must have at least 40 elements or the
                ' indexing throws and the save is reported as an error before any SQL runs.
                For Q As Int32 = 0 To 39
                    Dim NewRow As DataRow = DTx_IMPEGNO.NewRow
                    ' For Q = 5, the row added is (0, 5, _MATRICE_Settori(5)).
                    DTx_IMPEGNO.Rows.Add(0, Q, _MATRICE_Settori(Q))
                Next
            End If

            Dim NT As String = "Z1_SELRILIA_SETTORI"
            Using CNT As New SqlClient.SqlConnection(GestioneDB.CNS(0))

                CNT.Open()
                ' The truncate and the bulk insert run in one transaction, so if the insert fails
                ' the table keeps the sectors saved before. When the matrix is Nothing, the table
                ' is emptied and nothing is inserted.
                Using TRN As SqlClient.SqlTransaction = CNT.BeginTransaction()
                    GestioneDB.ExecCMD(CNT, TRN, "TRUNCATE TABLE " & NT & ";", 0)
                    GestioneDB.INSERT_BULK(CNT, DTx_IMPEGNO, 3, NT, TRN)
                    TRN.Commit()
                End Using

                CNT.Close()
            End Using

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Returns -1 for a blank workstation code or on failure; otherwise it returns whatever
    ''' ExecCMDScalar puts in ScalarResult, converted by CInt.
    ''' </summary>
    Private Function SELEZIONE_SINCRONIZZATA_RESET(ByVal codicePostazione As String) As Integer
        SELEZIONE_SINCRONIZZATA_RESET = -1
        Dim CNT As New SqlClient.SqlConnection
        Try
            If codicePostazione.Trim = "" Then Exit Function
            CNT.ConnectionString = GestioneDB.CNS(0)
            CNT.Open()
            ' Quotes are doubled so the code stays inside the SQL literal; for example O'A becomes
            ' O''A.
            Dim codiceSql As String = codicePostazione.Replace("'", "''")
            ' Both deletes run in one batch and remove the rows whose AUX equals this workstation
            ' code from the impegni table and the oggetti table.
            Dim CMD As String = "DELETE FROM Z1_SELRILIA_IMPEGNI WHERE AUX = '" & codiceSql & "';" &
                                "DELETE FROM Z1_SELRILIA_IMPEGNI_OGGETTI WHERE AUX = '" & codiceSql & "';"
            Dim ScalarResult As Object = Nothing
            GestioneDB.ExecCMDScalar(CNT, Nothing, CMD, ScalarResult)
            ' CInt of Nothing gives 0 in Visual Basic, so a batch that returns no scalar yields 0
            ' and not -1.
            SELEZIONE_SINCRONIZZATA_RESET = CInt(ScalarResult)
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            SELEZIONE_SINCRONIZZATA_RESET = -1
        Finally
            GestioneDB.KillConn(CNT)
        End Try
    End Function

    ''' <summary>
    ''' Returns the trimmed ID of _ImpegniQueen, or an empty string when it is Nothing or reading ID
    ''' throws.
    ''' </summary>
    Private Function GETIDIMPEGNOCORRENTE() As String
        GETIDIMPEGNOCORRENTE = ""
        Try
            If Not IsNothing(_ImpegniQueen) Then
                GETIDIMPEGNOCORRENTE = _ImpegniQueen.ID.Trim
            End If
        Catch ex As Exception
            GETIDIMPEGNOCORRENTE = ""
        End Try
    End Function


End Class
