' Builds the column layout of the _dgvLSRV grid in code, so a data source bound to it later shows
' only chosen fields, each matched by DataPropertyName. Seven data columns are visible: three
' read-only codes, the editable address, port and alert-mail fields, and a read-only touch key.
' They are followed by a per-row delete button. The remaining columns are hidden and hold extra
' row fields, such as log, mail and timer settings, that code can reach by column name. The grid
' is cleared first, so running the routine again rebuilds the layout instead of appending to it.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Net.Mail


Partial Public Class C001_VendingMachine_Anagrafica
  Inherits System.Windows.Forms.Form

#Region "Data Member"
#End Region

#Region " Form Methods  "

#Region " Ex-Runtime Methods "

#End Region

#Region " Designed Methods "

#End Region

#End Region

#Region " Methods "

#Region "Methods Anagrafica Server"
    ''' <summary>
    ''' Each column is created as a local object and configured on its own, and all of them are
    ''' added in one block at the end, so the add order, not the declaration order, fixes position
    ''' and index.
    ''' </summary>
    Sub formattagrigliaLSRV()
    ' A failure before the add block leaves the grid with no columns, since Columns.Clear has
    ' already run; a failure inside that block leaves only the columns added before it.
    Try

      With _dgvLSRV
        ' Without this clear, each call would add another full set of 22 columns to the ones
        ' already present.
        .Columns.Clear()
        ' These are grid-wide defaults that cells inherit unless a column overrides them; only the
        ' button column sets its own back colour.
        .DefaultCellStyle.BackColor = Color.White
        .DefaultCellStyle.ForeColor = Color.Black
        .RowHeadersVisible = False
        ' With automatic generation off, binding a table or list creates no extra columns, and
        ' source fields with no matching DataPropertyName below simply stay out of the grid.
        .AutoGenerateColumns = False
      End With

      ' Colonna Distributore
      Dim COD_POSTAZIONE As New DataGridViewTextBoxColumn
      With COD_POSTAZIONE
        .Visible = True
        .HeaderText = "Distributore"
        .DataPropertyName = "COD_POSTAZIONE"
        .Name = "COD_POSTAZIONE"
        ' Visible widths are fixed pixels: 200+150+130+150+40+130+100 = 900, plus the auto-sized
        ' button column.
        .Width = 200
        ' Header and cell alignment are set separately because the header cell style does not come
        ' from the cell template.
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .CellTemplate.Style.Format = ""
        ' ReadOnly only stops the user from editing this cell; the bound value can still be
        ' changed from code.
        .ReadOnly = True
        .ValueType = GetType(String)
      End With

      ' Colonna Cliente
      Dim COD_CLIENTE As New DataGridViewTextBoxColumn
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

      ' Colonna COD_OPERATORE
      Dim COD_OPERATORE As New DataGridViewTextBoxColumn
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

      ' Colonna IndirizzoIP
      Dim IndirizzoIP As New DataGridViewTextBoxColumn
      With IndirizzoIP
        .Visible = True
        .HeaderText = "IndirizzoIP"
        .DataPropertyName = "URL_REFERENCE"
        ' The header shows IndirizzoIP, but the column is named URL_REFERENCE, so lookups such as
        ' Cells("URL_REFERENCE") must use the field name, not the header text.
        .Name = "URL_REFERENCE"
        .Width = 150
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .CellTemplate.Style.Format = ""
        ' This is one of the three editable columns, with GATE_REFERENCE and MDESTINATARIO; edits
        ' are written back to the bound field of the same name.
        .ReadOnly = False
        .ValueType = GetType(String)
      End With

      ' Colonna GATE_REFERENCE
      Dim GATE_REFERENCE As New DataGridViewTextBoxColumn
      With GATE_REFERENCE
        .Visible = True
        .HeaderText = "Porta"
        .DataPropertyName = "GATE_REFERENCE"
        .Name = "GATE_REFERENCE"
        .Width = 40
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .CellTemplate.Style.Format = ""
        .ReadOnly = False
        ' With an Integer value type, typed text must parse as a whole number: "8080" commits,
        ' while "80a" fails to parse and raises the grid's DataError event instead.
        .ValueType = GetType(Integer)
      End With

       Dim MDESTINATARIO As New DataGridViewTextBoxColumn
      With MDESTINATARIO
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

      ' Colonna IDTOUCH
      Dim IDTOUCH As New DataGridViewTextBoxColumn
      With IDTOUCH
        .Visible = True
        .HeaderText = "Tasto Touch Associato"
        .DataPropertyName = "IDTOUCH"
        .Name = "IDTOUCH"
        .Width = 100
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .CellTemplate.Style.Format = ""
        ' IDTOUCH stays read-only although the columns before it are editable, so the touch key
        ' shown can change only through code.
        .ReadOnly = True
        .ValueType = GetType(String)
      End With

      ' Clicking a button cell raises the grid's CellContentClick event, where a handler can
      ' recognise this column by the name btnElimina.
      Dim btnElimina As New DataGridViewButtonColumn
      With btnElimina
        .HeaderText = ""
        .Text = " Elimina "
        .DataPropertyName = "btnElimina"
        .Name = "btnElimina"
        ' Because the column text is used for every button, each row shows " Elimina " whatever
        ' value the btnElimina field holds; the surrounding spaces pad the caption.
        .UseColumnTextForButtonValue = True
        ' DisplayedCells sizes the column to fit the buttons in the rows on screen, which is why
        ' no fixed Width is given here.
        .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        .FlatStyle = FlatStyle.Standard
        .CellTemplate.Style.BackColor = Color.Honeydew
      End With

      ' IDRIGA and every column declared after it are hidden, so they carry row data for code to
      ' read by name while taking no screen space.
      Dim IDRIGA As New DataGridViewTextBoxColumn
      With IDRIGA
        .Visible = False
        .HeaderText = ""
        .DataPropertyName = "IDRIGA"
        .Name = "IDRIGA"
        ' Width is set to the column's own MinimumWidth, so if Visible is later set to True the
        ' column appears at that smallest size.
        .Width = .MinimumWidth
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        .ReadOnly = True
        ' Among the hidden columns, only this one is Long; LAST_CHECKPOINT, NUMEROMAXINVIIMAIL and
        ' TIMER are Integer, and the rest are String.
        .ValueType = GetType(Long)
      End With

      ' Colonna ENDPOINT_REFERENCE
      Dim ENDPOINT_REFERENCE As New DataGridViewTextBoxColumn
      With ENDPOINT_REFERENCE
        .Visible = False
        .HeaderText = ""
        .DataPropertyName = "ENDPOINT_REFERENCE"
        .Name = "ENDPOINT_REFERENCE"
        .Width = .MinimumWidth
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        .CellTemplate.Style.Format = ""
        .ReadOnly = True
        .ValueType = GetType(String)
      End With

      Dim LAST_CHECKPOINT As New DataGridViewTextBoxColumn
      With LAST_CHECKPOINT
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

      Dim TypeLog As New DataGridViewTextBoxColumn
      With TypeLog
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

      Dim PathLog As New DataGridViewTextBoxColumn
      With PathLog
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

      Dim NameLog As New DataGridViewTextBoxColumn
      With NameLog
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

      ' This order fixes both display order and index: COD_POSTAZIONE is column 0, the button
      ' column is 7, IDRIGA is 8 and TIMER is 21, so any code that reads cells by index depends on
      ' this sequence.
      With _dgvLSRV
        .Columns.Add(COD_POSTAZIONE)
        .Columns.Add(COD_CLIENTE)
        .Columns.Add(COD_OPERATORE)
        .Columns.Add(IndirizzoIP)
        .Columns.Add(GATE_REFERENCE)
        .Columns.Add(MDESTINATARIO)
        .Columns.Add(IDTOUCH)
        .Columns.Add(btnElimina)
        .Columns.Add(IDRIGA)
        .Columns.Add(ENDPOINT_REFERENCE)
        .Columns.Add(LAST_CHECKPOINT)

        .Columns.Add(TypeLog)
        .Columns.Add(PathLog)

        .Columns.Add(NUMEROMAXINVIIMAIL)
        .Columns.Add(MSMTP)
        .Columns.Add(MMITTENTE)
        .Columns.Add(MUSR)
        .Columns.Add(MPWD)
        .Columns.Add(MOGGETTO)
        .Columns.Add(MBODY)
        .Columns.Add(MAILSCDSERVINVIATA)
        .Columns.Add(TIMER)
      End With

      ' Sorting is turned off only after all columns are added, so the loop reaches every one of
      ' them; clicking a header then no longer reorders rows.
      For Each COL As DataGridViewColumn In _dgvLSRV.Columns
        COL.SortMode = DataGridViewColumnSortMode.NotSortable
      Next

    Catch ex As Exception
      ' The exception is passed with _VG_errRoot and _VG_errMode to GestioneErrori.TraceErr, and
      ' its result goes to Msg.Err. The exception does not propagate, so the caller continues as
      ' if the layout had been built.
      Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
    End Try


  End Sub

#End Region



#End Region

End Class
