' Shows the most recent sales for the current workstation in an upper grid and, when a row there
' is clicked, that receipt's lines in a lower grid plus its payment text. The constructor builds
' the columns of both grids, sizes the form, attaches it to an optional MDI container and sets up
' rescaling. On Load the count combo is bound and its first entry selected. A change of the
' combo's value maps the choice to a row count, reloads the upper grid through a stored procedure
' and then resets the selection. Clicking a row stores that row's hidden receipt code and reloads
' the detail grid and payment text from a second stored procedure. The form only closes after the
' exit button sets the close flag.
Imports system.data.sqlclient

Public Class A217_VisualizzaUltimeVendite
    ''' <summary>
    ''' Rescaling helper built in the constructor with a 1024x768 reference and a 595x550 base size;
    ''' disposed and cleared in Me_FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A217_VisualizzaUltimeVendite"
    Private Const MSGPREFX As String = "XXXX"
    ''' <summary>
    ''' MDI parent for the form; when Nothing, both offsets are forced to zero in the constructor.
    ''' </summary>
    Private _contenitoreMDI As System.Windows.Forms.Form = Nothing
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' The Y offset is added to the title height and the X offset to the border width passed to the
    ''' rescaler, so the form can be placed inside a container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    ''' <summary>
    ''' Gate read by Me_Closing: until the exit button sets it to True, every close request is
    ''' cancelled.
    ''' </summary>
    Private _chiudi As Boolean = False
    Private _filtro As Integer = 0
    Private _codScontrino As String = String.Empty

    ''' <summary>
    ''' Source of the combo entries: each member's Description is the text shown, and the
    ''' SelectedValueChanged handler maps A to F, in order, to 5, 10, 15, 20, 25 and 30.
    ''' </summary>
    Private Enum ItemsListaNumeroScontrini
        <System.ComponentModel.Description("Ultime 5   transazioni")> A
        <System.ComponentModel.Description("Ultime 10 transazioni")> B
        <System.ComponentModel.Description("Ultime 15 transazioni")> C
        <System.ComponentModel.Description("Ultime 20 transazioni")> D
        <System.ComponentModel.Description("Ultime 25 transazioni")> E
        <System.ComponentModel.Description("Ultime 30 transazioni")> F
    End Enum

    ''' <summary>
    ''' InitializeComponent has to run first because the grid-formatting calls that follow add
    ''' columns to controls it creates. The fields are assigned afterwards and read later in the
    ''' same method.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Try
            InitializeComponent()
            formattagrigliaRighe()
            formattagrigliaRigheDettagli()
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            With Me
                .Width = 595
                .Height = 550
                .Font = New Font(.Font.FontFamily, System.Convert.ToSingle(8.25D), .Font.Style)
                .Location = New Point(200, 50)
                ' Without a container the offsets are reset, so the rescaler gets only the global
                ' title and border sizes.
                If Not (IsNothing(._contenitoreMDI)) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With
            ' The arguments are a 1024x768 reference, the title height and border width with the
            ' MDI offsets added, the border height, the font offset, the anti-overflow setting and
            ' the 595x550 size set just above.
            Me._CLSrescaleForm = New RidimensionamentoForm(Me,
                1024, 768,
                _VG_SCALING_titoloHeightFTW + _offsetMDIY,
                _VG_SCALING_bordoWidthFTW + _offsetMDIX,
                _VG_SCALING_bordoHeightFTW,
                _VG_SCALING_offsetFonts,
                Libreria_Impostazioni._VG_SCALING_antisbordo,
                595, 550)
            CaricaImmagini()
            CaricaTesti()
            If _VG_errMode = enErrorMode.eM_Debug Then

            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me
            End With
            Exit Sub
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            With Me
            End With
            Exit Sub
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub


#Region "EVENTI FORM"

    ''' <summary>
    ''' Cancels every close request while _chiudi is False, so only _bn_esci_Click can actually
    ''' close the form.
    ''' </summary>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            If Not _chiudi Then
                e.Cancel = True
            End If
            Exit Sub
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Releases the rescaler when the form has closed. A False result from Clean_GC is turned into
    ''' an exception so it reaches the same Msg.Err report as any other error.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            If Not (Clean_GC()) Then
                Throw New Exception("Error on cleaning GC.")
            End If
            Exit Sub
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Selecting entry A binds the combo; the resulting value change sets _filtro to 5 and loads
    ''' the upper grid. The detail grid's selection is then cleared so no row appears highlighted.
    ''' </summary>
    Private Sub A217_VisualizzaUltimeVendite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            gestioneComboListaNumeroScontrini(ItemsListaNumeroScontrini.A)
            _dgvDettagli.ClearSelection()
            Exit Sub
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' _chiudi must be set before Close, otherwise Me_Closing would cancel the close.
    ''' </summary>
    Private Sub _bn_esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEsci.Click
        Try
            _chiudi = True
            Me.Close()
            Me.Dispose()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

#End Region

#Region "Griglie"

    ''' <summary>
    ''' Builds the upper grid's five columns. Each one is bound by DataPropertyName to a column of
    ''' the table returned by listOfScontrini, so those names must match the stored procedure's
    ''' result columns. Rows size to their wrapped text.
    ''' </summary>
    Private Sub formattagrigliaRighe()
        Try
            With _dgv_righe
                ' Clearing first means any columns present from the designer are dropped before
                ' the bound ones are added.
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.DarkGray
                .DefaultCellStyle.ForeColor = Color.Black
                .RowHeadersVisible = False
                .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
            End With
            ' =========================== COLONNA NUMERORIGA ===========================
            Dim _dgvtxt_NUMEROR As New DataGridViewTextBoxColumn
            With _dgvtxt_NUMEROR
                .HeaderText = "Num°" & vbCrLf & "Riga"
                .DataPropertyName = "NUMEROR"
                .Name = "NUMEROR"
                .Width = 30
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With


            ' =========================== COLONNA DATA ===========================
            Dim _dgvtxt_DATA As New DataGridViewTextBoxColumn
            With _dgvtxt_DATA
                .HeaderText = "Tipo"
                .DataPropertyName = "DATA"
                .Name = "DATA"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            ' =========================== COLONNA TESTO ===========================
            Dim _dgvtxt_TESTORIGA As New DataGridViewTextBoxColumn
            With _dgvtxt_TESTORIGA
                .Visible = True
                .HeaderText = "Totale"
                .DataPropertyName = "TESTO"
                .Name = "TESTO"
                .Width = 150
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            ' =========================== COLONNA CODSCONTRINO ===========================
            Dim _dgvtxt_CODSCONTRINO As New DataGridViewTextBoxColumn
            ' Hidden column, but _dgv_righe_CellClick reads its value by the name "CODSCONTRINO"
            ' to find which receipt to detail.
            With _dgvtxt_CODSCONTRINO
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODSCONTRINO"
                .Name = "CODSCONTRINO"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With
            ' =========================== COLONNA SECONDARIO ===========================
            Dim _dgvchk_SECONDARIO As New DataGridViewTextBoxColumn
            ' Hidden column typed as Boolean that binds the SECONDARIO field; nothing in this
            ' class reads it.
            With _dgvchk_SECONDARIO
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "SECONDARIO"
                .Name = "SECONDARIO"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(System.Boolean)
            End With

            With _dgv_righe
                .Columns.Add(_dgvtxt_NUMEROR)
                .Columns.Add(_dgvtxt_DATA)
                .Columns.Add(_dgvtxt_TESTORIGA)
                .Columns.Add(_dgvtxt_CODSCONTRINO)
                .Columns.Add(_dgvchk_SECONDARIO)
            End With
            ' Sorting is turned off so the rows keep the order of the stored procedure, which is
            ' the order the scroll buttons step through.
            For Each column As DataGridViewColumn In Me._dgv_righe.Columns
                column.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Builds the four bound columns of the detail grid, matching the result columns of
    ''' SP_ULTIMAVENDITA_OTTIENI_DETTAGLIO_SCONTRINO. Unlike the upper grid it does not clear
    ''' existing columns first; it is called once, from the constructor.
    ''' </summary>
    Private Sub formattagrigliaRigheDettagli()
        Try
            ' =========================== COLONNA NUMERORIGA ===========================
            Dim _dgvtxt_NUMEROR As New DataGridViewTextBoxColumn
            With _dgvtxt_NUMEROR
                .HeaderText = "Num°" & vbCrLf & "Riga"
                .DataPropertyName = "NUMEROR"
                .Name = "NUMEROR"
                .Width = 30
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            ' =========================== COLONNA QTA ===========================
            Dim _dgvtxt_QTA As New DataGridViewTextBoxColumn
            With _dgvtxt_QTA
                .HeaderText = "Qta Venduta"
                .DataPropertyName = "QTA"
                .Name = "QTA"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            ' =========================== COLONNA RIGO ===========================
            Dim _dgvtxt_RIGO As New DataGridViewTextBoxColumn
            With _dgvtxt_RIGO
                .Visible = True
                .HeaderText = "Totale Riga"
                .DataPropertyName = "RIGO"
                .Name = "RIGO"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            ' =========================== COLONNA PRODOTTO ===========================
            Dim _dgvtxt_PRODOTTO As New DataGridViewTextBoxColumn
            With _dgvtxt_PRODOTTO
                .Visible = True
                .HeaderText = "Prodotto"
                .DataPropertyName = "PRODOTTO"
                .Name = "PRODOTTO"
                .Width = 250
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            With _dgvDettagli
                .Columns.Add(_dgvtxt_NUMEROR)
                .Columns.Add(_dgvtxt_QTA)
                .Columns.Add(_dgvtxt_RIGO)
                .Columns.Add(_dgvtxt_PRODOTTO)
            End With
            For Each column As DataGridViewColumn In Me._dgvDettagli.Columns
                column.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' A click on the header row has RowIndex -1 and is ignored. Otherwise the receipt code is
    ''' taken from the row of the grid's current cell, which the click has just moved, and the
    ''' detail grid is rebound.
    ''' </summary>
    Private Sub _dgv_righe_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles _dgv_righe.CellClick
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        Dim _dgvrighe As DataGridView = Nothing
        Try
            _dgvrighe = New DataGridView
            _dgvrighe = DirectCast(sender, DataGridView)
            ' CStr turns the hidden cell's value into the code passed to the detail query; an
            ' error here is reported and the detail grid keeps its previous content.
            _codScontrino = CStr(_dgvrighe("CODSCONTRINO", _dgvrighe.CurrentCell.RowIndex).Value)
            _dgvDettagli.DataSource = detailsScontrino()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            If Not IsNothing(_dgvrighe) Then
                _dgvrighe = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Resets the screen to "no receipt chosen": focus moves to the payment box, the upper
    ''' selection is cleared and the detail grid is reloaded for the code "VUOTO".
    ''' </summary>
    Private Sub azzeraSelezione()
        Try
            _txtPagamento.Select()
            _dgv_righe.ClearSelection()
            _codScontrino = "VUOTO"
            _dgvDettagli.DataSource = detailsScontrino()
            ' Must follow detailsScontrino, because that call writes the procedure's @PAGAMENTO
            ' output into this box.
            _txtPagamento.Text = String.Empty
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

