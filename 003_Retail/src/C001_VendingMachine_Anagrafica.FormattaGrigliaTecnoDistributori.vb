' Configures the _dgvTecnoD grid on this form by building every column in code instead of letting
' the grid derive them from its data source. The single routine first clears the grid and sets row
' style, then creates text columns bound through DataPropertyName plus one button column, adds
' them in display order, and finally turns sorting off on every column. The visible part shows the
' distributor, customer and operator codes as read-only and lets the user edit the address, port
' and alert mail recipient. The hidden columns keep per-row log, mail and job values on each grid
' row, readable by column name.
Partial Public Class C001_VendingMachine_Anagrafica
    Inherits System.Windows.Forms.Form

#Region "Formatta griglie TecnoDistributori"
    ''' <summary>
    ''' Rebuilds the layout from scratch each time it runs, so calling it again gives the same
    ''' columns rather than a second set. Any exception raised while building or adding columns is
    ''' caught at the end of the routine and never reaches the caller.
    ''' </summary>
    Private Sub formattagrigliaTECNODISTRIBUTORI()
        Try
            With _dgvTecnoD
                ' Clearing first removes columns left by an earlier call or created automatically
                ' before this routine ran, so the Add calls further down never stack duplicates.
                .Columns.Clear()

                'Impostazione stile delle righe della lista
                .DefaultCellStyle.BackColor = Color.White
                ' These base colours apply to every cell unless a column's cell template sets its
                ' own, as the button column does with Honeydew.
                .DefaultCellStyle.ForeColor = Color.Black

                .RowHeadersVisible = False 'Toglie la freccia visualizzata nella riga selezionata 
                ' With generation off, a field of the bound source appears in the grid only if one
                ' of the columns below names it in DataPropertyName; other fields are ignored.
                .AutoGenerateColumns = False 'Impedisce la creazione automatica delle Colonne

            End With

            Dim DataGridViewDEL As DataGridViewButtonColumn
            Dim DataGridViewTxtColumn As DataGridViewTextBoxColumn
            ' Used only as the loop variable when sorting is switched off at the end.
            Dim Elencocolonne As DataGridViewColumn
            Dim NAME_TECNO As DataGridViewTextBoxColumn
            Dim CLIENTE_TECNO As DataGridViewTextBoxColumn
            Dim COD_OPERATORE_TECNO As DataGridViewTextBoxColumn
            Dim IND_IP As DataGridViewTextBoxColumn
            Dim GATE As DataGridViewTextBoxColumn
            Dim DESTINATARIO_MAIL_TECNO As DataGridViewTextBoxColumn
            Dim LAST_CHECKPOINT As DataGridViewTextBoxColumn
            Dim TYPELOG As DataGridViewTextBoxColumn
            Dim PATHLOG As DataGridViewTextBoxColumn
            Dim NAMELOG As DataGridViewTextBoxColumn
            Dim NUMEROMAXINVIIMAIL As DataGridViewTextBoxColumn
            Dim MSMTP_TECNO As DataGridViewTextBoxColumn
            Dim MMITTENTE_TECNO As DataGridViewTextBoxColumn
            Dim MBCC_TECNO As DataGridViewTextBoxColumn
            Dim MUSR_TECNO As DataGridViewTextBoxColumn
            Dim MPWD_TECNO As DataGridViewTextBoxColumn
            Dim MOGGETTO_TECNO As DataGridViewTextBoxColumn
            Dim MBODY_TECNO As DataGridViewTextBoxColumn
            Dim MAILSCDSERVINVIATA As DataGridViewTextBoxColumn
            Dim IDSERVIZIO As DataGridViewTextBoxColumn
            Dim TIMER As DataGridViewTextBoxColumn
            Dim STOPJOB As DataGridViewTextBoxColumn


            'Colonna con il Distributore
            NAME_TECNO = New DataGridViewTextBoxColumn
            With NAME_TECNO
                .Visible = True
                .HeaderText = "Distributore"
                ' DataPropertyName is what the grid matches against the source's field names when
                ' binding, while Name is the key for Columns("...") lookups. Keeping both equal
                ' here lets other code find a column by its field name.
                .DataPropertyName = "COD_POSTAZIONE"
                .Name = "COD_POSTAZIONE"
                .Width = 200
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' New cells for this column are cloned from CellTemplate, so every row inherits
                ' the centred alignment, while the header gets its own alignment through
                ' HeaderCell.
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                ' The three identifying codes are read-only, so the user can change the connection
                ' and mail settings of a row but not which distributor, customer or operator it
                ' belongs to.
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            'Colonna con il Codice Cliente
            CLIENTE_TECNO = New DataGridViewTextBoxColumn
            With CLIENTE_TECNO
                .Visible = True
                .HeaderText = "Cliente"
                .DataPropertyName = "COD_CLIENTE"
                .Name = "COD_CLIENTE"
                .Width = 150
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            'Colonna con il Codice Operatore
            COD_OPERATORE_TECNO = New DataGridViewTextBoxColumn
            With COD_OPERATORE_TECNO
                .Visible = True
                .HeaderText = "Operatore"
                .DataPropertyName = "COD_OPERATORE"
                .Name = "COD_OPERATORE"
                .Width = 130
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            'Colonna con l' indirizzo IP
            IND_IP = New DataGridViewTextBoxColumn
            With IND_IP
                .Visible = True
                .HeaderText = "IndirizzoIP"
                ' The header reads IndirizzoIP but the cell is bound to URL_REFERENCE, so a
                ' committed edit in this column writes to that field of the row.
                .DataPropertyName = "URL_REFERENCE"
                .Name = "URL_REFERENCE"
                .Width = 150
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                ' Editable, unlike the three code columns to its left; edits go back to the bound
                ' row when the cell is committed.
                .ReadOnly = False
                .ValueType = GetType(System.String)
            End With

            'Colonna con la Porta
            GATE = New DataGridViewTextBoxColumn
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
                ' With ValueType Int32 the typed text is parsed on commit. For example, "8080" is
                ' stored as the number 8080, while "abc" cannot be converted and the grid raises
                ' its DataError event instead of storing it. The width of 40 leaves room only for
                ' a few digits.
                .ValueType = GetType(System.Int32)
            End With

            'Colonna con l' indirizzo MAIL AVVISO PER IL TECNICO
            DESTINATARIO_MAIL_TECNO = New DataGridViewTextBoxColumn
            With DESTINATARIO_MAIL_TECNO
                .Visible = True
                .HeaderText = "Mail per Avvisi"
                .DataPropertyName = "MDESTINATARIO"
                .Name = "MDESTINATARIO"
                .Width = 130
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                ' The third and last editable text column, bound to MDESTINATARIO.
                .ReadOnly = False
                .ValueType = GetType(System.String)
            End With

            'Colonna Elimina
            DataGridViewDEL = New DataGridViewButtonColumn
            With DataGridViewDEL
                .HeaderText = ""
                ' The spaces around the word pad the label inside the button.
                .Text = " Elimina "
                .DataPropertyName = "btnElimina"
                .Name = "btnElimina"
                ' With this set, each button shows the column's Text whatever value the cell
                ' holds, so every row reads " Elimina " even when the source has no btnElimina
                ' field.
                .UseColumnTextForButtonValue = True
                ' The width follows the content of the displayed cells, which is why no fixed
                ' Width is set, unlike the text columns.
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .FlatStyle = FlatStyle.Standard
                .CellTemplate.Style.BackColor = Color.Honeydew
            End With


            'Colonna Invisibile
            DataGridViewTxtColumn = New DataGridViewTextBoxColumn
            With DataGridViewTxtColumn
                ' Hidden but still bound, so each row's IDRIGA value stays in its cells and can be
                ' read through Cells("IDRIGA") without the user ever seeing it.
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "IDRIGA"
                .Name = "IDRIGA"
                ' The column is never displayed, so it only takes the smallest width allowed.
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                ' Int64 is wider than the Int32 used for the other hidden numeric columns.
                .ValueType = GetType(System.Int64)
            End With

            'Colonna invisibile con valori numerici
            LAST_CHECKPOINT = New DataGridViewTextBoxColumn
            With LAST_CHECKPOINT
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "LAST_CHECKPOINT"
                .Name = "LAST_CHECKPOINT"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                ' Hidden and typed as Int32, like NUMEROMAXINVIIMAIL and TIMER below.
                .ValueType = GetType(System.Int32)
            End With

            'Colonna cn il Tipo del Log
            TYPELOG = New DataGridViewTextBoxColumn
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
                .ValueType = GetType(System.String)
            End With

            'Colonna cn Indirizzo per memorizzare il log
            PATHLOG = New DataGridViewTextBoxColumn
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
                .ValueType = GetType(System.String)
            End With

            'Colonna cn NAMELOG_IDTEMPVEND.log
            NAMELOG = New DataGridViewTextBoxColumn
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
                .ValueType = GetType(System.String)
            End With

            'Colonna cn NUMEROMAXINVIIMAIL x bloccare l'invio di mail = al limite
            NUMEROMAXINVIIMAIL = New DataGridViewTextBoxColumn
            With NUMEROMAXINVIIMAIL
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "NUMEROMAXINVIIMAIL"
                .Name = "NUMEROMAXINVIIMAIL"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(System.Int32)
            End With

            ' From here on the hidden columns hold the mail settings of each row: server, sender,
            ' BCC, user, password, subject and body. All are read-only strings that only carry
            ' values on the row.
            MSMTP_TECNO = New DataGridViewTextBoxColumn
            With MSMTP_TECNO
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "MSMTP"
                .Name = "MSMTP"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            MMITTENTE_TECNO = New DataGridViewTextBoxColumn
            With MMITTENTE_TECNO
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "MMITTENTE"
                .Name = "MMITTENTE"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            MBCC_TECNO = New DataGridViewTextBoxColumn
            With MBCC_TECNO
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "MBCC"
                .Name = "MBCC"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            MUSR_TECNO = New DataGridViewTextBoxColumn
            With MUSR_TECNO
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "MUSR"
                .Name = "MUSR"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            MPWD_TECNO = New DataGridViewTextBoxColumn
            With MPWD_TECNO
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "MPWD"
                .Name = "MPWD"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            MOGGETTO_TECNO = New DataGridViewTextBoxColumn
            With MOGGETTO_TECNO
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "MOGGETTO"
                .Name = "MOGGETTO"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            MBODY_TECNO = New DataGridViewTextBoxColumn
            With MBODY_TECNO
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "MBODY"
                .Name = "MBODY"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            ' Bound as a String, so whatever the source holds for MAILSCDSERVINVIATA is shown as
            ' text if the column is ever made visible.
            MAILSCDSERVINVIATA = New DataGridViewTextBoxColumn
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
                .ValueType = GetType(System.String)
            End With

            IDSERVIZIO = New DataGridViewTextBoxColumn
            With IDSERVIZIO
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "IDSERVIZIO"
                .Name = "IDSERVIZIO"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            ' Hidden Int32 column bound to TIMER.
            TIMER = New DataGridViewTextBoxColumn
            With TIMER
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "TIMER"
                .Name = "TIMER"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(System.Int32)
            End With

            ' Boolean values are stored in a text box column, so the cell holds True or False
            ' rather than showing a check box.
            STOPJOB = New DataGridViewTextBoxColumn
            With STOPJOB
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "STOPJOB"
                .Name = "STOPJOB"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(System.Boolean)
            End With

            'Colonnine Aggiunte
            With _dgvTecnoD
                ' The order of Add calls sets the left-to-right display order: the six visible
                ' text columns first, then the Elimina button, then the hidden columns.
                .Columns.Add(NAME_TECNO)
                .Columns.Add(CLIENTE_TECNO)
                .Columns.Add(COD_OPERATORE_TECNO)
                .Columns.Add(IND_IP)
                .Columns.Add(GATE)
                .Columns.Add(DESTINATARIO_MAIL_TECNO)
                ' Placing the button after the mail column puts Elimina at the right edge of the
                ' visible columns on every row.
                .Columns.Add(DataGridViewDEL)
                ' The hidden columns follow the button, so they never take space between visible
                ' ones.
                .Columns.Add(DataGridViewTxtColumn)
                .Columns.Add(LAST_CHECKPOINT)
                .Columns.Add(TYPELOG)
                .Columns.Add(PATHLOG)
                .Columns.Add(NUMEROMAXINVIIMAIL)
                .Columns.Add(MSMTP_TECNO)
                .Columns.Add(MMITTENTE_TECNO)
                .Columns.Add(MBCC_TECNO)
                .Columns.Add(MUSR_TECNO)
                .Columns.Add(MPWD_TECNO)
                .Columns.Add(MOGGETTO_TECNO)
                .Columns.Add(MBODY_TECNO)
                .Columns.Add(MAILSCDSERVINVIATA)
                .Columns.Add(TIMER)
                .Columns.Add(STOPJOB)

            End With

            'Disattivo la possibilità di ordinare per ogni colonna
            For Each Elencocolonne In _dgvTecnoD.Columns
                ' Header clicks no longer reorder rows, so rows stay in the order the bound source
                ' supplies them, and no sort glyphs are drawn.
                Elencocolonne.SortMode = DataGridViewColumnSortMode.NotSortable
            Next Elencocolonne

        Catch Err As Exception
            ' The error is formatted by GestioneErrori.TraceErr with the form's _VG_errRoot and
            ' _VG_errMode and passed to Msg.Err. Because Columns.Clear has already run, a failure
            ' partway through leaves the grid with no columns, or with the defaults set but not
            ' all columns added.
            Msg.Err(GestioneErrori.TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region


End Class
