''' <summary>
''' Maintains the suppliers of one article and of the packages linked to it. Every read and write
''' goes through stored procedures keyed on _codArticolo. The article is chosen by a prefix search
''' on supplier code or description, by barcode, or by the caller through _codArticolo_ before Load;
''' each of these paths stores the key and then calls RiempiGrigliaArticoli followed by
''' RiempiGrigliaConfezioni. Inline edits of supplier code, price and default flag are snapshotted
''' in CellbeginEdit, saved or rejected in CellEndEdit, and the snapshot is written back into the
''' cell afterwards. Alternative suppliers are added from the combo and text boxes and deleted from
''' the button column of the article grid, and the form closes only after the exit button sets
''' _chiudi.
''' </summary>
Public Class A031_Multifornitori
    Inherits System.Windows.Forms.Form

#Region "Dichiarazioni"

    ''' <summary>
    ''' Built in the constructor from this form, a 1024x768 reference and the scaling globals plus
    ''' the MDI offsets; disposed and set to Nothing in Me_FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Const NOMEFORM As String = "A031_Multifornitori"
    Const MSGPREFX As String = "0008"
    ''' <summary>
    ''' When this is Nothing the constructor zeroes both MDI offsets, so only the global title and
    ''' border values reach the scaling helper.
    ''' </summary>
    Private _contenitoreMDI As System.Windows.Forms.Form = Nothing
    Private _chiamante As System.Windows.Forms.Form = Nothing
    ''' <summary>
    ''' Added to the title height (Y) and the border width (X) passed to the scaling helper, so the
    ''' layout accounts for the space the MDI container takes.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    Private _codArticolo As String = String.Empty
    ''' <summary>
    ''' Gate read by the FormClosing handler: while False every close request is cancelled, and only
    ''' _bnEsci_Click sets it to True.
    ''' </summary>
    Private _chiudi As Boolean = False
    ''' <summary>
    ''' True from CellbeginEdit until the Finally of CellEndEdit; CellEndEdit contacts the database
    ''' only while it is True.
    ''' </summary>
    Private _editRigaCorpo As Boolean = False
    ''' <summary>
    ''' Price of the row being edited, captured at begin edit, compared at end edit to detect a
    ''' change and then written back into the cell; aggiornaRiga replaces it with the saved value on
    ''' success.
    ''' </summary>
    Private _przAcq As Decimal = 0
    ''' <summary>
    ''' Supplier product code of the row being edited, with the same capture, compare and write-back
    ''' cycle as _przAcq; the compare ignores case.
    ''' </summary>
    Private _codProdottoForn As String = String.Empty
    ''' <summary>
    ''' Default flag of the edited row, captured only for _dgvArticoli; aggiornaDefault replaces it
    ''' after a successful save.
    ''' </summary>
    Private _predefinito As Boolean = False
    ''' <summary>
    ''' Parallel to the items of _cmbFornitore: element i holds the supplier code of combo item i,
    ''' and element 0 is the blank entry.
    ''' </summary>
    Private _listaFornitori() As String = Nothing
    Private _codFornitore As String = String.Empty
    Private TABELLARICERCADESC As New DataTable("TABELLARICDESC")
    Private TABELLARICERCACOD As New DataTable("TABELLARICCOD")

#End Region