#End Region

#Region "Controlli"

    ''' <summary>
    ''' Builds an enum-to-description dictionary and binds it through a BindingSource. DisplayMember
    ''' "Value" and ValueMember "Key" then refer to the KeyValuePair properties, so SelectedValue is
    ''' the enum member. Errors are rethrown to the caller, which reports them.
    ''' </summary>
    Private Sub gestioneComboListaNumeroScontrini(ByVal selectedValue As ItemsListaNumeroScontrini)
        Dim _items As Dictionary(Of ItemsListaNumeroScontrini, String)
        Try
            _items = New Dictionary(Of ItemsListaNumeroScontrini, String)
            For Each _item As ItemsListaNumeroScontrini In [Enum].GetValues(GetType(ItemsListaNumeroScontrini))
                _items.Add(_item, eDocumentoLoader.descrizioneEnumerazione(_item))
            Next
            With _cmbListaNumeroScontrini
                .DisplayMember = "Value"
                .ValueMember = "Key"
                .DataSource = New BindingSource(_items, Nothing)
                ' Setting the value here raises SelectedValueChanged, which is what triggers the
                ' first load of the upper grid.
                .SelectedValue = selectedValue
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub _cmbListaNumeroScontrini_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbListaNumeroScontrini.SelectedValueChanged
        Try
            Dim _val As Object = DirectCast(sender, ComboBox).SelectedValue
            If _val = ItemsListaNumeroScontrini.A Then
                _filtro = 5
            ElseIf _val = ItemsListaNumeroScontrini.B Then
                _filtro = 10
            ElseIf _val = ItemsListaNumeroScontrini.C Then
                _filtro = 15
            ElseIf _val = ItemsListaNumeroScontrini.D Then
                _filtro = 20
            ElseIf _val = ItemsListaNumeroScontrini.E Then
                _filtro = 25
            ElseIf _val = ItemsListaNumeroScontrini.F Then
                _filtro = 30
            End If
            _dgv_righe.DataSource = listOfScontrini()
            ' After every reload the earlier receipt's details and payment would no longer match a
            ' selected row, so they are reset.
            azzeraSelezione()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' With no rows or one row there is nothing to scroll. Otherwise the view moves down one row,
    ''' and the selection and details are reset because the selected row may have scrolled away.
    ''' </summary>
    Private Sub _bnListaScontriniDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnListaScontriniDown.Click
        Try
            If _dgv_righe.RowCount <= 1 Then
                Exit Sub
            End If
            _dgv_righe.FirstDisplayedScrollingRowIndex += 1
            azzeraSelezione()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Scrolls up one row only when the view is not already at the top, then resets the selection
    ''' the same way as the down button.
    ''' </summary>
    Private Sub _bnListaScontriniUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnListaScontriniUp.Click
        Try
            If _dgv_righe.FirstDisplayedScrollingRowIndex > 0 Then
                _dgv_righe.FirstDisplayedScrollingRowIndex -= 1
                azzeraSelezione()
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Scrolls the detail grid down one row when it has more than one row; the selection is left as
    ''' it is because the same receipt is still shown.
    ''' </summary>
    Private Sub _bnDettaglioScontrinoDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnDettaglioScontrinoDown.Click
        Try
            If _dgvDettagli.RowCount <= 1 Then
                Exit Sub
            End If
            _dgvDettagli.FirstDisplayedScrollingRowIndex += 1
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Scrolls the detail grid up one row unless the first row is already at the top.
    ''' </summary>
    Private Sub _bnDettaglioScontrinoUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnDettaglioScontrinoUp.Click
        Try
            If _dgvDettagli.FirstDisplayedScrollingRowIndex > 0 Then
                _dgvDettagli.FirstDisplayedScrollingRowIndex -= 1
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

