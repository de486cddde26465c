' Lists the current operator's cash drawers that come back from the stored procedure
' SP_CASSETTI_OPERATORI_LISTOF_POSTICIPATI, and lets the user open one drawer in a modal
' management dialog. The constructor builds the grid columns, sets the design size and the MDI
' parent, and creates the rescaler. The Load event then fills the shared TABELLARIGHE table. A row
' click builds a CassettoOperatore from that row's hidden codes, shows
' A210_Gestione_CassettiOperatori, and reloads the grid afterwards. Only the exit button can close
' the form, because it sets the _chiudi flag that FormClosing checks, and FormClosed then disposes
' the rescaler.
Imports System.Data.SqlClient

Public Class A212_CassettiOperatoriBackOffice

    ''' <summary>
    ''' Created in the constructor and disposed in FormClosed with no null check there, so the
    ''' constructor must reach its creation.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "A212_CassettiOperatoriBackOffice"
    Private Const MSGPREFX As String = "XXXX"

#Region " VARIABILI "
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing

    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    ''' <summary>
    ''' Only _bnEsci_Click sets this; until then FormClosing cancels every close request, including
    ''' the title-bar close button.
    ''' </summary>
    Private _chiudi As Boolean = False

#End Region

    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        Try

            InitializeComponent()

            ' Columns are built before any data source is bound, so binding maps the table's
            ' columns onto them by DataPropertyName.
            formattagriglia()

            _chiamante = chiamante

            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            'cambio l'altezza e la larnghezza del form per approssimare proporzionalmente le dimensioni
            Me.Width = 491
            Me.Height = 363

            'svecchiamento del form attuale
            Me.Font = New Font(Me.Font.FontFamily, Convert.ToSingle(8.25D), Me.Font.Style)
            Me.Location = New Point(0, 0)
            If Not IsNothing(_contenitoreMDI) Then
                Me.MdiParent = _contenitoreMDI
            Else
                ' With no MDI container the offsets are zeroed, so the rescaler gets only the
                ' global title and border values.
                _offsetMDIX = 0
                _offsetMDIY = 0
            End If

            ' Reference screen 1024x768 and design size 491x363, which matches the Width and
            ' Height set above. The MDI offsets are added to the title height and border width;
            ' for example, an offsetMDIY of 20 adds 20 to the title height passed.
            _CLSrescaleForm = New RidimensionamentoForm(Me, _
                                                        1024, _
                                                        768, _
                                                        _VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                                        _VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                                                        _VG_SCALING_bordoHeightFTW, _
                                                        _VG_SCALING_offsetFonts, _
                                                        _VG_SCALING_antisbordo, _
                                                        491, _
                                                        363 _
                                                        )

            CaricaImmagini()
            CaricaTesti()

            If _VG_errMode = enErrorMode.eM_Debug Then
            Else
            End If

            ' Binds the table while it is still empty; the Load handler fills it.
            _dgv_righe.DataSource = TABELLARIGHE

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    Private Sub CaricaImmagini()
        Try

            With Me
            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnEsci_Click(sender As Object, e As EventArgs) Handles _bnEsci.Click
        Try
            ' The flag must be set before Close, otherwise FormClosing cancels the close.
            _chiudi = True
            Me.Close()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub A212_CassettiOperatoriBackOffice_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            If _chiudi = False Then
                e.Cancel = True
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        'FINALE: E' sempre da usare!!!!
        Try

            ' A False result from Clean_GC is turned into an exception, so the shared error
            ' handler reports it.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            If Not F_Application.Clean_GC Then Throw New Exception("Error on cleaning GC.")

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub A212_CassettiOperatoriBackOffice_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'INIZIALE: E' sempre da usare!!!!
        Try

            ' Selection is cleared before and after the refill because rebinding can leave the
            ' first cell selected.
            _dgv_righe.ClearSelection()
            riempiGriglia()
            _dgv_righe.ClearSelection()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#Region "GRIGLIA Articoli Richiesti da Consegnare/Consegnati"

    ''' <summary>
    ''' Its columns come from the procedure's result set, which must include DENOMINAZIONE,
    ''' POSTAZIONE, CODICEPOSTAZIONE and CODICECASSETTO, because the grid columns and the click
    ''' handler read those names.
    ''' </summary>
    Private TABELLARIGHE As New DataTable("TABELLARIGHE")

    Private Sub formattagriglia()
        Try

            With _dgv_righe
                ' Clearing first means the grid holds only these four columns.
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.DarkGray
                .DefaultCellStyle.ForeColor = Color.Black
            End With

            Dim _colDENOMINAZIONE As New System.Windows.Forms.DataGridViewTextBoxColumn()
            With _colDENOMINAZIONE
                .Visible = True
                .HeaderText = "Riferimento Cassetto"
                .DataPropertyName = "DENOMINAZIONE"
                .Name = "DENOMINAZIONE"
                .Width = 300
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .HeaderCell.Style.Font = New Font("Microsoft Sans Serif", 9.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim _colPOSTAZIONE As New System.Windows.Forms.DataGridViewTextBoxColumn()
            With _colPOSTAZIONE
                .Visible = True
                .HeaderText = "Postazione"
                .DataPropertyName = "POSTAZIONE"
                .Name = "POSTAZIONE"
                .Width = 150
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .HeaderCell.Style.Font = New Font("Microsoft Sans Serif", 9.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim _colCODICEPOSTAZIONE As New System.Windows.Forms.DataGridViewTextBoxColumn()
            With _colCODICEPOSTAZIONE
                ' Hidden key columns: the grid does not display them, but the click handler reads
                ' them to identify the drawer.
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODICEPOSTAZIONE"
                .Name = "CODICEPOSTAZIONE"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim _colCODICECASSETTO As New System.Windows.Forms.DataGridViewTextBoxColumn()

            With _colCODICECASSETTO
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODICECASSETTO"
                .Name = "CODICECASSETTO"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            _dgv_righe.Columns.Add(_colDENOMINAZIONE)
            _dgv_righe.Columns.Add(_colPOSTAZIONE)
            _dgv_righe.Columns.Add(_colCODICEPOSTAZIONE)
            _dgv_righe.Columns.Add(_colCODICECASSETTO)

            ' Sorting is disabled, so rows stay in the order the procedure returns.
            For Each col As DataGridViewColumn In _dgv_righe.Columns
                col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next col

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub riempiGriglia()
        Dim _CONN As New SqlClient.SqlConnection
        Try

            ' Rows are emptied so that a refill after the dialog replaces the previous result
            ' instead of adding to it.
            TABELLARIGHE.Rows.Clear()

            _CONN.ConnectionString = GestioneDB.CNS()
            _CONN.Open()

            Dim parList(0) As SqlParameter
            ' The operator code is trimmed and sent as an NChar parameter of length 16.
            parList(0) = GestioneDB.GetPar__IN("@CODICEOPERATORE", Operatore._codice.Trim(), SqlDbType.NChar, 16)

            GestioneDB.FillDataTableBySPInTransazione(_CONN, Nothing, "SP_CASSETTI_OPERATORI_LISTOF_POSTICIPATI", parList, TABELLARIGHE)
            ' Setting DataSource to Nothing and then back to the table forces the grid to rebind
            ' to the new rows.
            _dgv_righe.DataSource = Nothing : _dgv_righe.DataSource = TABELLARIGHE

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' Runs in Finally, so the connection is released even if opening it or filling the
            ' table fails.
            GestioneDB.KillConn(_CONN)
        End Try
    End Sub

    Private _codiceCassetto As String = String.Empty
    Private Sub _dgv_righe_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles _dgv_righe.CellClick
        Dim neSender As DataGridView = Nothing

        ' A row index of -1 means a header cell was clicked, which has no row to read.
        If e.RowIndex = -1 Then Exit Sub                ' <- evitare violazione sugli header

        Try

            neSender = New DataGridView
            neSender = CType(sender, DataGridView)
            ' The handler is detached while the click is processed and re-attached in Finally, so
            ' it is restored on every path, including errors.
            RemoveHandler _dgv_righe.CellClick, AddressOf _dgv_righe_CellClick

            ' Rows with an empty drawer code are ignored and do not open the dialog.
            If (CStr(neSender.Item("CODICECASSETTO", neSender.CurrentCell.RowIndex).Value) <> String.Empty) Then


                ' The drawer passed to the dialog combines the clicked row's drawer and station
                ' codes with the current operator code, with its state preset to ANNULLATO.
                Dim cas As New CassettoOperatore
                With cas
                    ._codCassetto_ = CStr(neSender.Item("CODICECASSETTO", neSender.CurrentCell.RowIndex).Value).Trim
                    ._codOperatore_ = Operatore._codice.Trim
                    ._codPostazione_ = CStr(neSender.Item("CODICEPOSTAZIONE", neSender.CurrentCell.RowIndex).Value).Trim
                    ._statoCassetto_ = Libreria.enStatoCassettoOperatore.ANNULLATO
                End With

                ' The dialog gets no caller, no MDI container and zero offsets; it opens modal and
                ' owned by this form, and Using disposes it when it closes.
                Using _A210_Gestione_CassettiOperatori As New A210_Gestione_CassettiOperatori(Nothing, Nothing, 0, 0, cas)
                    _A210_Gestione_CassettiOperatori.ShowDialog(Me)
                End Using

                ' Released only after the dialog has closed, since the dialog holds this object
                ' while it is open.
                cas.ManualDispose()
                cas = Nothing

                ' Reloads the list so that changes made in the dialog show up in the grid.
                riempiGriglia()

            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            AddHandler _dgv_righe.CellClick, AddressOf _dgv_righe_CellClick
            If Not IsNothing(neSender) Then neSender = Nothing
        End Try
    End Sub

#End Region 'GRIGLIA Articoli Richiesti da Consegnare/Consegnati


End Class
