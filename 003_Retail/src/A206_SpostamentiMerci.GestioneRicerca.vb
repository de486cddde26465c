' Product lookup and in-grid editing of the rows shown in _dgv_righe. Typing in _txt_codice or
' _txt_descrizione runs SP_NEW_ORDINI_SELECT_PRODOTTO_BYPREFISSO (mode 1 or 2) into
' TABELLARICERCACOD or TABELLARICERCADESC and shows the matching dropdown grid. Enter or a click
' in that grid passes the chosen product to insertProdotto, and Enter in the barcode box passes
' the barcode to InsertProdottoByBarcode. Clicking a UM, PARTENZA or DESTINAZIONE cell places the
' small picker grid _dgv_unita or _dgv_PartDest over that cell, and a click in the picker writes
' the choice to the row and the database, then hides the picker. Each event handler catches its
' exceptions and reports them through Msg.Err.
Imports System.Data.SqlClient
Partial Public Class A206_SpostamentiMerci
    Inherits System.Windows.Forms.Form

#Region " Dichiarazioni "

#End Region

#Region " Controlli "

#End Region

#Region " Metodi "
    ''' <summary>
    ''' Builds the columns of the description search grid. Each DataPropertyName must match a column
    ''' returned by the search procedure, so rows bound from TABELLARICERCADESC fill these columns.
    ''' Columns are cleared first, so calling this again does not duplicate them.
    ''' </summary>
    Private Sub formattagrigliaRicercaXDescrizione()
        Try

            With Me._dgv_ListaXDescrizione
                .RowHeadersVisible = False
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .MultiSelect = False

                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With

            'COLONNA ART DESCRIZIONE
            Dim colArtDescrizione As New DataGridViewTextBoxColumn
            ' Visible columns take the 230/100/100/70/80 pixel widths set below; only these five
            ' are shown to the user.
            With colArtDescrizione
                .Visible = True
                .HeaderText = "Descrizione"
                .DataPropertyName = "DESCRIZIONE"
                .Name = "DESCRIZIONE"
                .Width = 230
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            'COLONNA ART FORNITORE
            Dim colArtFornitore As New DataGridViewTextBoxColumn
            With colArtFornitore
                .Visible = True
                .HeaderText = "Codice"
                .DataPropertyName = "CODICEFORNITORE"
                .Name = "CODICEFORNITORE"
                .Width = 100
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            'COLONNA FORNITORE
            Dim colFornitore As New DataGridViewTextBoxColumn
            With colFornitore
                .Visible = True
                .HeaderText = "Fornitore"
                .DataPropertyName = "NOMEFORNITORE"
                .Name = "NOMEFORNITORE"
                .Width = 100
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            'COLONNA PREZZO
            Dim colPrezzo As New DataGridViewTextBoxColumn
            ' PREZZO is typed as String here but is converted to Decimal when a row is picked, so
            ' the bound value must convert to a number.
            With colPrezzo
                .Visible = True
                .HeaderText = "Prezzo"
                .DataPropertyName = "PREZZO"
                .Name = "PREZZO"
                .Width = 70
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            'COLONNA GIACENZA
            Dim colGiacenza As New DataGridViewTextBoxColumn
            With colGiacenza
                .Visible = True
                .HeaderText = "Giacenza (in Pezzi)"
                .DataPropertyName = "GIACENZA"
                .Name = "GIACENZA"
                .Width = 80
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Double)
            End With
            'COLONNA ORDGENERALE
            Dim colOrdGenerale As New DataGridViewTextBoxColumn
            ' ORDGENERALE, VANTAGGIOSO and CODICE are hidden at minimum width; they still hold row
            ' data, and CODICE is read by the pick handlers to identify the product.
            With colOrdGenerale
                .Visible = False
                .HeaderText = "ORDGENERALE"
                .DataPropertyName = "ORDGENERALE"
                .Name = "ORDGENERALE"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Long)
            End With

            Dim colVantaggioso As New DataGridViewTextBoxColumn
            With colVantaggioso
                .Visible = False
                .HeaderText = "VANTAGGIOSO"
                .DataPropertyName = "VANTAGGIOSO"
                .Name = "VANTAGGIOSO"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Long)
            End With

            Dim colCodice As New DataGridViewTextBoxColumn
            With colCodice
                .Visible = False
                .HeaderText = "CODICE"
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Me._dgv_ListaXDescrizione.Columns.Add(colArtDescrizione)
            Me._dgv_ListaXDescrizione.Columns.Add(colArtFornitore)
            Me._dgv_ListaXDescrizione.Columns.Add(colFornitore)
            Me._dgv_ListaXDescrizione.Columns.Add(colPrezzo)
            Me._dgv_ListaXDescrizione.Columns.Add(colGiacenza)
            Me._dgv_ListaXDescrizione.Columns.Add(colOrdGenerale)
            Me._dgv_ListaXDescrizione.Columns.Add(colVantaggioso)
            Me._dgv_ListaXDescrizione.Columns.Add(colCodice)
            ' Sorting is disabled on every column, so clicking a header never reorders the
            ' results.
            For Each item As DataGridViewColumn In Me._dgv_ListaXDescrizione.Columns
                item.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the matching picker grid when a UM, PARTENZA or DESTINAZIONE cell is clicked. Both
    ''' pickers are hidden first, so at most one is visible after any click.
    ''' </summary>
    Private Sub _dgv_righe_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles _dgv_righe.CellMouseClick
        Dim dgv As DataGridView = Nothing
        Try
            dgv = CType(sender, DataGridView)
            Me._dgv_unita.Visible = False
            Me._dgv_PartDest.Visible = False

            ' Button-column clicks go to the content-click handler, header clicks (row -1) are
            ' ignored, and nothing opens while _editRigaCorpoOrdine is set.
            If TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewButtonColumn = True Or e.RowIndex = -1 Or Me._editRigaCorpoOrdine = True Then
                Exit Sub
            End If

            ' Dispatch uses the name of the current cell's column, which after a cell click is the
            ' clicked column.
            Select Case dgv.Columns(dgv.CurrentCell.ColumnIndex).Name
                Case "UM"
                    ' Rows whose CODICETGS begins with "1O" get a read-only unit cell and no
                    ' picker; every other row gets an editable cell and the unit picker.
                    If Strings.Left(Me._dgv_righe("CODICETGS", Me._dgv_righe.CurrentCell.RowIndex).Value, 2) = "1O" Then
                        Me._dgv_righe.CurrentCell.ReadOnly = True
                    Else
                        Me._dgv_righe.CurrentCell.ReadOnly = False
                        gestioneMiniGriglie(dgv, Me._dgv_unita)
                    End If

                Case "DESTINAZIONE", "PARTENZA"
                    gestioneMiniGriglie(dgv, Me._dgv_PartDest)

            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(dgv) Then
                dgv = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Enter on the delete-button column deletes the current row. A configured key returns focus to
    ''' the last search box.
    ''' </summary>
    Private Sub _dgv_righe_KeyDown(sender As Object, e As KeyEventArgs) Handles _dgv_righe.KeyDown
        Dim dgv As DataGridView = Nothing
        Try
            dgv = CType(sender, DataGridView)

            If e.KeyData = Keys.Enter Then
                If dgv.Columns(dgv.CurrentCell.ColumnIndex).DataPropertyName = "btnElimina" Then
                    ' Suppressing the key press stops the grid's own Enter handling from also
                    ' acting on this key.
                    e.SuppressKeyPress = True
                    ' The row is found by its IDRIGA value. The grid is reloaded whether or not
                    ' the delete succeeded, so it always shows the stored state.
                    If Me.eliminaRiga(CLng(dgv.Item("IDRIGA", dgv.CurrentCell.RowIndex).Value)) = False Then Msg.Err("Errore nell'eliminazione della riga.", True, 0)
                    Me.riempiGrigliaRighe()
                End If
            End If
            'salta all'ultimo controllo focussato se determinati tasti su tendina vengono premuti
            If Me._buttonPressedOnCellGridForFocus <> -1 AndAlso e.KeyValue = Me._buttonPressedOnCellGridForFocus Then
                ' _lastNameControlFocus is set by the search-box key handlers, so focus goes back
                ' to whichever search box was used last. A value of -1 in
                ' _buttonPressedOnCellGridForFocus turns this off.
                Me._lastNameControlFocus.Focus()
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(dgv) Then
                dgv = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Mouse counterpart of the Enter-key delete: clicking a button cell deletes that row by IDRIGA
    ''' and reloads the grid.
    ''' </summary>
    Private Sub _dgv_righe_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles _dgv_righe.CellContentClick
        Dim dgv As DataGridView = Nothing
        Try
            dgv = CType(sender, DataGridView)
            If TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewButtonColumn = True And e.RowIndex <> -1 Then
                If eliminaRiga(CLng(dgv.Item("IDRIGA", dgv.CurrentCell.RowIndex).Value)) = False Then Msg.Err("Errore nell'eliminazione della riga.", True, 0)
                Me.riempiGrigliaRighe()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(dgv) Then
                dgv = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Shared handler for both picker grids, told apart by the control's Name. Header clicks are
    ''' ignored before any work is done.
    ''' </summary>
    Private Sub _miniGriglie_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles _dgv_unita.CellMouseClick, _dgv_PartDest.CellMouseClick
        If e.RowIndex = -1 Then
            Exit Sub
        End If

        Dim dgv As DataGridView = Nothing
        Try
            dgv = CType(sender, DataGridView)

            Select Case dgv.Name
                Case "_dgv_unita"
                    'aggiorno solo se si è modificata un campo ed esso è diverso da prima
                    If Me._dgv_righe.CurrentCell.Value = CType(dgv.Item("VALORE", dgv.CurrentCell.RowIndex).Value, String) Then
                        Exit Sub
                    End If
                    ' CODEUM keeps the unit's numeric ID as a Byte, while the visible UM cell
                    ' keeps its text.
                    Me._dgv_righe.Item("CODEUM", _dgv_righe.CurrentCell.RowIndex).Value = CType(dgv.Item("ID", dgv.CurrentCell.RowIndex).Value, Byte)

                    ' Both totals start at zero and are passed to aggiornaUnitaRiga with the row
                    ' id, the new unit and the row's SEGNO. Whatever they hold after the call is
                    ' written into RIGO and RIGOVENDITA, so if the call leaves them unchanged both
                    ' cells become zero.
                    Dim newRigo As Decimal = Decimal.Zero
                    Dim newRigoVendita As Decimal = Decimal.Zero
                    aggiornaUnitaRiga(CLng(Me._dgv_righe.Item("IDRIGA", _dgv_righe.CurrentCell.RowIndex).Value), CType(dgv.Item("ID", dgv.CurrentCell.RowIndex).Value, Byte), newRigo, CType(Me._dgv_righe.Item("SEGNO", _dgv_righe.CurrentCell.RowIndex).Value, String), newRigoVendita)

                    'aggiorna valore delle GRIGLIE 
                    Me._dgv_righe.CurrentCell.Value = CType(dgv.Item("VALORE", dgv.CurrentCell.RowIndex).Value.trim, String).ToUpper
                    Me._dgv_righe.Item("RIGO", _dgv_righe.CurrentCell.RowIndex).Value = newRigo
                    Me._dgv_righe.Item("RIGOVENDITA", _dgv_righe.CurrentCell.RowIndex).Value = newRigoVendita

                Case "_dgv_PartDest"
                    'aggiorno solo se si è modificata un campo ed esso è diverso da prima
                    If Me._dgv_righe.CurrentCell.Value = CType(dgv.Item("VALORE", dgv.CurrentCell.RowIndex).Value, String) Then
                        Exit Sub
                    End If
                    ' The picker serves both columns, so the current column name decides whether
                    ' COD_PARTENZA or COD_DESTINAZIONE receives the chosen CODE.
                    If Me._dgv_righe.Columns(_dgv_righe.CurrentCell.ColumnIndex).Name = "PARTENZA" Then
                        Me._dgv_righe.Item("COD_PARTENZA", _dgv_righe.CurrentCell.RowIndex).Value = CType(dgv.Item("CODE", dgv.CurrentCell.RowIndex).Value, String)
                    Else
                        Me._dgv_righe.Item("COD_DESTINAZIONE", _dgv_righe.CurrentCell.RowIndex).Value = CType(dgv.Item("CODE", dgv.CurrentCell.RowIndex).Value, String)
                    End If
                    'aggiorno a DB elemento
                    aggiornaPartDest(CLng(Me._dgv_righe.Item("IDRIGA", _dgv_righe.CurrentCell.RowIndex).Value), CType(dgv.Item("CODE", dgv.CurrentCell.RowIndex).Value, String), Me._dgv_righe.Columns(Me._dgv_righe.CurrentCell.ColumnIndex).Name)
                    'aggiorna valore delle GRIGLIE 
                    Me._dgv_righe.CurrentCell.Value = CType(dgv.Item("VALORE", dgv.CurrentCell.RowIndex).Value.trim, String).ToUpper

            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' The picker is hidden on every path through the Try block: after an update, after an
            ' unchanged value and after an error.
            If Not IsNothing(dgv) Then
                dgv.Visible = False
                dgv = Nothing
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Overlays grigliaContenuta on the current cell of grigliaContenitore. Because it becomes a
    ''' child control of the container grid, its Location is measured from the grid's own top-left
    ''' corner.
    ''' </summary>
    Private Sub gestioneMiniGriglie(grigliaContenitore As DataGridView, grigliaContenuta As DataGridView)
        Dim rettangolo As New Rectangle
        Try

            rettangolo = New Rectangle
            grigliaContenitore.Controls.Add(grigliaContenuta)
            ' GetCellDisplayRectangle with True returns only the visible part of the cell. If the
            ' cell is shown at X=120, Y=44 inside the grid, the picker's top-left corner is placed
            ' at (120, 44), covering the cell.
            rettangolo = grigliaContenitore.GetCellDisplayRectangle(grigliaContenitore.CurrentCell.ColumnIndex, grigliaContenitore.CurrentRow.Index, True)
            grigliaContenuta.Location = New Point(rettangolo.X, rettangolo.Y)
            grigliaContenuta.Visible = True

        Catch ex As Exception
            ' Errors are passed up to the calling click handler, which reports them.
            Throw ex
        Finally
            ' Clearing the selection means no picker row looks pre-chosen; the user must click
            ' one.
            grigliaContenuta.ClearSelection()
            rettangolo = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' One-shot timer that hides the ID column of the unit picker. The timer is turned off in
    ''' Finally, so it acts at most once, whether or not the column was found.
    ''' </summary>
    Private Sub TimerInvisibleColumnsOnStart_Tick(sender As Object, e As EventArgs) Handles TimerInvisibleColumnsOnStart.Tick
        Try
            Me._dgv_unita.Columns("ID").Visible = False
        Catch ex As Exception
            ' The timer is already off while the error is reported.
            Me.TimerInvisibleColumnsOnStart.Enabled = False
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            Me.TimerInvisibleColumnsOnStart.Enabled = False
        End Try
    End Sub
