' Drives the product, order-reference and search grids of the supplier-return form.
' riempiControlli loads the document rows and header values from a stored procedure with the
' form's handlers switched off, and riempiGrigliaRifOrdine loads one product's orders into the
' grid that formattagrigliaRifOrdine lays out. Quantity edits run as a pair: CellbeginEdit
' snapshots the row's quantity and taxable amount into form fields, and CellEndEdit uses them to
' skip unchanged values, send real changes through aggiornaRiga and then write the snapshot back.
' The code and description search boxes fill their result lists as keys are released and record
' which box focus should return to from the grid editor.
Option Explicit On

Imports System.Data.SqlClient

Partial Public Class A207_ResoFornitore
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the order-reference grid's columns from nothing; each DataPropertyName must match a
    ''' column of the table bound in riempiGrigliaRifOrdine, or that column shows no values.
    ''' </summary>
    Private Sub formattagrigliaRifOrdine()

        Try
            With Me._dgv_RifOrdine
                ' Clearing first lets the method run again without doubling the columns.
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With

            '********** COL. A = NUM RIF. ORDINE/INTERNO DOC. **********
            Dim MyColumn10 As New DataGridViewTextBoxColumn
            With MyColumn10
                .Visible = True
                .HeaderText = "Num."
                .DataPropertyName = "NUMORDINE"
                .Name = "NUMORDINE"
                .Width = 40
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With


            '********** COL. B = DATA EMISSIONE RIF. ORDINE/INTERNO DOC. **********
            Dim MyColumn20 As New DataGridViewTextBoxColumn
            With MyColumn20
                .Visible = True
                .HeaderText = "Del"
                .DataPropertyName = "DATA"
                .Name = "DATA"
                .Width = 60
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .CellTemplate.Style.Format = ""
                .ValueType = GetType(String)
            End With


            '********** COL. C = PREZZO MERCE RIF. ORDINE/INTERNO DOC. **********
            Dim MyColumn30 As New DataGridViewTextBoxColumn
            With MyColumn30
                .Visible = True
                .HeaderText = "Prezzo"
                .DataPropertyName = "PRZ_ACQ"
                .Name = "PRZ_ACQ"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' Price is the only editable column here and is typed Decimal; the format
                ' "0.#########" shows up to nine decimals and drops trailing zeros, so 1.50 shows
                ' as 1.5 and 2.00 as 2.
                .ReadOnly = False
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With


            '********** COL. D = FORNITORE RIF. ORDINE/INTERNO DOC. **********
            Dim MyColumn40 As New DataGridViewTextBoxColumn
            With MyColumn40
                .Visible = True
                .HeaderText = "Fornitore"
                .DataPropertyName = "FORNITORE"
                .Name = "FORNITORE"
                .Width = 125
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With


            '********** COL. F = (NASCOSTA) CHIAVE RIF. ORDINE/INTERNO DOC. **********
            Dim MyColumn60 As New DataGridViewTextBoxColumn
            With MyColumn60
                ' The order key stays in every row as a hidden column, so it is bound but never
                ' shown.
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODORDINE"
                .Name = "CODORDINE"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .CellTemplate.Style.Format = ""
                .ValueType = GetType(String)
            End With

            ' The order of these Add calls sets the on-screen order: Num, Del, Prezzo, Fornitore,
            ' then the hidden key.
            Me._dgv_RifOrdine.Columns.Add(MyColumn10)
            Me._dgv_RifOrdine.Columns.Add(MyColumn20)
            Me._dgv_RifOrdine.Columns.Add(MyColumn30)
            Me._dgv_RifOrdine.Columns.Add(MyColumn40)
            Me._dgv_RifOrdine.Columns.Add(MyColumn60)

            ' Sorting is turned off on every column, so rows keep the order the data source gives
            ' them.
            For Each cl As DataGridViewColumn In Me._dgv_RifOrdine.Columns
                cl.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            ' Errors are traced and shown through Msg.Err instead of being raised; every method in
            ' this class follows the same pattern.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