#Region "Inizializzazione"


    ''' <summary>
    ''' Order matters: designer init, the four grid layouts (AutoGenerateColumns off, so bound
    ''' tables show only the declared columns), caller and MDI references, size and font, then the
    ''' scaling helper sized 555x634 like the form, and finally binding of the search tables.
    ''' </summary>
    Public Sub New(ByVal chiamante As System.Windows.Forms.Form, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Try
            ' La chiamata è richiesta da Progettazione Windows Form.
            InitializeComponent()
            ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent()
            formattagrigliaArticoli()
            formattagrigliaConfezioni()
            formattagrigliaRicercaXCodiceFornitore()
            formattagrigliaRicercaXDescrizione()
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                .Width = 555
                .Height = 634
                ' Rebuilds the font at 8.25 points while keeping the inherited family and style.
                Dim d As Decimal = 8.25D
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(d), .Font.Style)
                .Location = New Point(50, 10)
                ' With an MDI container the form becomes its child and the offsets passed by the
                ' caller stay; without one, the offsets are reset to zero.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' ************************************************
            ' *** QUESTA ISTRUZIONE VA SEMPRE DOPO InitializeComponent()
            ' *** Rif: VIR_FORM
            ' ************************************************
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 555, 634)

            CaricaImmagini()

            CaricaTesti()
            If _VG_errMode = 144 Then
            End If
            ' Binding here means later refills of the same DataTable objects show up in the grids
            ' without rebinding.
            _dgv_ListaXDescrizione.DataSource = TABELLARICERCADESC
            _dgv_ListaXCodiceFornitore.DataSource = TABELLARICERCACOD
        Catch ex As Exception : Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub


    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception : Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
        Catch ex As Exception : Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception : Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Cancels any close while _chiudi is False, whether it comes from the title bar, the keyboard
    ''' or an owning form; only the exit button path lets it through.
    ''' </summary>
    Private Sub A031_Multifornitori_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = Not _chiudi
    End Sub



    ''' <summary>
    ''' Runs after a permitted close: releases the scaling helper, then asks F_Application.Clean_GC
    ''' to collect; a False result becomes an exception so it is reported through Msg.Err like any
    ''' other error.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            If Not F_Application.Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch ex As Exception : Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
#End Region

#Region "Eventi_Bottoni"

    ''' <summary>
    ''' The flag must be set before Close, otherwise the FormClosing handler cancels the request.
    ''' </summary>
    Private Sub _bnEsci_Click(sender As System.Object, e As System.EventArgs) Handles _bnEsci.Click
        Try
            _chiudi = True ' Se faccio la close diretta per qualche strano motivo
            'il form non si chiude mai
            Me.Close()
        Catch ex As Exception : Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Resets the screen: with the key emptied, both grids are reloaded for the empty key, the
    ''' search tables and text boxes are cleared and both search lists hidden. RiempiGrigliaArticoli
    ''' still runs its package check, so a prompt may appear here too.
    ''' </summary>
    Private Sub bnRipulisci_Click(sender As System.Object, e As System.EventArgs) Handles bnRipulisci.Click
        Try
            _codArticolo = String.Empty
            RiempiGrigliaArticoli()
            RiempiGrigliaConfezioni()
            TABELLARICERCACOD.Rows.Clear()
            TABELLARICERCADESC.Rows.Clear()
            _txt_descrizione.Text = ""
            _txt_codice.Text = ""
            _txt_barcode.Text = ""
            _dgv_ListaXCodiceFornitore.Visible = False
            _dgv_ListaXDescrizione.Visible = False
        Catch ex As Exception : Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

#End Region

#Region "Formattazione Griglie"

    ''' <summary>
    ''' Load runs on first display, so a key set earlier through _codArticolo_ is what the first
    ''' fill uses.
    ''' </summary>
    Private Sub A031_Multifornitori_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Try
            RiempiGrigliaArticoli()
            RiempiGrigliaConfezioni()
        Catch ex As Exception : Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Builds the seven article columns in display order: editable default checkbox, editable
    ''' supplier code, read-only supplier name, editable price, delete button, and the hidden keys
    ''' COD and CODFORNITORE. The edit and key handlers find cells by these column names and switch
    ''' on DataPropertyName, so renaming any of them breaks those lookups.
    ''' </summary>
    Private Sub formattagrigliaArticoli()
        Try

            With _dgvArticoli

                .Columns.Clear()

                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black

                .RowHeadersVisible = False
                ' With automatic generation off, only the columns added below appear, each bound
                ' to a procedure result column through its DataPropertyName.
                .AutoGenerateColumns = False

            End With

            ' The only editable default flag; its CellContentClick commits the tick at once
            ' through EndEdit so CellEndEdit saves it.
            Dim primostato As New DataGridViewCheckBoxColumn
            With primostato
                .Visible = True
                .HeaderText = "Default"
                .DataPropertyName = "ISDEFAULT"
                .Name = "ISDEFAULT"
                .Width = 45
                ' Parametri di Formattazione
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .ValueType = GetType(Boolean)
            End With

            Dim codice As New DataGridViewTextBoxColumn
            With codice
                .Visible = True
                .HeaderText = "Codice"
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = 140
                ' Parametri di Formattazione
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = False
                .ValueType = GetType(String)
            End With

            ' Definizione della COLONNA DENOMINAZIONE
            Dim denominazione As New DataGridViewTextBoxColumn
            With denominazione
                .Visible = True
                .HeaderText = "Fornitore"
                .DataPropertyName = "DENOMINAZIONE"
                .Name = "DENOMINAZIONE"
                .Width = 180
                ' Parametri di Formattazione
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim prezzoAcq As New DataGridViewTextBoxColumn
            With prezzoAcq
                .Visible = True
                .HeaderText = "Prezzo"
                .DataPropertyName = "PREZZOACQ"
                .Name = "PREZZOACQ"
                .Width = 80
                ' Parametri di Formattazione
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .ValueType = GetType(Decimal)
                ' Shows up to nine decimals and drops trailing zeros: 12.5 displays as 12.5 and 3
                ' as 3. Nine matches the scale given to @PRZ_ACQ in aggiornaRiga.
                .DefaultCellStyle.Format = "0.#########"
            End With

            ' Every cell shows the same caption because UseColumnTextForButtonValue is set; a
            ' mouse click is handled by _dgv_righe_CellContentClick and Enter by
            ' _dgvArticoli_KeyDown.
            Dim btnElimina As New DataGridViewButtonColumn
            With btnElimina
                .HeaderText = ""
                .Text = "Elimina Fornitore"
                .DataPropertyName = "btnElimina"
                .Name = "btnElimina"
                .UseColumnTextForButtonValue = True
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .FlatStyle = FlatStyle.Standard
                .CellTemplate.Style.BackColor = Color.Honeydew
            End With

            ' Hidden key read by CellEndEdit and passed as @CODICEPRODOTTO; its first two
            ' characters decide whether the package grid is reloaded after a save.
            Dim cod As New DataGridViewTextBoxColumn
            With cod
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "COD"
                .Name = "COD"
                .Width = .MinimumWidth
                ' Parametri di Formattazione
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim codiceFornitore As New DataGridViewTextBoxColumn
            With codiceFornitore
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODFORNITORE"
                .Name = "CODFORNITORE"
                .Width = .MinimumWidth
                ' Parametri di Formattazione
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            With _dgvArticoli
                .Columns.Add(primostato)
                .Columns.Add(codice)
                .Columns.Add(denominazione)
                .Columns.Add(prezzoAcq)
                .Columns.Add(btnElimina)
                .Columns.Add(cod)
                .Columns.Add(codiceFornitore)
            End With

            ' Header clicks do not reorder rows, so the grid keeps the order returned by the
            ' procedure.
            For Each c As DataGridViewColumn In _dgvArticoli.Columns
                c.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception : Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Same key column names as the article grid, so the shared CellbeginEdit and CellEndEdit
    ''' handlers work on both. Here ISDEFAULT is a hidden, read-only text column, so the default
    ''' flag cannot be changed from the package grid; only CODICE and PREZZOACQ are editable, and
    ''' there is no delete button.
    ''' </summary>
    Private Sub formattagrigliaConfezioni()
        Try

            With _dgvConfezioni

                .Columns.Clear()

                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black

                .RowHeadersVisible = False
                .AutoGenerateColumns = False

            End With


            Dim denominazione As New DataGridViewTextBoxColumn
            With denominazione
                .Visible = True
                .HeaderText = "Nome Confezione"
                .DataPropertyName = "DESCRIZIONE"
                .Name = "DESCRIZIONE"
                .Width = 200
                ' Parametri di Formattazione
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim codice As New DataGridViewTextBoxColumn
            With codice
                .Visible = True
                .HeaderText = "Codice"
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = 100
                ' Parametri di Formattazione
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = False
                .ValueType = GetType(String)
            End With

            ' Definizione della COLONNA DENOMINAZIONE
            Dim fornitore As New DataGridViewTextBoxColumn
            With fornitore
                .Visible = True
                .HeaderText = "Fornitore"
                .DataPropertyName = "DENOMINAZIONE"
                .Name = "DENOMINAZIONE"
                .Width = 140
                ' Parametri di Formattazione
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim prezzoAcq As New DataGridViewTextBoxColumn
            With prezzoAcq
                .Visible = True
                .HeaderText = "Prezzo"
                .DataPropertyName = "PREZZOACQ"
                .Name = "PREZZOACQ"
                .Width = 80
                ' Parametri di Formattazione
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With

            Dim cod As New DataGridViewTextBoxColumn
            With cod
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "COD"
                .Name = "COD"
                .Width = .MinimumWidth
                ' Parametri di Formattazione
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            ' Kept hidden only so RiempiGrigliaConfezioni can read the flag and colour default
            ' rows.
            Dim primostato As New DataGridViewTextBoxColumn
            With primostato
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "ISDEFAULT"
                .Name = "ISDEFAULT"
                .Width = .MinimumWidth
                ' Parametri di Formattazione
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Boolean)
            End With

            Dim secondostato As New DataGridViewTextBoxColumn
            With secondostato
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODFORNITORE"
                .Name = "CODFORNITORE"
                .Width = .MinimumWidth
                ' Parametri di Formattazione
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            With _dgvConfezioni
                .Columns.Add(denominazione)
                .Columns.Add(codice)
                .Columns.Add(fornitore)
                .Columns.Add(prezzoAcq)
                .Columns.Add(cod)
                .Columns.Add(primostato)
                .Columns.Add(secondostato)
            End With

            For Each c As DataGridViewColumn In _dgvConfezioni.Columns
                c.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception : Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Runs the package/supplier consistency check first (it may ask the user and insert links),
    ''' then loads article rows, paints rows whose ISDEFAULT is true PaleGoldenrod and clears the
    ''' selection. Callers run it before RiempiGrigliaConfezioni, so links created by the check
    ''' appear in the package grid reloaded next.
    ''' </summary>
    Private Sub RiempiGrigliaArticoli()
        Try
            checkFornitoriAlternativiConfezioni()
            _dgvArticoli.DataSource = returnElencoProdotti("_dgvArticoli")
            For Each r As DataGridViewRow In _dgvArticoli.Rows
                If CBool(_dgvArticoli.Item("ISDEFAULT", r.Index).Value) Then
                    coloraRigheGriglia(_dgvArticoli, Color.PaleGoldenrod, r.Index)
                End If
            Next
            ' Without this the first row of the freshly bound grid would appear selected.
            _dgvArticoli.ClearSelection()
        Catch ex As Exception : Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Same load and colouring as the article grid, without the consistency check.
    ''' </summary>
    Private Sub RiempiGrigliaConfezioni()
        Try
            _dgvConfezioni.DataSource = returnElencoProdotti("_dgvConfezioni")
            For Each r As DataGridViewRow In _dgvConfezioni.Rows
                If CBool(_dgvConfezioni.Item("ISDEFAULT", r.Index).Value) Then
                    coloraRigheGriglia(_dgvConfezioni, Color.PaleGoldenrod, r.Index)
                End If
            Next
            _dgvConfezioni.ClearSelection()
        Catch ex As Exception : Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Function returnElencoProdotti(ByVal griglia As String) As DataTable
        Dim ret_val As New DataTable("T")
        Try
            Using cnn As New SqlClient.SqlConnection(GestioneDB.CNS)
                cnn.Open()
                Dim parametri(1) As SqlClient.SqlParameter
                parametri(0) = GestioneDB.GetPar__IN("@codArticolo", _codArticolo, SqlDbType.NChar, 16)
                parametri(1) = GestioneDB.GetPar__IN("@griglia", griglia, SqlDbType.NVarChar, 200)
                GestioneDB.FillDataTableBySPInTransazione(cnn, Nothing, "SP_NEW_MULTIFORNITORI_SELECT_PRODOTTI", parametri, ret_val)
            End Using
        Catch ex As Exception
            ret_val.Clear()
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
        Return ret_val
    End Function

    ''' <summary>
    ''' Paints the background of every row when nRiga is -1, otherwise only row nRiga. The new style
    ''' replaces the row's DefaultCellStyle, so any earlier row-level style settings are lost; in
    ''' the -1 case one style instance is shared by all rows.
    ''' </summary>
    Private Sub coloraRigheGriglia(ByVal griglia As DataGridView, ByVal colore As Color, ByVal nRiga As Integer)
        Dim stile As New DataGridViewCellStyle
        Try

            If nRiga = -1 Then
                For Each r As DataGridViewRow In griglia.Rows
                    stile.BackColor = colore
                    griglia.Rows(r.Index).DefaultCellStyle = stile
                Next
            Else
                stile.BackColor = colore
                griglia.Rows(nRiga).DefaultCellStyle = stile
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            stile = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' When backcolor is True only the background is set from the RGB bytes; otherwise the font is
    ''' rebuilt from family, size and style and the RGB bytes become the text colour. Example: (...,
    ''' "Arial", 9, FontStyle.Bold, 200, 0, 0, False) gives bold dark red text and leaves the
    ''' background alone.
    ''' </summary>
    Private Sub stileCellaGriglia(ByVal griglia As DataGridView, ByVal nRiga As Integer, ByVal ncol As Integer, ByVal carattere As String, ByVal altezza As Single, ByVal bold As FontStyle, ByVal red As Byte, ByVal green As Byte, ByVal blue As Byte, ByVal backcolor As Boolean)
        Try
            ' The cell first gets its own copy of its current style, so the colour or font change
            ' affects only this cell.
            griglia(ncol, nRiga).Style = New DataGridViewCellStyle(griglia(ncol, nRiga).Style)
            If backcolor Then
                griglia(ncol, nRiga).Style.BackColor = Color.FromArgb(red, green, blue)
            Else
                griglia(ncol, nRiga).Style.Font = New Font(carattere, altezza, bold)
                griglia(ncol, nRiga).Style.ForeColor = Color.FromArgb(red, green, blue)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

#End Region

#Region "Edit Griglia"

    ''' <summary>
    ''' Shared by both grids. It marks an edit as in progress and captures the row's price and
    ''' supplier code, plus the default flag for the article grid, before the user changes anything;
    ''' CellEndEdit compares against and later restores these values.
    ''' </summary>
    Private Sub CellbeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles _dgvConfezioni.CellBeginEdit, _dgvArticoli.CellBeginEdit
        Dim griglia As DataGridView = Nothing
        Try
            griglia = DirectCast(sender, DataGridView)
            _editRigaCorpo = True
            _przAcq = CDec(griglia.Item("PREZZOACQ", e.RowIndex).Value)
            _codProdottoForn = CStr(griglia.Item("CODICE", e.RowIndex).Value)
            If griglia.Name = "_dgvArticoli" Then
                _predefinito = CBool(griglia.Item("ISDEFAULT", e.RowIndex).Value)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            If Not IsNothing(griglia) Then griglia = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Detaches itself while running and reattaches in Finally, so the cell writes and grid reloads
    ''' done here cannot re-enter it. It picks an action: 1 for a changed code, 2 for a changed
    ''' price, 3 for a changed default flag on the article grid. Unchanged values and other columns
    ''' leave through Exit Sub, which still runs Finally.
    ''' </summary>
    Private Sub CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles _dgvConfezioni.CellEndEdit, _dgvArticoli.CellEndEdit
        Dim griglia As DataGridView = Nothing
        Try
            griglia = DirectCast(sender, DataGridView)
            RemoveHandler griglia.CellEndEdit, AddressOf CellEndEdit
            Dim azione As Int16 = 0
            If griglia.Name = "_dgvArticoli" Then
                ' A row that was default at begin edit is forced back to True before the
                ' comparison, so unticking it compares equal and nothing is saved. Example:
                ' default row, user unticks, value reset to True, True = _predefinito, exit. A row
                ' can only gain the flag, through action 3.
                If _predefinito Then griglia.Item("ISDEFAULT", griglia.CurrentCell.RowIndex).Value = _predefinito
            End If
            Select Case griglia.Columns(griglia.CurrentCell.ColumnIndex).DataPropertyName
                Case "CODICE"
                    If IsDBNull(griglia.CurrentCell.Value) Then Exit Sub
                    ' The comparison ignores case: changing "ab12" to "AB12" counts as unchanged
                    ' and is not saved.
                    If CStr(griglia.Item("CODICE", griglia.CurrentCell.RowIndex).Value).ToUpper = _codProdottoForn.ToUpper Then
                        Exit Sub
                    Else
                        azione = 1
                    End If
                Case "PREZZOACQ"
                    If IsDBNull(griglia.CurrentCell.Value) Then Exit Sub
                    If CDec(griglia.Item("PREZZOACQ", griglia.CurrentCell.RowIndex).Value) = _przAcq Then
                        Exit Sub
                    Else
                        azione = 2
                    End If
                ' On the package grid this case leaves azione at 0, which the branch below sends
                ' to aggiornaRiga as neither code nor price.
                Case "ISDEFAULT"
                    If griglia.Name = "_dgvArticoli" Then
                        If CBool(griglia.Item("ISDEFAULT", griglia.CurrentCell.RowIndex).Value) = _predefinito Then
                            Exit Sub
                        Else
                            azione = 3
                        End If
                    End If
                Case Else
                    Exit Sub
            End Select
            ' Action 3 goes to aggiornaDefault, actions 1 and 2 to aggiornaRiga. A False result
            ' leaves early, and Finally then writes the old snapshot back; after a success the
            ' update method has already replaced the snapshot with the saved value.
            If _editRigaCorpo Then
                If azione = 3 Then
                    If Not aggiornaDefault(CStr(griglia.Item("COD", griglia.CurrentCell.RowIndex).Value), CStr(griglia.Item("CODFORNITORE", griglia.CurrentCell.RowIndex).Value), CBool(griglia.Item("ISDEFAULT", griglia.CurrentCell.RowIndex).Value)) Then Exit Sub
                Else
                    If Not aggiornaRiga(CStr(griglia.Item("COD", griglia.CurrentCell.RowIndex).Value), CStr(griglia.Item("CODFORNITORE", griglia.CurrentCell.RowIndex).Value), CStr(griglia.Item("CODICE", griglia.CurrentCell.RowIndex).Value), CDec(griglia.Item("PREZZOACQ", griglia.CurrentCell.RowIndex).Value), azione) Then Exit Sub
                End If
                ' For rows whose hidden COD starts with "1A" the package grid is reloaded after
                ' the save; the edited grid itself is not reloaded, only deselected.
                If (Strings.Left(CStr(griglia.Item("COD", griglia.CurrentCell.RowIndex).Value), 2) = "1A") Then RiempiGrigliaConfezioni()
                griglia.ClearSelection()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            ' Writes the snapshot back into the cell in every case: the saved values after a
            ' success, the original ones after no change, a refused save or an error. An edit the
            ' database did not accept is therefore undone on screen.
            griglia.Item("CODICE", griglia.CurrentCell.RowIndex).Value = _codProdottoForn
            griglia.Item("PREZZOACQ", griglia.CurrentCell.RowIndex).Value = _przAcq
            If griglia.Name = "_dgvArticoli" Then
                griglia.Item("ISDEFAULT", griglia.CurrentCell.RowIndex).Value = _predefinito
            End If
            _editRigaCorpo = False
            AddHandler griglia.CellEndEdit, AddressOf CellEndEdit
            If Not IsNothing(griglia) Then griglia = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Attaches the key filter and leave handler to the TextBox the grid uses for editing. The grid
    ''' reuses that control for later edits, which is why the Leave handler detaches both again. The
    ''' checkbox column has no TextBox editing control, so it gets no filter.
    ''' </summary>
    Private Sub _dgvArticoliDataGridView_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles _dgvArticoli.EditingControlShowing
        Try
            With _dgvArticoli
                If TypeOf .EditingControl Is TextBox And Not e.Control Is Nothing Then
                    Dim tb As TextBox = CType(e.Control, TextBox)
                    AddHandler tb.KeyPress, AddressOf txtBox_Keypress
                    AddHandler tb.Leave, AddressOf txtBox_Leave
                End If
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Dispatches by the current column: the price accepts at most 14 characters with 4 decimals,
    ''' no sign and a leading zero allowed; the code accepts at most 16 characters, matching the
    ''' NChar(16) parameters. A rejected key is replaced by Chr(0).
    ''' </summary>
    Private Sub txtBox_Keypress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim ASCII As Int16 = 0
        Dim testo As TextBox
        Try
            Select Case _dgvArticoli.Columns(_dgvArticoli.CurrentCell.ColumnIndex).DataPropertyName
                Case "PREZZOACQ"
                    consentiSoloNumeriDecimali(sender, e, 14, 4, False, True)
                Case "CODICE"
                    ASCII = CShort(Asc(e.KeyChar))
                    testo = DirectCast(sender, TextBox)
                    controlloNumeroCaratteriTotali(ASCII, testo, 16)
                    e.KeyChar = Chr(ASCII)
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Tidies a price that ends in a comma: "," alone becomes empty and "12," becomes "12,0". Then
    ''' it removes both handlers so the next edit attaches a single fresh pair.
    ''' </summary>
    Private Sub txtBox_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim tb As TextBox
        Try
            tb = DirectCast(sender, TextBox)
            Select Case _dgvArticoli.Columns(_dgvArticoli.CurrentCell.ColumnIndex).DataPropertyName
                Case "PREZZOACQ"
                    If tb.Text.EndsWith(",") And tb.Text.Length = 1 Then tb.Text = Nothing
                    If tb.Text.EndsWith(",") And tb.Text.Length > 1 Then tb.Text = tb.Text + "0"
            End Select
            RemoveHandler tb.KeyPress, AddressOf txtBox_Keypress
            RemoveHandler tb.Leave, AddressOf txtBox_Leave
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' A click on the default checkbox is committed with EndEdit immediately, so CellEndEdit saves
    ''' it at once instead of waiting for the cell to lose focus; both grids are then reloaded to
    ''' show the new colouring. The button column on the same grid is handled by a second handler
    ''' for this event.
    ''' </summary>
    Private Sub _dgvArticoli_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles _dgvArticoli.CellContentClick
        Try
            Select Case _dgvArticoli.Columns(_dgvArticoli.CurrentCell.ColumnIndex).DataPropertyName
                Case "ISDEFAULT"
                    _dgvArticoli.EndEdit()
                    RiempiGrigliaArticoli()
                    RiempiGrigliaConfezioni()
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub


#End Region

#Region "Edit Griglia Confezioni"

    ''' <summary>
    ''' Package-grid counterpart of the article editing hook, wiring the Conf variants of the key
    ''' and leave handlers.
    ''' </summary>
    Private Sub _dgvConfezioniDataGridView_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles _dgvConfezioni.EditingControlShowing
        Try
            With _dgvConfezioni
                If TypeOf .EditingControl Is TextBox And Not e.Control Is Nothing Then
                    Dim tb As TextBox = CType(e.Control, TextBox)
                    AddHandler tb.KeyPress, AddressOf txtBox_KeypressConf
                    AddHandler tb.Leave, AddressOf txtBox_LeaveConf
                End If
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Same limits as the article grid: price 14 characters with 4 decimals, supplier code 16
    ''' characters.
    ''' </summary>
    Private Sub txtBox_KeypressConf(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim ASCII As Int16 = 0
        Dim testo As TextBox
        Try
            Select Case _dgvConfezioni.Columns(_dgvConfezioni.CurrentCell.ColumnIndex).DataPropertyName
                Case "PREZZOACQ"
                    consentiSoloNumeriDecimali(sender, e, 14, 4, False, True)
                Case "CODICE"
                    ASCII = CShort(Asc(e.KeyChar))
                    testo = DirectCast(sender, TextBox)
                    controlloNumeroCaratteriTotali(ASCII, testo, 16)
                    e.KeyChar = Chr(ASCII)
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Same comma tidy-up as txtBox_Leave, then removes the Conf handler pair.
    ''' </summary>
    Private Sub txtBox_LeaveConf(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim tb As TextBox
        Try
            tb = DirectCast(sender, TextBox)
            Select Case _dgvConfezioni.Columns(_dgvConfezioni.CurrentCell.ColumnIndex).DataPropertyName
                Case "PREZZOACQ"
                    If tb.Text.EndsWith(",") And tb.Text.Length = 1 Then tb.Text = Nothing
                    If tb.Text.EndsWith(",") And tb.Text.Length > 1 Then tb.Text = tb.Text + "0"
            End Select
            RemoveHandler tb.KeyPress, AddressOf txtBox_KeypressConf
            RemoveHandler tb.Leave, AddressOf txtBox_LeaveConf
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

#End Region

#Region "Metodi Accesso al DB"

    Private Function aggiornaRiga(ByVal codiceProdotto As String, ByVal codiceFornitore As String, ByVal codiceArtFornitore As String, ByVal prezzo As Decimal, ByVal cellaInMod As Int16) As Boolean
        Dim cnn As New SqlClient.SqlConnection
        aggiornaRiga = False
        Try
            With cnn
                .ConnectionString = GestioneDB.CNS
                .Open()
                ' The array is sized by action: upper bound 4 gives five slots for the code
                ' update, and upper bound 5 gives six so the price update can also carry
                ' @CAMBIAPREZZOCONFCOLLEGATE.
                Dim parametri(CInt(IIf(cellaInMod = 1, 4, 5))) As SqlClient.SqlParameter
                parametri(0) = GestioneDB.GetPar__IN("@CODICEPRODOTTO", codiceProdotto, SqlDbType.NChar, 16)
                parametri(1) = GestioneDB.GetPar__IN("@CODICEFORNITORE", codiceFornitore, SqlDbType.NChar, 16)
                ' Slot 2 holds either the new code (NChar 16) or the new price as decimal(18,9),
                ' depending on the action.
                If cellaInMod = 1 Then
                    parametri(2) = GestioneDB.GetPar__IN("@CODICEPRODOTTOFORNITORE", codiceArtFornitore, SqlDbType.NChar, 16)
                ElseIf cellaInMod = 2 Then
                    parametri(2) = GestioneDB.GetParDecimal__IN("@PRZ_ACQ", prezzo, 18, 9)
                End If
                parametri(3) = GestioneDB.GetPar__IN("@DATA", Now, SqlDbType.SmallDateTime)
                parametri(4) = GestioneDB.GetPar_OUT("@ESITO", 0, SqlDbType.TinyInt)
                If cellaInMod = 1 Then
                    GestioneDB.EseguiSPInTransazione(cnn, Nothing, "SP_NEW_MULTIFORNITORI_UPDATE_FORNITORE_CODICE", parametri)
                Else
                    parametri(5) = GestioneDB.GetPar__IN("@CAMBIAPREZZOCONFCOLLEGATE", True, SqlDbType.Bit)
                    GestioneDB.EseguiSPInTransazione(cnn, Nothing, "SP_NEW_MULTIFORNITORI_UPDATE_FORNITORE_PREZZO", parametri)
                End If
                ' Result 1 means the supplier code already exists, 2 the article update failed, 3
                ' the package update failed.
                Select Case CShort(parametri(4).Value)
                    Case 1
                        Msg.Info("Codice Fornitore già presente.", True)
                    Case 2
                        Msg.Info("Errore nell'aggiornamento dell' articolo.", True)
                    Case 3
                        Msg.Info("Errore nell'aggiornamento della confezione.", True)
                    Case 0
                        ' Both snapshots take the row's current values: the field that was not
                        ' edited already equals its snapshot, so only the edited one really
                        ' changes, and CellEndEdit's Finally then writes the saved values back.
                        _codProdottoForn = codiceArtFornitore
                        _przAcq = prezzo
                        aggiornaRiga = True
                End Select
            End With
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cnn)
        End Try
    End Function

    Private Function aggiornaDefault(ByVal codiceProdotto As String, ByVal codiceFornitore As String, ByVal isdefault As Boolean) As Boolean
        Dim cnn As New SqlClient.SqlConnection
        aggiornaDefault = False
        Try
            With cnn
                .ConnectionString = GestioneDB.CNS
                .Open()
                Dim parametri(4) As SqlClient.SqlParameter
                parametri(0) = GestioneDB.GetPar__IN("@CODICEPRODOTTO", codiceProdotto, SqlDbType.NChar, 16)
                parametri(1) = GestioneDB.GetPar__IN("@CODICEFORNITORE", codiceFornitore, SqlDbType.NChar, 16)
                parametri(2) = GestioneDB.GetPar__IN("@ISDEFAULT", isdefault, SqlDbType.Bit)
                parametri(3) = GestioneDB.GetPar__IN("@DATA", Now, SqlDbType.SmallDateTime)
                parametri(4) = GestioneDB.GetPar_OUT("@ESITO", 0, SqlDbType.TinyInt)
                GestioneDB.EseguiSPInTransazione(cnn, Nothing, "SP_NEW_MULTIFORNITORI_UPDATE_FORNITORE_ISDEFAULT", parametri)
                Select Case CShort(parametri(4).Value)
                    Case 1
                        Msg.Info("Errore nel cambio fornitore di Default per l'articolo Singolo.", True)
                    Case 2
                        Msg.Info("Errore nel cambio fornitore di Default per la confezione.", True)
                    Case 0
                        _predefinito = isdefault
                        aggiornaDefault = True
                End Select
            End With
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cnn)
        End Try
    End Function

    ''' <summary>
    ''' Integer key filter with the same rule chain as consentiSoloNumeriDecimali minus the
    ''' separator rules. It sets keyAscii to 0 for any rejected key, beeps, writes the result back
    ''' into e.KeyChar and returns True only when the key survives.
    ''' </summary>
    Private Function consentiSoloNumeriInteri(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs, ByVal limiteImmissioneCaratteri As Int16, ByVal segno As Boolean, ByVal consentiZeroFirstchar As Boolean) As Boolean
        Try
            consentiSoloNumeriInteri = False
            Dim tb As TextBox = DirectCast(sender, TextBox)
            Dim keyAscii As Int16 = CShort(Asc(e.KeyChar))
            ' Below '0' (48) only backspace (8), Ctrl+X (24) and '-' pass; above '9' (57) nothing
            ' passes.
            If keyAscii < 48 And keyAscii <> 24 And keyAscii <> 8 And e.KeyChar <> "-" Then 'A parte BACKSPACE E CTRL+X permetto solo numeri
                keyAscii = 0
            ElseIf keyAscii > 57 Then
                keyAscii = 0
            End If
            ''''TESTO PER SEGNO '-''''''''''''''''''''''''
            If keyAscii = 45 And Not segno Then
                ' Minus is rejected outright when segno is False.
                keyAscii = 0
            End If

            ' se inserisco segno meno e cursore non è a inizio stringa
            If tb.SelectionStart <> 0 And keyAscii = 45 Then
                ' Minus is accepted only with the caret at position 0.
                keyAscii = 0
            End If
            ' se inserisco segno meno e già presente un meno
            If keyAscii = 45 And tb.Text.IndexOf("-") > 0 Then
                keyAscii = 0
            End If
            ' se inserisco segno meno e cursore è a inizio stringa e keydata è 0
            If tb.SelectionStart = 0 And keyAscii = 48 And Not consentiZeroFirstchar Then
                ' A zero as the first character is rejected unless consentiZeroFirstchar is set.
                keyAscii = 0
            End If
            ' se inserisco segno meno e cursore è interno alla stringa e keydata è 0
            If tb.SelectionStart = 1 And keyAscii = 48 And tb.Text.IndexOf("0") = 0 Then
                ' Blocks a second leading zero: text "0", caret at 1, key '0' is rejected, so "00"
                ' cannot be typed.
                keyAscii = 0
            End If
            '''''''''''''''''''''''''''''''''''''''''''''''
            ' Gestisce Limite per num cifre digitabile
            If limiteImmissioneCaratteri <> -1 And tb.SelectionLength = 0 Then
                ' The length limit is skipped while text is selected, because the key then
                ' replaces the selection instead of adding a character.
                controlloNumeroCaratteriTotali(keyAscii, tb, limiteImmissioneCaratteri)
            End If


            If keyAscii = 0 Then Beep()

            If Not keyAscii = 0 Then consentiSoloNumeriInteri = True

            e.KeyChar = Chr(keyAscii)
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Decimal key filter used by both grids' price columns. Digits, backspace, Ctrl+X, '.', ','
    ''' and '-' pass the first check, then the separator, sign, leading-zero, length and decimals
    ''' rules can still zero the key. It beeps on rejection and returns True only for an accepted
    ''' key.
    ''' </summary>
    Private Function consentiSoloNumeriDecimali(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs, ByVal limiteImmissioneCaratteri As Int16, ByVal limiteImmissioneDecimali As Int16, ByVal segno As Boolean, ByVal consentiZeroFirstchar As Boolean) As Boolean
        Try
            consentiSoloNumeriDecimali = False
            Dim tb As TextBox = DirectCast(sender, TextBox)
            Dim keyAscii As Int16 = CShort(Asc(e.KeyChar))
            If keyAscii < 48 And keyAscii <> 24 And keyAscii <> 8 And e.KeyChar <> "." And e.KeyChar <> "," And e.KeyChar <> "-" Then 'A parte BACKSPACE E CTRL+X permetto solo numeri
                keyAscii = 0
            ElseIf keyAscii > 57 Then
                keyAscii = 0
            End If

            ' A typed point becomes a comma (44), so "12." is entered as "12,", which is the form
            ' the Leave handlers tidy.
            If e.KeyChar = "." Then keyAscii = 44
            ' Gestisce Simbolo Decimale
            If keyAscii = 44 And tb.SelectionStart = 0 Then
                ' The separator cannot be the first character.
                keyAscii = 0
            End If
            ' impedisce : se inserisco il punto quando esiste già un punto.
            If keyAscii = 44 And tb.Text.IndexOf(",") > 0 Then
                ' A second comma is rejected once the text already contains one past position 0.
                keyAscii = 0
            End If

            ''''TESTO PER SEGNO '-''''''''''''''''''''''''
            If keyAscii = 45 And Not segno Then
                keyAscii = 0
            End If

            ' se inserisco segno meno e cursore non è a inizio stringa
            If tb.SelectionStart <> 0 And keyAscii = 45 Then
                keyAscii = 0
            End If
            ' se inserisco segno meno e già presente un meno
            If keyAscii = 45 And tb.Text.IndexOf("-") > 0 Then
                keyAscii = 0
            End If
            ' se inserisco segno meno e cursore è a inizio stringa e keydata è 0
            If tb.SelectionStart = 0 And keyAscii = 48 And Not consentiZeroFirstchar Then
                keyAscii = 0
            End If
            ' se inserisco segno meno e cursore è interno alla stringa e keydata è 0
            If tb.SelectionStart = 1 And keyAscii = 48 And tb.Text.IndexOf("0") = 0 Then
                keyAscii = 0
            End If
            '''''''''''''''''''''''''''''''''''''''''''''''

            ' Gestisce L'input limitando il numero di caratteri che possono essere inseriti
            ' Dopo il controllo fatto sul valore dei caratteri inseriti, LimiteImmissioneTestoEditato è la variabile
            ' che conterrà il numero di max caratteri che si vuole accettare dopo il controllo totale
            If limiteImmissioneCaratteri <> -1 And tb.SelectionLength = 0 Then
                ' Same total-length rule as the integer filter, applied only with no selection.
                controlloNumeroCaratteriTotali(keyAscii, tb, limiteImmissioneCaratteri)
            End If

            ' Gestisce L'input limitando il numero di Cifre Decimali
            If limiteImmissioneDecimali <> -1 And tb.SelectionLength = 0 Then
                ' Decimal places are limited only with no selection; the check works on the comma
                ' position and the caret.
                controlloCifreDecimali(keyAscii, tb, limiteImmissioneDecimali)
            End If
            '''''''''''''''''''''''''''''''''''''''''
            If keyAscii = 0 Then Beep()

            If Not keyAscii = 0 Then consentiSoloNumeriDecimali = True


            e.KeyChar = Chr(keyAscii)

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Through ByRef, rejects the key when one more character would exceed the limit, but always
    ''' lets backspace (8) and Ctrl+X (24) through. With limit 16: 15 characters gives 16, not over,
    ''' accepted; 16 characters gives 17, rejected. It returns the possibly zeroed code.
    ''' </summary>
    Private Function controlloNumeroCaratteriTotali(ByRef KeyAscii As Int16, ByVal t As TextBox, ByVal limiteImmissioneCaratteri As Int16) As Int16
        Try
            With t
                If (.Text.Length + 1) > limiteImmissioneCaratteri Then
                    If KeyAscii <> 24 And KeyAscii <> 8 Then
                        KeyAscii = 0
                    End If
                End If
            End With
            Return KeyAscii
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' With a comma already present and the caret after it, the text from the last comma to the end
    ''' (comma included) is measured. With limit 4, "1,234" measures 4 and the key is accepted,
    ''' making "1,2345"; then ",2345" measures 5 and further digits are rejected. Backspace and
    ''' Ctrl+X always pass.
    ''' </summary>
    Private Function controlloCifreDecimali(ByRef KeyAscii As Int16, ByVal t As TextBox, ByVal limiteImmissioneDecimali As Int16) As Int16
        Try
            With t
                If .Text.IndexOf(",") > 0 Then
                    If .SelectionStart > .Text.IndexOf(",") Then
                        If .Text.Substring(.Text.LastIndexOf(","), .TextLength - .Text.LastIndexOf(",")).Length > limiteImmissioneDecimali Then
                            If KeyAscii <> 24 And KeyAscii <> 8 Then
                                KeyAscii = 0
                            End If
                        End If
                    End If

                ElseIf KeyAscii = 44 Then
                    ' With no comma yet, a comma is refused when more than the allowed digits
                    ' follow the caret. With limit 4, "123456" and caret at 1 leaves "23456" (5)
                    ' and is refused; caret at 2 leaves "3456" (4) and is allowed, giving
                    ' "12,3456".
                    If .Text.Substring(.SelectionStart, .TextLength - .SelectionStart).Length > limiteImmissioneDecimali Then
                        KeyAscii = 0
                    End If

                End If
            End With
            Return KeyAscii
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Enter on the delete button column removes the supplier of the current row and, on success,
    ''' reloads both grids.
    ''' </summary>
    Private Sub _dgvArticoli_KeyDown(sender As Object, e As KeyEventArgs) Handles _dgvArticoli.KeyDown
        Dim griglia As DataGridView = Nothing
        Try
            griglia = DirectCast(sender, DataGridView)
            If e.KeyData = Keys.Enter Then
                If griglia.Columns(griglia.CurrentCell.ColumnIndex).DataPropertyName = "btnElimina" Then
                    ' Suppressing the key keeps the grid from moving to the next row as Enter
                    ' normally would.
                    e.SuppressKeyPress = True
                    If deleteFornitoreAlternativo(CStr(griglia.Item("CODFORNITORE", griglia.CurrentCell.RowIndex).Value)) Then
                        Me.RiempiGrigliaArticoli()
                        Me.RiempiGrigliaConfezioni()
                    End If
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            If Not IsNothing(griglia) Then griglia = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Reacts only to the button column and ignores header clicks (row -1); the supplier comes from
    ''' the current row's hidden CODFORNITORE.
    ''' </summary>
    Private Sub _dgv_righe_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles _dgvArticoli.CellContentClick
        Dim griglia As DataGridView = Nothing
        Try
            griglia = DirectCast(sender, DataGridView)
            If TypeOf griglia.Columns(e.ColumnIndex) Is DataGridViewButtonColumn And e.RowIndex <> -1 Then
                If deleteFornitoreAlternativo(CStr(griglia.Item("CODFORNITORE", griglia.CurrentCell.RowIndex).Value)) Then
                    Me.RiempiGrigliaArticoli()
                    Me.RiempiGrigliaConfezioni()
                End If
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            If Not IsNothing(griglia) Then griglia = Nothing
        End Try
    End Sub

    Private Function deleteFornitoreAlternativo(ByVal codFornitore As String) As Boolean
        deleteFornitoreAlternativo = False
        Try
            Using cnn As New SqlClient.SqlConnection(GestioneDB.CNS)
                cnn.Open()
                Dim parametri(2) As SqlClient.SqlParameter
                parametri(0) = GestioneDB.GetPar__IN("@codarticolo", _codArticolo, SqlDbType.NChar, 16)
                parametri(1) = GestioneDB.GetPar__IN("@codFornitore", codFornitore, SqlDbType.NChar, 16)
                parametri(2) = GestioneDB.GetPar_OUT("@esito", 0, SqlDbType.TinyInt)
                GestioneDB.EseguiSPInTransazione(cnn, Nothing, "SP_NEW_MULTIFORNITORI_DELETE_FORNITORE", parametri)
                Select Case CShort(parametri(2).Value)
                    Case 1
                        Msg.Info("Eliminazione del Fornitore per l' Articolo non riuscita.", True)
                    Case 2
                        Msg.Info("Eliminazione del Fornitore per le Confezioni collegate non riuscita.", True)
                    Case 3
                        Msg.Info("Impossibile eliminare il Fornitore di Default.", True)
                    Case 0
                        deleteFornitoreAlternativo = True
                End Select
            End Using
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Function


    ''' <summary>
    ''' Rebuilds the combo and its parallel code array each time the list opens. Both get a blank
    ''' first entry, so combo index i and array index i always refer to the same supplier. Reader
    ''' column 0 supplies the code, column 1 the trimmed display name.
    ''' </summary>
    Private Sub _cmbFornitori_DropDown(sender As Object, e As System.EventArgs) Handles _cmbFornitore.DropDown
        Dim cnn As New SqlClient.SqlConnection
        Dim dataReader As SqlClient.SqlDataReader = Nothing
        ' Starting from Nothing makes the next call create a one-element array holding the blank
        ' entry.
        _listaFornitori = Nothing
        _cmbFornitore.Items.Clear()
        _cmbFornitore.Items.Add(String.Empty)
        aggiungiElementoMatriceStringhe(_listaFornitori)
        _listaFornitori(0) = String.Empty
        Try
            With cnn
                .ConnectionString = GestioneDB.CNS
                .Open()
                Dim parametri(0) As SqlClient.SqlParameter
                parametri(0) = GestioneDB.GetPar__IN("@codArticolo", _codArticolo, SqlDbType.NChar, 16)
                GestioneDB.FillReaderBySPInTransazione(cnn, Nothing, "SP_NEW_MULTIFORNITORI_SELECT_FORNITORI", parametri, dataReader)
                ' Each row grows the array by one and fills its new last slot, keeping it in step
                ' with the item added to the combo.
                Do While dataReader.Read
                    aggiungiElementoMatriceStringhe(_listaFornitori)
                    _listaFornitori(UBound(_listaFornitori)) = CStr(dataReader.Item(0))
                    _cmbFornitore.Items.Add(dataReader.Item(1).trim)
                Loop
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            If Not IsNothing(dataReader) Then dataReader.Close()
            dataReader = Nothing
            GestioneDB.KillConn(cnn)
        End Try

    End Sub

    ''' <summary>
    ''' Index 0 (blank) and -1 (no selection) clear the chosen supplier; any other index looks up
    ''' its code in the parallel array and enables the price and code boxes needed by the add
    ''' button.
    ''' </summary>
    Private Sub _cmbFornitore_selected(sender As Object, e As System.EventArgs) Handles _cmbFornitore.SelectedIndexChanged
        Try
            If _cmbFornitore.SelectedIndex <= 0 Then
                _codFornitore = String.Empty
            Else
                _codFornitore = _listaFornitori(_cmbFornitore.SelectedIndex)
                _txtPrezzoAcquisto.Enabled = True
                _txtCodFornitore.Enabled = True
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub

    ''' <summary>
    ''' Grows the array by one element and keeps existing values; for Nothing it creates a single
    ''' element at index 0. Example: UBound 2 becomes UBound 3.
    ''' </summary>
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe() As String)
        Dim IndiceAggiunto As Int32 = 0
        If Not IsNothing(matriceStringhe) Then
            IndiceAggiunto = UBound(matriceStringhe) + 1
        End If
        ReDim Preserve matriceStringhe(IndiceAggiunto)
    End Sub

    ''' <summary>
    ''' Linear search returning the first index whose value equals the one given, or -1 when the
    ''' array is Nothing or has no match.
    ''' </summary>
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal elementoDaCercare As String) As Int32
        ricercaElementoMatriceStringhe = -1
        Dim i As Int32
        If Not IsNothing(matriceStringhe) Then
            For i = 0 To UBound(matriceStringhe)
                If matriceStringhe(i) = elementoDaCercare Then
                    ricercaElementoMatriceStringhe = i
                    Exit For
                End If
            Next i
        End If
    End Function

    ''' <summary>
    ''' Requires price, supplier product code and combo text to be filled; then inserts and, on
    ''' success, reloads both grids.
    ''' </summary>
    Private Sub _bnAdd_Click(sender As Object, e As EventArgs) Handles _bnAdd.Click
        Try
            If _txtPrezzoAcquisto.Text = String.Empty Then Exit Sub
            If _txtCodFornitore.Text = String.Empty Then Exit Sub
            If _cmbFornitore.Text = String.Empty Then Exit Sub
            If addFornitoreAlternativo() Then
                RiempiGrigliaArticoli()
                RiempiGrigliaConfezioni()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            ' Runs whether or not the insert succeeded: clears and disables the inputs and forgets
            ' the supplier, so the next add starts with a new combo choice.
            _txtPrezzoAcquisto.Text = String.Empty
            _txtPrezzoAcquisto.Enabled = False
            _txtCodFornitore.Text = String.Empty
            _txtCodFornitore.Enabled = False
            _cmbFornitore.Text = String.Empty
            _codFornitore = String.Empty
        End Try
    End Sub

    Public Function addFornitoreAlternativo() As Boolean
        addFornitoreAlternativo = False
        Dim tran As SqlClient.SqlTransaction = Nothing
        Try
            Using cnn As New SqlClient.SqlConnection(GestioneDB.CNS)
                cnn.Open()
                ' The transaction is passed to the procedure call, so the insert is committed or
                ' rolled back according to the result code.
                tran = cnn.BeginTransaction(IsolationLevel.ReadUncommitted)
                Dim parametri(6) As SqlClient.SqlParameter
                parametri(0) = GestioneDB.GetPar__IN("@key", AppParameters.Radice, SqlDbType.NChar, 3)
                parametri(1) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda, SqlDbType.NChar, 3)
                parametri(2) = GestioneDB.GetPar__IN("@codarticolo", _codArticolo, SqlDbType.NChar, 16)
                parametri(3) = GestioneDB.GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
                parametri(4) = GestioneDB.GetPar__IN("@codProdottoFornitore", _txtCodFornitore.Text.Trim, SqlDbType.NChar, 16)
                ' The price text goes through CDbl here, inside the Try, so text that does not
                ' convert raises an error that reaches the rollback in the Catch.
                parametri(5) = GestioneDB.GetPar__IN("@prezzo", CDbl(_txtPrezzoAcquisto.Text), SqlDbType.Float)
                parametri(6) = GestioneDB.GetPar_OUT("@result", 0, SqlDbType.TinyInt)

                GestioneDB.EseguiSPInTransazione(cnn, tran, "SP_NEW_MULTIFORNITORI_INSERT_FORNITORE", parametri)
                Select Case CShort(parametri(6).Value)
                    Case 1
                        If Not IsNothing(tran) Then tran.Rollback()
                        Msg.Info("Codice Fornitore Articolo già presente. Generazione non Riuscita", True)
                    Case 2
                        If Not IsNothing(tran) Then tran.Rollback()
                        Msg.Info("Codice Fornitore Confezione già presente. Generazione non Riuscita", True)
                    Case 3
                        If Not IsNothing(tran) Then tran.Rollback()
                        Msg.Info("Codice Fornitore Confezione troppo lungo. Generazione non Riuscita", True)
                    Case 0
                        tran.Commit()
                        addFornitoreAlternativo = True
                End Select
            End Using
        Catch ex As Exception
            ' After a commit or rollback the transaction's Connection is Nothing, so this check
            ' skips a second rollback and only undoes work still pending.
            If Not IsNothing(tran) AndAlso Not IsNothing(tran.Connection) Then tran.Rollback()
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Function

    ''' <summary>
    ''' Called at the start of every article refresh. It asks the check procedure for
    ''' package/supplier pairs missing from the packages; if any exist and the user agrees, all are
    ''' created in one transaction committed at the end. A failed pair rolls back and aborts the
    ''' loop, so none are kept. Declining leaves them, and the question returns on the next refresh.
    ''' </summary>
    Private Sub checkFornitoriAlternativiConfezioni()
        Dim tabella As New DataTable("T")
        tabella = confezioniSenzaFornitoreAlternativo()
        If tabella.Rows.Count > 0 Then
            ' Nothing is written without the user's confirmation.
            If Msg.Question("Esistono Confezioni che non hanno tutti i fornitori presenti nell'articolo Singolo, Associarli Automaticamente?", True) Then
                Using cnn As New SqlClient.SqlConnection(GestioneDB.CNS)
                    Try
                        cnn.Open()
                        Dim tran As SqlClient.SqlTransaction = Nothing
                        tran = cnn.BeginTransaction(IsolationLevel.ReadUncommitted)
                        For Each r As DataRow In tabella.Rows
                            creaFornitoreAlternativoMancantePerConfezioni(cnn, tran, CStr(r.Item("CODCONFEZIONE")), CStr(r.Item("CODFORNITORE")))
                        Next
                        tran.Commit()
                    Catch ex As Exception
                        Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
                    End Try
                End Using
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists the package/supplier pairs to create, with CODCONFEZIONE and CODFORNITORE columns; on
    ''' error the table comes back empty, so the check simply asks nothing.
    ''' </summary>
    Private Function confezioniSenzaFornitoreAlternativo() As DataTable
        Dim ret_val As New DataTable("T")
        Try
            Using cnn As New SqlClient.SqlConnection(GestioneDB.CNS)
                cnn.Open()
                Dim parametri(0) As SqlClient.SqlParameter
                parametri(0) = GestioneDB.GetPar__IN("@codArticolo", _codArticolo, SqlDbType.NChar, 16)
                GestioneDB.FillDataTableBySPInTransazione(cnn, Nothing, "SP_NEW_MULTIFORNITORI_CHECK_CONFEZIONI", parametri, ret_val)
            End Using
        Catch ex As Exception
            ret_val.Clear()
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
        Return ret_val
    End Function

    Private Sub creaFornitoreAlternativoMancantePerConfezioni(ByRef cnn As SqlClient.SqlConnection, ByRef tran As SqlClient.SqlTransaction, ByVal codconfezione As String, ByVal codfornitore As String)
        Try
            Dim parametri(6) As SqlClient.SqlParameter
            parametri(0) = GestioneDB.GetPar__IN("@key", AppParameters.Radice, SqlDbType.NChar, 3)
            parametri(1) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda, SqlDbType.NChar, 3)
            parametri(2) = GestioneDB.GetPar__IN("@codconfezione", codconfezione, SqlDbType.NChar, 16)
            parametri(3) = GestioneDB.GetPar__IN("@codfornitore", codfornitore, SqlDbType.NChar, 16)
            parametri(4) = GestioneDB.GetPar__IN("@codarticolo", _codArticolo, SqlDbType.NChar, 16)
            parametri(5) = GestioneDB.GetPar__IN("@data", Now, SqlDbType.SmallDateTime)
            ' Text output of up to 2048 characters; empty means success.
            parametri(6) = GestioneDB.GetPar_OUT("@result", String.Empty, SqlDbType.NVarChar, 2048)
            GestioneDB.EseguiSPInTransazione(cnn, tran, "SP_NEW_MULTIFORNITORI_GENERA_FORNITORI_CONFEZIONI", parametri)
            If CStr(parametri(6).Value) <> String.Empty Then
                Throw New Exception(CStr(parametri(6).Value))
            End If
        Catch ex As Exception
            If Not IsNothing(tran) Then tran.Rollback()
            Throw ex
        End Try
    End Sub

