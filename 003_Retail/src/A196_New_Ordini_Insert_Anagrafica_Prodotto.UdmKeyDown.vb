' When Enter is pressed in either unit grid, the selected row's ID and VALORE go into the matching
' field and combo, focus moves on, and the grid is hidden with TABELLAUNITA emptied.
Partial Public Class A196_New_Ordini_Insert_Anagrafica_Prodotto
    Inherits System.Windows.Forms.Form

    Private Sub _dgv_UDM_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _dgv_unita.KeyDown, _dgv_unita2.KeyDown

        Dim dgv As DataGridView = Nothing
        Try
            If e.KeyData = Keys.Enter Then
                dgv = sender
                If dgv.Name = "_dgv_unita" Then
                    _uma = dgv("ID", dgv.CurrentCell.RowIndex).Value
                    _cmb_uma.Text = dgv("VALORE", dgv.CurrentCell.RowIndex).Value
                Else
                    _umr = dgv("ID", dgv.CurrentCell.RowIndex).Value
                    _cmb_umr.Text = dgv("VALORE", dgv.CurrentCell.RowIndex).Value
                End If

                Me.SelectNextControl(DirectCast(sender, Control), True, True, False, True)
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' The grid is hidden and the shared table cleared even when reading the row failed,
            ' but only once dgv was set, so other keys leave the list open.
            If e.KeyData = Keys.Enter Then
                If Not (IsNothing(dgv)) Then
                    dgv.Visible = False
                    dgv = Nothing
                    TABELLAUNITA.Rows.Clear()
                End If
            End If
        End Try

    End Sub


End Class
