' Partial Windows Forms form class. This part rebuilds the column layout of the _dgvEVX grid from
' scratch. It clears the grid and sets its default look, then builds five visible text columns and
' an Elimina button column, followed by a series of hidden columns that keep row fields reachable
' without showing them. The columns are appended in a fixed order, and sorting is switched off for
' each one. Every column binds through DataPropertyName to the field of the same name in whatever
' data source the grid is given. Any exception is traced and reported through Msg.Err instead of
' propagating.
Partial Public Class C001_VendingMachine_Anagrafica
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Can be called more than once, because the first step clears the existing columns, so a
    ''' repeat call rebuilds the layout instead of appending duplicates.
    ''' </summary>
    Private Sub formattagrigliaEVX()
        Try

            ' Clear drops any earlier column set. AutoGenerateColumns = False stops the grid from
            ' adding one column per source field when it is bound, so only the columns defined
            ' below appear and unmatched source fields stay invisible.
            With _dgvEVX
                .Columns.Clear()
                .DefaultCellStyle.BackColor = System.Drawing.Color.White
                .DefaultCellStyle.ForeColor = System.Drawing.Color.Black
                .RowHeadersVisible = False
                .AutoGenerateColumns = False
            End With

            ' Leading visible column, read-only, 200 pixels wide with centred header and cells.
            ' DataPropertyName has to match the source field name exactly; otherwise the cells
            ' bind to nothing and stay blank.
            Dim colCOD_POSTAZIONE As New DataGridViewTextBoxColumn
            With colCOD_POSTAZIONE
                .Visible = True
                .HeaderText = "Distributore"
                .DataPropertyName = "COD_POSTAZIONE"
                .Name = "COD_POSTAZIONE"
                .Width = 200
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            ' Second visible read-only text column, narrower at 150 pixels, bound to COD_CLIENTE.
            Dim colCOD_CLIENTE As New DataGridViewTextBoxColumn
            With colCOD_CLIENTE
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

            ' Third visible read-only column, bound to COD_OPERATORE and 130 pixels wide.
            Dim colCOD_OPERATORE As New DataGridViewTextBoxColumn
            With colCOD_OPERATORE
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

            ' The first of the two columns the user can edit (ReadOnly = False). Values typed here
            ' are written back to the URIREG field of the bound row, and the header labels it as
            ' an IP address.
            Dim colURIREG As New DataGridViewTextBoxColumn
            With colURIREG
                .Visible = True
                .HeaderText = "IndirizzoIP"
                .DataPropertyName = "URIREG"
                .Name = "URIREG"
                .Width = 150
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = False
                .ValueType = GetType(String)
            End With


            ' Second editable column. Edits go back to the MDESTINATARIO field, shown under the
            ' header for the alert mail address.
            Dim colMDESTINATARIO As New DataGridViewTextBoxColumn
            With colMDESTINATARIO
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

            ' Button column. With UseColumnTextForButtonValue = True, every cell shows the column
            ' Text " Elimina " whatever the bound btnElimina value is. The column has no fixed
            ' Width; DisplayedCells sizing fits it to the visible button text. Code that reacts to
            ' clicks can recognise it by the Name btnElimina.
            Dim colElimina As New DataGridViewButtonColumn
            With colElimina
                .HeaderText = ""
                .Text = " Elimina "
                .DataPropertyName = "btnElimina"
                .Name = "btnElimina"
                .UseColumnTextForButtonValue = True
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .FlatStyle = FlatStyle.Standard
                .CellTemplate.Style.BackColor = System.Drawing.Color.Honeydew
            End With



            ' From here the columns are hidden (Visible = False). They still bind and hold each
            ' row's values, which stay readable through row.Cells("IDRIGA") and similar lookups.
            ' Width is set to MinimumWidth because they are never displayed, and IDRIGA is typed
            ' as Int64.
            Dim colIDRIGA As New DataGridViewTextBoxColumn
            With colIDRIGA
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "IDRIGA"
                .Name = "IDRIGA"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(Int64)
            End With

            ' Hidden Integer column carrying LAST_CHECKPOINT for each row.
            Dim colLAST_CHECKPOINT As New DataGridViewTextBoxColumn
            With colLAST_CHECKPOINT
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "LAST_CHECKPOINT"
                .Name = "LAST_CHECKPOINT"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(Integer)
            End With

            ' Hidden string column for TYPELOG, with the same layout as the other hidden columns.
            Dim colTYPELOG As New DataGridViewTextBoxColumn
            With colTYPELOG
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

            ' Hidden string column bound to PATHLOG.
            Dim colPATHLOG As New DataGridViewTextBoxColumn
            With colPATHLOG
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

            Dim colNAMELOG As New DataGridViewTextBoxColumn
            With colNAMELOG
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

            ' Hidden Integer column bound to NUMEROMAXINVIIMAIL, with no format string set.
            Dim colNUMEROMAXINVIIMAIL As New DataGridViewTextBoxColumn
            With colNUMEROMAXINVIIMAIL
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

            ' Hidden string columns for the mail-related fields start here and continue through
            ' MBODY, each read-only and bound by its field name.
            Dim colMSMTP As New DataGridViewTextBoxColumn
            With colMSMTP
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

            Dim colMMITTENTE As New DataGridViewTextBoxColumn
            With colMMITTENTE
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

            Dim colMBCC As New DataGridViewTextBoxColumn
            With colMBCC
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

            Dim colMUSR As New DataGridViewTextBoxColumn
            With colMUSR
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

            ' Hidden and read-only like its neighbours. The bound MPWD value is still held in the
            ' cell, so code reading row cells can get at it.
            Dim colMPWD As New DataGridViewTextBoxColumn
            With colMPWD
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

            Dim colMOGGETTO As New DataGridViewTextBoxColumn
            With colMOGGETTO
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

            Dim colMBODY As New DataGridViewTextBoxColumn
            With colMBODY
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

            ' Hidden string column bound to MAILSCDSERVINVIATA.
            Dim colMAILSCDSERVINVIATA As New DataGridViewTextBoxColumn
            With colMAILSCDSERVINVIATA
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

            Dim colIDSERVIZIO As New DataGridViewTextBoxColumn
            With colIDSERVIZIO
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "IDSERVIZIO"
                .Name = "IDSERVIZIO"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            ' Hidden Integer column for TIMER, with no format string.
            Dim colTIMER As New DataGridViewTextBoxColumn
            With colTIMER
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

            ' STOPJOB uses a text box column but declares ValueType Boolean, so the cell value is
            ' converted as a Boolean. Because the column is hidden, it is never drawn as text.
            Dim colSTOPJOB As New DataGridViewTextBoxColumn
            With colSTOPJOB
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "STOPJOB"
                .Name = "STOPJOB"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(Boolean)
            End With


            ' The order of Add sets both the display order and the column indexes. The five
            ' visible columns come first, the button sixth, and the hidden ones after it. Code
            ' that reaches cells by numeric index instead of by Name depends on this sequence.
            With _dgvEVX
                .Columns.Add(colCOD_POSTAZIONE)
                .Columns.Add(colCOD_CLIENTE)
                .Columns.Add(colCOD_OPERATORE)
                .Columns.Add(colURIREG)
                .Columns.Add(colMDESTINATARIO)
                .Columns.Add(colElimina)
                .Columns.Add(colIDRIGA)
                .Columns.Add(colLAST_CHECKPOINT)
                .Columns.Add(colTYPELOG)
                .Columns.Add(colPATHLOG)
                .Columns.Add(colNUMEROMAXINVIIMAIL)
                .Columns.Add(colMSMTP)
                .Columns.Add(colMMITTENTE)
                .Columns.Add(colMBCC)
                .Columns.Add(colMUSR)
                .Columns.Add(colMPWD)
                .Columns.Add(colMOGGETTO)
                .Columns.Add(colMBODY)
                .Columns.Add(colMAILSCDSERVINVIATA)
                .Columns.Add(colTIMER)
                .Columns.Add(colSTOPJOB)

            End With


            ' Runs after all the Add calls, so it covers every column now in the grid, including
            ' the button column. Clicking a header therefore never reorders the rows.
            For Each col As DataGridViewColumn In _dgvEVX.Columns
                col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            ' Any exception in the build is passed to GestioneErrori.TraceErr together with
            ' _VG_errRoot and _VG_errMode, and the result is shown through Msg.Err. If the failure
            ' comes before the Add block, the grid is left cleared with no columns.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

End Class
