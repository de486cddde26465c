' Runs the SP_ALIQUOTE_SELECT stored procedure on its own connection from GestioneDB.CNS and
' returns its rows in a new DataTable.
Imports System.Threading.Thread

Partial Public Class A130_Documentistica
    Inherits System.Windows.Forms.Form


#Region "Enum"

    Private Enum ModalityDocumentistica
        InsertDocument = 0
        InsertContatore = 1
        SelectProgId = 2
        SelectNumDoc = 3
    End Enum

#End Region

#Region "Generali"

#Region "GeneraliDocumentistica"

    Private Function ListaAliquote() As DataTable

        Dim dt As DataTable = Nothing

        Try

            dt = New DataTable("T")

            ' Using closes the connection even when the fill throws.
            Using conn As New SqlClient.SqlConnection(GestioneDB.CNS)

                conn.Open()
                GestioneDB.FillDataTableBySPInTransazione(conn, Nothing, "SP_ALIQUOTE_SELECT", Nothing, dt)

            End Using

        Catch ex As Exception

            ' Clear drops any rows already filled, so after an error the caller gets an empty
            ' table, never Nothing.
            dt.Clear()
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

        Return dt

    End Function

#End Region

#End Region


End Class
