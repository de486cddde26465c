' Builds the column layouts of three order-screen grids and manages the temporary TextBox used to
' edit cells of the rows grid. Each layout method clears its grid's columns, sets grid-wide
' colours, creates read-only text columns whose Name matches the DataPropertyName they bind to,
' adds them in order and then turns off sorting on every column. The TextBox handlers tidy a
' half-typed decimal when the editor loses focus, detach themselves from it, and let a configured
' key send focus back to a remembered control. Every method catches its own exceptions and hands
' them to the shared error reporting call with the form's error settings.
Partial Public Class A190_New_Ordini
    Inherits System.Windows.Forms.Form

#Region "Variabili"

#End Region

#Region "TextBoxRighe"
    ''' <summary>
    ''' Runs when the cell editor loses focus; the column is identified by the DataPropertyName of
    ''' the grid's current cell, so only the five numeric fields listed are touched and other
    ''' columns keep their text as typed.
    ''' </summary>
    Private Sub txtBoxMaxi_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            Dim txt As TextBox = CType(sender, TextBox)
            Select Case _dgv_righeMAXI.Columns(_dgv_righeMAXI.CurrentCell.ColumnIndex).DataPropertyName()
                Case "qta", "prezzo", "prezzoVen", "scontoValore", "scontoPerc"
                    ' A lone comma becomes empty; the TextBox then reports an empty string, so the
                    ' next check no longer matches. With "12," the first check fails and the
                    ' second appends a zero, giving "12,0", so a value never stays ending in the
                    ' decimal comma.
                    If txt.Text.EndsWith(",") And txt.Text.Length = 1 Then
                        txt.Text = Nothing
                    End If
                    If txt.Text.EndsWith(",") And txt.Text.Length > 1 Then
                        txt.Text &= "0"
                    End If
            End Select

            ' Detaching all three handlers on leave means that if they are subscribed again for
            ' the next edit, each fires once rather than once per earlier subscription; the grid
            ' can reuse the same editing control across cells.
            RemoveHandler txt.KeyPress, AddressOf Me.txtBoxMaxi_Keypress
            RemoveHandler txt.Leave, AddressOf Me.txtBoxMaxi_Leave
            RemoveHandler txt.PreviewKeyDown, AddressOf Me.txtBoxMaxi_PreviewKeyDown
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), 1)
        End Try

    End Sub
    ''' <summary>
    ''' A value of -1 in the key field turns this shortcut off; otherwise, while the search-focus
    ''' flag is True, pressing the key whose KeyValue equals the field moves focus to the control
    ''' stored in _lastNameControlFocus. PreviewKeyDown sees the key before the TextBox processes
    ''' it.
    ''' </summary>
    Private Sub txtBoxMaxi_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs)
        Try
            If _focusOnRicercaEnable = True And _buttonPressedOnCellGridForFocus <> -1 Then
                If e.KeyValue = _buttonPressedOnCellGridForFocus Then
                    _lastNameControlFocus.Focus()
                End If
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), 1)
        End Try
    End Sub
#End Region

#Region "Formattazione"
    ''' <summary>
    ''' Lays out the suppliers grid with a code column and a name column. Clearing the columns first
    ''' lets the method run again without duplicating them; each column Name equals its
    ''' DataPropertyName, so rows bind from fields with those names and code can look columns up by
    ''' the same key.
    ''' </summary>
    Private Sub formattagrigliaFornitori()
        Try

            With _dgv_fornitori
                .Columns.Clear()
                '*** GESTIONE PROPRIETà TABELLA
                .DefaultCellStyle.BackColor = Color.DarkGray
                .DefaultCellStyle.ForeColor = Color.Black
                ''*** FINE
            End With

            '***  DEFINIZIONE COLONNE « TABELLA
            Dim t1 As New DataGridViewTextBoxColumn
            With t1
                '*** GESTIONE PROPRIETà COLONNA
                .Visible = True
                .HeaderText = "CODFORNITORE"
                .DataPropertyName = "CODFORNITORE"
                .Name = "CODFORNITORE"
                .Width = 120
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
                '*** FINE
            End With

            Dim t2 As New DataGridViewTextBoxColumn
            With t2
                '*** GESTIONE PROPRIETà COLONNA
                .Visible = True
                .HeaderText = "TUTTI I FORNITORI"
                ' The header text differs from the bound field; only DataPropertyName decides
                ' which source field fills the column.
                .DataPropertyName = "DENOMINAZIONE"
                .Name = "DENOMINAZIONE"
                .Width = 220
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
                '*** FINE
            End With

            '*** AGGIUNTA COLONNE ALLA TABELLA
            _dgv_fornitori.Columns.Add(t1)
            _dgv_fornitori.Columns.Add(t2)

            ' Sorting is disabled after the columns are added, since the loop only reaches columns
            ' already in the collection; the loop variable is named row but iterates columns.
            For Each row As DataGridViewColumn In _dgv_fornitori.Columns
                row.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), 1)
        End Try
    End Sub
    ''' <summary>
    ''' Lays out the order-progress grid. Full-row selection with MultiSelect off means at most one
    ''' whole row is selected at a time, so the current selection identifies a single entry.
    ''' </summary>
    Private Sub formattagrigliatipiOrdine()
        Try

            With _dgv_TipoOrdini
                .Columns.Clear()
                '*** GESTIONE PROPRIETà TABELLA
                .DefaultCellStyle.BackColor = Color.DarkGray
                .DefaultCellStyle.ForeColor = Color.Black
                .RowHeadersVisible = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .MultiSelect = False
                ''*** FINE
            End With

            '***  DEFINIZIONE COLONNE « TABELLA
            Dim c1 As New DataGridViewTextBoxColumn
            ' The ID column is hidden and kept at its minimum width, yet still receives the bound
            ' ID value typed as Int16, so the selected row's ID stays readable through the column
            ' named "ID" while only the description shows.
            With c1
                '*** GESTIONE PROPRIETà COLONNA
                .Visible = False
                .HeaderText = "ID"
                .DataPropertyName = "ID"
                .Name = "ID"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(System.Int16)
                '*** FINE
            End With

            Dim c2 As New DataGridViewTextBoxColumn
            With c2
                '*** GESTIONE PROPRIETà COLONNA
                .Visible = True
                .HeaderText = "Avanzamento Ordine"
                .DataPropertyName = "TIPO"
                .Name = "TIPO"
                .Width = 220
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
                '*** FINE
            End With


            ''*** AGGIUNTA COLONNE ALLA TABELLA
            _dgv_TipoOrdini.Columns.Add(c1)
            _dgv_TipoOrdini.Columns.Add(c2)


            For Each row As DataGridViewColumn In _dgv_TipoOrdini.Columns
                row.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            '*** FINE RIGHE

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), 1)
        End Try
    End Sub
    ''' <summary>
    ''' Lays out the order-numbers grid with five columns added in order, giving indexes 0 to 4 with
    ''' CODORDINE at 0 and CODFORNITORE at 4; both are hidden, leaving Numero, Data and Fornitore
    ''' visible at widths 45, 50 and 125.
    ''' </summary>
    Private Sub formattagriglianumeriOrdine()
        Try

            With _dgv_numero
                .Columns.Clear()
                '*** GESTIONE PROPRIETà TABELLA
                .DefaultCellStyle.BackColor = Color.DarkGray
                .DefaultCellStyle.ForeColor = Color.Black
                .RowHeadersVisible = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .MultiSelect = False
                ''*** FINE
            End With

            '***  DEFINIZIONE COLONNE « TABELLA
            Dim c1 As New DataGridViewTextBoxColumn
            With c1
                '*** GESTIONE PROPRIETà COLONNA
                .Visible = False
                .HeaderText = "CODORDINE"
                .DataPropertyName = "CODORDINE"
                .Name = "CODORDINE"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
                '*** FINE
            End With


            Dim c2 As New DataGridViewTextBoxColumn
            With c2
                '*** GESTIONE PROPRIETà COLONNA
                .Visible = True
                .HeaderText = "Numero"
                .DataPropertyName = "NUMEROORDINE"
                .Name = "NUMEROORDINE"
                .Width = 45
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.Int64)
                '*** FINE
            End With

            Dim c3 As New DataGridViewTextBoxColumn
            ' The column is declared as String and its format string is empty, so no date pattern
            ' is applied to the cell text.
            With c3
                '*** GESTIONE PROPRIETà COLONNA
                .Visible = True
                .HeaderText = "Data"
                .DataPropertyName = "DATA"
                .Name = "DATA"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
                '*** FINE
            End With

            Dim c4 As New System.Windows.Forms.DataGridViewTextBoxColumn
            With c4
                '*** GESTIONE PROPRIETà COLONNA
                .Visible = True
                .HeaderText = "Fornitore"
                .DataPropertyName = "FORNITORE"
                .Name = "FORNITORE"
                .Width = 125
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
                '*** FINE
            End With

            Dim c5 As New DataGridViewTextBoxColumn
            ' The supplier code is hidden here, while the suppliers grid shows the same field, so
            ' each row still holds the code, readable by the column name, while only the supplier
            ' name is visible.
            With c5
                '*** GESTIONE PROPRIETà COLONNA
                .Visible = False
                .HeaderText = "CODFORNITORE"
                .DataPropertyName = "CODFORNITORE"
                .Name = "CODFORNITORE"
                .Width = 120
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
                '*** FINE
            End With

            '*** AGGIUNTA COLONNE ALLA TABELLA
            _dgv_numero.Columns.Add(c1)
            _dgv_numero.Columns.Add(c2)
            _dgv_numero.Columns.Add(c3)
            _dgv_numero.Columns.Add(c4)
            _dgv_numero.Columns.Add(c5)

            ' As in the other grids, every column is made NotSortable, so clicking a header does
            ' not reorder the rows and they keep the order in which the source supplies them.
            For Each row As DataGridViewColumn In _dgv_numero.Columns
                row.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            '*** FINE RIGHE

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), 1)
        End Try
    End Sub
#End Region

End Class