#End Region

#Region "Metodi Accesso al DB Ricerca Aggiuntiva"

    ''' <summary>
    ''' Search list for the supplier-code prefix: one full row is selected at a time, and the hidden
    ''' CODICE column holds the article code that a selection copies into _codArticolo.
    ''' </summary>
    Private Sub formattagrigliaRicercaXCodiceFornitore()
        Try

            With _dgv_ListaXCodiceFornitore

                .RowHeadersVisible = False

                .Columns.Clear()

                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black

                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With

            'Defiisce la Descrizione del Prodotto
            Dim descrizione As New DataGridViewTextBoxColumn
            With descrizione
                .Visible = True
                .HeaderText = "Descrizione"
                .DataPropertyName = "DESCRIZIONE"
                .Name = "DESCRIZIONE"
                .Width = 230
                ' Parametri di Formattazione
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            'Defiisce il codice fornitore
            Dim codiceFornitore As New DataGridViewTextBoxColumn
            With codiceFornitore
                .Visible = True
                .HeaderText = "Codice"
                .DataPropertyName = "CODICEFORNITORE"
                .Name = "CODICEFORNITORE"
                .Width = 100
                ' Parametri di Formattazione
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim codice As New DataGridViewTextBoxColumn
            With codice
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = .MinimumWidth
                ' Parametri di Formattazione
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            With _dgv_ListaXCodiceFornitore
                .Columns.Add(descrizione)
                .Columns.Add(codiceFornitore)
                .Columns.Add(codice)
            End With

            For Each c As DataGridViewColumn In _dgv_ListaXCodiceFornitore.Columns
                c.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception : Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Description search list, built exactly like the code list so both selection handlers can
    ''' read the same column names.
    ''' </summary>
    Private Sub formattagrigliaRicercaXDescrizione()
        Try

            With _dgv_ListaXDescrizione

                .RowHeadersVisible = False

                .Columns.Clear()

                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black

                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With

            'Defiisce la Descrizione del Prodotto
            Dim descrizione As New DataGridViewTextBoxColumn
            With descrizione
                .Visible = True
                .HeaderText = "Descrizione"
                .DataPropertyName = "DESCRIZIONE"
                .Name = "DESCRIZIONE"
                .Width = 230
                ' Parametri di Formattazione
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            'Defiisce il codice fornitore
            Dim codiceFornitore As New DataGridViewTextBoxColumn
            With codiceFornitore
                .Visible = True
                .HeaderText = "Codice"
                .DataPropertyName = "CODICEFORNITORE"
                .Name = "CODICEFORNITORE"
                .Width = 100
                ' Parametri di Formattazione
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim codice As New DataGridViewTextBoxColumn
            With codice
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = .MinimumWidth
                ' Parametri di Formattazione
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            With _dgv_ListaXDescrizione
                .Columns.Add(descrizione)
                .Columns.Add(codiceFornitore)
                .Columns.Add(codice)
            End With

            For Each c As DataGridViewColumn In _dgv_ListaXDescrizione.Columns
                c.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception : Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Header clicks are ignored. A row click sets the article key from the hidden CODICE, copies
    ''' description and supplier code into the text boxes and reloads both grids. On error both
    ''' boxes are cleared. Either way the list is then hidden and both search tables emptied.
    ''' </summary>
    Private Sub _dgv_ListeRicerca_CellMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgv_ListaXDescrizione.CellMouseClick, _dgv_ListaXCodiceFornitore.CellMouseClick
        If e.RowIndex = -1 Then Exit Sub
        Dim griglia As DataGridView = Nothing
        Try
            griglia = DirectCast(sender, DataGridView)
            _codArticolo = CStr(griglia.Item("CODICE", griglia.CurrentCell.RowIndex).Value)
            If griglia.Name = "_dgv_ListaXDescrizione" Then
                _txt_descrizione.Text = CStr(_dgv_ListaXDescrizione.Item("DESCRIZIONE", _dgv_ListaXDescrizione.CurrentCell.RowIndex).Value).Trim
                _txt_codice.Text = CStr(_dgv_ListaXDescrizione.Item("CODICEFORNITORE", _dgv_ListaXDescrizione.CurrentCell.RowIndex).Value).Trim
            Else
                _txt_descrizione.Text = CStr(_dgv_ListaXCodiceFornitore.Item("DESCRIZIONE", _dgv_ListaXCodiceFornitore.CurrentCell.RowIndex).Value).Trim
                _txt_codice.Text = CStr(_dgv_ListaXCodiceFornitore.Item("CODICEFORNITORE", _dgv_ListaXCodiceFornitore.CurrentCell.RowIndex).Value).Trim
            End If
            RiempiGrigliaArticoli()
            RiempiGrigliaConfezioni()
        Catch ex As Exception
            _txt_descrizione.Text = ""
            _txt_codice.Text = ""
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            If Not IsNothing(griglia) Then
                griglia.Visible = False
                griglia = Nothing
                ' Emptying the tables is posted with BeginInvoke, so it runs after this mouse
                ' event returns and the rows of the clicked grid are not removed while the click
                ' is still being handled.
                BeginInvoke(New MethodInvoker(AddressOf TABELLARICERCADESC.Rows.Clear))
                BeginInvoke(New MethodInvoker(AddressOf TABELLARICERCACOD.Rows.Clear))
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Keyboard counterpart of the click handler: only Enter selects the current row, and only then
    ''' is the list hidden and the tables emptied. Other keys such as the arrows just move within
    ''' the list.
    ''' </summary>
    Private Sub _dgv_ListeRicerca_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _dgv_ListaXDescrizione.KeyDown, _dgv_ListaXCodiceFornitore.KeyDown
        Dim griglia As DataGridView = Nothing
        Try
            If e.KeyData = Keys.Enter Then
                griglia = DirectCast(sender, DataGridView)
                _codArticolo = CStr(griglia.Item("CODICE", griglia.CurrentCell.RowIndex).Value)
                If griglia.Name = "_dgv_ListaXDescrizione" Then
                    _txt_descrizione.Text = CStr(_dgv_ListaXDescrizione.Item("DESCRIZIONE", _dgv_ListaXDescrizione.CurrentCell.RowIndex).Value).Trim
                    _txt_codice.Text = CStr(_dgv_ListaXDescrizione.Item("CODICEFORNITORE", _dgv_ListaXDescrizione.CurrentCell.RowIndex).Value).Trim
                Else
                    _txt_descrizione.Text = CStr(_dgv_ListaXCodiceFornitore.Item("DESCRIZIONE", _dgv_ListaXCodiceFornitore.CurrentCell.RowIndex).Value).Trim
                    _txt_codice.Text = CStr(_dgv_ListaXCodiceFornitore.Item("CODICEFORNITORE", _dgv_ListaXCodiceFornitore.CurrentCell.RowIndex).Value).Trim
                End If
                RiempiGrigliaArticoli()
                RiempiGrigliaConfezioni()
            End If
        Catch ex As Exception
            _txt_descrizione.Text = ""
            _txt_codice.Text = ""
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            If e.KeyData = Keys.Enter AndAlso Not IsNothing(griglia) Then
                griglia.Visible = False
                griglia = Nothing
                TABELLARICERCADESC.Rows.Clear()
                TABELLARICERCACOD.Rows.Clear()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Every key release in the code or description box reruns that box's search. Down moves focus
    ''' into an already visible list instead of querying. Typing in one box hides the other list and
    ''' clears the other box, so only one search is active at a time.
    ''' </summary>
    Private Sub _txt_KeyUpProdotti(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txt_codice.KeyUp, _txt_descrizione.KeyUp
        Try
            Dim sposta As Boolean = False
            If e.KeyData = Keys.Down Then sposta = True
            If DirectCast(sender, Control).Name = "_txt_codice" Then
                LoadGridRicercaForCode(sposta)
                _dgv_ListaXDescrizione.Visible = False
                _txt_descrizione.Text = ""
            Else
                LoadGridRicercaForDesc(sposta)
                _dgv_ListaXCodiceFornitore.Visible = False
                _txt_codice.Text = ""
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub LoadGridRicercaForCode(ByVal spostaSuGriglia As Boolean)
        Dim cnn As New SqlClient.SqlConnection
        Try
            If spostaSuGriglia And _dgv_ListaXCodiceFornitore.Visible Then
                _dgv_ListaXCodiceFornitore.ClearSelection()
                _dgv_ListaXCodiceFornitore.Rows(0).Cells(0).Selected = True
                _dgv_ListaXCodiceFornitore.Select()
                Exit Sub
            End If

            TABELLARICERCACOD.Rows.Clear()
            cnn.ConnectionString = GestioneDB.CNS
            cnn.Open()
            If _txt_codice.Text.Length > 0 And Not _txt_codice.Text.Equals("") Then
                Dim parametri(2) As SqlClient.SqlParameter
                parametri(0) = GestioneDB.GetPar__IN("@PREFIX", _txt_codice.Text.Trim, SqlDbType.VarChar, 100)
                parametri(1) = GestioneDB.GetPar__IN("@TIPOINPUT", 1, SqlDbType.TinyInt)
                parametri(2) = GestioneDB.GetPar_OUT("@MSG", String.Empty, SqlDbType.NVarChar, 100)
                ' Fills the same table instance bound in the constructor, so the grid reflects the
                ' new rows.
                GestioneDB.FillDataTableBySPInTransazione(cnn, Nothing, "SP_NEW_MULTIFORNITORI_SELECT_PRODOTTI_BY_PREFISSO", parametri, TABELLARICERCACOD)
                If TABELLARICERCACOD.Rows.Count > 0 Then
                    _dgv_ListaXCodiceFornitore.DataSource = TABELLARICERCACOD
                    _dgv_ListaXCodiceFornitore.Visible = True
                    _dgv_ListaXCodiceFornitore.ClearSelection()
                Else
                    _dgv_ListaXCodiceFornitore.Visible = False
                End If
            ElseIf Not IsNothing(_dgv_ListaXCodiceFornitore) Then
                _dgv_ListaXCodiceFornitore.Visible = False
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(cnn)
        End Try
    End Sub

    Private Sub LoadGridRicercaForDesc(ByVal spostaSuGriglia As Boolean)
        Dim cnn As New SqlClient.SqlConnection
        Try
            If spostaSuGriglia And _dgv_ListaXDescrizione.Visible Then
                _dgv_ListaXDescrizione.ClearSelection()
                _dgv_ListaXDescrizione.Rows(0).Cells(0).Selected = True
                _dgv_ListaXDescrizione.Select()
                Exit Sub
            End If

            TABELLARICERCADESC.Rows.Clear()
            cnn.ConnectionString = GestioneDB.CNS
            cnn.Open()
            If _txt_descrizione.Text.Length > 0 And Not _txt_descrizione.Text.Equals("") Then
                Dim parametri(2) As SqlClient.SqlParameter
                parametri(0) = GestioneDB.GetPar__IN("@PREFIX", _txt_descrizione.Text.Trim, SqlDbType.VarChar, 100)
                parametri(1) = GestioneDB.GetPar__IN("@TIPOINPUT", 2, SqlDbType.TinyInt)
                parametri(2) = GestioneDB.GetPar_OUT("@MSG", String.Empty, SqlDbType.NVarChar, 100)
                GestioneDB.FillDataTableBySPInTransazione(cnn, Nothing, "SP_NEW_MULTIFORNITORI_SELECT_PRODOTTI_BY_PREFISSO", parametri, TABELLARICERCADESC)
                If TABELLARICERCADESC.Rows.Count > 0 Then
                    _dgv_ListaXDescrizione.DataSource = TABELLARICERCADESC
                    _dgv_ListaXDescrizione.Visible = True
                    _dgv_ListaXDescrizione.ClearSelection()
                Else
                    _dgv_ListaXDescrizione.Visible = False
                End If
            ElseIf Not IsNothing(_dgv_ListaXDescrizione) Then
                _dgv_ListaXDescrizione.Visible = False
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(cnn)
        End Try
    End Sub

#End Region

#Region "Metodi Accesso al DB Ricerca per BarCode"

    ''' <summary>
    ''' Any key in the barcode box clears the other search boxes and hides both lists. On Enter the
    ''' barcode is resolved; a result starting with "1A" becomes the article key and the grids are
    ''' reloaded. Any other result is shown as a message and the box keeps its text.
    ''' </summary>
    Private Sub _txtBarcode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _txt_barcode.KeyDown
        Try
            _txt_codice.Text = ""
            _txt_descrizione.Text = ""
            _dgv_ListaXDescrizione.Visible = False
            _dgv_ListaXCodiceFornitore.Visible = False
            If e.KeyCode = Keys.Enter Then
                Dim codArticoloTrovato As String = returnCodeByEan()
                If Strings.Left(codArticoloTrovato, 2) = "1A" Then
                    _codArticolo = codArticoloTrovato
                    RiempiGrigliaArticoli()
                    RiempiGrigliaConfezioni()
                    _txt_barcode.Text = ""
                Else
                    Msg.Info(codArticoloTrovato, True)
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
            _txt_barcode.Text = ""
        End Try
    End Sub

    Private Function returnCodeByEan() As String
        Dim ret_Val As String = String.Empty
        Dim cnn As New SqlClient.SqlConnection
        Try
            cnn.ConnectionString = GestioneDB.CNS
            cnn.Open()
            Dim parametri(3) As SqlClient.SqlParameter
            parametri(0) = GestioneDB.GetPar__IN("@PREFIX", _txt_barcode.Text.Trim, SqlDbType.VarChar, 100)
            parametri(1) = GestioneDB.GetPar__IN("@TIPOINPUT", 3, SqlDbType.TinyInt)
            parametri(2) = GestioneDB.GetPar_OUT("@MSG", String.Empty, SqlDbType.NVarChar, 100)
            parametri(3) = GestioneDB.GetPar_OUT("@CODPRODOTTOBYEAN", String.Empty, SqlDbType.NChar, 16)
            GestioneDB.EseguiSPInTransazione(cnn, Nothing, "SP_NEW_MULTIFORNITORI_SELECT_PRODOTTI_BY_PREFISSO", parametri)
            ret_Val = CStr(IIf(CStr(parametri(3).Value).Trim = String.Empty, CStr(parametri(2).Value), CStr(parametri(3).Value)))
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(cnn)
        End Try
        Return ret_Val
    End Function

#End Region

#Region "Proprietà"

    ''' <summary>
    ''' Sets the article key without reloading; before the form is shown, Load uses it for the first
    ''' fill.
    ''' </summary>
    Public WriteOnly Property _codArticolo_ As String
        Set(ByVal value As String)
            _codArticolo = value
        End Set
    End Property

    ''' <summary>
    ''' Presets the supplier used by addFornitoreAlternativo; a combo selection or an add attempt
    ''' replaces it.
    ''' </summary>
    Public WriteOnly Property _codFornitore_ As String
        Set(ByVal value As String)
            _codFornitore = value
        End Set
    End Property

    ''' <summary>
    ''' Fills the supplier product code box without enabling it.
    ''' </summary>
    Public WriteOnly Property _codArticoloFornitore_ As String
        Set(ByVal value As String)
            _txtCodFornitore.Text = value
        End Set
    End Property

    ''' <summary>
    ''' The price is written with CStr, so the text follows the current culture and is read back
    ''' with CDbl by addFornitoreAlternativo.
    ''' </summary>
    Public WriteOnly Property _prezzoAcq_ As Double
        Set(ByVal value As Double)
            _txtPrezzoAcquisto.Text = CStr(value)
        End Set
    End Property

#End Region


End Class