#Region "FILL DATA CONTROL"
    Private Sub riempiControlli(Optional ByVal storico As Object = False, Optional ByRef chiuso As Object = False)
        Dim cn As New SqlClient.SqlConnection
        Try

            Dim row As DataGridViewRow
            'PULISCO LE GRIGLIE
            add_Handler(False)
            TABELLAPRODOTTI.Rows.Clear()
            cn.ConnectionString = GestioneDB.CNS
            cn.Open()
            ' pars(12) gives thirteen parameters, indexes 0 to 12; outputs are read back below by
            ' these same indexes, so reordering them means changing every read.
            Dim pars(12) As SqlClient.SqlParameter
            pars(0) = GestioneDB.GetPar__IN("@CODDOC", _codDoc, SqlDbType.NChar, 16)
            ' CByte throws if the decimals box does not hold a whole number from 0 to 255; the
            ' Catch below then reports it.
            pars(1) = GestioneDB.GetPar__IN("@DECIMALI", CByte(Me._txtDecimali.Text), SqlDbType.TinyInt)
            pars(2) = GestioneDB.GetParDecimal_OUT("@TOTALEDOCUMENTO", 0, 18, 9)
            pars(3) = GestioneDB.GetPar__IN("@CODAZIENDA", AppParameters.Azienda, SqlDbType.NChar, 3)
            pars(4) = GestioneDB.GetPar_OUT("@NUM", 0, SqlDbType.Int)
            pars(5) = GestioneDB.GetPar_OUT("@FORNITORE", String.Empty, SqlDbType.VarChar, 200)
            pars(6) = GestioneDB.GetPar_OUT("@DATA", Now.Date, SqlDbType.SmallDateTime)
            pars(7) = GestioneDB.GetPar_OUT("@NOTE", String.Empty, SqlDbType.NVarChar, 4000)
            pars(8) = GestioneDB.GetPar_OUT("@CODFORNITORE", String.Empty, SqlDbType.NChar, 16)
            pars(9) = GestioneDB.GetPar__IN("@ISSTORICO", storico, SqlDbType.Bit)
            pars(10) = GestioneDB.GetPar_OUT("@STATOSTORICO", False, SqlDbType.Bit)
            pars(11) = GestioneDB.GetPar_OUT("@CAUSALE", String.Empty, SqlDbType.NChar, 16)
            pars(12) = GestioneDB.GetPar_OUT("@DENCAUSALE", String.Empty, SqlDbType.NVarChar, 4000)
            GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_RESI_FORNITORE_SELECT_RIGHE", pars, TABELLAPRODOTTI)
            ' Setting DataSource to Nothing first makes the grid rebind even though the same table
            ' instance is assigned again.
            Me._dgv_Prodotti.DataSource = Nothing : Me._dgv_Prodotti.DataSource = TABELLAPRODOTTI

            If CBool(storico) Then

                ' Output indexes used here: 4 number, 5 supplier name, 8 supplier code, 6 date
                ' (fed to both the date and the time picker), 7 notes, 10 closed flag.
                Me._txtNumeroDoc.Text = CStr(CInt(pars(4).Value))
                Me._cmbFornitore.Text = CStr(pars(5).Value)
                Me._codFornitore = CStr(pars(8).Value)
                Me._dtp_DataDoc.Value = CDate(pars(6).Value)
                Me._dtp_OraDoc.Value = CDate(pars(6).Value)
                Me._txtNote.Text = CStr(pars(7).Value)
                chiuso = CBool(pars(10).Value)

            End If

            ' The reason code and its description are read whether or not storico is set.
            Me._codCausale = CStr(pars(11).Value)
            Me._cmbCausali.Text = Trim(CStr(pars(12).Value))

            ' The total is shown with four decimals only when the decimals box holds 4, and with
            ' two otherwise: 12.5 becomes "12.5000" or "12.50".
            Me._txtTotale.Text = Format(CDec(pars(2).Value), CStr(IIf(CByte(Me._txtDecimali.Text) = 4, "0.0000", "0.00")))

            ' Rows whose MODIFICATO value is true are tinted PaleGoldenrod, marking them as new
            ' insertions after every reload.
            For Each row In Me._dgv_Prodotti.Rows
                If CBool(Me._dgv_Prodotti("MODIFICATO", row.Index).Value) Then 'è modificato = nuovo inserimento
                    coloraRigheGriglia(Me._dgv_Prodotti, Color.PaleGoldenrod, row.Index)
                End If
            Next
            ' ClearSelection leaves no row highlighted once loading ends.
            Me._dgv_Prodotti.ClearSelection()

            add_Handler(True)

            Exit Sub
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub
    ''' <summary>
    ''' Refills TABELLAUNITA, the list of units of measure, from a stored procedure that takes no
    ''' parameters; this method does not bind it to any control.
    ''' </summary>
    Private Sub riempiGrigliaUnita()
        Dim cn As New SqlConnection
        Try

            cn.ConnectionString = GestioneDB.CNS
            cn.Open()
            Me.TABELLAUNITA.Rows.Clear()

            GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_NEW_ORDINI_SELECT_UDM_FOR_RIGHE_ORDINE", Nothing, Me.TABELLAUNITA)

            Exit Sub
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub
#End Region

