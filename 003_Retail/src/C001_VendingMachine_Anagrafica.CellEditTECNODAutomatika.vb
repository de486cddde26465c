' Lets the user edit, delete and add machine rows in the connector settings grids, and start or
' stop a connector's batch script, with the integer _tipo (1 to 5) choosing which grid or script
' applies. For the TecnoD and Automatika grids, CellBeginEdit copies the row's editable values
' into form fields. CellEndEdit compares the row against those copies and saves it only if
' something changed. The aggiornaRiga* functions run a stored procedure and, only when its @esito
' output is true, overwrite the copies with the saved values. The CellEndEdit Finally block then
' writes the copies back into the row, so a failed or skipped save reverts the edit and a
' successful one keeps it; deletions go through deleteRiga and then reload the grid.
Partial Public Class C001_VendingMachine_Anagrafica
    Inherits System.Windows.Forms.Form

    Private Function aggiornaRigaAM(idRiga As Integer, serial As String, mail As String) As Boolean
        Dim cn As New SqlClient.SqlConnection
        Dim ret As Boolean = False
        Try

            ' A fresh connection is opened for each call and is always released in Finally through
            ' KillConn, even when the procedure throws.
            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            ' Holds four parameters (indexes 0 to 3), so the output flag sits at index 3 and is
            ' read back from that same slot after execution.
            Dim prm(3) As SqlClient.SqlParameter
            prm(0) = GestioneDB.GetPar__IN("@idRiga", idRiga, SqlDbType.Int, 0)
            prm(1) = GestioneDB.GetPar__IN("@serial", serial, SqlDbType.NVarChar, 100)
            prm(2) = GestioneDB.GetPar__IN("@mail", mail, SqlDbType.NVarChar, 1000)
            prm(3) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit, 0)
            ' Runs with no external transaction object (Nothing).
            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_VENDING_MACHINES_SETTINGS_AM_UPDATE_RIGA", prm, 0)
            ret = CBool(prm(3).Value)
            ' The cached _mailAM and _serialAM become the new baseline only after a confirmed
            ' save, so a rejected update leaves the previous values as the reference.
            If ret Then
                _mailAM = mail
                _serialAM = serial
            End If
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try
        Return ret
    End Function
    ''' <summary>
    ''' Enter on the delete-button column deletes the row whose IDRIGA is in the current row, then
    ''' reloads the grid only if deleteRiga reports success.
    ''' </summary>
    Private Sub _dgvAM_KeyDown(sender As Object, e As KeyEventArgs) Handles _dgvAM.KeyDown
        Dim dgv As DataGridView = Nothing
        Try
            dgv = New DataGridView
            dgv = CType(sender, DataGridView)

            If e.KeyData = Keys.Enter AndAlso dgv.Columns(dgv.CurrentCell.ColumnIndex).DataPropertyName = "btnElimina" Then
                ' Suppressing the key press stops Enter from also moving the selection down to the
                ' next row.
                e.SuppressKeyPress = True
                If deleteRiga(CInt(dgv.Item("IDRIGA", dgv.CurrentCell.RowIndex).Value)) Then
                    AggiornaGrigliaAM()
                End If
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(dgv) Then
                dgv = Nothing
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Handles clicks on any button column; RowIndex -1 is the header row and is ignored.
    ''' </summary>
    Private Sub _dgvAM_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles _dgvAM.CellContentClick
        Dim dgv As DataGridView = Nothing
        Try
            dgv = New DataGridView
            dgv = CType(sender, DataGridView)

            If TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewButtonColumn And Not e.RowIndex = -1 Then
                ' The row id comes from the current cell's row, not from e.RowIndex.
                If deleteRiga(CInt(dgv.Item("IDRIGA", dgv.CurrentCell.RowIndex).Value)) Then
                    ' The reload is queued with BeginInvoke so that it runs after the grid has
                    ' finished handling the click, rather than rebuilding the grid's rows from
                    ' inside its own event.
                    BeginInvoke(New MethodInvoker(AddressOf AggiornaGrigliaAM))
                End If
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(dgv) Then
                dgv = Nothing
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Before a TecnoD cell enters edit mode, takes a copy of the whole row's editable values;
    ''' CellEndEditTECNOD compares against these copies and restores them.
    ''' </summary>
    Private Sub CellbeginEditTECNOD(sender As Object, e As DataGridViewCellCancelEventArgs) Handles _dgvTecnoD.CellBeginEdit
        Dim dgv As DataGridView = Nothing
        Try
            dgv = New DataGridView
            dgv = CType(sender, DataGridView)

            ' Marks that an edit began through this handler; CellEndEditTECNOD saves only while
            ' this flag is set and always clears it.
            _editRigaTECNOD = True

            _mailTECNOD = Convert.ToString(dgv.Item("MDESTINATARIO", e.RowIndex).Value)
            _ipTECNOD = Convert.ToString(dgv.Item("URL_REFERENCE", e.RowIndex).Value)
            ' A DBNull port is stored as 0, so a row with no GATE compares and restores as port 0.
            _portaTECNOD = If(IsDBNull(dgv.Item("GATE", e.RowIndex).Value), 0, CInt(dgv.Item("GATE", e.RowIndex).Value))

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(dgv) Then
                dgv = Nothing
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Ends a TecnoD cell edit. It saves the row only if the edited column is one of the three
    ''' tracked ones, the new value is not DBNull and at least one of mail, URL or port differs from
    ''' the copies. Every exit, including each Exit Sub, passes through Finally, which rewrites the
    ''' row from the copies.
    ''' </summary>
    Private Sub CellEndEditTECNOD(sender As Object, e As DataGridViewCellEventArgs) Handles _dgvTecnoD.CellEndEdit
        Dim dgv As DataGridView = Nothing
        Try
            dgv = New DataGridView
            dgv = CType(sender, DataGridView)
            ' Detached for the duration of the method and reattached in Finally, so the handler is
            ' not re-entered while it runs.
            RemoveHandler dgv.CellEndEdit, AddressOf Me.CellEndEditTECNOD

            Select Case dgv.Columns(dgv.CurrentCell.ColumnIndex).DataPropertyName
                Case "MDESTINATARIO", "URL_REFERENCE", "GATE"
                    If IsDBNull(dgv.CurrentCell.Value) Then
                        Exit Sub
                    Else
                        ' Example: copies mail "a", URL "x", port 5; if the row still reads "a",
                        ' "x", 5 the edit changed nothing and no save is attempted.
                        If CStr(dgv.Item("MDESTINATARIO", dgv.CurrentCell.RowIndex).Value) = _mailTECNOD And
                            CInt(dgv.Item("GATE", e.RowIndex).Value) = _portaTECNOD And
                            CStr(dgv.Item("URL_REFERENCE", dgv.CurrentCell.RowIndex).Value) = _ipTECNOD Then
                            Exit Sub
                        End If
                    End If
                Case Else
                    Exit Sub
            End Select

            If _editRigaTECNOD Then
                ' On failure the method exits early, and Finally puts the old values back because
                ' aggiornaRigaTECNOD has not replaced the copies.
                If Not aggiornaRigaTECNOD(CInt(dgv.Item("IDRIGA", dgv.CurrentCell.RowIndex).Value),
                                          CStr(dgv.Item("URL_REFERENCE", dgv.CurrentCell.RowIndex).Value),
                                          CInt(dgv.Item("GATE", dgv.CurrentCell.RowIndex).Value),
                                          CStr(dgv.Item("MDESTINATARIO", dgv.CurrentCell.RowIndex).Value)) Then Exit Sub
                dgv.ClearSelection()
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' After a successful save the copies already hold the new values, so these writes keep
            ' them. After a rejected save, a DBNull value or an untracked column, they restore the
            ' values captured at CellBeginEdit.
            dgv.Item("MDESTINATARIO", dgv.CurrentCell.RowIndex).Value = _mailTECNOD
            dgv.Item("URL_REFERENCE", dgv.CurrentCell.RowIndex).Value = _ipTECNOD
            dgv.Item("GATE", dgv.CurrentCell.RowIndex).Value = _portaTECNOD
            _editRigaTECNOD = False
            ' Reattaching the handler here pairs it with the RemoveHandler at the top.
            AddHandler dgv.CellEndEdit, New DataGridViewCellEventHandler(AddressOf Me.CellEndEditTECNOD)

            If Not IsNothing(dgv) Then
                dgv = Nothing
            End If
        End Try
    End Sub
    ''' <summary>
    ''' The grid reuses one TextBox editing control across cells. Removing the KeyPress handler
    ''' before adding it keeps exactly one subscription no matter how many times editing starts.
    ''' </summary>
    Private Sub _dgvTecnoD_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles _dgvTecnoD.EditingControlShowing
        Try
            If TypeOf _dgvTecnoD.EditingControl Is TextBox And Not e.Control Is Nothing Then
                Dim tb As TextBox = CType(e.Control, TextBox)
                RemoveHandler tb.KeyPress, AddressOf txtBox_KeypressTecnoD
                AddHandler tb.KeyPress, AddressOf txtBox_KeypressTecnoD
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Filters typing only while the current cell is in the GATE column; keys in every other column
    ''' pass through unchanged.
    ''' </summary>
    Private Sub txtBox_KeypressTecnoD(sender As Object, e As KeyPressEventArgs)
        Try
            Select Case _dgvTecnoD.Columns(_dgvTecnoD.CurrentCell.ColumnIndex).DataPropertyName

                Case "GATE"
                    Call consentiSoloNumeriInteri(sender, e, -1, False, False)

            End Select

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Function aggiornaRigaTECNOD(idRiga As Integer, ip As String, porta As Integer, mail As String) As Boolean
        Dim cn As New SqlClient.SqlConnection
        Dim ret As Boolean = False
        Try

            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            Dim prm(4) As SqlClient.SqlParameter
            prm(0) = GestioneDB.GetPar__IN("@idRiga", idRiga, SqlDbType.Int, 0)
            prm(1) = GestioneDB.GetPar__IN("@ip", ip, SqlDbType.NVarChar, 1000)
            ' The port value is sent under the parameter name @skd.
            prm(2) = GestioneDB.GetPar__IN("@skd", porta, SqlDbType.Int, 0)
            prm(3) = GestioneDB.GetPar__IN("@mail", mail, SqlDbType.NVarChar, 1000)
            ' Five parameters here, so the output flag is read from index 4.
            prm(4) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit, 0)
            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_VENDING_MACHINES_SETTINGS_TECNOD_UPDATE_RIGA", prm, 0)
            ret = CBool(prm(4).Value)

            If ret Then
                _mailTECNOD = mail
                _ipTECNOD = ip
                _portaTECNOD = porta
            End If
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try
        Return ret
    End Function
    ''' <summary>
    ''' Same Enter-to-delete behaviour as the AM grid, reloading the TecnoD grid after a successful
    ''' delete.
    ''' </summary>
    Private Sub _dgvTecnoD_KeyDown(sender As Object, e As KeyEventArgs) Handles _dgvTecnoD.KeyDown
        Dim dgv As DataGridView = Nothing
        Try
            dgv = New DataGridView
            dgv = CType(sender, DataGridView)

            If e.KeyData = Keys.Enter AndAlso dgv.Columns(dgv.CurrentCell.ColumnIndex).DataPropertyName = "btnElimina" Then
                e.SuppressKeyPress = True
                If deleteRiga(CInt(dgv.Item("IDRIGA", dgv.CurrentCell.RowIndex).Value)) Then
                    AggiornaGrigliaTECNOD()
                End If
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(dgv) Then
                dgv = Nothing
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Button-column click on a data row deletes the current row's IDRIGA and queues a reload of
    ''' the TecnoD grid once the click has been handled.
    ''' </summary>
    Private Sub _dgvTecnoD_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles _dgvTecnoD.CellContentClick
        Dim dgv As DataGridView = Nothing
        Try
            dgv = New DataGridView
            dgv = CType(sender, DataGridView)

            If TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewButtonColumn And Not e.RowIndex = -1 Then
                If deleteRiga(CInt(dgv.Item("IDRIGA", dgv.CurrentCell.RowIndex).Value)) Then
                    BeginInvoke(New MethodInvoker(AddressOf AggiornaGrigliaTECNOD))
                End If
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(dgv) Then
                dgv = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Copies the Automatika row's mail and IDMACHINE values before editing starts;
    ''' CellEndEditAutoMatika compares against and restores these two.
    ''' </summary>
    Private Sub CellbeginEditAutomatika(sender As Object, e As DataGridViewCellCancelEventArgs) Handles _dgvAutoMatika.CellBeginEdit
        Dim dgv As DataGridView = Nothing
        Try
            dgv = New DataGridView
            dgv = CType(sender, DataGridView)

            _editRigaAutomatika = True

            _mailAutomatika = Convert.ToString(dgv.Item("MDESTINATARIO", e.RowIndex).Value)
            _serialAutomatika = Convert.ToString(dgv.Item("IDMACHINE", e.RowIndex).Value)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(dgv) Then
                dgv = Nothing
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Same save-or-revert flow as the TecnoD grid, tracking only MDESTINATARIO and IDMACHINE. Any
    ''' exit runs Finally, which writes the copies back and clears the edit flag.
    ''' </summary>
    Private Sub CellEndEditAutoMatika(sender As Object, e As DataGridViewCellEventArgs) Handles _dgvAutoMatika.CellEndEdit
        Dim dgv As DataGridView = Nothing
        Try
            dgv = New DataGridView
            dgv = CType(sender, DataGridView)
            RemoveHandler dgv.CellEndEdit, AddressOf Me.CellEndEditAutoMatika

            Select Case dgv.Columns(dgv.CurrentCell.ColumnIndex).DataPropertyName
                Case "MDESTINATARIO", "IDMACHINE"
                    If IsDBNull(dgv.CurrentCell.Value) Then
                        Exit Sub
                    Else
                        ' Both values must equal their copies for the edit to count as unchanged;
                        ' a change in either one triggers the save.
                        If CStr(dgv.Item("MDESTINATARIO", dgv.CurrentCell.RowIndex).Value) = _mailAutomatika And
                        CStr(dgv.Item("IDMACHINE", dgv.CurrentCell.RowIndex).Value) = _serialAutomatika Then
                            Exit Sub
                        End If
                    End If
                Case Else
                    Exit Sub
            End Select

            If _editRigaAutomatika Then
                ' The serial sent to the procedure is the row's IDMACHINE value.
                If Not aggiornaRigaAutoMatika(CInt(dgv.Item("IDRIGA", dgv.CurrentCell.RowIndex).Value),
                                              CStr(dgv.Item("IDMACHINE", dgv.CurrentCell.RowIndex).Value),
                                              CStr(dgv.Item("MDESTINATARIO", dgv.CurrentCell.RowIndex).Value)) Then Exit Sub
                dgv.ClearSelection()
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' These two columns end up holding the new values only when aggiornaRigaAutoMatika has
            ' confirmed the save and replaced the copies.
            dgv.Item("MDESTINATARIO", dgv.CurrentCell.RowIndex).Value = _mailAutomatika
            dgv.Item("IDMACHINE", dgv.CurrentCell.RowIndex).Value = _serialAutomatika
            _editRigaAutomatika = False
            AddHandler dgv.CellEndEdit, New DataGridViewCellEventHandler(AddressOf Me.CellEndEditAutoMatika)

            If Not IsNothing(dgv) Then
                dgv = Nothing
            End If
        End Try
    End Sub
    Private Function aggiornaRigaAutoMatika(idRiga As Integer, serial As String, mail As String) As Boolean
        Dim cn As New SqlClient.SqlConnection
        Dim ret As Boolean = False
        Try

            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            Dim prm(3) As SqlClient.SqlParameter
            prm(0) = GestioneDB.GetPar__IN("@idRiga", idRiga, SqlDbType.Int, 0)
            prm(1) = GestioneDB.GetPar__IN("@serial", serial, SqlDbType.NVarChar, 100)
            prm(2) = GestioneDB.GetPar__IN("@mail", mail, SqlDbType.NVarChar, 1000)
            prm(3) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit, 0)
            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_VENDING_MACHINES_SETTINGS_AUTOMATIKA_UPDATE_RIGA", prm, 0)
            ret = CBool(prm(3).Value)

            If ret Then
                _mailAutomatika = mail
                _serialAutomatika = serial
            End If
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try
        Return ret
    End Function
    ''' <summary>
    ''' Enter on the delete-button column removes the current row and reloads the Automatika grid
    ''' after a successful delete.
    ''' </summary>
    Private Sub _dgvAutoMatika_KeyDown(sender As Object, e As KeyEventArgs) Handles _dgvAutoMatika.KeyDown
        Dim dgv As DataGridView = Nothing
        Try
            dgv = New DataGridView
            dgv = CType(sender, DataGridView)

            If e.KeyData = Keys.Enter AndAlso dgv.Columns(dgv.CurrentCell.ColumnIndex).DataPropertyName = "btnElimina" Then
                e.SuppressKeyPress = True
                If deleteRiga(CInt(dgv.Item("IDRIGA", dgv.CurrentCell.RowIndex).Value)) Then
                    AggiornaGrigliaAutomatika()
                End If
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(dgv) Then
                dgv = Nothing
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Button-column click on a data row deletes it and queues the Automatika grid reload until
    ''' after the click event.
    ''' </summary>
    Private Sub _dgvAutoMatika_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles _dgvAutoMatika.CellContentClick
        Dim dgv As DataGridView = Nothing
        Try
            dgv = New DataGridView
            dgv = CType(sender, DataGridView)

            If TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewButtonColumn And Not e.RowIndex = -1 Then
                If deleteRiga(CInt(dgv.Item("IDRIGA", dgv.CurrentCell.RowIndex).Value)) Then
                    BeginInvoke(New MethodInvoker(AddressOf AggiornaGrigliaAutomatika))
                End If
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(dgv) Then
                dgv = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a new row, then reloads the grid that matches _tipo. Any _tipo outside 1 to 5
    ''' inserts without a reload, and nothing is reloaded if inserisciRiga returns False.
    ''' </summary>
    Private Sub AddMachine_Click(sender As System.Object, e As System.EventArgs) Handles AddMachine.Click
        Try
            If inserisciRiga() Then
                Select Case _tipo
                    Case 1
                        AggiornaGrigliaLSRV()
                    Case 2
                        AggiornaGrigliaEVX()
                    Case 3
                        AggiornaGrigliaAM()
                        ' For AM (3) and Automatika (5) the user is warned not to change the
                        ' values filled in automatically.
                        Msg.Info("ATTENZIONE," & vbCrLf &
    "Non modificare i valori caricati automaticamente.", True, 0)
                    Case 4
                        AggiornaGrigliaTECNOD()
                    Case 5
                        AggiornaGrigliaAutomatika()
                        Msg.Info("ATTENZIONE," & vbCrLf &
    "Non modificare i valori caricati automaticamente.", True, 0)
                End Select
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Discards unsaved grid state by reloading the grid for the current _tipo, and only afterwards
    ''' calls aggiornaSettaggi.
    ''' </summary>
    Private Sub _bnRipulisci_Click(sender As System.Object, e As System.EventArgs) Handles _bnRipulisci.Click
        Try

            Select Case _tipo
                Case 1
                    AggiornaGrigliaLSRV()
                Case 2
                    AggiornaGrigliaEVX()
                Case 3
                    AggiornaGrigliaAM()
                Case 4
                    AggiornaGrigliaTECNOD()
                Case 5
                    AggiornaGrigliaAutomatika()
            End Select

            aggiornaSettaggi()

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Runs the install batch script for the current connector type, but only when settaggiEsatti
    ''' passes.
    ''' </summary>
    Private Sub _bnAvvia_Click(sender As System.Object, e As System.EventArgs) Handles _bnAvvia.Click
        Try
            If Not settaggiEsatti() Then
                Msg.Info("Settaggi Mancanti", True, 0)
                Exit Sub
            End If

            ' If _tipo is not 1 to 5, the path stays empty, File.Exists returns False and the user
            ' gets the "not installed" message instead of a launch attempt.
            Dim percorso As String = String.Empty

            Select Case _tipo
                Case 1
                    percorso = "C:\Progetti_Retail\BelnezaForLaserVideo\Install_BelnezaForLaserVideo.bat"
                Case 2
                    percorso = "C:\Progetti_Retail\BelnezaForEVX\Install_BelnezaForEVX.bat"
                Case 3
                    percorso = "C:\Progetti_Retail\BelnezaForAM\Install_BelnezaForAM.bat"
                Case 4
                    ' Type 4 (TecnoD) takes its script from the same folder as type 3.
                    percorso = "C:\Progetti_Retail\BelnezaForAM\Install_BelnezaForTecnoD.bat"
                Case 5
                    percorso = "C:\PROGETTI_RETAIL\BelnezaForAutomatika\Install_BelnezaForAutomatika.bat"
            End Select

            If Not IO.File.Exists(percorso) Then
                Msg.Info("Connettore non installato in questo PC.", True, 0)
                Exit Sub
            End If

            Dim psi As New ProcessStartInfo
            ' UseShellExecute must be True for the "runas" verb to take effect. That verb asks
            ' Windows to start the script elevated, so the user sees an elevation prompt. If the
            ' prompt is declined, Process.Start throws and the Catch shows the error.
            psi.UseShellExecute = True
            psi.FileName = percorso
            psi.WorkingDirectory = ""
            psi.Verb = "runas"
            Process.Start(psi)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Runs the uninstall batch script for the current connector type, with the same settings
    ''' check, the same missing-file check and the same elevated launch as _bnAvvia_Click.
    ''' </summary>
    Private Sub _BnArresta_Click(sender As System.Object, e As System.EventArgs) Handles _BnArresta.Click
        Try

            If Not settaggiEsatti() Then
                Msg.Info("Settaggi Mancanti", True, 0)
                Exit Sub
            End If

            Dim percorso As String = String.Empty

            Select Case _tipo
                Case 1
                    percorso = "C:\Progetti_Retail\BelnezaForLaserVideo\Uninstal_BelnezaForLaserVideo.bat"
                Case 2
                    percorso = "C:\Progetti_Retail\BelnezaForEVX\Uninstal_BelnezaForEVX.bat"
                Case 3
                    percorso = "C:\Progetti_Retail\BelnezaForAM\Uninstal_BelnezaForAM.bat"
                Case 4
                    percorso = "C:\Progetti_Retail\BelnezaForAM\Uninstal_BelnezaForTecnoD.bat"
                Case 5
                    percorso = "C:\PROGETTI_RETAIL\BelnezaForAutomatika\Uninstal_BelnezaForAutomatika.bat"
            End Select

            ' An unknown _tipo leaves an empty path, which fails this check, so no process is
            ' started.
            If Not IO.File.Exists(percorso) Then
                Msg.Info("Connettore non installato in questo PC.", True, 0)
                Exit Sub
            End If

            Dim psi As New ProcessStartInfo
            psi.UseShellExecute = True
            psi.FileName = percorso
            psi.WorkingDirectory = ""
            psi.Verb = "runas"
            ' The script is launched without waiting for it to finish, and its exit code is not
            ' checked.
            Process.Start(psi)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
End Class
