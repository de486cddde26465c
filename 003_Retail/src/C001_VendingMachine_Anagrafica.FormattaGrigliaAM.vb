' Builds the column layout of the _dgvAM grid by hand. It first clears any existing columns, sets
' base colours and turns off automatic column creation, then creates one column object per data
' field and adds them to the grid in a fixed order. Each column's Name equals its
' DataPropertyName, so a data source bound later fills the columns by field name, and code can
' read a cell by that same name. Only the first six text columns and the Elimina button are
' visible; the hidden columns stay bound, so their values travel with each row. Any exception
' during the build goes to Msg.Err, together with the result of TraceErr.
Partial Public Class C001_VendingMachine_Anagrafica
    Inherits System.Windows.Forms.Form

#Region "Load"

    Private Sub formattagrigliaAM()
        Try
            With _dgvAM
                ' Clearing before anything else means the grid has no columns until the Add block
                ' near the end runs, so an exception while the columns are being created leaves
                ' the grid empty rather than half built.
                .Columns.Clear()

                ' These colours are the grid-wide base. A column or cell style set further down,
                ' such as the Honeydew background of the Elimina button cells, takes precedence
                ' over them.
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black

                ' Rimuovo l'header di lato predefinito
                .RowHeadersVisible = False

                ' Impedisce la formattazione automatica delle colonne al caricamento dei dati
                ' e previene errori di associazione ai campi che invece inserisco manualmente io
                .AutoGenerateColumns = False
            End With

            ' Posizione - 1
            Dim DISTRIBUTORE As New DataGridViewTextBoxColumn
            ' Every visible text column below follows the same pattern: the header text is what
            ' the user reads, DataPropertyName picks the source field, and Name repeats that field
            ' name so cells can be looked up by it. Here the header "Distributore" shows the
            ' COD_POSTAZIONE field.
            With DISTRIBUTORE
                .Visible = True
                .HeaderText = "Distributore"
                .DataPropertyName = "COD_POSTAZIONE"
                .Name = "COD_POSTAZIONE"
                .Width = 200
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' The alignment set on CellTemplate is carried into the cells created for this
                ' column, so header and values are both centred. An empty Format string applies no
                ' format pattern, so the value is displayed through its default string conversion.
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                ' The first three columns are read only, so the user cannot type into
                ' Distributore, Cliente or Operatore.
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            ' Posizione - 2
            Dim COD_CLIENTE As New DataGridViewTextBoxColumn
            ' Cliente is a read-only string column, 150 pixels wide, bound to COD_CLIENTE.
            With COD_CLIENTE
                .Visible = True
                .HeaderText = "Cliente"
                .DataPropertyName = "COD_CLIENTE"
                .Name = "COD_CLIENTE"
                .Width = 150
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            ' Posizione - 3
            Dim COD_OPERATORE As New DataGridViewTextBoxColumn
            ' Operatore is bound to COD_OPERATORE. It is the narrowest of the three read-only
            ' visible columns, at 130 pixels.
            With COD_OPERATORE
                .Visible = True
                .HeaderText = "Operatore"
                .DataPropertyName = "COD_OPERATORE"
                .Name = "COD_OPERATORE"
                .Width = 130
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            ' Posizione - 4
            Dim SERIALE As New DataGridViewTextBoxColumn
            ' The header "Seriale" shows the IDMACHINE field. This is the first editable column:
            ' ReadOnly is False, so the user can change the value in place.
            With SERIALE
                .Visible = True
                .HeaderText = "Seriale"
                .DataPropertyName = "IDMACHINE"
                .Name = "IDMACHINE"
                .Width = 150
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                ' With ReadOnly False, an edit to Seriale, Porta or Mail per Avvisi is written to
                ' the matching field of the bound row when the cell edit is committed.
                .ReadOnly = False
                .ValueType = GetType(String)
            End With
            ' Posizione - 5
            Dim GATE As New DataGridViewTextBoxColumn
            ' Porta is editable and only 40 pixels wide, because it holds a small integer value.
            With GATE
                .Visible = True
                .HeaderText = "Porta"
                .DataPropertyName = "GATE"
                .Name = "GATE"
                .Width = 40
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = False
                ' With ValueType Integer, typed text must parse as an integer when the edit is
                ' committed. For example, "3" is stored as 3, while "abc" cannot be converted, and
                ' the grid raises its DataError event instead of storing it.
                .ValueType = GetType(Integer)
            End With
            ' Posizione - 6
            Dim DESTMAIL As New DataGridViewTextBoxColumn
            ' Mail per Avvisi is an editable free-text column bound to MDESTINATARIO. Nothing here
            ' checks the format of the address that is typed in.
            With DESTMAIL
                .Visible = True
                .HeaderText = "Mail per Avvisi"
                .DataPropertyName = "MDESTINATARIO"
                .Name = "MDESTINATARIO"
                .Width = 130
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = False
                .ValueType = GetType(String)
            End With

            ' BTN Elimina
            Dim btnElimina As New DataGridViewButtonColumn()
            ' The delete button column comes after the six data columns, so each row shows its
            ' Elimina button to the right of the visible values.
            With btnElimina
                .HeaderText = ""
                .Text = " Elimina "
                .DataPropertyName = "btnElimina"
                .Name = "btnElimina"
                ' UseColumnTextForButtonValue makes every button show the column's Text, " Elimina
                ' ", whatever value the cell holds. The surrounding spaces pad the caption inside
                ' the button.
                .UseColumnTextForButtonValue = True
                ' DisplayedCells sizes this column to fit the content of the rows currently on
                ' screen, instead of using a fixed Width like the other visible columns.
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .FlatStyle = FlatStyle.Standard
                ' A Honeydew background on the button cells sets the action column apart from the
                ' white data cells.
                .CellTemplate.Style.BackColor = Color.Honeydew
            End With

            ' IDRIGA is hidden but bound, with a Long value type, so each row's IDRIGA value can
            ' be read through Cells("IDRIGA") while staying off screen.
            Dim IDRIGA As New DataGridViewTextBoxColumn
            With IDRIGA
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "IDRIGA"
                .Name = "IDRIGA"
                ' Setting Width to MinimumWidth gives the narrowest width the column allows.
                ' Because the column is hidden, this has no visible effect.
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(Long)
            End With
            ' Nascosta
            Dim LAST_CHECKPOINT As New DataGridViewTextBoxColumn
            ' The hidden columns from here on keep the remaining fields of each row inside the
            ' grid. Their headers are empty and they are read only, because the user never sees or
            ' edits them.
            With LAST_CHECKPOINT
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "LAST_CHECKPOINT"
                .Name = "LAST_CHECKPOINT"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                ' LAST_CHECKPOINT is typed Integer, so the cell value is read back as an integer
                ' rather than as text.
                .ValueType = GetType(Integer)
            End With
            ' TYPELOG, PATHLOG and NAMELOG are hidden string columns that share the same layout,
            ' each bound to the field of the same name.
            Dim TYPELOG As New DataGridViewTextBoxColumn
            With TYPELOG
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "TYPELOG"
                .Name = "TYPELOG"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim PATHLOG As New DataGridViewTextBoxColumn
            With PATHLOG
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "PATHLOG"
                .Name = "PATHLOG"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim NAMELOG As New DataGridViewTextBoxColumn
            With NAMELOG
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "NAMELOG"
                .Name = "NAMELOG"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            ' NUMEROMAXINVIIMAIL is a hidden Integer column, read only like the other hidden
            ' fields.
            Dim NUMEROMAXINVIIMAIL As New DataGridViewTextBoxColumn
            With NUMEROMAXINVIIMAIL
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "NUMEROMAXINVIIMAIL"
                .Name = "NUMEROMAXINVIIMAIL"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(Integer)
            End With

            ' The M-prefixed columns that follow (MSMTP, MMITTENTE, MBCC, MUSR, MPWD, MOGGETTO,
            ' MBODY) are all hidden read-only strings, each bound by its own name.
            Dim MSMTP As New DataGridViewTextBoxColumn
            With MSMTP
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "MSMTP"
                .Name = "MSMTP"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim MMITTENTE As New DataGridViewTextBoxColumn
            With MMITTENTE
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "MMITTENTE"
                .Name = "MMITTENTE"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim MBCC As New DataGridViewTextBoxColumn
            With MBCC
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "MBCC"
                .Name = "MBCC"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim MUSR As New DataGridViewTextBoxColumn
            With MUSR
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "MUSR"
                .Name = "MUSR"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            ' MPWD is hidden, but its value is still held in the row's cell and can be reached
            ' through Cells("MPWD").
            Dim MPWD As New DataGridViewTextBoxColumn
            With MPWD
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "MPWD"
                .Name = "MPWD"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim MOGGETTO As New DataGridViewTextBoxColumn
            With MOGGETTO
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "MOGGETTO"
                .Name = "MOGGETTO"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim MBODY As New DataGridViewTextBoxColumn
            With MBODY
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "MBODY"
                .Name = "MBODY"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            ' MAILSCDSERVINVIATA is a hidden string column with the same settings as the mail
            ' columns above.
            Dim MAILSCDSERVINVIATA As New DataGridViewTextBoxColumn
            With MAILSCDSERVINVIATA
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "MAILSCDSERVINVIATA"
                .Name = "MAILSCDSERVINVIATA"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            ' Unlike the other hidden text columns, URIREG is set with ReadOnly False and centred
            ' cells.
            Dim URIREG As New DataGridViewTextBoxColumn
            With URIREG
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "URIREG"
                .Name = "URIREG"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = False
                .ValueType = GetType(String)
            End With
            ' TIMER is a hidden Integer column.
            Dim TIMER As New DataGridViewTextBoxColumn
            With TIMER
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "TIMER"
                .Name = "TIMER"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(Integer)
            End With

            ' STOPJOB holds a Boolean value but uses a text box column rather than a check box
            ' column. Since the column is hidden, this only affects how the value is typed when it
            ' is read.
            Dim STOPJOB As New DataGridViewTextBoxColumn
            With STOPJOB
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "STOPJOB"
                .Name = "STOPJOB"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                ' With ValueType Boolean, the cell value is treated as True or False rather than
                ' as text.
                .ValueType = GetType(Boolean)
            End With
            ' The order of the Add calls sets the display order: the "Posizione" 1 to 6 columns
            ' first, then the button, then the hidden columns. Reordering these lines changes the
            ' on-screen layout.
            With _dgvAM
                .Columns.Add(DISTRIBUTORE)
                .Columns.Add(COD_CLIENTE)
                .Columns.Add(COD_OPERATORE)
                .Columns.Add(SERIALE)
                .Columns.Add(GATE)
                .Columns.Add(DESTMAIL)
                ' The button column is added straight after the last visible data column, which is
                ' what places it at the right edge of the visible area.
                .Columns.Add(btnElimina)
                .Columns.Add(IDRIGA)
                .Columns.Add(LAST_CHECKPOINT)
                .Columns.Add(TYPELOG)
                .Columns.Add(PATHLOG)
                .Columns.Add(NUMEROMAXINVIIMAIL)
                .Columns.Add(MSMTP)
                .Columns.Add(MMITTENTE)
                .Columns.Add(MBCC)
                .Columns.Add(MUSR)
                .Columns.Add(MPWD)
                .Columns.Add(MOGGETTO)
                .Columns.Add(MBODY)
                .Columns.Add(MAILSCDSERVINVIATA)
                .Columns.Add(TIMER)
                .Columns.Add(STOPJOB)

            End With

            ' This loop runs after all the Add calls, so it covers every column the grid now
            ' holds. Text columns sort automatically on a header click by default, and setting
            ' NotSortable stops a click from reordering the rows.
            For Each col As DataGridViewColumn In _dgvAM.Columns
                col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            ' Any exception raised while building the grid is passed to TraceErr along with
            ' _VG_errRoot and _VG_errMode, and the result is handed to Msg.Err. The method then
            ' returns normally, so the caller carries on with whatever columns were added.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region ' Load
End Class