#Region "rif. ordine"
    ''' <summary>
    ''' Lists the orders for codProdotto in TABELLARIFORDINE and binds them to the order-reference
    ''' grid, using the document date as the reference date.
    ''' </summary>
    Private Sub riempiGrigliaRifOrdine(ByVal codProdotto As String)
        Dim cn As New SqlClient.SqlConnection

        Try

            '*** PULISCO LE GRIGLIE ***
            TABELLARIFORDINE.Rows.Clear()

            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            Dim pars(2) As SqlClient.SqlParameter

            pars(0) = GestioneDB.GetPar__IN("@CODPRODOTTO", codProdotto, SqlDbType.NChar, 16)

            pars(1) = GestioneDB.GetPar__IN("@DATA", Me._dtp_DataDoc.Value, SqlDbType.SmallDateTime)
            ' _VisualizzaOrdiniAnnoCorrente works in three states: 0 means not asked yet, 2 is set
            ' before asking so the question comes up only once, and 1 records a yes. The value
            ' goes to the procedure as @TUTTIGLIANNI.
            If Me._VisualizzaOrdiniAnnoCorrente = 0 Then
                Me._VisualizzaOrdiniAnnoCorrente = 2

                '*** ASK: SOLO ANNO CORRENTE ??? ***
                If Msg.Question("Visualizzare solo gli ordini dell'anno " & Year(Me._dtp_DataDoc.Value) & " ?" & vbCrLf & "Tale settaggio sarà valido solo per questo documento.", True) Then
                    Me._VisualizzaOrdiniAnnoCorrente = 1
                End If
            End If
            pars(2) = GestioneDB.GetPar__IN("@TUTTIGLIANNI", Me._VisualizzaOrdiniAnnoCorrente, SqlDbType.TinyInt)
            GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_RESI_FORNITORE_SELECT_LISTA_ORDINE", pars, Me.TABELLARIFORDINE)
            ' Clearing DataSource before reassigning it forces a rebind to the refilled table.
            Me._dgv_RifOrdine.DataSource = Nothing : Me._dgv_RifOrdine.DataSource = Me.TABELLARIFORDINE

            Me._dgv_RifOrdine.ClearSelection()

            Exit Sub

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub
#End Region

