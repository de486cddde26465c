' A maintenance form for records made of a code, a description, a CAP, a province and a prefix,
' all kept through stored procedures. Typing in the description box runs a search whose results
' fill the shared TABELLA shown in the grid. Picking a row, by click or Enter, copies it into the
' text boxes, keeps its IDRIGA in _idriga, switches the main button to update mode and hides the
' grid. The insert/update and delete handlers each open their own connection, call a procedure,
' then reset the form through bn_ripulisci_Click. Only the exit button can close the form.
Imports System.Data.SqlClient


Public Class A064_Comuni


    ''' <summary>
    ''' Created at the end of the constructor setup and disposed in Me_FormClosed; nothing else
    ''' touches it.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    'COSTANTI LOCALI
    Private Const NOMEFORM As String = "A064_Comuni"
    ''' <summary>
    ''' Every localization key is this prefix plus a four-digit suffix, e.g. "0016" &amp; "0002"
    ''' gives "00160002" for the code label.
    ''' </summary>
    Private Const MSGPREFX As String = "0016"

    'VARIABILI private "standard" DELLA SCHERMATA (necessarie a gestire il form in modo standardizzato in tutte le ns schermate)
    Private _contenitoreMDI As System.Windows.Forms.Form = Nothing
    Private _chiamante As System.Windows.Forms.Form = Nothing
    ''' <summary>
    ''' Both offsets feed the rescaler (Y with the title height, X with the border width) and are
    ''' forced to zero when no MDI container is passed.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' Gate read by A064_Comuni_FormClosing: while False every close request is cancelled, so only
    ''' _bnEsci_Click, which sets it first, can close the form.
    ''' </summary>
    Private _chiudi As Boolean = False

    ''' <summary>
    ''' Single table shared by the search, the grid binding and the row-selection handlers, which
    ''' empty it after a row is picked.
    ''' </summary>
    Private TABELLA As New DataTable("TABELLA")
    ''' <summary>
    ''' Key of the selected row, taken from the hidden IDRIGA grid column; 0 means nothing is
    ''' selected, and it is sent as the row key by the update and delete procedures.
    ''' </summary>
    Private _idriga As Long = 0


    Public Sub New(ByVal chiamante As System.Windows.Forms.Form, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Try
            InitializeComponent()
            ' Columns are built before TABELLA is bound as DataSource, so the grid shows the fixed
            ' set of six bound columns defined in formattagriglia.
            formattagriglia()
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                .Width = 509
                .Height = 155
                .Font = New System.Drawing.Font(.Font.FontFamily, CSng(8.25D), .Font.Style)
                .Location = New Point(0, 0)
                ' Without a container the offsets become zero, so the rescaler uses only the
                ' global title and border sizes; with one, the form becomes an MDI child of it.
                If (IsNothing(._contenitoreMDI)) Then
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                Else
                    .MdiParent = ._contenitoreMDI
                End If
            End With

            '======== RESCALATURE SCHERMATA
            Me._CLSrescaleForm = New RidimensionamentoForm(Me, New System.Decimal(1024), New System.Decimal(768),
                Retail.Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + Me._offsetMDIY, Retail.Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + Me._offsetMDIX, Retail.Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, Retail.Libreria_Impostazioni._VG_SCALING_offsetFonts, Retail.Libreria_Impostazioni._VG_SCALING_antisbordo, _
                New System.Decimal(509), New System.Decimal(155))

            CaricaImmagini()
            CaricaTesti()

            If Retail.Libreria_Impostazioni._VG_errMode = enErrorMode.eM_Release Then
            End If
            ' TABELLA is still empty here; it gets rows only from LoadGridRicercaForDesc.
            _dgv_Lista.DataSource = TABELLA

        Catch ex As Exception

            ' Failures are reported and not rethrown, so the caller still receives a form object
            ' even if setup stopped partway.
            Msg.Err(GestioneErrori.TraceErr(ex, Retail.Libreria_Impostazioni._VG_errRoot, "", "", Retail.Libreria_Impostazioni._VG_errMode), True, 0)

        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, Retail.Libreria_Impostazioni._VG_errRoot, "", "", Retail.Libreria_Impostazioni._VG_errMode), True, 0)

        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            With Me
                ' Window title is the localized text for key 00160001 preceded by three spaces.
                .Text = "   " & Localizzazione._DG(MSGPREFX & "0001")

                ._lblCodice.Text = Localizzazione._DG(MSGPREFX & "0002")
                ._lblPrefisso.Text = Localizzazione._DG(MSGPREFX & "0003")
                ._lblProvincia.Text = Localizzazione._DG(MSGPREFX & "0004")
                ._lblCAP.Text = Localizzazione._DG(MSGPREFX & "0005")
                ._lblDescrizione.Text = Localizzazione._DG(MSGPREFX & "0006")

            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Retail.Libreria_Impostazioni._VG_errRoot, "", "", Retail.Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _bnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEsci.Click
        Try

            ' Must be set before Close, otherwise the FormClosing handler cancels the close.
            _chiudi = True

            Me.Close()
        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, Retail.Libreria_Impostazioni._VG_errRoot, "", "", Retail.Libreria_Impostazioni._VG_errMode), True, 0)

        End Try
    End Sub

    Private Sub A064_Comuni_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not (_chiudi) Then
            ' Cancels every close not started by the exit button, including the window's own close
            ' box.
            e.Cancel = True
        End If
    End Sub
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            ' A False result from Clean_GC is turned into an exception so it is reported through
            ' the same Msg.Err path.
            If Not (F_Application.Clean_GC()) Then Throw New Exception("Error on cleaning GC.")

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Retail.Libreria_Impostazioni._VG_errRoot, "", "", Retail.Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click


        ' All five fields are required; the check uses the raw text, so a field of only spaces
        ' passes and is then sent trimmed.
        If (_txtDescrizione.Text = String.Empty Or _txtCodice.Text = String.Empty Or _txtPrefisso.Text = String.Empty Or _txtProvincia.Text = String.Empty Or _txtCAP.Text = String.Empty) Then
            Msg.Info("Campi Mancanti.", True, 0)
            Exit Sub
        End If

        Dim clDatiDB_MM As SqlCommand = Nothing
        Dim objConnection As SqlConnection = Nothing

        Try


            If IsNothing(objConnection) Then objConnection = New SqlConnection
            objConnection.ConnectionString = GestioneDB.CNS

            objConnection.Open()

            clDatiDB_MM = objConnection.CreateCommand()

            With clDatiDB_MM

                ' The procedure is chosen by comparing the button caption with the localized texts
                ' 00160506 and 00160507; if it matches neither, no command runs, and Finally still
                ' resets the form.
                If _bnInserisce.Text = Localizzazione._DG(MSGPREFX & "0506") Then
                    .CommandText = "SP_INSERT_COMUNE"
                    .CommandType = CommandType.StoredProcedure
                    ' Sizes 5, 50, 5, 2 and 5 are the VarChar lengths given for code, description,
                    ' CAP, province and prefix; each value is trimmed first.
                    OLD_FUNCTION.AddParameter(clDatiDB_MM, "@codice", ParameterDirection.Input, Trim(_txtCodice.Text), SqlDbType.VarChar, 5)
                    OLD_FUNCTION.AddParameter(clDatiDB_MM, "@descrizione", ParameterDirection.Input, Trim(_txtDescrizione.Text), SqlDbType.VarChar, 50)
                    OLD_FUNCTION.AddParameter(clDatiDB_MM, "@cap", ParameterDirection.Input, Trim(_txtCAP.Text), SqlDbType.VarChar, 5)
                    OLD_FUNCTION.AddParameter(clDatiDB_MM, "@prov", ParameterDirection.Input, Trim(_txtProvincia.Text), SqlDbType.VarChar, 2)
                    OLD_FUNCTION.AddParameter(clDatiDB_MM, "@pref", ParameterDirection.Input, Trim(_txtPrefisso.Text), SqlDbType.VarChar, 5)
                    .ExecuteNonQuery()
                ElseIf _bnInserisce.Text = Localizzazione._DG(MSGPREFX & "0507") Then
                    .CommandText = "SP_UPDATE_COMUNE"
                    .CommandType = CommandType.StoredProcedure
                    OLD_FUNCTION.AddParameter(clDatiDB_MM, "@codice", ParameterDirection.Input, Trim(_txtCodice.Text), SqlDbType.VarChar, 5)
                    OLD_FUNCTION.AddParameter(clDatiDB_MM, "@descrizione", ParameterDirection.Input, Trim(_txtDescrizione.Text), SqlDbType.VarChar, 50)
                    OLD_FUNCTION.AddParameter(clDatiDB_MM, "@cap", ParameterDirection.Input, Trim(_txtCAP.Text), SqlDbType.VarChar, 5)
                    OLD_FUNCTION.AddParameter(clDatiDB_MM, "@prov", ParameterDirection.Input, Trim(_txtProvincia.Text), SqlDbType.VarChar, 2)
                    OLD_FUNCTION.AddParameter(clDatiDB_MM, "@pref", ParameterDirection.Input, Trim(_txtPrefisso.Text), SqlDbType.VarChar, 5)
                    ' The update finds the row by _idriga, the IDRIGA value saved by the last grid
                    ' click or Enter.
                    OLD_FUNCTION.AddParameter(clDatiDB_MM, "@IDRIGA", ParameterDirection.Input, _idriga, SqlDbType.BigInt, 0)
                    .ExecuteNonQuery()
                End If


            End With
            ' Exit Sub inside Try still runs the Finally block, so after a successful call the
            ' form is reset and the connection released.
            Exit Sub

        Catch ex As SqlException

            ' A SqlException whose whole message is exactly CODICERID gets the localized info text
            ' 00160510; any other SQL error goes through the standard error trace.
            If ex.Message = "CODICERID" Then
                Msg.Info(Localizzazione._DG(MSGPREFX & "0510"), True, 0)
            Else
                Msg.Err(GestioneErrori.TraceErr(ex, Retail.Libreria_Impostazioni._VG_errRoot, "", "", Retail.Libreria_Impostazioni._VG_errMode), True, 0)
            End If

        Catch ex As Exception


            Msg.Err(GestioneErrori.TraceErr(ex, Retail.Libreria_Impostazioni._VG_errRoot, "", "", Retail.Libreria_Impostazioni._VG_errMode), True, 0)

        Finally
            ' Runs on success and failure alike, so the text boxes, _idriga and the button states
            ' return to their initial state after every attempt.
            bn_ripulisci_Click(Nothing, Nothing)
            GestioneDB.KillConn(objConnection)
        End Try



    End Sub

    ''' <summary>
    ''' Deletes by _idriga only; the button is enabled by a grid selection and disabled again by
    ''' bn_ripulisci_Click.
    ''' </summary>
    Private Sub _bn_elimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_elimina.Click
        Dim clDatiDB_MM As SqlCommand = Nothing
        Dim objConnection As SqlConnection = Nothing

        Try
            If IsNothing(objConnection) Then objConnection = New SqlConnection
            objConnection.ConnectionString = GestioneDB.CNS
            objConnection.Open()

            clDatiDB_MM = objConnection.CreateCommand()

            With clDatiDB_MM
                .CommandText = "SP_DELETE_COMUNE"
                .CommandType = CommandType.StoredProcedure
                ' Uses the same key as the update branch, so it acts on the row last copied into
                ' the fields.
                OLD_FUNCTION.AddParameter(clDatiDB_MM, "@idriga", ParameterDirection.Input, _idriga, SqlDbType.BigInt, 0)
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Retail.Libreria_Impostazioni._VG_errRoot, "", "", Retail.Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            bn_ripulisci_Click(Nothing, Nothing)
            GestioneDB.KillConn(objConnection)
        End Try

    End Sub

    ''' <summary>
    ''' Brings the form back to its starting state and also serves as the shared reset called with
    ''' Nothing arguments from the Finally blocks.
    ''' </summary>
    Private Sub bn_ripulisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bn_ripulisci.Click
        Try
            _txtDescrizione.Text = String.Empty
            _txtCAP.Text = String.Empty
            _txtPrefisso.Text = String.Empty
            _txtProvincia.Text = String.Empty
            _txtCodice.Text = String.Empty
            _idriga = 0
            _bnInserisce.Enabled = False
            ' The literal "Inserisce" is the caption _txt_KeyUp checks against "Aggiorna", so
            ' restoring it re-enables searching as the user types.
            _bnInserisce.Text = "Inserisce"
            bn_ripulisci.Enabled = False
            _bn_elimina.Enabled = False
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Retail.Libreria_Impostazioni._VG_errRoot, "", "", Retail.Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub


    ''' <summary>
    ''' Builds six text columns bound by DataPropertyName to TABELLA's DESCRIZIONE, CAP, PROV, PREF,
    ''' CODICE and IDRIGA columns, with full-row single selection.
    ''' </summary>
    Private Sub formattagriglia()
        Try

            With _dgv_Lista
                .Columns.Clear()
                .DefaultCellStyle.ForeColor = Color.Black
                .RowHeadersVisible = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .MultiSelect = False
            End With

            Dim NOME As New DataGridViewTextBoxColumn
            With NOME
                ' DESCRIZIONE stays hidden yet is still read by name in the click and Enter
                ' handlers, since hidden columns keep their values.
                .Visible = False
                .HeaderText = "Nome"
                .DataPropertyName = "DESCRIZIONE"
                .Name = "DESCRIZIONE"
                .Width = 150
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim CAP As New DataGridViewTextBoxColumn
            With CAP
                .Visible = True
                .HeaderText = "CAP"
                .DataPropertyName = "CAP"
                .Name = "CAP"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim PROV As New DataGridViewTextBoxColumn
            With PROV
                .Visible = True
                .HeaderText = "Prov."
                .DataPropertyName = "PROV"
                .Name = "PROV"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim PREF As New DataGridViewTextBoxColumn
            With PREF
                .Visible = True
                .HeaderText = "Prefisso"
                .DataPropertyName = "PREF"
                .Name = "PREF"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim CODICE As New DataGridViewTextBoxColumn
            With CODICE
                .Visible = True
                .HeaderText = "Cod.Catasto"
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With


            Dim IDRIGA As New DataGridViewTextBoxColumn
            With IDRIGA
                ' Hidden key column; its Int64 value becomes _idriga when a row is picked.
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "IDRIGA"
                .Name = "IDRIGA"
                ' Takes the column's MinimumWidth, the smallest width it allows.
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.Int64)
            End With

            _dgv_Lista.Columns.Add(NOME)
            _dgv_Lista.Columns.Add(CAP)
            _dgv_Lista.Columns.Add(PROV)
            _dgv_Lista.Columns.Add(PREF)
            _dgv_Lista.Columns.Add(CODICE)
            _dgv_Lista.Columns.Add(IDRIGA)

            ' Sorting is turned off on every column, so clicking a header never reorders the rows.
            For Each myColonna As DataGridViewColumn In _dgv_Lista.Columns
                myColonna.SortMode = DataGridViewColumnSortMode.NotSortable
            Next


        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, Retail.Libreria_Impostazioni._VG_errRoot, "", "", Retail.Libreria_Impostazioni._VG_errMode), True, 0)

        End Try
    End Sub

    ''' <summary>
    ''' Copies the clicked row into the edit fields and switches the form to update mode.
    ''' </summary>
    Private Sub _dgv_Lista_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgv_Lista.CellMouseClick

        ' RowIndex -1 is the header row, which has no data to copy.
        If e.RowIndex = -1 Then
            Exit Sub
        End If

        Dim objGrid As DataGridView = Nothing

        Try
            objGrid = CType(sender, DataGridView)

            ' Values are read from the row of CurrentCell, not from e.RowIndex, and looked up by
            ' column name, so the column order does not matter here.
            _txtDescrizione.Text = CStr(objGrid.Item("DESCRIZIONE", objGrid.CurrentCell.RowIndex).Value)
            _txtCAP.Text = CStr(objGrid.Item("CAP", objGrid.CurrentCell.RowIndex).Value)
            _txtPrefisso.Text = CStr(objGrid.Item("PREF", objGrid.CurrentCell.RowIndex).Value)
            _txtProvincia.Text = CStr(objGrid.Item("PROV", objGrid.CurrentCell.RowIndex).Value)
            _txtCodice.Text = CStr(objGrid.Item("CODICE", objGrid.CurrentCell.RowIndex).Value)
            ' CLng throws on a value it cannot convert, and that error is reported by the Catch
            ' below.
            _idriga = CLng(objGrid.Item("IDRIGA", objGrid.CurrentCell.RowIndex).Value)
            _bnInserisce.Enabled = True
            ' The "Aggiorna" caption makes _txt_KeyUp return without searching while an existing
            ' row is being edited.
            _bnInserisce.Text = "Aggiorna"
            _bn_elimina.Enabled = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Retail.Libreria_Impostazioni._VG_errRoot, "", "", Retail.Libreria_Impostazioni._VG_errMode), True, 0)

        Finally
            ' Hides the grid and empties TABELLA once a row has been copied; BeginInvoke queues
            ' the Clear on the message loop so the rows are removed after this mouse event ends.
            If Not (IsNothing(objGrid)) Then
                objGrid.Visible = False
                objGrid = Nothing
                BeginInvoke(New MethodInvoker(AddressOf Me.TABELLA.Rows.Clear))
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Keyboard version of the row click: Enter copies the current row the same way.
    ''' </summary>
    Private Sub _dgv_Lista_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _dgv_Lista.KeyDown
        Dim objGrid As DataGridView = Nothing

        Try
            If e.KeyData = Keys.Return Then

                objGrid = CType(sender, DataGridView)

                _txtDescrizione.Text = CStr(objGrid.Item("DESCRIZIONE", objGrid.CurrentCell.RowIndex).Value)
                _txtCAP.Text = CStr(objGrid.Item("CAP", objGrid.CurrentCell.RowIndex).Value)
                _txtPrefisso.Text = CStr(objGrid.Item("PREF", objGrid.CurrentCell.RowIndex).Value)
                _txtProvincia.Text = CStr(objGrid.Item("PROV", objGrid.CurrentCell.RowIndex).Value)
                _txtCodice.Text = CStr(objGrid.Item("CODICE", objGrid.CurrentCell.RowIndex).Value)
                _idriga = CLng(objGrid.Item("IDRIGA", objGrid.CurrentCell.RowIndex).Value)
                _bnInserisce.Enabled = True
                _bnInserisce.Text = "Aggiorna"
                _bn_elimina.Enabled = True

            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Retail.Libreria_Impostazioni._VG_errRoot, "", "", Retail.Libreria_Impostazioni._VG_errMode), True, 0)

        Finally
            If e.KeyData = Keys.Return Then
                If Not (IsNothing(objGrid)) Then
                    objGrid.Visible = False
                    objGrid = Nothing
                    ' Here the rows are cleared straight away instead of through BeginInvoke as in
                    ' the click handler.
                    Me.TABELLA.Rows.Clear()
                End If
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Handles KeyUp only for _txtDescrizione, so only that box drives the search.
    ''' </summary>
    Private Sub _txt_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtDescrizione.KeyUp
        Try
            ' Emptying the description returns the caption to "Inserisce", which lets the search
            ' run again below.
            If _txtDescrizione.Text.Length = 0 Then
                _bnInserisce.Text = "Inserisce"
                bn_ripulisci.Enabled = True
            End If

            If _bnInserisce.Text = "Aggiorna" Then
                Exit Sub
            End If

            Dim spostaSuGriglia As Boolean = False
            ' Down arrow asks LoadGridRicercaForDesc to move focus into the visible grid rather
            ' than run a new query.
            If e.KeyData = Keys.Down Then spostaSuGriglia = True

            Select Case CType(sender, Control).Name
                Case "_txtDescrizione" : LoadGridRicercaForDesc(spostaSuGriglia)
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Retail.Libreria_Impostazioni._VG_errRoot, "", "", Retail.Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub LoadGridRicercaForDesc(ByVal spostaSuGriglia As Boolean)

        Dim objConnection As New SqlConnection
        Dim myPar() As SqlParameter = Nothing
        Try
            ' Focus-only path: selects the third cell (PROV) of the first row and focuses the grid
            ' without querying; Exit Try still runs Finally.
            If spostaSuGriglia And _dgv_Lista.Visible Then
                _dgv_Lista.ClearSelection()

                ' Rows(0) is reached only when the grid is visible.
                _dgv_Lista.Rows(0).Cells(2).Selected = True
                _dgv_Lista.Select()

                Exit Try
            End If


            ' Old results are removed before the fill so TABELLA holds only the rows for the
            ' current text.
            Me.TABELLA.Rows.Clear()

            objConnection.ConnectionString = GestioneDB.CNS
            ' The connection is opened even when the description is empty and is released in
            ' Finally either way.
            objConnection.Open()

            If _txtDescrizione.Text.Length > 0 And Not _txtDescrizione.Text.Equals("") Then

                ReDim myPar(0)
                myPar(0) = GestioneDB.GetPar__IN("@prefx", _txtDescrizione.Text, SqlDbType.VarChar, 50)

                ' Nothing is passed where FillDataTableBySPInTransazione takes its transaction,
                ' and the result rows go straight into TABELLA.
                GestioneDB.FillDataTableBySPInTransazione(objConnection, Nothing, "SP_NEW_SELECT_COMUNE_BY_PREFISSO", myPar, TABELLA)

                ' With results the grid is shown with no selection; with none it is hidden, insert
                ' is enabled and delete disabled, e.g. for a new description.
                If TABELLA.Rows.Count > 0 Then
                    _dgv_Lista.DataSource = Me.TABELLA
                    _dgv_Lista.Visible = True
                    _dgv_Lista.ClearSelection()
                Else
                    _dgv_Lista.Visible = False
                    _bnInserisce.Enabled = True
                    _bn_elimina.Enabled = False
                End If
                bn_ripulisci.Enabled = True

                Exit Try
            End If

            ' Reached only with empty text: the grid is hidden and TABELLA stays empty after the
            ' clear above.
            If Not IsNothing(_dgv_Lista) Then _dgv_Lista.Visible = False

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Retail.Libreria_Impostazioni._VG_errRoot, "", "", Retail.Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(objConnection)
        End Try
    End Sub
End Class
