' Lists order headers returned by a stored procedure in a grid, and lets the user load one order's
' lines and totals, print it, delete it, or copy its lines onto a receipt screen reached through
' the caller. The constructor builds the grid columns and binds the empty TABELLATESTATE table,
' and Load fills it. Every grid handler first calls selezionaOrdine, which stores the row's code,
' row id and customer name in fields and rebuilds _result through returnOrdineCliente. The report,
' delete and bill actions all read that shared state, so a row must have been selected first.
' Closing is refused until the exit button sets _chiudi.
Imports System.Data.SqlClient
Public Class A209_New_OrdiniOnScontrino
    ''' <summary>
    ''' Built at the end of the constructor with a 1024x768 reference and the form's 826x639 design
    ''' size, and disposed in Me_FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A209_New_OrdiniOnScontrino"
    Private Const MSGPREFX As String = "XXXX"
    ''' <summary>
    ''' When set, the form becomes an MDI child placed at the origin; when Nothing, the form is
    ''' placed at (132,64) and both offsets are zeroed.
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing
    ''' <summary>
    ''' Typed as Object so _bnToBill_Click can late-bind bnAnnulla_Click on it and cast it to
    ''' B015_SelezioneCliente.
    ''' </summary>
    Private _chiamante As Object = Nothing

    ''' <summary>
    ''' Offsets per riposizionare la mdi correttamente (specificare in twips)
    ''' </summary>
    ''' <remarks></remarks>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    ''' <summary>
    ''' While False, FormClosing cancels every close attempt, including the window's own close box;
    ''' esci_Click is the only code shown that sets it to True.
    ''' </summary>
    Private _chiudi As Boolean = False
    ''' <summary>
    ''' Its columns come from the selecting procedure, and the grid binds to them by the
    ''' DataPropertyName values ANNO, TIPONUMERO, NUMERO, RAGSOC, CODORDINE and IDRIGA, so the
    ''' result set must use those names.
    ''' </summary>
    Private TABELLATESTATE As New DataTable("TESTATE")
    ''' <summary>
    ''' _codOrdine, _idForScontrino and _ragioneSocialeCliente are written by selezionaOrdine, read
    ''' by returnOrdineCliente and deleteOrdine, and reset after a successful delete.
    ''' </summary>
    Private _codOrdine As String = String.Empty
    Private _idForScontrino As Integer = 0
    Private _ragioneSocialeCliente As String = String.Empty
    ''' <summary>
    ''' The currently loaded order. It is replaced on each selection and is Nothing when loading
    ''' failed or after a delete; the report and bill actions read it.
    ''' </summary>
    Private _result As OrdineCliente = Nothing
    ''' <summary>
    ''' InitializeComponent must run before formattagrigliaTestate because the grid control has to
    ''' exist before its columns are rebuilt; the columns are defined before the table is bound so
    ''' the binding maps onto them by DataPropertyName.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Try
            InitializeComponent()
            formattagrigliaTestate()
            '*** Start Preparazione
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            '*** End Preparazione sul FORM
            With Me
                '*** Start Properties di Inizializzazione
                .Width = 826
                .Height = 639
                ' Font and size are fixed before the rescaler is created so it measures this
                ' baseline.
                .Font = New Font(.Font.FontFamily, 8.25D, .Font.Style)
                '*** End Properties di Inizializzazione
                '*** Start Preparazione Modale o MDI
                If Not IsNothing(_contenitoreMDI) Then
                    '--- Mostro il Form in un contenitore Form definito altrimenti ...
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(132, 64)
                End If
                If Not IsNothing(._contenitoreMDI) Then
                    '--- Forzo l'oggetto Form come Child del Form Contenitore MDI Form ...
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without a container, only the global title and border values are passed to
                    ' the rescaler, because these offsets are added to the title height and border
                    ' width it receives.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
                '*** End Preparazione Modale o MDI
            End With
            '*** Start Ridimensiona il Form
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY, Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX, Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, Libreria_Impostazioni._VG_SCALING_offsetFonts, Libreria_Impostazioni._VG_SCALING_antisbordo, 826, 639)
            '*** End Ridimensionamento del Form 
            '*** Start Caricamento Icone
            CaricaImmagini()
            CaricaTesti()
            '*** End Caricamento Icone
            If Libreria_Impostazioni._VG_errMode = 144 Then
            End If

            ' The table is still empty here; the Load handler fills it.
            _dgv_Testate.DataSource = TABELLATESTATE

        Catch ex As Exception
            ' Constructor errors are shown through Msg.Err and not rethrown, so the form can still
            ' appear only partly set up.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub CaricaTesti()
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Cancels any close that does not come through esci_Click.
    ''' </summary>
    Private Sub A209_New_OrdiniOnScontrino_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If _chiudi = False Then e.Cancel = True
    End Sub
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Releases the rescaler and then asks F_Application.Clean_GC to clean up; a False result is
    ''' turned into an exception so it is reported by the same handler.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            _CLSrescaleForm.Dispose() : _CLSrescaleForm = Nothing
            '--- Pulisco il GC ...
            If Not F_Application.Clean_GC() Then Throw New Exception("Error on cleaning GC.")
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Also called directly from _bnToBill_Click with Nothing arguments, which works because the
    ''' handler does not use them.
    ''' </summary>
    Private Sub esci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnEsci.Click
        Try
            _chiudi = True
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub A209_New_OrdiniOnScontrino_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            riempiGrigliaTestate()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Replaces the grid's columns with four read-only visible text columns, two button columns and
    ''' two hidden key columns. The handlers find the key values by the names CODORDINE, IDRIGA and
    ''' RAGSOC, and they choose an action by the button column's DataPropertyName.
    ''' </summary>
    Private Sub formattagrigliaTestate()
        Try
            With _dgv_Testate
                ' Removes any designer columns so only the ones defined here exist.
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.DarkGray
                .DefaultCellStyle.ForeColor = Color.Black
            End With

            Dim colAnno As New DataGridViewTextBoxColumn
            With colAnno
                .Visible = True
                .HeaderText = "Anno Doc"
                .DataPropertyName = "ANNO"
                .Name = "ANNO"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim TipoN As New DataGridViewTextBoxColumn
            With TipoN
                .Visible = True
                .HeaderText = "Tipo Doc"
                .DataPropertyName = "TIPONUMERO"
                .Name = "TIPONUMERO"
                .Width = 75
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim NDoc As New DataGridViewTextBoxColumn
            With NDoc
                .Visible = True
                .HeaderText = "Numero Doc"
                .DataPropertyName = "NUMERO"
                .Name = "NUMERO"
                .Width = 75
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim ragSoc As New DataGridViewTextBoxColumn
            With ragSoc
                .Visible = True
                .HeaderText = "Ragione Sociale Cliente"
                .DataPropertyName = "RAGSOC"
                .Name = "RAGSOC"
                .Width = 240
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim btnVisualizza As New DataGridViewButtonColumn
            With btnVisualizza
                .HeaderText = ""
                .Text = " Visualizza Ordine"
                ' This name is not a data field; the click and key handlers compare against it to
                ' decide whether to view the order.
                .DataPropertyName = "btnVisualizza"
                .Name = "btnVisualizza"
                ' The button caption comes from Text and not from a bound value, so every row
                ' shows the same caption.
                .UseColumnTextForButtonValue = True
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .FlatStyle = FlatStyle.Standard
                .CellTemplate.Style.BackColor = Color.Honeydew
            End With
            Dim btnEliminaOrdine As New DataGridViewButtonColumn
            With btnEliminaOrdine
                .HeaderText = ""
                .Text = " Elimina Ordine"
                ' Compared by the handlers to run the delete with confirmation.
                .DataPropertyName = "btnElimina"
                .Name = "btnElimina"
                .UseColumnTextForButtonValue = True
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .FlatStyle = FlatStyle.Standard
                .CellTemplate.Style.BackColor = Color.IndianRed
            End With
            ' Hidden, but it supplies the order code that selezionaOrdine passes to the stored
            ' procedures.
            Dim IdOrdine As New DataGridViewTextBoxColumn
            With IdOrdine
                .HeaderText = ""
                .DataPropertyName = "CODORDINE"
                .Name = "CODORDINE"
                .Width = .MinimumWidth
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .Visible = False
                .ValueType = GetType(String)
            End With
            Dim IDRIGA As New DataGridViewTextBoxColumn
            With IDRIGA
                .HeaderText = ""
                .DataPropertyName = "IDRIGA"
                .Name = "IDRIGA"
                .Width = .MinimumWidth
                .ReadOnly = True
                .Visible = False
                ' Int32 matches the Integer idRiga parameter of selezionaOrdine.
                .ValueType = GetType(Int32)
            End With
            _dgv_Testate.Columns.Add(colAnno)
            _dgv_Testate.Columns.Add(TipoN)
            _dgv_Testate.Columns.Add(NDoc)
            _dgv_Testate.Columns.Add(ragSoc)
            _dgv_Testate.Columns.Add(btnVisualizza)
            _dgv_Testate.Columns.Add(btnEliminaOrdine)

            _dgv_Testate.Columns.Add(IdOrdine)
            _dgv_Testate.Columns.Add(IDRIGA)
            ' Sorting is disabled for every column, so rows stay in the order the procedure
            ' returned them.
            For Each dgvColumn As DataGridViewColumn In _dgv_Testate.Columns
                dgvColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads all headers through a procedure with no parameters. The connection is opened here
    ''' and always released in Finally, whether or not the fill succeeds. deleteOrdine calls this
    ''' after every attempt.
    ''' </summary>
    Private Sub riempiGrigliaTestate()
        Dim cn As New SqlConnection
        Try
            ' Clearing only the rows keeps the table's columns for the next fill.
            TABELLATESTATE.Rows.Clear()
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()
            Dim tr As SqlTransaction = Nothing
            GestioneDB.FillDataTableBySPInTransazione(cn, tr, "SP_NEW_ORDINI_ON_VENDITA_SELECT_TESTATE", Nothing, TABELLATESTATE)
            ' Setting DataSource to Nothing and then back to the table forces the grid to rebind
            ' to the refilled rows.
            _dgv_Testate.DataSource = Nothing : _dgv_Testate.DataSource = TABELLATESTATE
            ' Leaves no row highlighted after the reload.
            _dgv_Testate.ClearSelection()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            'fare sempre quando ho aperto connesione e creato comando
            GestioneDB.KillConn(cn)
        End Try
    End Sub
    ''' <summary>
    ''' Lets Enter on a button cell act like clicking it, using the current cell's row and column.
    ''' </summary>
    Private Sub _dgv_Testate_KeyDown(ByVal sender As Object, e As KeyEventArgs) Handles _dgv_Testate.KeyDown
        Dim objGrid As DataGridView = Nothing
        Try
            objGrid = New DataGridView
            objGrid = sender
            ' Only Enter on a cell in a button column is handled; other keys pass through to the
            ' grid.
            If e.KeyData = Keys.Enter AndAlso TypeOf objGrid.Columns(objGrid.CurrentCell.ColumnIndex) Is DataGridViewButtonColumn Then
                Select Case objGrid.Name
                    Case "_dgv_Testate"
                        ' Marks the key as handled so the grid does not also process this Enter.
                        e.SuppressKeyPress = True
                        ' The row is loaded first so _codOrdine and _result match the row before
                        ' the report or delete runs. For example, Enter on the Elimina Ordine cell
                        ' of the third row loads that row's order, asks for confirmation, then
                        ' deletes it.
                        selezionaOrdine(objGrid.Item("CODORDINE", objGrid.CurrentCell.RowIndex).Value, objGrid.Item("IDRIGA", objGrid.CurrentCell.RowIndex).Value, objGrid.Item("RAGSOC", objGrid.CurrentCell.RowIndex).Value)
                        Select Case objGrid.Columns(objGrid.CurrentCell.ColumnIndex).DataPropertyName
                            Case "btnVisualizza"
                                generazioneReport()

                            Case "btnElimina"
                                ' Msg.Question returns a Boolean; deleteOrdine runs only on a
                                ' positive answer.
                                If Msg.Question("Eliminare l'ordine Selezionato?", True, 0) Then
                                    deleteOrdine()
                                End If
                        End Select
                End Select
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            If Not IsNothing(objGrid) Then objGrid = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Handles mouse clicks on the button cells; the column comes from the event, while the row
    ''' values are read from the current cell.
    ''' </summary>
    Private Sub _dgv_Testate_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles _dgv_Testate.CellContentClick
        Dim objGrid As DataGridView = Nothing
        Try
            objGrid = New DataGridView
            objGrid = sender
            ' A RowIndex of -1 is the header row, which has no order to act on.
            If (TypeOf objGrid.Columns(e.ColumnIndex) Is DataGridViewButtonColumn And e.RowIndex <> -1) Then
                Select Case objGrid.Name
                    Case "_dgv_Testate"
                        selezionaOrdine(objGrid.Item("CODORDINE", objGrid.CurrentCell.RowIndex).Value, objGrid.Item("IDRIGA", objGrid.CurrentCell.RowIndex).Value, objGrid.Item("RAGSOC", objGrid.CurrentCell.RowIndex).Value)
                        Select Case objGrid.Columns(e.ColumnIndex).DataPropertyName
                            Case "btnVisualizza"
                                generazioneReport()
                            Case "btnElimina"
                                If Msg.Question("Eliminare l'ordine Selezioanto?", True, 0) Then
                                    deleteOrdine()
                                End If
                        End Select
                End Select
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            If Not IsNothing(objGrid) Then objGrid = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Any mouse release on a data row, in any column, loads that row's order so the totals update.
    ''' A button click reaches both this handler and CellContentClick, so the same order can be
    ''' loaded twice.
    ''' </summary>
    Private Sub _dgv_testate_CellMouseUp(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles _dgv_Testate.CellMouseUp
        Dim objGrid As DataGridView = Nothing
        Try
            objGrid = New DataGridView
            objGrid = sender
            ' Header clicks carry RowIndex -1 and are ignored.
            If e.RowIndex = -1 Then Exit Sub
            Select Case objGrid.Name
                Case "_dgv_Testate"
                    selezionaOrdine(objGrid.Item("CODORDINE", objGrid.CurrentCell.RowIndex).Value, objGrid.Item("IDRIGA", objGrid.CurrentCell.RowIndex).Value, objGrid.Item("RAGSOC", objGrid.CurrentCell.RowIndex).Value)

            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            If Not IsNothing(objGrid) Then objGrid = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Stores the selection, disposes the previous order and loads the new one. When loading fails,
    ''' returnOrdineCliente returns Nothing and both total boxes are cleared rather than keeping the
    ''' previous order's figures.
    ''' </summary>
    Private Sub selezionaOrdine(codOrdine As String, idRiga As Integer, ragSoc As String)
        Try
            _codOrdine = codOrdine
            _idForScontrino = idRiga
            _ragioneSocialeCliente = ragSoc
            If Not IsNothing(_result) Then
                _result.Dispose()
                _result = Nothing
            End If
            _result = New OrdineCliente
            _result = returnOrdineCliente()
            If IsNothing(_result) Then
                _txt_totaleEuro.Text = String.Empty
                _txt_totaleRighe.Text = String.Empty
                Exit Sub
            End If
            ' The totals are read from the fields filled when returnOrdineCliente calls
            ' totaleOrdine.
            _txt_totaleEuro.Text = _result._totaleValore_.ToString
            _txt_totaleRighe.Text = _result._totalerighe_.ToString
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the lines of _codOrdine through a procedure and builds an OrdineCliente that carries
    ''' the header fields and one RigaOrdineCliente per row. Errors are shown through Msg.Err and
    ''' not rethrown, so an order that cannot be loaded comes back as Nothing.
    ''' </summary>
    Private Function returnOrdineCliente() As OrdineCliente
        Dim ctSp As OrdineCliente = Nothing
        Dim cn As New SqlConnection
        Dim dtRighe As DataTable = Nothing
        Try
            dtRighe = New DataTable("T")
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            Dim par_ins(0) As SqlParameter
            ' The order code is sent as a fixed-length NChar(16) input parameter.
            par_ins(0) = GestioneDB.GetPar__IN("@codiceOrdine", _codOrdine, SqlDbType.NChar, 16)
            Dim tr As SqlTransaction = Nothing
            GestioneDB.FillDataTableBySPInTransazione(cn, tr, "SP_NEW_ORDINI_ON_VENDITA_SELECT_CORPO", par_ins, dtRighe)

            ' A header with no lines is treated as an error, which leads selezionaOrdine to clear
            ' the totals.
            If dtRighe.Rows.Count = 0 Then Throw New Exception("Errore nel recupero dell'ordine, nessun prodotto presente.")
            ctSp = New OrdineCliente
            With ctSp
                ._codOrdine_ = _codOrdine
                ._idForScontrino_ = _idForScontrino
                ._ragioneSocialeCliente_ = _ragioneSocialeCliente
                Dim rigaResult As OrdineCliente.RigaOrdineCliente
                For Each riga As DataRow In dtRighe.Rows
                    rigaResult = New OrdineCliente.RigaOrdineCliente
                    With rigaResult
                        ' The item names must match the columns returned by the lines procedure.
                        ._codProdotto_ = riga.Item("codProdotto")
                        ._descrizione_ = riga.Item("descrizione")
                        ._prezzoVenUnitario_ = riga.Item("prezzoVen")
                        ._qta_ = riga.Item("qtaEvasa")
                        ._udm_ = riga.Item("udm")
                        ._udmStr_ = riga.Item("udmStr")
                        ._totRigoVendita_ = riga.Item("rigoVendita")
                        ' The unique order-line id is kept so _bnToBill_Click can pair each
                        ' receipt row with its order line.
                        ._univocoRiga_ = riga.Item("univocoRigaOrdine")
                    End With
                    ctSp._listaRighe.Add(rigaResult)
                Next
                ' Called after the loop so the totals cover every added line.
                .totaleOrdine()
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            If Not IsNothing(dtRighe) Then dtRighe = Nothing
            GestioneDB.KillConn(cn)
        End Try
        ' The return sits after the Try block, so if the failure happens before ctSp is created
        ' the function returns Nothing.
        Return ctSp
    End Function
    ''' <summary>
    ''' Builds four named report parameters from _result and a DataSet holding the table from
    ''' GetDatiForDocumento, then opens the viewer. The wait cursor is restored in Finally even if
    ''' building the report fails.
    ''' </summary>
    Private Sub generazioneReport()
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' In VB an upper bound of 3 gives four elements, indices 0 to 3, one for each
            ' parameter set below.
            Dim parRepTmp(3) As _Strutture.ParametroReport
            parRepTmp(0).NomeCampo = "RagioneSociale"
            parRepTmp(0).Valore = _result._ragioneSocialeCliente_
            parRepTmp(1).NomeCampo = "Documento"
            parRepTmp(1).Valore = "Ordine Cliente"
            parRepTmp(2).NomeCampo = "TotaleEuro"
            parRepTmp(2).Valore = _result._totaleValore_.ToString
            parRepTmp(3).NomeCampo = "TotaleNumero"
            parRepTmp(3).Valore = _result._totalerighe_.ToString

            Dim ds As New DataSet("SETDATI_2")

            ds.Tables.Add(GetDatiForDocumento())
            Dim myReportViewer As New NuovaReportViewer
            Dim ReportPath As String = String.Empty
            ' The template is loaded from a fixed absolute path, so the report opens only where
            ' that file exists.
            ReportPath = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\ORDINI_CLIENTI_IN_VENDITA.rpt"
            myReportViewer.VisualizzaReport(ReportPath, parRepTmp, ds, String.Empty)
            ' Show(Me) opens the viewer without blocking, as a window owned by this form.
            myReportViewer.Show(Me)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Turns the loaded order's lines into a table of text columns for the report, one row per line
    ''' of _result._listaRighe.
    ''' </summary>
    Private Function GetDatiForDocumento() As DataTable
        Dim cn As New SqlConnection
        Dim dtResult As New DataTable("RPT_ORDINE_CLIENTE")
        Try
            With dtResult
                .Columns.Add("descrizione", Type.GetType("System.String"))
                .Columns.Add("qtaEvasa", Type.GetType("System.String"))
                .Columns.Add("udm", Type.GetType("System.String"))
                .Columns.Add("prezzoVen", Type.GetType("System.String"))
                .Columns.Add("rigoVendita", Type.GetType("System.String"))
            End With
            For Each riga As OrdineCliente.RigaOrdineCliente In _result._listaRighe
                ' Numeric values are converted with ToString, so they follow the current culture's
                ' format, and the unit column takes the readable _udmStr_ rather than _udm_.
                dtResult.Rows.Add(riga._descrizione_, riga._qta_.ToString, riga._udmStr_, riga._prezzoVenUnitario_.ToString, riga._totRigoVendita_.ToString)
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try
        Return dtResult
    End Function
    Private Function deleteOrdine() As Boolean
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()
            Dim par(1) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@codiceOrdine", _codOrdine, SqlDbType.NChar, 16)
            ' Declared as a Bit output, starting at False, that the procedure sets.
            par(1) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit, 0)
            Dim tr As SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(cn, tr, "SP_NEW_ORDINI_ON_VENDITA_DELETE_TESTATA", par, 0)

            ' The output value can be read only after the procedure has run.
            If CBool(par(1).Value) Then
                _codOrdine = String.Empty
                ' -1 marks that no order row is selected.
                _idForScontrino = -1
                _ragioneSocialeCliente = String.Empty
                If Not IsNothing(_result) Then
                    _result.Dispose()
                    _result = Nothing
                End If
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
            ' The grid is refilled in every case, so it reflects the database even when the delete
            ' failed or was refused.
            riempiGrigliaTestate()
        End Try
    End Function
    ''' <summary>
    ''' Transfers the loaded order onto the receipt screen. It needs at least one grid row and a
    ''' loaded _result, asks the user a question and stores the answer in _documentoCollegato_,
    ''' closes this form, cancels the caller, then adds each order line to the receipt.
    ''' </summary>
    Private Sub _bnToBill_Click(sender As Object, e As EventArgs) Handles _bnToBill.Click
        Try
            If _dgv_Testate.RowCount = 0 OrElse IsNothing(_result) Then
                Exit Sub
            End If
            _result._documentoCollegato_ = Msg.Question("Il cliente richiede Fattura o D.d.t. esterna a BELNEZARetail ?", True, 0)
            ' Sets _chiudi through the exit handler so the close is not cancelled; _result stays
            ' in this object's field, so the code below can still read it after Close.
            Me.esci_Click(Nothing, Nothing)
            ' Late-bound call that needs the caller to expose a bnAnnulla_Click accepting two
            ' arguments.
            _chiamante.bnAnnulla_Click(Nothing, Nothing)
            If Not IsNothing(_result) AndAlso Not IsNothing(_result._listaRighe) Then
                Dim idr_Riga As Long = -1
                ' The receipt form is reached as the _chiamante of the caller, which must be a
                ' B015_SelezioneCliente whose own caller is an A012_Scontrino.
                With CType(CType(_chiamante, B015_SelezioneCliente)._chiamante, A012_Scontrino)
                    ._buffer_ZALVONOR_MODE_OrdineInterno = _result
                    ' The same argument, 4999, is used both before the lines are added and after
                    ' the loop.
                    .CaricaDatiContoAttivo(4999)
                    .SetClienteGenerico(False, False)
                    .CTRLREMOTO_CancellaConto(False)
                    For Each riga As OrdineCliente.RigaOrdineCliente In _result._listaRighe
                        idr_Riga = -1
                        ' Each line is added by product code, quantity and unit price, and the
                        ' call returns the receipt row id.
                        idr_Riga = .AggiuntaArticoloRemotaByCodiceArticoloDIRECT(riga._codProdotto_, riga._qta_, riga._prezzoVenUnitario_)
                        ' Records the pairing of the returned receipt row id with the order line's
                        ' unique id inside the order.
                        _result.aggiornaBufferScontrino(idr_Riga, riga._univocoRiga_)
                    Next
                    ' The account data is reloaded after all lines are added so the receipt shows
                    ' them.
                    .CaricaDatiContoAttivo(4999)
                End With
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

    End Sub
End Class