#Region "PER MODIFICARE QUANTITA'"

    ''' <summary>
    ''' Runs for an edit in any column; it saves the row's QTA and IMPONIBILE and sets
    ''' _editRigaCorpoOrdine so CellEndEdit knows the edit started here.
    ''' </summary>
    Private Sub CellbeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles _dgv_Prodotti.CellBeginEdit

        Dim grid As DataGridView = Nothing

        Try

            grid = CType(sender, DataGridView)

            Me._editRigaCorpoOrdine = True
            Me._qta = CDec(grid("QTA", e.RowIndex).Value)
            Me._totaleRiga = CDec(grid("IMPONIBILE", e.RowIndex).Value)

            Exit Sub
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            ' This only clears the local variable; the grid itself is untouched.
            If Not IsNothing(grid) Then grid = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Saves a quantity change through aggiornaRiga and marks the row; edits in any other column,
    ''' and quantities left unchanged, leave without calling it.
    ''' </summary>
    Private Sub CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles _dgv_Prodotti.CellEndEdit

        Dim grid As DataGridView = Nothing
        Try

            grid = CType(sender, DataGridView)

            ' The handler is detached while the row is processed and attached again in Finally;
            ' Exit Sub inside Try still runs Finally, so every path reattaches it.
            RemoveHandler grid.CellEndEdit, AddressOf CellEndEdit

            ' Only the QTA column goes on; an edit in PRZ_ACQ, for example, exits here and still
            ' passes through Finally.
            Select Case grid.Columns(grid.CurrentCell.ColumnIndex).DataPropertyName
                Case "QTA"
                    If IsDBNull(grid.CurrentCell.Value) Then Exit Sub
                    ' A value equal to the one saved at begin-edit, such as 5 edited to 5, skips
                    ' the update.
                    If CDec(grid("QTA", grid.CurrentCell.RowIndex).Value) = Me._qta Then Exit Sub
                Case Else
                    Exit Sub
            End Select

            ' aggiornaRiga gets the row's IDRIGA, the new QTA, PRZ_ACQ and NOTE; when it returns
            ' False the method exits before the selection is cleared and the row is coloured.
            If Me._editRigaCorpoOrdine Then
                '****** lancio update sql x aggiornare la quantità in grid ******
                If Not aggiornaRiga(CLng(grid("IDRIGA", grid.CurrentCell.RowIndex).Value), CDec(grid("QTA", grid.CurrentCell.RowIndex).Value), CDec(grid("PRZ_ACQ", grid.CurrentCell.RowIndex).Value), CStr(grid("NOTE", grid.CurrentCell.RowIndex).Value)) Then Exit Sub
                grid.ClearSelection()
                ' coloraRigaGrigliaModificata receives both the row and the column of the edited
                ' cell.
                coloraRigaGrigliaModificata(grid, grid.CurrentCell.RowIndex, grid.CurrentCell.ColumnIndex)
            End If

            Exit Sub
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            ' _qta and _totaleRiga are written back into the current row on every path; when the
            ' edit was skipped or aggiornaRiga returned False, this restores the values saved in
            ' CellbeginEdit.
            grid("QTA", grid.CurrentCell.RowIndex).Value = Me._qta
            grid("IMPONIBILE", grid.CurrentCell.RowIndex).Value = Me._totaleRiga
            ' Resetting the flag means a later CellEndEdit without a matching begin-edit does not
            ' call aggiornaRiga.
            Me._editRigaCorpoOrdine = False
            AddHandler grid.CellEndEdit, AddressOf CellEndEdit
            If Not IsNothing(grid) Then grid = Nothing
            ' -1 turns off the return of focus; any other value sends focus back to the search box
            ' that last had a key released, once one has.
            If Me._buttonPressedOnCellGridForFocus <> -1 AndAlso Not IsNothing(Me._lastNameControlFocus) Then
                Me._lastNameControlFocus.Focus()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The grid reuses its editing TextBox, so the handlers added here are removed again in
    ''' txtBox_Leave to stop them stacking on every edit; PreviewKeyDown is attached only while a
    ''' focus-return key is set.
    ''' </summary>
    Private Sub _dgv_ProdottiDataGridView_EditingControlShowing(ByVal sender As Object, _
                                                          ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) _
                                                          Handles _dgv_Prodotti.EditingControlShowing

        Try
            If TypeOf Me._dgv_Prodotti.EditingControl Is TextBox And Not e.Control Is Nothing Then

                Dim myText As TextBox = CType(e.Control, TextBox)
                AddHandler myText.KeyPress, AddressOf txtBox_Keypress
                AddHandler myText.Leave, AddressOf txtBox_Leave
                If Me._buttonPressedOnCellGridForFocus <> -1 Then
                    AddHandler myText.PreviewKeyDown, AddressOf txtBox_PreviewKeyDown
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Only keystrokes in the QTA column are filtered through consentiSoloNumeriDecimali; other
    ''' columns accept any key.
    ''' </summary>
    Private Sub txtBox_Keypress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Try
            Select Case Me._dgv_Prodotti.Columns(Me._dgv_Prodotti.CurrentCell.ColumnIndex).DataPropertyName
                Case "QTA"
                    consentiSoloNumeriDecimali(sender, e, -1, 9, False, True)
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Tidies a quantity that ends in a comma, the decimal separator typed here: "," alone becomes
    ''' empty and "3," becomes "3,0". It then detaches the editor's handlers.
    ''' </summary>
    Private Sub txtBox_Leave(ByVal sender As Object, ByVal e As EventArgs)
        Dim txt As TextBox
        Try
            txt = CType(sender, TextBox)
            Select Case Me._dgv_Prodotti.Columns(Me._dgv_Prodotti.CurrentCell.ColumnIndex).DataPropertyName
                Case "QTA"
                    If txt.Text.EndsWith(",") And txt.Text.Length = 1 Then
                        txt.Text = Nothing
                    End If
                    If txt.Text.EndsWith(",") And txt.Text.Length > 1 Then
                        txt.Text = txt.Text & "0"
                    End If
            End Select
            ' Removing PreviewKeyDown when it was never added does nothing in VB, so all three
            ' removals run every time.
            RemoveHandler txt.KeyPress, AddressOf txtBox_Keypress
            RemoveHandler txt.Leave, AddressOf txtBox_Leave
            RemoveHandler txt.PreviewKeyDown, AddressOf txtBox_PreviewKeyDown
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Compares the pressed key's code with _buttonPressedOnCellGridForFocus and, on a match, sends
    ''' focus back to the search box stored in _lastNameControlFocus.
    ''' </summary>
    Private Sub txtBox_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs)
        Try
            If Me._buttonPressedOnCellGridForFocus <> -1 Then
                If e.KeyValue = Me._buttonPressedOnCellGridForFocus AndAlso Not IsNothing(Me._lastNameControlFocus) Then
                    Me._lastNameControlFocus.Focus()
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
#End Region


    ''' <summary>
    ''' Shared KeyUp handler for both search boxes: each key release runs the matching search and
    ''' clears the other box, hiding its result list.
    ''' </summary>
    Private Sub _txt_KeyUpProdotti(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _txt_descrizione.KeyUp, _txt_codice.KeyUp

        Try
            ' Saved here so the grid editor can return focus to this box.
            Me._lastNameControlFocus = CType(sender, TextBox)
            Dim bSpostaSuGriglia As Boolean = False
            ' The Down arrow asks the search to move into the result list instead of querying
            ' again.
            If e.KeyData = Keys.Down Then bSpostaSuGriglia = True
            ' The box is told apart by its control Name, so renaming the control changes which
            ' branch runs.
            If CType(sender, Windows.Forms.Control).Name = "_txt_codice" Then

                LoadGridRicercaForCode(bSpostaSuGriglia) : Me._dgv_ListaXDescrizione.Visible = False : Me._txt_descrizione.Text = ""

            Else

                LoadGridRicercaForDesc(bSpostaSuGriglia) : Me._dgv_ListaXCodiceFornitore.Visible = False : Me._txt_codice.Text = ""

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up products by code prefix for the current supplier and shows them in
    ''' _dgv_ListaXCodiceFornitore, or hides the list when there is nothing to show.
    ''' </summary>
    Private Sub LoadGridRicercaForCode(ByVal spostaSuGriglia As Boolean)
        Dim cn As New SqlClient.SqlConnection
        Try

            Dim pars() As SqlClient.SqlParameter, row As DataGridViewRow

            ' With Down pressed and the list already visible, the cell in column 2 of the first
            ' row is selected and the list takes focus, with no new query. This method makes the
            ' list visible only when it has rows, so Rows(0) exists on this path.
            If (spostaSuGriglia And Me._dgv_ListaXCodiceFornitore.Visible) Then

                Me._dgv_ListaXCodiceFornitore.ClearSelection()
                Me._dgv_ListaXCodiceFornitore.Rows(0).Cells(2).Selected = True
                Me._dgv_ListaXCodiceFornitore.Select()

                Exit Sub
            End If

            Me.TABELLARICERCACOD.Rows.Clear()

            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            ' Both tests check for non-empty text; an empty box skips the query even though the
            ' table was cleared and the connection opened.
            If Me._txt_codice.Text.Length > 0 And Not Me._txt_codice.Text.Equals("") Then
                ReDim pars(4)
                pars(0) = GestioneDB.GetPar__IN("@prefx", Me._txt_codice.Text, SqlDbType.VarChar, 200)
                ' The procedure receives mode 1, the supplier code, the multi-supplier flag and a
                ' row cap taken from _VG_NEW_ORDINI_TOPN_RICERCA.
                pars(1) = GestioneDB.GetPar__IN("@modalita", 1, SqlDbType.TinyInt)
                pars(2) = GestioneDB.GetPar__IN("@codFornitore", Me._codFornitore, SqlDbType.NChar, 16)
                pars(3) = GestioneDB.GetPar__IN("@abilitaMultiFornitori", Me._abilitaMultiFornitori, SqlDbType.Bit)
                pars(4) = GestioneDB.GetPar__IN("@topN", _VG_NEW_ORDINI_TOPN_RICERCA, SqlDbType.Int)

                GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_NEW_ORDINI_SELECT_PRODOTTO_BYPREFISSO", pars, Me.TABELLARICERCACOD)

                If Me.TABELLARICERCACOD.Rows.Count > 0 Then
                    'popolo e visualizzo grid ricercaXcodice
                    Me._dgv_ListaXCodiceFornitore.DataSource = Me.TABELLARICERCACOD
                    Me._dgv_ListaXCodiceFornitore.Visible = True
                    Me._dgv_ListaXCodiceFornitore.ClearSelection()
                    'styling x prodotti legati agli ordini aperti (vantaggiosi)
                    For Each row In Me._dgv_ListaXCodiceFornitore.Rows
                        ' Rows with VANTAGGIOSO equal to 1 get a bold Tahoma 10 price in light
                        ' red; per the comment above, these are products tied to open orders.
                        If CLng(Me._dgv_ListaXCodiceFornitore.Rows(row.Index).Cells("VANTAGGIOSO").Value) = 1 Then
                            ' The new style starts as a copy of the cell's current style, so its
                            ' other settings carry over while only the font and colour change.
                            Me._dgv_ListaXCodiceFornitore.Rows(row.Index).Cells("PREZZO").Style = New DataGridViewCellStyle(Me._dgv_ListaXCodiceFornitore.Rows(row.Index).Cells("PREZZO").Style)
                            Me._dgv_ListaXCodiceFornitore.Rows(row.Index).Cells("PREZZO").Style.Font = New Drawing.Font("Tahoma", 10, FontStyle.Bold)
                            Me._dgv_ListaXCodiceFornitore.Rows(row.Index).Cells("PREZZO").Style.ForeColor = Drawing.Color.FromArgb(255, 128, 128)
                        End If
                    Next
                Else
                    Me._dgv_ListaXCodiceFornitore.Visible = False
                End If
            Else
                'pulisco eventuale risultato
                If Not IsNothing(Me._dgv_ListaXCodiceFornitore) Then Me._dgv_ListaXCodiceFornitore.Visible = False
            End If
            Exit Sub

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

End Class
