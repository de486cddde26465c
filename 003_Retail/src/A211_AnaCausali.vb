' A Windows Forms editor for causali records, each with a description, a type and a default flag,
' stored through SQL Server stored procedures. Typing in the description box runs a prefix search
' for the selected type into the shared TABELLA, which is bound to the grid. Picking a row by
' click or Enter copies it into the editor, keeps its code in _codCausale and switches the save
' button from insert to update. The save button's caption decides whether the insert or update
' procedure runs, and delete uses the picked code; after either, the editor is reset to insert
' mode with its buttons disabled. Changing the type radio button also resets the editor, and a
' user can close the form only through the Esci button.
Imports System.Data.SqlClient

Public Class A211_AnaCausali

#Region "Dichiarazioni"

    ''' <summary>
    ''' Built in the constructor from the 1024 by 768 reference size and the 509 by 286 design size,
    ''' and disposed in the FormClosed handler.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "A211_AnaCausali"
    Private Const MSGPREFX As String = "XXXX"

    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing

    ''' <summary>
    ''' Offsets are added to the title height and border width given to the rescaler; they are
    ''' forced to zero when the form has no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing

    ''' <summary>
    ''' Set only by the Esci button, so that the FormClosing handler lets a user close go through.
    ''' </summary>
    Private _chiudi As Boolean = False

    ''' <summary>
    ''' Shared by the search, which refills it, by the grid, which is bound to it, and by the two
    ''' selection handlers, which empty it after a row is picked.
    ''' </summary>
    Private TABELLA As New DataTable("TABELLA")

    ''' <summary>
    ''' Code of the row picked from the grid, used as the key by the update and delete procedures;
    ''' an empty string means no row is picked, and bn_ripulisci_Click puts it back to empty.
    ''' </summary>
    Private _codCausale As String = String.Empty

#End Region

    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        Dim zoom As Decimal

        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            ' Grid columns are defined here, before TABELLA is bound at the end of the
            ' constructor; TABELLA itself gets its columns only from the first search.
            formattagriglia()

            '--------------------------------------------------------------------------
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            '--------------------------------------------------------------------------

            '-------------------------------------------------------------------
            With Me
                ' The arithmetic reduces to the design size: 1024 * 509 / 1024 gives 509 and 768 *
                ' 286 / 768 gives 286, the same pair passed as the last two arguments to
                ' RidimensionamentoForm.
                .Width = 1024 * 509 / 1024
                .Height = 768 * 286 / 768

                zoom = 8.25
                .Font = New System.Drawing.Font(.Font.FontFamily, Convert.ToSingle(zoom), .Font.Style)

                .Location = New Point(0, 0)

                ' With a container the form opens as an MDI child; without one it is top-level,
                ' and the offsets are zeroed so the rescaler gets only the plain title and border
                ' sizes.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If

            End With
            '-------------------------------------------------------------------

            _CLSrescaleForm = New RidimensionamentoForm(Me _
            , 1024 _
            , 768 _
            , _VG_SCALING_titoloHeightFTW + Me._offsetMDIY _
            , _VG_SCALING_bordoWidthFTW + Me._offsetMDIX _
            , _VG_SCALING_bordoHeightFTW _
            , _VG_SCALING_offsetFonts _
            , _VG_SCALING_antisbordo _
            , 509 _
            , 286)


            'carica immagini del form
            CaricaImmagini()

            'carica dizionario
            CaricaTesti()

            If _VG_errMode = enErrorMode.eM_Release Then

            End If

            _dgv_Lista.DataSource = TABELLA

        Catch ex As System.Exception
            ' Errors in construction are reported through Msg.Err rather than thrown, so the
            ' caller still receives a form instance.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub


    Private Sub CaricaImmagini()

        Try
            With Me
            End With
        Catch ex As System.Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    Private Sub CaricaTesti()

        Try

        Catch ex As System.Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub _bnEsci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnEsci.Click
        Try
            ' The flag must be set before Close, otherwise the FormClosing handler treats this as
            ' a plain user close and cancels it.
            _chiudi = True
            Me.Close()
        Catch ex As System.Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub A211_AnaCausali_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any user close not started by the Esci button is cancelled, including the title-bar close
        ' box, so _chiudi must be set before calling Close.
        If _chiudi = False AndAlso e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
        End If
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try


            ' ----------------------- dispose del "ridimensionatore" --------------------
            _CLSrescaleForm.Dispose()
            ' Clearing the field lets the rescaler be collected by the Clean_GC call that follows.
            _CLSrescaleForm = Nothing
            ' ---------------------------------------------------------------------------

            If F_Application.Clean_GC = False Then
                ' A False result from Clean_GC is turned into an exception so it is reported
                ' through the same Msg.Err path as other errors.
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As System.Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _bnInserisce_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click

        ' Empty text, or text made only of spaces, is rejected.
        If Trim(_txtDenominazione.Text) = String.Empty Then
            Msg.Info("Campi Mancanti.", True, 0)
            Exit Sub
        End If

        Dim COMMAND As System.Data.SqlClient.SqlCommand = Nothing
        Dim CONN As System.Data.SqlClient.SqlConnection = Nothing

        Try

            If IsNothing(CONN) Then
                CONN = New System.Data.SqlClient.SqlConnection
            End If
            CONN.ConnectionString = GestioneDB.CNS(0)
            CONN.Open()

            COMMAND = CONN.CreateCommand

            With COMMAND

                ' The button caption acts as the mode flag: "Inserisce" is set by
                ' bn_ripulisci_Click and by emptying the text box, "Aggiorna" by picking a grid
                ' row; any other caption runs no command.
                If _bnInserisce.Text = "Inserisce" Then

                    .CommandText = "SP_CAUSALI_INSERT"
                    .CommandType = CommandType.StoredProcedure


                    ' A new record is scoped by the three-character Radice and Azienda keys, while
                    ' update and delete identify the record by the 16-character @codice alone.
                    AddParameter(COMMAND, "@key", ParameterDirection.Input, Radice, SqlDbType.NChar, 3)
                    AddParameter(COMMAND, "@keyAz", ParameterDirection.Input, Azienda, SqlDbType.NChar, 3)

                    ' The stored description is trimmed and upper-cased, so "  abc " is saved as
                    ' "ABC".
                    AddParameter(COMMAND, "@descrizione", ParameterDirection.Input, Trim(_txtDenominazione.Text.ToUpper), SqlDbType.VarChar, 4000)
                    ' The checkbox can only be ticked while the Cassetto type is selected, because
                    ' the type handler hides and unticks it for the other type.
                    AddParameter(COMMAND, "@isDefault", ParameterDirection.Input, _chkIsDefault.Checked, SqlDbType.Bit, 0)
                    ' Type 1 when the Cassetto radio button is selected, otherwise 2; the search
                    ' and delete use the same mapping, so every operation works within the
                    ' currently selected type.
                    AddParameter(COMMAND, "@tipo", ParameterDirection.Input, IIf(_rbCassetto.Checked, 1, 2), SqlDbType.TinyInt, 0)

                    .ExecuteNonQuery()

                ElseIf _bnInserisce.Text = "Aggiorna" Then

                    .CommandText = "SP_CAUSALI_UPDATE"
                    .CommandType = CommandType.StoredProcedure


                    AddParameter(COMMAND, "@codice", ParameterDirection.Input, _codCausale, SqlDbType.NChar, 16)
                    AddParameter(COMMAND, "@descrizione", ParameterDirection.Input, Trim(_txtDenominazione.Text.ToUpper), SqlDbType.VarChar, 4000)
                    AddParameter(COMMAND, "@isDefault", ParameterDirection.Input, _chkIsDefault.Checked, SqlDbType.Bit, 0)
                    AddParameter(COMMAND, "@tipo", ParameterDirection.Input, IIf(_rbCassetto.Checked, 1, 2), SqlDbType.TinyInt, 0)

                    .ExecuteNonQuery()

                End If

            End With

        Catch ex As System.Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Runs after success and after failure alike, so the editor is emptied and returned to
            ' insert mode even when the procedure raised an error.
            bn_ripulisci_Click(Nothing, Nothing)
            Call GestioneDB.KillConn(CONN)
        End Try
    End Sub

    Private Sub _bn_elimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bn_elimina.Click

        Dim COMMAND As System.Data.SqlClient.SqlCommand = Nothing
        Dim CONN As System.Data.SqlClient.SqlConnection = Nothing

        Try

            If IsNothing(CONN) Then
                CONN = New System.Data.SqlClient.SqlConnection
            End If
            CONN.ConnectionString = GestioneDB.CNS(0)
            CONN.Open()

            COMMAND = CONN.CreateCommand

            With COMMAND

                .CommandText = "SP_CAUSALI_DELETE"
                .CommandType = CommandType.StoredProcedure

                ' _codCausale is set only by picking a row; the delete button is enabled only at
                ' that point and is disabled again by every reset.
                AddParameter(COMMAND, "@codice", ParameterDirection.Input, _codCausale, SqlDbType.NChar, 16)
                ' The type comes from the radio button at the time of the click, not from the
                ' picked row.
                AddParameter(COMMAND, "@tipo", ParameterDirection.Input, IIf(_rbCassetto.Checked, 1, 2), SqlDbType.TinyInt, 0)

                .ExecuteNonQuery()

            End With

        Catch ex As System.Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            bn_ripulisci_Click(Nothing, Nothing)
            Call GestioneDB.KillConn(CONN)
        End Try
    End Sub

    Private Sub bn_ripulisci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bn_ripulisci.Click

        Try

            ' Resetting clears the picked code together with the text, so a later save cannot
            ' update a previously picked record.
            _txtDenominazione.Text = String.Empty
            _codCausale = String.Empty
            _chkIsDefault.Checked = False

            ' After a reset the save button is enabled again only when a search returns no rows or
            ' a row is picked from the grid.
            _bnInserisce.Enabled = False
            _bnInserisce.Text = "Inserisce"
            bn_ripulisci.Enabled = False
            _bn_elimina.Enabled = False

        Catch ex As System.Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub _rbCassetto_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rbCassetto.CheckedChanged
        Try

            ' The default flag and its label are shown only for the Cassetto type.
            _chkIsDefault.Visible = _rbCassetto.Checked
            _lbl.Visible = _rbCassetto.Checked

            If _rbCassetto.Checked = False Then
                _chkIsDefault.Checked = False
            End If

        Catch ex As System.Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Switching type always resets the editor, since a picked record or search result
            ' belongs to the previous type.
            bn_ripulisci_Click(Nothing, Nothing)
        End Try
    End Sub

    Private Sub formattagriglia()

        Try

            With _dgv_Lista

                .Columns.Clear()
                .DefaultCellStyle.ForeColor = Color.Black
                .RowHeadersVisible = False
                ' Single full-row selection lets the selection handlers read all three columns
                ' from the current row.
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .MultiSelect = False

            End With

            Dim column1A = New DataGridViewTextBoxColumn
            With column1A
                .Visible = True
                .HeaderText = "Descrizione"
                .DataPropertyName = "DESCRIZIONE"
                .Name = "DESCRIZIONE"
                .Width = 350

                .HeaderCell.Style.ForeColor = Color.SteelBlue

                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""

                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim column1 = New DataGridViewTextBoxColumn
            With column1
                .Visible = False
                .HeaderText = ""
                ' Hidden columns still hold CODICE and isDefault for each row; the selection
                ' handlers read them by these Name values, so a renamed column breaks row picking.
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = .MinimumWidth

                .HeaderCell.Style.ForeColor = Color.SteelBlue

                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""

                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim column1C = New DataGridViewTextBoxColumn
            With column1C
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "isDefault"
                .Name = "isDefault"
                .Width = .MinimumWidth

                .ReadOnly = True
                .ValueType = GetType(Boolean)

            End With

            _dgv_Lista.Columns.Add(column1A)
            _dgv_Lista.Columns.Add(column1)
            _dgv_Lista.Columns.Add(column1C)
            ' Sorting is disabled on every column.
            For Each col As DataGridViewColumn In _dgv_Lista.Columns
                col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As System.Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub _dgv_Lista_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgv_Lista.CellMouseClick

        ' A click on the column header gives row index -1 and is ignored.
        If e.RowIndex = -1 Then
            Exit Sub
        End If

        Dim DGV As DataGridView = Nothing

        Try

            DGV = New DataGridView
            DGV = sender

            ' The values come from the current cell's row, which after a mouse click is the
            ' clicked row.
            _txtDenominazione.Text = DGV.Item("DESCRIZIONE", DGV.CurrentCell.RowIndex).Value
            ' A DBNull in isDefault cannot be converted to Boolean; the exception is reported, and
            ' the Finally block still hides the grid.
            _chkIsDefault.Checked = DGV.Item("isDefault", DGV.CurrentCell.RowIndex).Value
            _codCausale = DGV.Item("CODICE", DGV.CurrentCell.RowIndex).Value

            _bnInserisce.Enabled = True
            _bnInserisce.Text = "Aggiorna"
            _bn_elimina.Enabled = True

        Catch ex As System.Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(DGV) Then
                DGV.Visible = False
                DGV = Nothing

                ' The clear is posted with BeginInvoke so it runs after this click event returns,
                ' instead of emptying the bound rows while the grid is still handling the click.
                BeginInvoke(New MethodInvoker(AddressOf TABELLA.Rows.Clear))

            End If
        End Try

    End Sub

    Private Sub _dgv_Lista_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _dgv_Lista.KeyDown

        Dim DGV As DataGridView = Nothing

        Try

            ' KeyData includes modifier keys, so only a plain Enter picks the row; Shift+Enter or
            ' Ctrl+Enter do nothing here.
            If e.KeyData = Keys.Enter Then

                DGV = New DataGridView
                DGV = sender

                _txtDenominazione.Text = DGV.Item("DESCRIZIONE", DGV.CurrentCell.RowIndex).Value
                _chkIsDefault.Checked = DGV.Item("isDefault", DGV.CurrentCell.RowIndex).Value
                _codCausale = DGV.Item("CODICE", DGV.CurrentCell.RowIndex).Value

                _bnInserisce.Enabled = True
                _bnInserisce.Text = "Aggiorna"
                _bn_elimina.Enabled = True

            End If

        Catch ex As System.Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' The grid is hidden and emptied only for Enter, so other keys keep normal grid
            ' navigation.
            If e.KeyData = Keys.Enter Then
                If Not IsNothing(DGV) Then
                    DGV.Visible = False
                    DGV = Nothing

                    TABELLA.Rows.Clear()

                End If
            End If
        End Try

    End Sub

    Private Sub _txt_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtDenominazione.KeyUp
        Try

            ' Emptying the text box puts the save button back into insert mode and enables the
            ' clear button.
            If _txtDenominazione.Text.Length = 0 Then
                _bnInserisce.Text = "Inserisce"
                bn_ripulisci.Enabled = True
            End If

            ' While a picked record is being edited, typing does not search, so changing its text
            ' does not reload the list.
            If _bnInserisce.Text = "Aggiorna" Then
                Exit Sub
            End If

            Dim Spostasugriglia As Boolean = False
            ' The Down arrow moves focus into the visible result grid instead of searching again.
            If e.KeyData = Keys.Down Then Spostasugriglia = True

            ' The handler searches only when the event comes from the description box.
            If DirectCast(sender, Control).Name = "_txtDenominazione" Then
                LoadGridRicercaForDesc(Spostasugriglia)
            End If


        Catch ex As System.Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub LoadGridRicercaForDesc(ByVal spostaSuGriglia As Boolean)
        Dim CONN As New System.Data.SqlClient.SqlConnection

        Try

            ' Entering the grid selects its first cell so that Enter can pick it right away.
            If spostaSuGriglia = True And _dgv_Lista.Visible = True Then

                _dgv_Lista.ClearSelection()

                _dgv_Lista.Rows(0).Cells(0).Selected = True
                _dgv_Lista.Select()

            Else

                ' The table is emptied before each search, so results replace the previous list
                ' rather than adding to it.
                TABELLA.Rows.Clear()

                CONN.ConnectionString = GestioneDB.CNS(0)
                CONN.Open()

                If (_txtDenominazione.Text.Length > 0) And (_txtDenominazione.Text.Equals("") = False) Then

                    Dim PARAMETRI(1) As System.Data.SqlClient.SqlParameter
                    ' The search uses the text as typed, neither trimmed nor upper-cased, unlike
                    ' the value saved by insert and update.
                    PARAMETRI(0) = GetPar__IN("@prefx", _txtDenominazione.Text, SqlDbType.NVarChar, 4000)
                    PARAMETRI(1) = GetPar__IN("@tipo", IIf(_rbCassetto.Checked, 1, 2), SqlDbType.TinyInt, 0)
                    ' The fill is called with no transaction, on the connection opened just above.
                    FillDataTableBySPInTransazione(CONN, Nothing, "SP_CAUSALI_SELECT_BYPREFISSO", PARAMETRI, TABELLA)

                    If TABELLA.Rows.Count > 0 Then

                        _dgv_Lista.DataSource = TABELLA
                        _dgv_Lista.Visible = True

                        _dgv_Lista.ClearSelection()

                    Else

                        ' No match hides the grid and enables the save button, which is how a new
                        ' description becomes insertable: for example, typing a description for
                        ' which the procedure returns no rows enables the save button in insert
                        ' mode.
                        _dgv_Lista.Visible = False

                        _bnInserisce.Enabled = True
                        _bn_elimina.Enabled = False

                    End If

                    ' Any search with non-empty text enables the clear button, whether or not it
                    ' found rows.
                    bn_ripulisci.Enabled = True

                Else

                    If Not IsNothing(_dgv_Lista) Then
                        _dgv_Lista.Visible = False
                    End If

                End If
            End If

        Catch ex As System.Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' The connection is handed to KillConn here, whatever the branch taken above,
            ' including when the text was empty and no query ran.
            Call GestioneDB.KillConn(CONN)
        End Try
    End Sub

End Class
