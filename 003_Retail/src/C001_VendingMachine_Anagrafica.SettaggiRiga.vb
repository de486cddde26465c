' Handles the settings rows of the vending-machine kind chosen by _tipo. One helper checks that
' the grid for that kind has no empty cells. Two helpers call stored procedures to delete or add a
' row and take the @esito output as their result. The last rebuilds the shared list
' _VG_VENDING_MACHINES_LISTA.
Imports System.Data.SqlClient

Partial Public Class C001_VendingMachine_Anagrafica
    Inherits System.Windows.Forms.Form

#Region "Methods"

#Region "private"

    Private Function settaggiEsatti() As Boolean
        Try
            'controllo che tutti i campi siano compilati
            Dim dgv As New DataGridView
            ' A _tipo from 1 to 5 picks the grid. Any other value keeps the new empty grid, which
            ' has no rows, so the check returns True.
            Select Case _tipo
                Case 1
                    dgv = _dgvLSRV
                Case 2
                    dgv = _dgvEVX
                Case 3
                    dgv = _dgvAM
                Case 4
                    dgv = _dgvTecnoD
                Case 5
                    dgv = _dgvAutoMatika
            End Select
            For Each riga As DataGridViewRow In dgv.Rows
                For Each cella As DataGridViewCell In riga.Cells
                    If IsNothingOrIsDBNull(cella.Value) Then
                        Return False
                    Else
                        ' Values are trimmed, so a cell holding only spaces counts as empty.
                        If Trim(cella.Value) = String.Empty Then
                            Return False
                        End If
                    End If
                Next
            Next
            Return True
        Catch ex As Exception
            ' Any error while scanning is logged, and the grid is treated as incomplete.
            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Return False
        End Try
    End Function
    Private Function deleteRiga(ByVal id As Integer) As Boolean
        deleteRiga = False
        Try
            Using cn As New SqlConnection(CNS)
                cn.Open()

                Dim myPar(2) As SqlParameter
                myPar(0) = GetPar__IN("@idRiga", id)
                myPar(1) = GetPar__IN("@tipo", _tipo, SqlDbType.TinyInt)
                myPar(2) = GetPar_OUT("@esito", False)
                EseguiSPInTransazione(cn, Nothing, "SP_VENDING_MACHINES_SETTINGS_DELETE_RIGA", myPar)
                ' A False @esito is turned into an exception, so the user sees the message and the
                ' function still returns False.
                deleteRiga = myPar(2).Value
                If Not deleteRiga Then
                    Throw New Exception("Errore nell'eliminazione del settaggio")
                End If
            End Using
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Function
    Private Function inserisciRiga() As Boolean
        Dim _cn As New SqlConnection
        inserisciRiga = False
        Try
            With _cn
                .ConnectionString = CNS
                .Open()
            End With

            Dim myPar(1) As SqlParameter
            myPar(0) = GetPar__IN("@tipo", _tipo, SqlDbType.TinyInt)
            myPar(1) = GetPar_OUT("@esito", False)
            EseguiSPInTransazione(_cn, Nothing, "SP_VENDING_MACHINES_SETTINGS_INSERT_RIGA", myPar)
            ' Same rule as for deletion: the procedure's @esito alone decides success.
            inserisciRiga = myPar(1).Value
            If Not inserisciRiga Then
                Throw New Exception("Errore nell'inserimento del settaggio")
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            ' Runs whether the insert succeeds or fails.
            KillConn(_cn)
        End Try
    End Function
    Private Sub aggiornaSettaggi()
        Try
            ' Cleared first, so if loading fails the global stays Nothing instead of keeping the
            ' old list.
            _VG_VENDING_MACHINES_LISTA = Nothing
            Dim lista As New listsOFVendingMachine
            lista.CaricalistaSettaggi()
            _VG_VENDING_MACHINES_LISTA = lista
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

#End Region

#End Region

End Class