#End Region

#Region "Gestione Ricerca"
    ''' <summary>
    ''' Any key released in the code or description box runs a new search. Down arrow instead moves
    ''' into the visible result grid. Using one box clears the other box and the barcode box, and
    ''' hides the other box's grid, so only one search is active at a time.
    ''' </summary>
    Private Sub _txt_KeyUp(sender As Object, e As KeyEventArgs) Handles _txt_descrizione.KeyUp, _txt_codice.KeyUp
        Try
            Me._lastNameControlFocus = CType(sender, TextBox)
            Dim moveGridLowRows As Boolean = False
            If e.KeyData = Keys.Down Then
                moveGridLowRows = True
            End If

            If CType(sender, Control).Name = "_txt_codice" Then
                LoadGridRicercaForCode(moveGridLowRows)
                Me._dgv_ListaXDescrizione.Visible = False
                Me._txt_descrizione.Text = ""
                Me._txt_barcode.Text = ""
            Else
                LoadGridRicercaForDesc(moveGridLowRows)
                Me._dgv_ListaXCodiceFornitore.Visible = False
                Me._txt_codice.Text = ""
                Me._txt_barcode.Text = ""
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub

    ''' <summary>
    ''' With spostaSuGriglia set and the grid already visible, the first cell is selected and focus
    ''' moves to the grid without querying again. Otherwise the previous results are cleared before
    ''' the new query.
    ''' </summary>
    Private Sub LoadGridRicercaForCode(spostaSuGriglia As Boolean)
        Dim Cn As New SqlConnection
        Try
            If spostaSuGriglia = True And Me._dgv_ListaXCodiceFornitore.Visible = True Then
                Me._dgv_ListaXCodiceFornitore.ClearSelection()
                Me._dgv_ListaXCodiceFornitore.Rows.Item(0).Cells(0).Selected = True
                Me._dgv_ListaXCodiceFornitore.Select()
                Exit Sub
            End If

            Me.TABELLARICERCACOD.Rows.Clear()

            Cn.ConnectionString = GestioneDB.CNS(0)

            Cn.Open()

            ' An empty box runs no query; it only hides the grid, although the connection has
            ' already been opened.
            If Me._txt_codice.Text.Length > 0 And Me._txt_codice.Text.Equals("") = False Then
                ' Mode 1 searches by code prefix. The supplier filter is left empty and
                ' multi-supplier search is off, and no open transaction is supplied.
                Dim vetPar(3) As SqlParameter
                vetPar(0) = GestioneDB.GetPar__IN("@prefx", Me._txt_codice.Text, SqlDbType.VarChar, 200)
                vetPar(1) = GestioneDB.GetPar__IN("@modalita", 1, SqlDbType.TinyInt, 0)
                vetPar(2) = GestioneDB.GetPar__IN("@codFornitore", String.Empty, SqlDbType.NChar, 16)
                vetPar(3) = GestioneDB.GetPar__IN("@abilitaMultiFornitori", False, SqlDbType.Bit, 0)
                Dim trans As SqlTransaction = Nothing
                GestioneDB.FillDataTableBySPInTransazione(Cn, trans, "SP_NEW_ORDINI_SELECT_PRODOTTO_BYPREFISSO", vetPar, Me.TABELLARICERCACOD)

                ' With no match, the grid is hidden and the box is emptied, so the typed prefix is
                ' lost.
                If Me.TABELLARICERCACOD.Rows.Count > 0 Then
                    Me._dgv_ListaXCodiceFornitore.DataSource = Me.TABELLARICERCACOD
                    Me._dgv_ListaXCodiceFornitore.Visible = True
                    Me._dgv_ListaXCodiceFornitore.ClearSelection()
                Else
                    Me._dgv_ListaXCodiceFornitore.Visible = False
                    Me._txt_codice.Text = String.Empty
                End If


            Else
                If Not IsNothing(Me._dgv_ListaXCodiceFornitore) Then
                    Me._dgv_ListaXCodiceFornitore.Visible = False
                End If

            End If


        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        Finally
            ' The connection is released on every path, including early exits and errors.
            GestioneDB.KillConn(Cn)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the code search, run with the description text, mode 2, TABELLARICERCADESC and
    ''' _dgv_ListaXDescrizione.
    ''' </summary>
    Private Sub LoadGridRicercaForDesc(spostaSuGriglia As Boolean)
        Dim Cn As New SqlConnection
        Try
            If spostaSuGriglia = True And Me._dgv_ListaXDescrizione.Visible = True Then
                Me._dgv_ListaXDescrizione.ClearSelection()
                Me._dgv_ListaXDescrizione.Rows.Item(0).Cells(0).Selected = True
                Me._dgv_ListaXDescrizione.Select()
                Exit Sub
            End If

            Me.TABELLARICERCADESC.Rows.Clear()

            Cn.ConnectionString = GestioneDB.CNS(0)

            Cn.Open()
            If Me._txt_descrizione.Text.Length > 0 And Me._txt_descrizione.Text.Equals("") = False Then

                Dim vetPar(3) As SqlParameter
                vetPar(0) = GestioneDB.GetPar__IN("@prefx", Me._txt_descrizione.Text, SqlDbType.VarChar, 200)
                vetPar(1) = GestioneDB.GetPar__IN("@modalita", 2, SqlDbType.TinyInt, 0)
                vetPar(2) = GestioneDB.GetPar__IN("@codFornitore", String.Empty, SqlDbType.NChar, 16)
                vetPar(3) = GestioneDB.GetPar__IN("@abilitaMultiFornitori", False, SqlDbType.Bit, 0)
                Dim trans As SqlTransaction = Nothing
                GestioneDB.FillDataTableBySPInTransazione(Cn, trans, "SP_NEW_ORDINI_SELECT_PRODOTTO_BYPREFISSO", vetPar, Me.TABELLARICERCADESC)


                If Me.TABELLARICERCADESC.Rows.Count > 0 Then
                    Me._dgv_ListaXDescrizione.DataSource = Me.TABELLARICERCADESC
                    Me._dgv_ListaXDescrizione.Visible = True
                    Me._dgv_ListaXDescrizione.ClearSelection()
                Else
                    Me._dgv_ListaXDescrizione.Visible = False
                    Me._txt_descrizione.Text = String.Empty
                End If

            Else
                If Not IsNothing(Me._dgv_ListaXDescrizione) Then
                    Me._dgv_ListaXDescrizione.Visible = False
                End If
            End If
        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        Finally
            GestioneDB.KillConn(Cn)
        End Try
    End Sub

    ''' <summary>
    ''' Any key pressed in the barcode box clears both text searches and hides both result grids.
    ''' Only Enter submits the trimmed barcode.
    ''' </summary>
    Private Sub _txtBarcode_KeyDown(sender As Object, e As KeyEventArgs) Handles _txt_barcode.KeyDown
        Try
            Me._lastNameControlFocus = CType(sender, TextBox)
            Me._txt_codice.Text = ""
            Me._txt_descrizione.Text = ""
            Me._dgv_ListaXDescrizione.Visible = False
            Me._dgv_ListaXCodiceFornitore.Visible = False
            If e.KeyCode = Keys.Enter Then
                InsertProdottoByBarcode(Me._txt_barcode.Text.Trim)
            End If

        Catch ex As Exception
            ' On error all three boxes are emptied, so a failed barcode leaves no partial search
            ' behind.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Me._txt_descrizione.Text = ""
            Me._txt_codice.Text = ""
            Me._txt_barcode.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' A click on a result row passes its CODICE, CODICEFORNITORE, DESCRIZIONE and PREZZO to
    ''' insertProdotto. Each of these columns must exist in the clicked grid, and PREZZO must
    ''' convert to Decimal.
    ''' </summary>
    Private Sub _dgv_ListeRicerca_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles _dgv_ListaXCodiceFornitore.CellMouseClick, _dgv_ListaXDescrizione.CellMouseClick
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        Dim dgv As DataGridView = Nothing
        Try
            dgv = CType(sender, DataGridView)
            insertProdotto(CType(dgv.Item("CODICE", dgv.CurrentCell.RowIndex).Value, String), CType(dgv.Item("CODICEFORNITORE", dgv.CurrentCell.RowIndex).Value, String), CType(dgv.Item("DESCRIZIONE", dgv.CurrentCell.RowIndex).Value, String), CType(dgv.Item("PREZZO", dgv.CurrentCell.RowIndex).Value, Decimal))
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(dgv) Then
                dgv.Visible = False
                dgv = Nothing
                ' BeginInvoke posts both clears to run after this handler returns, so the rows
                ' bound to the grid are not removed while the grid is still handling the click.
                ' Both result tables are cleared, whichever grid was clicked.
                BeginInvoke(New MethodInvoker(AddressOf Me.TABELLARICERCADESC.Rows.Clear))
                BeginInvoke(New MethodInvoker(AddressOf Me.TABELLARICERCACOD.Rows.Clear))
            End If
            ' The search boxes are emptied even when the insert fails.
            Me._txt_descrizione.Text = ""
            Me._txt_codice.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Keyboard counterpart of the row click: Enter inserts the current row's product. Any other
    ''' key leaves the grid, the tables and the boxes as they are.
    ''' </summary>
    Private Sub _dgv_ListeRicerca_KeyDown(sender As Object, e As KeyEventArgs) Handles _dgv_ListaXCodiceFornitore.KeyDown, _dgv_ListaXDescrizione.KeyDown
        Dim dgv As DataGridView = Nothing
        Try
            If e.KeyData = Keys.Enter Then
                dgv = CType(sender, DataGridView)
                insertProdotto(CType(dgv.Item("CODICE", dgv.CurrentCell.RowIndex).Value, String), CType(dgv.Item("CODICEFORNITORE", dgv.CurrentCell.RowIndex).Value, String), CType(dgv.Item("DESCRIZIONE", dgv.CurrentCell.RowIndex).Value, String), CType(dgv.Item("PREZZO", dgv.CurrentCell.RowIndex).Value, Decimal))
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If e.KeyData = Keys.Enter Then
                Me._txt_descrizione.Text = ""
                Me._txt_codice.Text = ""

                If Not IsNothing(dgv) Then
                    dgv.Visible = False
                    dgv = Nothing
                    ' Unlike the click handler, the tables are cleared at once here rather than
                    ' deferred.
                    Me.TABELLARICERCADESC.Rows.Clear()
                    Me.TABELLARICERCACOD.Rows.Clear()
                End If
            End If
        End Try
    End Sub
#End Region
End Class
