' Database helpers for the console control, covering map objects, planning data, commitments
' (IMPEGNI) and their links to accounts. Every method follows the same path: it opens a fresh
' SqlConnection from GestioneDB.CNS, builds a SqlParameter array, and runs one named stored
' procedure through a GestioneDB helper with no caller transaction. It then always releases the
' connection through GestioneDB.KillConn in Finally. The methods share no state apart from the
' connection string and the _VG_errRoot/_VG_errMode values used for error reporting, and no call
' order is enforced between them. Exceptions never propagate: they are traced, shown through
' Msg.Err, and the function returns a fallback value such as -1, an empty string, False or the
' table as filled so far.
Imports Retail.Tools
Imports System.Data.SqlClient
Imports System.Net.Sockets

Partial Public Class Z130_EXCELSIOR_Console
    Inherits System.Windows.Forms.UserControl


#Region "FUNZIONI"

    ''' <summary>
    ''' Loads the map rows for id_map between dal and al, passing today as a separate parameter,
    ''' into a table named "MAPPA". id_map is an Integer here but is sent as SmallInt, so callers
    ''' must keep it within -32768..32767.
    ''' </summary>
    Private Function MAPPA_GET_DT(ByVal id_map As Integer, ByVal dal As DateTime, ByVal al As DateTime, ByVal today As DateTime) As DataTable
        Dim dt As New DataTable("MAPPA")

        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            ' A VB array bound of 3 gives four slots, 0 to 3, one for each procedure parameter.
            Dim par(3) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@ID_MAP", id_map, SqlDbType.SmallInt)
            par(1) = GestioneDB.GetPar__IN("@DAL", dal, SqlDbType.DateTime)
            par(2) = GestioneDB.GetPar__IN("@AL", al, SqlDbType.DateTime)
            par(3) = GestioneDB.GetPar__IN("@TODAY", today, SqlDbType.DateTime)
            ' No transaction is started in this method; sTrans is handed to the helper as Nothing.
            Dim sTrans As SqlTransaction = Nothing
            GestioneDB.FillDataTableBySPInTransazione(cn, sTrans, "Z5_EXCELSIOR_MAP_SELECT_BY_DAL_AL", par, dt)

        Catch ex As Exception
            ' Errors from Open or from the procedure are reported here, and execution still
            ' reaches the Return below.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            ' This runs in Finally, so the connection is released even when Open itself failed or
            ' the procedure threw.
            GestioneDB.KillConn(cn)
        End Try

        ' Callers always get a DataTable, never Nothing. After a failure it holds whatever was
        ' loaded before the exception, often no rows.
        Return dt
    End Function
    ''' <summary>
    ''' Loads planning rows for one object, starting at dal and covering mesi as sent to the
    ''' procedure. mesi is a Byte, so its 0..255 range matches the TinyInt parameter exactly.
    ''' </summary>
    Private Function PLANNING_GET_DT(ByVal id_obj As String, ByVal dal As DateTime, ByVal mesi As Byte, ByVal today As DateTime) As DataTable
        Dim dt As New DataTable("PLANNING")

        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            Dim par(3) As SqlParameter
            ' id_obj is declared as NVarChar with length 50, the same shape used for object ids in
            ' the MAPPA_* calls below.
            par(0) = GestioneDB.GetPar__IN("@ID_OBJ", id_obj, SqlDbType.NVarChar, 50)
            par(1) = GestioneDB.GetPar__IN("@DAL", dal, SqlDbType.DateTime)
            par(2) = GestioneDB.GetPar__IN("@MESI", mesi, SqlDbType.TinyInt)
            par(3) = GestioneDB.GetPar__IN("@TODAY", today, SqlDbType.DateTime)
            Dim sTrans As SqlTransaction = Nothing
            GestioneDB.FillDataTableBySPInTransazione(cn, sTrans, "Z5_EXCELSIOR_PLANNING_SELECT_BY_DAL_AL", par, dt)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return dt
    End Function
    ''' <summary>
    ''' Unlike PLANNING_GET_DT, this takes no object id, only dal and today. It returns a table with
    ''' the same name "PLANNING" from a different procedure.
    ''' </summary>
    Private Function PLANNING_GENERAL_GET_DT(ByVal dal As DateTime, ByVal today As DateTime) As DataTable
        Dim dt As New DataTable("PLANNING")

        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            Dim par(1) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@DAL", dal, SqlDbType.DateTime)
            par(1) = GestioneDB.GetPar__IN("@TODAY", today, SqlDbType.DateTime)
            Dim sTrans As SqlTransaction = Nothing
            GestioneDB.FillDataTableBySPInTransazione(cn, sTrans, "Z5_EXCELSIOR_PLANNING_SELECT_GENERAL", par, dt)

        Catch ex As Exception
            ' As in the other readers, a failure leaves the returned table without the procedure's
            ' rows instead of raising.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return dt
    End Function
    ''' <summary>
    ''' Writes every row of dataTableToInsert into destinationTable with SqlBulkCopy on its own
    ''' connection, without a stored procedure. colNumber must not exceed the source table's column
    ''' count, because each index in 0..colNumber-1 is mapped by ordinal.
    ''' </summary>
    Private Sub MAPPA_INSERT_BULK(ByVal dataTableToInsert As DataTable, ByVal colNumber As Integer, ByVal destinationTable As String)
        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            ' Source column i is mapped to destination column i+1, so destination column 0 never
            ' receives data. For example, colNumber = 3 maps 0→1, 1→2 and 2→3. With colNumber = 0
            ' no mappings are added, and SqlBulkCopy then falls back to matching all columns by
            ' position. The Using block disposes the bulk copier before Finally kills the
            ' connection.
            Using sbc As New System.Data.SqlClient.SqlBulkCopy(cn)
                ' Set mappatura tra colonne e 
                For i = 0 To colNumber - 1
                    sbc.ColumnMappings.Add(i, i + 1) ' colonna 0 --> colonna 1 SQL e cosi via
                Next

                ' setto tabella di destinazione
                sbc.DestinationTableName = destinationTable

                ' INSERIMENTO 
                sbc.WriteToServer(dataTableToInsert)
            End Using

        Catch ex As Exception
            ' A failed bulk write is only reported; the caller gets no return value or exception
            ' to detect it.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub
    ''' <summary>
    ''' Calls the map fix-up procedure for one map with a prefix sent as fixed-length NChar(3) and
    ''' the noText flag as a bit. The method returns nothing, so its effect is visible only by
    ''' reloading through MAPPA_GET_DT.
    ''' </summary>
    Private Sub MAPPA_FIX_ID_OBJ(ByVal id_map As Int16, ByVal id_obj_PREFX As String, ByVal noText As Boolean)
        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            Dim par(2) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@ID_MAP", id_map, SqlDbType.SmallInt)
            par(1) = GestioneDB.GetPar__IN("@ID_OBJ_prefx", id_obj_PREFX, SqlDbType.NChar, 3)
            par(2) = GestioneDB.GetPar__IN("@noText", noText, SqlDbType.Bit)
            Dim sTrans As SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(cn, sTrans, "Z5_EXCELSIOR_MAP_FIX_ID_OBJ", par)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub
    ''' <summary>
    ''' Removes a single object, identified by map and object id, through the map delete procedure.
    ''' </summary>
    Private Sub MAPPA_DELETE_OBJ(ByVal id_map As Int16, ByVal id_obj As String)
        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            Dim par(1) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@ID_MAP", id_map, SqlDbType.SmallInt)
            par(1) = GestioneDB.GetPar__IN("@ID_OBJ", id_obj, SqlDbType.NVarChar, 50)
            Dim sTrans As SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(cn, sTrans, "Z5_EXCELSIOR_MAP_DELETE", par)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub
    ''' <summary>
    ''' Takes only the map id, so the procedure it calls acts on the whole map rather than one
    ''' object, unlike MAPPA_DELETE_OBJ.
    ''' </summary>
    Private Sub MAPPA_FIX_DELETE_OBJ(ByVal id_map As Int16)
        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            Dim par(0) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@ID_MAP", id_map, SqlDbType.SmallInt)
            Dim sTrans As SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(cn, sTrans, "Z5_EXCELSIOR_MAP_DELETE_FAST", par)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub
    ''' <summary>
    ''' Sends new coordinates for one object. Int16 arguments guarantee the values already fit the
    ''' SmallInt parameters.
    ''' </summary>
    Private Sub MAPPA_MOVE_OBJ(ByVal id_map As Int16, ByVal id_obj As String, ByVal new_pos_X As Int16, ByVal new_pos_Y As Int16)
        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            Dim par(3) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@ID_MAP", id_map, SqlDbType.SmallInt)
            par(1) = GestioneDB.GetPar__IN("@ID_OBJ", id_obj, SqlDbType.NVarChar, 50)
            par(2) = GestioneDB.GetPar__IN("@NEW_POS_X", new_pos_X, SqlDbType.SmallInt)
            par(3) = GestioneDB.GetPar__IN("@NEW_POS_Y", new_pos_Y, SqlDbType.SmallInt)
            Dim sTrans As SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(cn, sTrans, "Z5_EXCELSIOR_MAP_MOVE", par)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub
    Private Function MAPPA_CHANGE_OBJ(ByVal id_map As Int16, ByVal id_obj As String, ByVal id_obj_type_new As Int16) As Integer
        Dim result As Integer = -1

        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            Dim par(3) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@ID_MAP", id_map, SqlDbType.SmallInt)
            par(1) = GestioneDB.GetPar__IN("@ID_OBJ", id_obj, SqlDbType.NVarChar, 50)
            par(2) = GestioneDB.GetPar__IN("@ID_OBJ_TYPE_NEW", id_obj_type_new, SqlDbType.SmallInt)
            ' The output parameter is seeded with -1, matching the local default.
            par(3) = GestioneDB.GetPar_OUT("@RESULT", -1, SqlDbType.SmallInt)
            Dim sTrans As SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(cn, sTrans, "Z5_EXCELSIOR_MAP_CHANGE_OBJECT", par)

            ' The output value is read only after the procedure has run. If the database leaves it
            ' NULL, CInt on DBNull throws InvalidCastException, and the Catch turns that into -1.
            result = CInt(par(3).Value)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
            result = -1
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Reads a single code from an output parameter and returns it, or an empty string on any
    ''' failure.
    ''' </summary>
    Private Function IMPEGNI_GET_CODE_CLIENTE_GENERICO() As String
        Dim code As String = ""

        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            Dim par(0) As SqlParameter
            par(0) = GestioneDB.GetPar_OUT("@CODE", "", SqlDbType.NVarChar, 50)
            Dim sTrans As SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(cn, sTrans, "Z5_EXCELSIOR_IMPEGNI_GET_CODE_CLIENTE_GENERICO", par)

            ' If the output comes back as DBNull, CStr throws InvalidCastException, so a missing
            ' code ends up as "" through the Catch.
            code = CStr(par(0).Value)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
            code = ""
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return code
    End Function
    ''' <summary>
    ''' Blank or whitespace-only IDs return before any connection is made. ID must not be Nothing,
    ''' because Trim is called outside the Try and an exception there would reach the caller.
    ''' </summary>
    Private Sub IMPEGNI_OCCUPA(ByVal ID As String)
        If ID.Trim = "" Then
            Exit Sub
        End If

        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            Dim par(0) As SqlParameter
            ' Commitment ids are sent as NVarChar(16) here and in every other IMPEGNI_* and LINK_*
            ' call.
            par(0) = GestioneDB.GetPar__IN("@ID", ID, SqlDbType.NVarChar, 16)
            Dim sTrans As SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(cn, sTrans, "Z5_EXCELSIOR_IMPEGNI_OCCUPA", par)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub
    ''' <summary>
    ''' Same guard and flow as IMPEGNI_OCCUPA, calling the conclude procedure instead.
    ''' </summary>
    Private Sub IMPEGNI_CONCLUDI(ByVal ID As String)
        If ID.Trim = "" Then
            Exit Sub
        End If

        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            Dim par(0) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@ID", ID, SqlDbType.NVarChar, 16)
            Dim sTrans As SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(cn, sTrans, "Z5_EXCELSIOR_IMPEGNI_CONCLUDI", par)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the paid flag from an output bit. False covers three cases: not paid, a NULL output
    ''' (CBool on DBNull throws and is caught) and any other failure. This method has no blank-ID
    ''' guard, so an empty ID still reaches the database.
    ''' </summary>
    Private Function IMPEGNI_GET_PAGATO(ByVal ID As String) As Boolean
        Dim result As Boolean = False

        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            Dim par(1) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@ID", ID, SqlDbType.NVarChar, 16)
            par(1) = GestioneDB.GetPar_OUT("@PAGATO", False, SqlDbType.Bit)
            Dim sTrans As SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(cn, sTrans, "Z5_EXCELSIOR_IMPEGNI_GET_PAGATO", par)

            result = CBool(par(1).Value)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
            result = False
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return result
    End Function
    ''' <summary>
    ''' The blank check sits inside the Try, so Exit Try still runs Finally and returns -1 without
    ''' opening a connection. For example, "   " returns -1 with no database call. A Nothing
    ''' argument throws inside the Try instead, is reported, and also returns -1.
    ''' </summary>
    Private Function LINK_GET_IDCONTO(ByVal idimpegno As String) As Int32
        Dim idconto As Int32 = -1

        Dim cn As New SqlClient.SqlConnection
        Try
            If idimpegno.Trim = "" Then
                Exit Try
            End If

            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            Dim par(1) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@IDIMPEGNO", idimpegno, SqlDbType.NVarChar, 16)
            par(1) = GestioneDB.GetPar_OUT("@IDCONTO", -1, SqlDbType.Int)
            Dim sTrans As SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(cn, sTrans, "Z5_EXCELSIOR_LINK_IMPEGNI_CONTI_GET_IDCONTO", par)

            idconto = CInt(par(1).Value)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
            idconto = -1
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return idconto
    End Function
    Private Function LINK_INSERT_IDCONTO(ByVal idimpegno As String) As Int32
        Dim oldidconto As Int32 = -1

        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            Dim par(1) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@IDIMPEGNO", idimpegno, SqlDbType.NVarChar, 16)
            par(1) = GestioneDB.GetPar_OUT("@IDCONTO", -1, SqlDbType.Int)
            Dim sTrans As SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(cn, sTrans, "Z5_EXCELSIOR_LINK_IMPEGNI_CONTI_INSERT_IDCONTO", par)

            ' CInt on a DBNull output throws and lands in the Catch, so a NULL output also
            ' produces -1.
            oldidconto = CInt(par(1).Value)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
            oldidconto = -1
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return oldidconto
    End Function
    ''' <summary>
    ''' Resets the commitment–account link for one commitment. A blank id exits before connecting.
    ''' </summary>
    Private Sub LINK_RESET(ByVal idimpegno As String)
        If idimpegno.Trim = "" Then
            Exit Sub
        End If

        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            Dim par(0) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@IDIMPEGNO", idimpegno, SqlDbType.NVarChar, 16)
            Dim sTrans As SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(cn, sTrans, "Z5_EXCELSIOR_LINK_IMPEGNI_CONTI_RESET", par)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub
    Private Sub LINK_SET_PAGATO(ByVal idimpegno As String, ByVal codscontrino As String)
        If idimpegno.Trim = "" Then
            Exit Sub
        End If

        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            Dim par(1) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@ID", idimpegno, SqlDbType.NVarChar, 16)
            par(1) = GestioneDB.GetPar__IN("@CODSCONTRINO", codscontrino, SqlDbType.NVarChar, 16)
            Dim sTrans As SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(cn, sTrans, "Z5_EXCELSIOR_LINK_IMPEGNI_CONTI_SET_PAGATO", par)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub
    ''' <summary>
    ''' Calls a different procedure from LINK_RESET, the object–account RESET_SYNC variant, with the
    ''' same single id parameter and the same blank guard.
    ''' </summary>
    Private Sub LINK_RESET_SYNC(ByVal idimpegno As String)
        If idimpegno.Trim = "" Then
            Exit Sub
        End If

        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            Dim par(0) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@IDIMPEGNO", idimpegno, SqlDbType.NVarChar, 16)
            Dim sTrans As SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(cn, sTrans, "Z5_EXCELSIOR_LINK_IMPEGNI_OGGETTI_CONTI_RESET_SYNC", par)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub
    ''' <summary>
    ''' Looks up a row id from a commitment id plus a commitment-object id, returning -1 on failure
    ''' or a NULL output. Neither id is checked for blanks before the call.
    ''' </summary>
    Private Function LINK_GET_IDRIGA(ByVal idimpegno As String, ByVal idimpegnooggetto As String) As Int32
        Dim idriga As Int32 = -1

        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            Dim par(2) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@IDIMPEGNO", idimpegno, SqlDbType.NVarChar, 16)
            par(1) = GestioneDB.GetPar__IN("@IDIMPEGNOOGGETTO", idimpegnooggetto, SqlDbType.NVarChar, 16)
            par(2) = GestioneDB.GetPar_OUT("@IDRIGA", -1, SqlDbType.Int)
            Dim sTrans As SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(cn, sTrans, "Z5_EXCELSIOR_LINK_IMPEGNI_OGGETTI_CONTI_GET_IDRIGA", par)

            ' Index 2 is the output slot, so the two input parameters come first and the read must
            ' stay in step with the array order.
            idriga = CInt(par(2).Value)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
            idriga = -1
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return idriga
    End Function

#End Region

End Class
