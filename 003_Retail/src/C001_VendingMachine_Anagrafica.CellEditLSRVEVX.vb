' Handles cell editing in the vending machine settings grids of this form, and opens mini-grid
' pickers on clicks in code columns. For LSRV, EVX and AM, CellBeginEdit saves the row's editable
' values into form fields and raises a per-grid _editRiga flag. CellEndEdit compares the row
' against that saved copy and, when it changed, calls a stored procedure through an aggiornaRiga
' function. Its Finally then writes the saved copy back into the cells and clears the flag. The
' update functions replace the saved copy with the new values only when the procedure reports
' success, so a change is kept only after a successful save. Row deletion on LSRV and EVX goes
' through deleteRiga from either the button column's click or Enter on that column, followed by a
' grid refresh.
Imports System.Data.SqlClient


Partial Public Class C001_VendingMachine_Anagrafica
    Inherits Form

#Region "Variabili"

#End Region

#Region "Griglie"

    ''' <summary>
    ''' Serves five grids. It first hides the client, operator and station mini-grids. It then opens
    ''' the picker that matches the current cell's column through gestioneMiniGriglie, unless the
    ''' click is on a header, on a button column, or on a grid whose row is being edited.
    ''' </summary>
    Private Sub _dgv_griglie_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles _dgvLSRV.CellMouseUp, _dgvEVX.CellMouseUp, _dgvAM.CellMouseUp, _dgvTecnoD.CellMouseUp, _dgvAutoMatika.CellMouseUp
        Dim dgv As DataGridView

        _dgv_clienti.Visible = False
        _dgv_operatori.Visible = False
        _dgv_postazioni.Visible = False

        Try
            dgv = CType(sender, DataGridView)

            ' Dispatch is by control Name with no Case Else, so a grid whose Name matches no case
            ' does nothing here.
            Select Case dgv.Name
                Case "_dgvLSRV"
                    ' The column is taken from the grid's CurrentCell, not from e.ColumnIndex. Of
                    ' the grids here, only this one also has the IDTOUCH picker and also rejects
                    ' ColumnIndex -1.
                    If e.RowIndex = -1 OrElse e.ColumnIndex = -1 OrElse TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewButtonColumn OrElse _editRigaLSRV Then Exit Sub
                    Select Case dgv.Columns(dgv.CurrentCell.ColumnIndex).DataPropertyName
                        Case "COD_CLIENTE"
                            gestioneMiniGriglie(dgv, _dgv_clienti)
                        Case "COD_OPERATORE"
                            gestioneMiniGriglie(dgv, _dgv_operatori)
                        Case "COD_POSTAZIONE"
                            gestioneMiniGriglie(dgv, _dgv_postazioni)
                        Case "IDTOUCH"
                            gestioneMiniGriglie(dgv, _dgv_IdTouch)
                    End Select

                Case "_dgvEVX"
                    ' While _editRigaEVX is True (set by CellbeginEditEVX, cleared by
                    ' CellEndEditEVX), clicks on this grid open no picker.
                    If TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewButtonColumn Or e.RowIndex = -1 Or _editRigaEVX Then Exit Sub
                    Select Case dgv.Columns(dgv.CurrentCell.ColumnIndex).DataPropertyName
                        Case "COD_CLIENTE"
                            gestioneMiniGriglie(dgv, _dgv_clienti)
                        Case "COD_OPERATORE"
                            gestioneMiniGriglie(dgv, _dgv_operatori)
                        Case "COD_POSTAZIONE"
                            gestioneMiniGriglie(dgv, _dgv_postazioni)
                    End Select

                Case "_dgvAM"
                    If TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewButtonColumn Or e.RowIndex = -1 Or _editRigaAM Then Exit Sub
                    Select Case dgv.Columns(dgv.CurrentCell.ColumnIndex).DataPropertyName
                        Case "COD_CLIENTE"
                            gestioneMiniGriglie(dgv, _dgv_clienti)
                        Case "COD_OPERATORE"
                            gestioneMiniGriglie(dgv, _dgv_operatori)
                        Case "COD_POSTAZIONE"
                            gestioneMiniGriglie(dgv, _dgv_postazioni)
                    End Select

                Case "_dgvTecnoD"
                    If TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewButtonColumn Or e.RowIndex = -1 Or _editRigaTECNOD Then Exit Sub
                    Select Case dgv.Columns(dgv.CurrentCell.ColumnIndex).DataPropertyName
                        Case "COD_CLIENTE"
                            gestioneMiniGriglie(dgv, _dgv_clienti)
                        Case "COD_OPERATORE"
                            gestioneMiniGriglie(dgv, _dgv_operatori)
                        Case "COD_POSTAZIONE"
                            gestioneMiniGriglie(dgv, _dgv_postazioni)
                    End Select

                Case "_dgvAutoMatika"
                    ' This grid is gated by _editRigaAM, the same flag that CellbeginEditAM and
                    ' CellEndEditAM drive for _dgvAM.
                    If TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewButtonColumn Or e.RowIndex = -1 Or _editRigaAM Then Exit Sub
                    Select Case dgv.Columns(dgv.CurrentCell.ColumnIndex).DataPropertyName
                        Case "COD_CLIENTE"
                            gestioneMiniGriglie(dgv, _dgv_clienti)
                        Case "COD_OPERATORE"
                            gestioneMiniGriglie(dgv, _dgv_operatori)
                        Case "COD_POSTAZIONE"
                            gestioneMiniGriglie(dgv, _dgv_postazioni)
                    End Select
            End Select

        Catch ex As Exception
            ' Errors are traced through GestioneErrori.TraceErr and shown by Msg.Err rather than
            ' leaving the event handler.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(dgv) Then dgv = Nothing
        End Try
    End Sub

#End Region

#Region "Liaison Server Retail"

    ''' <summary>
    ''' CellEndEditLSRV compares the row against these three fields and restores the cells from
    ''' them, so they must be captured before every edit on this grid.
    ''' </summary>
    Private Sub CellbeginEditLSRV(sender As Object, e As DataGridViewCellCancelEventArgs) Handles _dgvLSRV.CellBeginEdit
        Dim dgv As DataGridView

        Try
            dgv = CType(sender, DataGridView)

            ' While this flag is up, _dgv_griglie_CellMouseUp ignores clicks on this grid;
            ' CellEndEditLSRV clears it.
            _editRigaLSRV = True
            'ip e porta e mail prima della modifica
            _ip = Convert.ToString(dgv.Item("URL_REFERENCE", e.RowIndex).Value)
            ' A DBNull port is kept as 0, so an empty GATE_REFERENCE cell gives _porta = 0.
            _porta = If(IsDBNull(dgv.Item("GATE_REFERENCE", e.RowIndex).Value), 0, CInt(dgv.Item("GATE_REFERENCE", e.RowIndex).Value))
            _mail = Convert.ToString(dgv.Item("MDESTINATARIO", e.RowIndex).Value)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(dgv) Then dgv = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Saves the edited row or reverts it. The Finally always rewrites the three cells from _ip,
    ''' _porta and _mail. After a successful aggiornaRigaLSRV those fields hold the new values, so
    ''' the edit stays. After no change, a null cell, a failed save or an exception they still hold
    ''' the snapshot, so the row goes back to its old values.
    ''' </summary>
    Private Sub CellEndEditLSRV(sender As Object, e As DataGridViewCellEventArgs) Handles _dgvLSRV.CellEndEdit
        Dim dgv As DataGridView

        Try
            dgv = CType(sender, DataGridView)
            ' Detached while the method runs so that a CellEndEdit raised meanwhile does not
            ' re-enter it. The Finally attaches it again, so every exit has to pass through this
            ' Try.
            RemoveHandler dgv.CellEndEdit, AddressOf CellEndEditLSRV

            'CONTROLLO SE E' applicabile a questa griglia l'evento
            Select Case dgv.Columns(dgv.CurrentCell.ColumnIndex).DataPropertyName
                ' Only these columns are saved. Any other column leaves through Case Else, and the
                ' Finally then rewrites the three cells with their unchanged snapshot values.
                Case "URL_REFERENCE", "GATE_REFERENCE", "MDESTINATARIO"
                    ' A cleared cell, or a row whose URL, port and mail all equal the snapshot,
                    ' skips the save. And evaluates every comparison, so retyping the original
                    ' mail with the same URL and port exits here and changes nothing.
                    If IsDBNull(dgv.CurrentCell.Value) OrElse (CStr(dgv.Item("URL_REFERENCE", dgv.CurrentCell.RowIndex).Value) = _ip And CInt(dgv.Item("GATE_REFERENCE", dgv.CurrentCell.RowIndex).Value) = _porta And CStr(dgv.Item("MDESTINATARIO", dgv.CurrentCell.RowIndex).Value) = _mail) Then
                        Exit Sub
                    End If
                Case Else
                    Exit Sub
            End Select

            If _editRigaLSRV Then
                If Not aggiornaRigaLSRV(CInt(dgv.Item("IDRIGA", dgv.CurrentCell.RowIndex).Value), CStr(dgv.Item("URL_REFERENCE", dgv.CurrentCell.RowIndex).Value), CInt(dgv.Item("GATE_REFERENCE", dgv.CurrentCell.RowIndex).Value), CStr(dgv.Item("MDESTINATARIO", dgv.CurrentCell.RowIndex).Value)) Then
                    Exit Sub
                End If
                'Deseleziono tutte le celle
                dgv.ClearSelection()
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally

            dgv.Item("URL_REFERENCE", dgv.CurrentCell.RowIndex).Value = _ip
            dgv.Item("GATE_REFERENCE", dgv.CurrentCell.RowIndex).Value = _porta
            dgv.Item("MDESTINATARIO", dgv.CurrentCell.RowIndex).Value = _mail

            ' Lowering the flag lets _dgv_griglie_CellMouseUp open pickers for this grid again.
            _editRigaLSRV = False

            AddHandler dgv.CellEndEdit, AddressOf CellEndEditLSRV

            If Not IsNothing(dgv) Then dgv = Nothing
        End Try
    End Sub

    Private Sub _dgvLSRV_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles _dgvLSRV.EditingControlShowing

        Try
            ' Only TextBox editors get the key filter.
            If TypeOf _dgvLSRV.EditingControl Is TextBox And e.Control IsNot Nothing Then
                'se è una textbox ci aggancio anche l'evento onKeyPress
                Dim txtBox As TextBox = CType(e.Control, TextBox)
                ' The grid can show the same editing TextBox again. Removing the handler before
                ' adding it keeps exactly one KeyPress subscription on it.
                RemoveHandler txtBox.KeyPress, AddressOf txtBox_KeypressLSRV
                AddHandler txtBox.KeyPress, AddressOf txtBox_KeypressLSRV
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub txtBox_KeypressLSRV(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Try
            ' The column is read on each key press, so this one handler serves every text column.
            ' Only GATE_REFERENCE keys pass through consentiSoloNumeriInteri; other columns accept
            ' any key.
            Select Case _dgvLSRV.Columns(_dgvLSRV.CurrentCell.ColumnIndex).DataPropertyName
                Case "GATE_REFERENCE"
                    consentiSoloNumeriInteri(sender, e, -1, False, False)
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Function aggiornaRigaLSRV(idRiga As Integer, ip As String, porta As Integer, mail As String) As Boolean

        Dim sqlconn As New SqlConnection
        Dim esito As Boolean = False

        Try
            'GESTIONE PARAMETRI OUTPUT
            'Aperto connessione
            sqlconn.ConnectionString = CNS(0)
            sqlconn.Open()

            ' Five parameters at indices 0 to 4; @esito is the only output and is read back after
            ' the call.
            Dim param(4) As SqlParameter
            param(0) = GetPar__IN("@idRiga", idRiga, SqlDbType.Int, 0)
            param(1) = GetPar__IN("@ip", If(ip.StartsWith("http://") OrElse ip.StartsWith("https://"), ip, "http://" + ip), SqlDbType.NVarChar, 1000)
            param(2) = GetPar__IN("@porta", porta, SqlDbType.Int, 0)
            param(3) = GetPar__IN("@mail", mail, SqlDbType.NVarChar, 1000)
            param(4) = GetPar_OUT("@esito", False, SqlDbType.Bit, 0)
            EseguiSPInTransazione(sqlconn, Nothing, "SP_VENDING_MACHINES_SETTINGS_LSRV_UPDATE_RIGA", param, 0)
            ' The output bit set by the procedure alone decides success.
            esito = CBool(param(4).Value)

            If esito Then
                ' The unprefixed ip is stored, matching what the cell shows, so the next
                ' comparison in CellEndEditLSRV sees no change.
                _ip = ip
                _porta = porta
                _mail = mail
            End If

        Catch ex As Exception
            ' The exception goes to the caller. Its Catch reports it, and its Finally restores the
            ' old values, because the snapshot fields were not updated.
            Throw ex
        Finally
            ' KillConn runs on every path, including a failure after Open.
            KillConn(sqlconn)
        End Try

        Return esito

    End Function

    Private Sub _dgvLSRV_KeyDown(sender As Object, e As KeyEventArgs) Handles _dgvLSRV.KeyDown
        Dim dgv As DataGridView

        Try
            dgv = CType(sender, DataGridView)
            ' Enter on the btnElimina column deletes the row whose IDRIGA is in the current row.
            ' SuppressKeyPress stops the grid's own Enter handling, and the grid is reloaded only
            ' when deleteRiga returns True.
            If e.KeyData = Keys.Enter AndAlso dgv.Columns(dgv.CurrentCell.ColumnIndex).DataPropertyName = "btnElimina" Then
                e.SuppressKeyPress = True
                If deleteRiga(CInt(dgv.Item("IDRIGA", dgv.CurrentCell.RowIndex).Value)) Then AggiornaGrigliaLSRV()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(dgv) Then dgv = Nothing
        End Try
    End Sub

    Private Sub _dgvLSRV_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles _dgvLSRV.CellContentClick
        Dim dgv As DataGridView

        Try
            dgv = CType(sender, DataGridView)
            If TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewButtonColumn And e.RowIndex <> -1 Then
                ' The refresh is posted with BeginInvoke, so it runs after this click event
                ' returns rather than while the grid is still raising it.
                If deleteRiga(CInt(dgv.Item("IDRIGA", dgv.CurrentCell.RowIndex).Value)) Then BeginInvoke(New MethodInvoker(AddressOf AggiornaGrigliaLSRV))
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(dgv) Then dgv = Nothing
        End Try
    End Sub

#End Region

#Region "EVX"

    ''' <summary>
    ''' Saves the mail and URIREG that CellEndEditEVX compares against and restores; this grid has
    ''' no port.
    ''' </summary>
    Private Sub CellbeginEditEVX(sender As Object, e As DataGridViewCellCancelEventArgs) Handles _dgvEVX.CellBeginEdit
        Dim dgv As DataGridView

        Try
            dgv = CType(sender, DataGridView)

            _editRigaEVX = True
            'ip e mail prima della modifica
            _mailEVX = Convert.ToString(dgv.Item("MDESTINATARIO", e.RowIndex).Value)
            _ipEVX = Convert.ToString(dgv.Item("URIREG", e.RowIndex).Value)


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(dgv) Then dgv = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Same save-or-revert flow as CellEndEditLSRV, over URIREG and MDESTINATARIO. The Finally
    ''' rewrites both cells from _ipEVX and _mailEVX, which aggiornaRigaEVX replaces only when the
    ''' procedure reports success.
    ''' </summary>
    Private Sub CellEndEditEVX(sender As Object, e As DataGridViewCellEventArgs) Handles _dgvEVX.CellEndEdit
        Dim dgv As DataGridView

        Try
            dgv = CType(sender, DataGridView)
            RemoveHandler dgv.CellEndEdit, AddressOf CellEndEditEVX

            'CONTROLLO SE E' applicabile a questa griglia l'evento
            Select Case dgv.Columns(dgv.CurrentCell.ColumnIndex).DataPropertyName
                Case "URIREG", "MDESTINATARIO"
                    ' Exits when the current cell is null or when both URIREG and mail equal the
                    ' snapshot. Changing only the mail is enough to reach the save.
                    If IsDBNull(dgv.CurrentCell.Value) OrElse (CStr(dgv.Item("URIREG", dgv.CurrentCell.RowIndex).Value) = _ipEVX And CStr(dgv.Item("MDESTINATARIO", dgv.CurrentCell.RowIndex).Value) = _mailEVX) Then
                        Exit Sub
                    End If
                Case Else
                    Exit Sub
            End Select

            If _editRigaEVX Then
                If Not aggiornaRigaEVX(CInt(dgv.Item("IDRIGA", dgv.CurrentCell.RowIndex).Value), CStr(dgv.Item("URIREG", dgv.CurrentCell.RowIndex).Value), CStr(dgv.Item("MDESTINATARIO", dgv.CurrentCell.RowIndex).Value)) Then
                    Exit Sub
                End If

                'Deseleziono tutte le celle
                dgv.ClearSelection()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally

            dgv.Item("URIREG", dgv.CurrentCell.RowIndex).Value = _ipEVX
            dgv.Item("MDESTINATARIO", dgv.CurrentCell.RowIndex).Value = _mailEVX

            _editRigaEVX = False

            AddHandler dgv.CellEndEdit, AddressOf CellEndEditEVX

            If Not IsNothing(dgv) Then dgv = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Unlike aggiornaRigaLSRV, no scheme is added; the URI is sent exactly as it is in the cell.
    ''' </summary>
    Private Function aggiornaRigaEVX(idRiga As Integer, ip As String, mail As String) As Boolean

        Dim sqlconn As New SqlConnection
        Dim esito As Boolean = False

        Try
            'GESTIONE PARAMETRI OUTPUT
            'Aperto connessione
            sqlconn.ConnectionString = CNS(0)
            sqlconn.Open()

            ' Four parameters at indices 0 to 3, with @esito last as the output read back after
            ' the call.
            Dim param(3) As SqlParameter
            param(0) = GetPar__IN("@idRiga", idRiga, SqlDbType.Int, 0)
            param(1) = GetPar__IN("@ip", ip, SqlDbType.NVarChar, 1000)
            param(2) = GetPar__IN("@mail", mail, SqlDbType.NVarChar, 1000)
            param(3) = GetPar_OUT("@esito", False, SqlDbType.Bit, 0)
            EseguiSPInTransazione(sqlconn, Nothing, "SP_VENDING_MACHINES_SETTINGS_EVX_UPDATE_RIGA", param, 0)
            esito = CBool(param(3).Value)

            If esito Then
                _ipEVX = ip
                _mailEVX = mail
            End If

        Catch ex As Exception
            Throw ex
        Finally
            KillConn(sqlconn)
        End Try

        Return esito

    End Function

    Private Sub _dgvEVX_KeyDown(sender As Object, e As KeyEventArgs) Handles _dgvEVX.KeyDown
        Dim dgv As DataGridView

        Try
            dgv = CType(sender, DataGridView)
            If e.KeyData = Keys.Enter AndAlso dgv.Columns(dgv.CurrentCell.ColumnIndex).DataPropertyName = "btnElimina" Then
                e.SuppressKeyPress = True
                ' Uses the same deleteRiga as the LSRV grid; only the refresh method differs.
                If deleteRiga(CInt(dgv.Item("IDRIGA", dgv.CurrentCell.RowIndex).Value)) Then AggiornaGrigliaEVX()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(dgv) Then dgv = Nothing
        End Try
    End Sub

    Private Sub _dgvEVX_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles _dgvEVX.CellContentClick
        Dim dgv As DataGridView

        Try
            dgv = CType(sender, DataGridView)
            If TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewButtonColumn And e.RowIndex <> -1 Then
                ' Here the refresh runs synchronously inside the click event.
                If deleteRiga(CInt(dgv.Item("IDRIGA", dgv.CurrentCell.RowIndex).Value)) Then AggiornaGrigliaEVX()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(dgv) Then dgv = Nothing
        End Try
    End Sub

#End Region

#Region "Auto Matika"

    ''' <summary>
    ''' Saves the mail and the IDMACHINE serial that CellEndEditAM uses to detect changes and to
    ''' revert.
    ''' </summary>
    Private Sub CellbeginEditAM(sender As Object, e As DataGridViewCellCancelEventArgs) Handles _dgvAM.CellBeginEdit
        Dim dgv As DataGridView

        Try
            dgv = CType(sender, DataGridView)

            _editRigaAM = True
            'mail e seriale prima della modifica
            _mailAM = Convert.ToString(dgv.Item("MDESTINATARIO", e.RowIndex).Value)
            _serialAM = Convert.ToString(dgv.Item("IDMACHINE", e.RowIndex).Value)


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(dgv) Then dgv = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Same save-or-revert flow. The Finally rewrites both cells from _mailAM and _serialAM, so an
    ''' edit survives only if those fields hold the new values by then.
    ''' </summary>
    Private Sub CellEndEditAM(sender As Object, e As DataGridViewCellEventArgs) Handles _dgvAM.CellEndEdit
        Dim dgv As DataGridView

        Try
            dgv = CType(sender, DataGridView)
            RemoveHandler dgv.CellEndEdit, AddressOf CellEndEditAM

            'CONTROLLO SE E' applicabile a questa griglia l'evento
            Select Case dgv.Columns(dgv.CurrentCell.ColumnIndex).DataPropertyName
                Case "MDESTINATARIO", "IDMACHINE"
                    ' Both fields are compared as strings, so a serial retyped with the same text
                    ' counts as unchanged.
                    If IsDBNull(dgv.CurrentCell.Value) OrElse (CStr(dgv.Item("MDESTINATARIO", dgv.CurrentCell.RowIndex).Value) = _mailAM And CStr(dgv.Item("IDMACHINE", dgv.CurrentCell.RowIndex).Value) = _serialAM) Then
                        Exit Sub
                    End If
                Case Else
                    Exit Sub
            End Select

            If _editRigaAM Then
                ' Arguments go as row id, then serial (IDMACHINE), then mail.
                If Not aggiornaRigaAM(CInt(dgv.Item("IDRIGA", dgv.CurrentCell.RowIndex).Value), CStr(dgv.Item("IDMACHINE", dgv.CurrentCell.RowIndex).Value), CStr(dgv.Item("MDESTINATARIO", dgv.CurrentCell.RowIndex).Value)) Then
                    Exit Sub
                End If

                'Deseleziono tutte le celle
                dgv.ClearSelection()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally

            dgv.Item("MDESTINATARIO", dgv.CurrentCell.RowIndex).Value = _mailAM
            dgv.Item("IDMACHINE", dgv.CurrentCell.RowIndex).Value = _serialAM

            ' Lowering the flag re-enables the pickers on both _dgvAM and _dgvAutoMatika, since
            ' both are gated by it.
            _editRigaAM = False

            AddHandler dgv.CellEndEdit, AddressOf CellEndEditAM

            If Not IsNothing(dgv) Then dgv = Nothing
        End Try
    End Sub

#End Region

End Class
