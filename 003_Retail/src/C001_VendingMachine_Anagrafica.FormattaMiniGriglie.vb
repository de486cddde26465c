' Shows a small lookup grid over the current cell of a host grid, and writes a chosen code for a
' settings row back to the database through stored procedures. The four update functions share one
' pattern: open a local connection, build input parameters including the form-level _tipo value,
' run the procedure, and return True only if nothing went wrong. The touch-button update also
' reads an output flag and returns False when the procedure reports the value is already taken.
' The four formatters rebuild each lookup grid as one visible name column plus a hidden CODICE
' column.
Option Explicit On
Option Strict On

Imports System.Data.SqlClient
Imports System.Drawing

Partial Public Class C001_VendingMachine_Anagrafica
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts the child grid inside the host grid, so the child's Location is measured from the host
    ''' grid's corner. The host must have a CurrentCell and CurrentRow; if either is Nothing the
    ''' exception is thrown again to the caller. The Finally block still clears the child's
    ''' selection, so the grid never opens with a row already highlighted.
    ''' </summary>
    Private Sub gestioneMiniGriglie(ByVal grigliaContenitore As DataGridView, ByVal grigliaContenuta As DataGridView)
        Dim _Rettangolo As Rectangle
        Try
            grigliaContenitore.Controls.Add(grigliaContenuta)

            ' Passing True returns only the visible part of the cell. For a cell drawn at X 120, Y
            ' 44 inside the host, the child's top-left corner lands at 120,44 and covers the cell.
            ' For a cell scrolled out of view the rectangle is empty, so the child ends up at 0,0.
            _Rettangolo = grigliaContenitore.GetCellDisplayRectangle(grigliaContenitore.CurrentCell.ColumnIndex, grigliaContenitore.CurrentRow.Index, True)
            grigliaContenuta.Location = New Point(_Rettangolo.X, _Rettangolo.Y)
            grigliaContenuta.Visible = True
        Catch ex As Exception
            Throw ex
        Finally
            grigliaContenuta.ClearSelection()
        End Try
    End Sub
    ''' <summary>
    ''' Errors are shown to the user through Msg.Err and are not passed on to the caller. The
    ''' Boolean result is therefore the only way for a caller to know whether the client code was
    ''' saved.
    ''' </summary>
    Private Function aggiornaClienteRiga(ByVal idRiga As Integer, ByVal codCliente As String) As Boolean
        Dim connLocal As New SqlConnection

        ' Assigning to the function name sets the return value in advance. Any exception thrown
        ' before the final assignment leaves the result False.
        aggiornaClienteRiga = False

        Try
            ' Each update opens its own connection. The connection is passed to GestioneDB.KillConn in
            ' Finally, so it is released on success, on error, and on early exit.
            connLocal.ConnectionString = GestioneDB.CNS(0)
            connLocal.Open()

            Dim parameters() As SqlParameter

            ' In VB the ReDim bound is the highest index, so this makes three slots, 0 to 2, one
            ' for each input parameter.
            ReDim parameters(2)
            parameters(0) = GestioneDB.GetPar__IN("@idRiga", idRiga, SqlDbType.Int, 0)
            ' The client code is declared as NChar with size 16. The operator code uses the same
            ' size, the workstation code uses 10 and the touch id uses NVarChar 10. A change to a
            ' database column width needs the matching size changed here.
            parameters(1) = GestioneDB.GetPar__IN("@codCliente", codCliente, SqlDbType.NChar, 16)
            ' The same form field _tipo goes with every update, so it must be set before any of
            ' these functions is called.
            parameters(2) = GestioneDB.GetPar__IN("@tipo", _tipo, SqlDbType.TinyInt, 0)

            ' No outer transaction is passed, so the procedure runs only on the connection opened
            ' just above.
            GestioneDB.EseguiSPInTransazione(connLocal, Nothing, "SP_VENDING_MACHINES_SETTINGS_UPDATE_CLIENTE", parameters, 0)

            aggiornaClienteRiga = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(connLocal)
        End Try
    End Function
    Private Function aggiornaOperatoreRiga(ByVal idRiga As Integer, ByVal codOperatore As String) As Boolean
        Dim connLocal As New SqlConnection

        aggiornaOperatoreRiga = False

        Try
            connLocal.ConnectionString = GestioneDB.CNS(0)
            connLocal.Open()

            Dim parameters() As SqlParameter

            ReDim parameters(2)
            parameters(0) = GestioneDB.GetPar__IN("@idRiga", idRiga, SqlDbType.Int, 0)
            parameters(1) = GestioneDB.GetPar__IN("@codOperatore", codOperatore, SqlDbType.NChar, 16)
            parameters(2) = GestioneDB.GetPar__IN("@tipo", _tipo, SqlDbType.TinyInt, 0)

            GestioneDB.EseguiSPInTransazione(connLocal, Nothing, "SP_VENDING_MACHINES_SETTINGS_UPDATE_OPERATORE", parameters, 0)

            aggiornaOperatoreRiga = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(connLocal)
        End Try
    End Function
    ''' <summary>
    ''' Same steps again for the workstation code, here with a parameter size of 10 instead of 16.
    ''' </summary>
    Private Function aggiornaPostazioneRiga(ByVal idRiga As Integer, ByVal codPostazione As String) As Boolean
        Dim connLocal As New SqlConnection

        aggiornaPostazioneRiga = False

        Try
            connLocal.ConnectionString = GestioneDB.CNS(0)
            connLocal.Open()

            Dim parameters() As SqlParameter

            ReDim parameters(2)
            parameters(0) = GestioneDB.GetPar__IN("@idRiga", idRiga, SqlDbType.Int, 0)
            parameters(1) = GestioneDB.GetPar__IN("@codPostazione", codPostazione, SqlDbType.NChar, 10)
            parameters(2) = GestioneDB.GetPar__IN("@tipo", _tipo, SqlDbType.TinyInt, 0)

            GestioneDB.EseguiSPInTransazione(connLocal, Nothing, "SP_VENDING_MACHINES_SETTINGS_UPDATE_POSTAZIONE", parameters, 0)

            aggiornaPostazioneRiga = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(connLocal)
        End Try
    End Function
    ''' <summary>
    ''' Unlike the other updates, this one needs a reply from the procedure, so the array has four
    ''' slots and the last one is an output parameter.
    ''' </summary>
    Private Function aggiornaIdTouchRiga(ByVal idRiga As Integer, ByVal idTouch As String) As Boolean
        Dim connLocal As New SqlConnection

        aggiornaIdTouchRiga = False

        Try
            connLocal.ConnectionString = GestioneDB.CNS(0)
            connLocal.Open()

            Dim parameters() As SqlParameter

            ReDim parameters(3)
            parameters(0) = GestioneDB.GetPar__IN("@idRiga", idRiga, SqlDbType.Int, 0)
            parameters(1) = GestioneDB.GetPar__IN("@idTouch", idTouch, SqlDbType.NVarChar, 10)
            parameters(2) = GestioneDB.GetPar__IN("@tipo", _tipo, SqlDbType.TinyInt, 0)
            ' Starts at 0; the procedure writes its result here and the value is read once the
            ' call returns.
            parameters(3) = GestioneDB.GetPar_OUT("@result", 0, SqlDbType.TinyInt, 0)

            GestioneDB.EseguiSPInTransazione(connLocal, Nothing, "SP_VENDING_MACHINES_SETTINGS_UPDATE_IDTOUCH", parameters, 0)

            ' When the result is 1, the user gets an information message and Exit Function leaves
            ' the return value False. The Finally block still closes the connection. With a result
            ' of 0, execution continues and the function returns True. If the value cannot be
            ' converted to a Byte (for example DBNull), the conversion throws and the Catch block
            ' reports it as an error.
            If CByte(parameters(3).Value) = 1 Then Msg.Info("Il pulsante Touch è già utilizzato per un'altro Distributore.", True, 0) : Exit Function

            aggiornaIdTouchRiga = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(connLocal)
        End Try
    End Function


    ''' <summary>
    ''' Clears and rebuilds the columns, so calling it again resets the grid and does not add
    ''' duplicate columns. Column headers are hidden, and full-row, single selection means a click
    ''' always picks exactly one row. Any error is reported and swallowed, which can leave the grid
    ''' only partly set up.
    ''' </summary>
    Private Sub formattagrigliaClienti()
        Try
            With Me._dgv_clienti
                .RowHeadersVisible = False
                .ColumnHeadersVisible = False
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            End With


            ' The visible column binds through DataPropertyName to a CLIENTE column in the data
            ' source, so the source must supply a column with that exact name.
            Dim textColumn2 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
            With textColumn2
                .Visible = True
                .HeaderText = "CLIENTE"
                .DataPropertyName = "CLIENTE"
                .Name = "CLIENTE"
                .Width = 150
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            ' The hidden column keeps each row's code without showing it. Code that reads the cell
            ' by the name CODICE depends on this Name.
            Dim textColumn3 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
            With textColumn3
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                ' Sets the width to the column's own minimum; the column is hidden, so the width
                ' only matters if Visible is changed later.
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Me._dgv_clienti.Columns.Add(textColumn2)
            Me._dgv_clienti.Columns.Add(textColumn3)

            ' Sorting is turned off on both columns, so rows stay in the order the data source
            ' gives them.
            For Each c As DataGridViewColumn In Me._dgv_clienti.Columns
                c.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Same layout as the client grid, except the visible column binds to DENOMINAZIONE and is 130
    ''' pixels wide. The hidden column is still named CODICE.
    ''' </summary>
    Private Sub formattagrigliaOperatori()
        Try
            With Me._dgv_operatori
                .RowHeadersVisible = False
                .ColumnHeadersVisible = False
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            End With


            Dim textColumn4 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
            With textColumn4
                .Visible = True
                .HeaderText = "DENOMINAZIONE"
                .DataPropertyName = "DENOMINAZIONE"
                .Name = "DENOMINAZIONE"
                .Width = 130
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim textColumn5 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
            With textColumn5
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Me._dgv_operatori.Columns.Add(textColumn4)
            Me._dgv_operatori.Columns.Add(textColumn5)

            For Each c As DataGridViewColumn In Me._dgv_operatori.Columns
                c.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Same layout for workstations, with the visible DENOMINAZIONE column widened to 200 pixels.
    ''' </summary>
    Private Sub formattagrigliaPostazioni()
        Try
            With Me._dgv_postazioni
                .RowHeadersVisible = False
                .ColumnHeadersVisible = False
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            End With


            Dim textColumn4 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
            With textColumn4
                .Visible = True
                .HeaderText = "DENOMINAZIONE"
                .DataPropertyName = "DENOMINAZIONE"
                .Name = "DENOMINAZIONE"
                .Width = 200
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim textColumn5 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
            With textColumn5
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Me._dgv_postazioni.Columns.Add(textColumn4)
            Me._dgv_postazioni.Columns.Add(textColumn5)

            For Each c As DataGridViewColumn In Me._dgv_postazioni.Columns
                c.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Same layout for touch buttons, with a 200-pixel DENOMINAZIONE column and a hidden CODICE
    ''' column. Errors are handled the same way as in the other formatters.
    ''' </summary>
    Private Sub formattagrigliaIdTouch()
        Try
            With Me._dgv_IdTouch
                .RowHeadersVisible = False
                .ColumnHeadersVisible = False
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            End With


            Dim textColumn4 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
            With textColumn4
                .Visible = True
                .HeaderText = "DENOMINAZIONE"
                .DataPropertyName = "DENOMINAZIONE"
                .Name = "DENOMINAZIONE"
                .Width = 200
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            ' Unlike the other formatters, this hidden column leaves the cell template's Format at
            ' its default.
            Dim textColumn5 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
            With textColumn5
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Me._dgv_IdTouch.Columns.Add(textColumn4)
            Me._dgv_IdTouch.Columns.Add(textColumn5)

            ' As in the other grids, sorting is disabled on every column so the row order follows
            ' the data source.
            For Each c As DataGridViewColumn In Me._dgv_IdTouch.Columns
                c.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


End Class