#End Region

#Region "Interactions DB"

    Private Function listOfScontrini() As DataTable
        Dim _dt As DataTable = Nothing
        Try
            _dt = New DataTable("T")
            ' Using closes the connection when the fill ends, whether it succeeds or throws.
            Using _cn As New SqlConnection(GestioneDB.CNS(0))
                Dim _params(1) As SqlParameter
                _params(0) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", AppParameters.Postazione, SqlDbType.NChar, 10)
                _params(1) = GestioneDB.GetPar__IN("@RANGE", _filtro, SqlDbType.Int, 0)
                GestioneDB.FillDataTableBySPInTransazione(_cn, Nothing, "SP_ULTIMAVENDITA_OTTIENI_ULTIME_VENDITE", _params, _dt)
            End Using
        Catch ex As Exception
            If Not IsNothing(_dt) Then
                _dt.Clear()
            End If
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
        Return _dt
    End Function

    Private Function detailsScontrino() As DataTable
        Dim _dt As DataTable = Nothing
        Try
            _dt = New DataTable("T")
            Using _cn As New SqlConnection(GestioneDB.CNS(0))
                Dim _params(1) As SqlParameter
                _params(0) = GestioneDB.GetPar__IN("@CODSCONTRINO", _codScontrino, SqlDbType.NChar, 16)
                _params(1) = GestioneDB.GetPar_OUT("@PAGAMENTO", String.Empty, SqlDbType.NVarChar, 100)
                GestioneDB.FillDataTableBySPInTransazione(_cn, Nothing, "SP_ULTIMAVENDITA_OTTIENI_DETTAGLIO_SCONTRINO", _params, _dt)
                ' The output value is only read after the fill has run. A failure here, including
                ' the CStr conversion, sends control to the Catch block, which empties the table.
                _txtPagamento.Text = CStr(_params(1).Value)
            End Using
        Catch ex As Exception
            ' The table is emptied rather than discarded, so the grid bound to the result shows no
            ' rows after an error.
            If Not IsNothing(_dt) Then
                _dt.Clear()
            End If
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
        Return _dt
    End Function

#End Region

End Class
