' Loads two form-level tables for the current supplier code, workstations and excluded categories,
' each by running its own stored procedure over a new connection.
Partial Public Class A191_New_Ordini_Operazioni
    Inherits System.Windows.Forms.Form

#Region "Importazione carrello"

    Private Sub riempiGrigliaPostazioniItSelf()

        Dim Conn As New SqlClient.SqlConnection

        Try

            ' The table is emptied before the connection opens, so if opening or the query fails
            ' it is left empty rather than holding earlier rows.
            _TABELLAPOSTAZIONIITSELF.Rows.Clear()
            Conn.ConnectionString = GestioneDB.CNS(0)
            Conn.Open()

            Dim par(0) As SqlClient.SqlParameter
            par(0) = GestioneDB.GetPar__IN("@CODFORNITORE", _codFornitore, SqlDbType.NChar, 16)
            ' Nothing is passed as the transaction, so the fill runs on the connection alone.
            GestioneDB.FillDataTableBySPInTransazione(Conn, Nothing, "SP_NEW_ORDINI_SELECT_IMPO_FOR_GENERAZIONE_POSTAZIONI", par, _TABELLAPOSTAZIONIITSELF)

        Catch ex As Exception
            ' The error is reported through Msg.Err and not rethrown, so the caller carries on
            ' with whatever rows were loaded.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(Conn)
        End Try

    End Sub

    Private Sub riempiGrigliaCategorieEscluse()

        Dim Conn As New SqlClient.SqlConnection

        Try

            _TABELLACATESCLUSE.Rows.Clear()
            Conn.ConnectionString = GestioneDB.CNS(0)
            Conn.Open()

            Dim par(0) As SqlClient.SqlParameter
            par(0) = GestioneDB.GetPar__IN("@CODFORNITORE", _codFornitore, SqlDbType.NChar, 16)
            GestioneDB.FillDataTableBySPInTransazione(Conn, Nothing, "SP_NEW_ORDINI_SELECT_IMPO_FOR_GENERAZIONE_CATEGORIE", par, _TABELLACATESCLUSE)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Runs whether or not Open succeeded, so the connection is released on every path.
            GestioneDB.KillConn(Conn)
        End Try

    End Sub

#End Region

End Class
