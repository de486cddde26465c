' Handles the clicks and keys on the order screen's grids. Choosing a supplier, an order type or
' an order number reloads the dependent grids from stored procedures, and clicks on the order-line
' grids open small pick lists for unit and customer over the current cell. Selections live in
' form-level fields (_codFornitore, _tipoOrdine, _codOrdine, _numeroOrdine) that the fill routines
' pass as query parameters, so each handler sets those fields before calling the fills. The type
' fill runs before the number fill because it overwrites _tipoOrdine from the procedure's @default
' output, and the number fill then uses that value as a filter. A pick from a mini grid writes to
' the database first and changes the visible cell only when that call returns True, while a pick
' from a search list inserts the product and resets the search.
Option Explicit On    'Tutte le vars vanno dichiarate obbligatoriamente
Imports System.Data.SqlClient
Imports System.Data.OleDb
Partial Public Class A190_New_Ordini
    Inherits System.Windows.Forms.Form
    'variabili della classe
#Region " Gestione griglie"
    ''' <summary>
    ''' Shared mouse-up handler for the supplier, type, order-number and both order-line grids. The
    ''' grid is identified by its Name, so renaming one of these controls drops it out of the Select
    ''' Case without any error.
    ''' </summary>
    Private Sub _dgv_griglie_CellMouseUp(ByVal sender As Object, _
                                         ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgv_fornitori.CellMouseUp, _
                                                                                                                  _dgv_TipoOrdini.CellMouseUp, _
                                                                                                                  _dgv_numero.CellMouseUp, _
                                                                                                                  _dgv_righeMAXI.CellMouseUp, _
                                                                                                                  _dgv_righe.CellMouseUp
        Dim griglia As DataGridView = Nothing
        ' Both pick lists are hidden first, so any click on these grids closes an open unit or
        ' customer list before anything else happens.
        _dgv_unita.Visible = False
        _dgv_clienti.Visible = False
        Try
            griglia = DirectCast(sender, DataGridView)
            Select Case griglia.Name
                Case "_dgv_fornitori"
                    ' A click on the header row (RowIndex -1) means no single supplier.
                    ' _codFornitore becomes the literal "TUTTI", which later hides the
                    ' import/export button, and the header is painted with the selection colour
                    ' instead of a row.
                    If e.RowIndex = -1 Then
                        _codFornitore = "TUTTI"
                        griglia.ColumnHeadersDefaultCellStyle.BackColor = Color.LemonChiffon
                        griglia.FirstDisplayedScrollingRowIndex = 0 'non riusciva a scrollare correttamente in caso di selezione TUTTI
                        'colora le righe del fornitore normali
                        decoloraRowsGrid(griglia, Color.DarkGray, -1)

                    Else
                        ' The supplier code comes from the CODFORNITORE column of the current row.
                        ' The old highlight is cleared before the new row is coloured, so only one
                        ' supplier looks selected.
                        _codFornitore = CStr(griglia.Item("CODFORNITORE", griglia.CurrentCell.RowIndex).Value)
                        griglia.ColumnHeadersDefaultCellStyle.BackColor = Color.DarkGray
                        ''descolora gli fornitori precedentemente selezionati
                        decoloraRowsGrid(griglia, Color.DarkGray, -1)
                        'colora le righe del fornitore selezionato
                        coloraRigheGriglia(griglia, Color.LemonChiffon, griglia.CurrentCell.RowIndex)
                    End If
                    'valora la variabili globali che vengono usate nelle query di riempimento tabelle
                    _codOrdine = ""
                    ' _codOrdine was cleared just above, so the type fill ignores any previously
                    ' chosen order. The type fill then resets _tipoOrdine from @default, and only
                    ' afterwards is the number list reloaded with that type, so these calls must
                    ' keep this order.
                    riempiGrigliaTipoOrdine()
                    riempiGrigliaNumeroOrdine()
                    setImpostazionivarie()
                    riempiGrigliaRigheOrdine()
                    impostaLayoutGrigliaProdotti()
                    ' The button shows only for a single supplier, when
                    ' abilitaPulsanteImportExport agrees and the type is not 3. VB's And does not
                    ' short-circuit, so abilitaPulsanteImportExport runs on every evaluation.
                    ' Example: after a header click _codFornitore is "TUTTI", the first term is
                    ' False, and the button is hidden whatever the other terms give.
                    If Not _codFornitore = "TUTTI" And abilitaPulsanteImportExport() And Not _tipoOrdine = 3 Then
                        _bn_ImportExport.Visible = True
                    Else
                        _bn_ImportExport.Visible = False
                    End If

                    abilitaControlli()
                    Exit Sub
                Case "_dgv_TipoOrdini"
                    If e.RowIndex = -1 Then Exit Sub
                    _codOrdine = ""
                    ' Header clicks are ignored. _tipoOrdine is taken from the clicked row's ID,
                    ' and riempiGrigliaTipoOrdine is not called here, because it would replace the
                    ' chosen type with its @default output.
                    _tipoOrdine = CByte(griglia.Item("ID", griglia.CurrentCell.RowIndex).Value)
                    riempiGrigliaNumeroOrdine()
                    setImpostazionivarie()
                    riempiGrigliaRigheOrdine()
                    decoloraRowsGrid(griglia, Color.DarkGray, -1)
                    coloraRigheGriglia(griglia, Color.LemonChiffon, griglia.CurrentCell.RowIndex)
                    impostaLayoutGrigliaProdotti()
                    If Not _codFornitore = "TUTTI" And abilitaPulsanteImportExport() And Not _tipoOrdine = 3 Then
                        _bn_ImportExport.Visible = True
                    Else
                        _bn_ImportExport.Visible = False
                    End If

                    abilitaControlli()
                    Exit Sub
                Case "_dgv_numero"
                    If e.RowIndex = -1 Then Exit Sub
                    ' Choosing an order adopts its supplier and number as the current selection.
                    ' The order-number list is not reloaded, so the clicked row stays where it is.
                    _codOrdine = CStr(griglia.Item("CODORDINE", griglia.CurrentCell.RowIndex).Value)
                    _codFornitore = CStr(griglia.Item("CODFORNITORE", griglia.CurrentCell.RowIndex).Value)
                    _numeroOrdine = CLng(griglia.Item("NUMEROORDINE", griglia.CurrentCell.RowIndex).Value)
                    ' With _codOrdine now set, the type fill receives it as @codOrdine and resets
                    ' _tipoOrdine from @default. The type-row highlight further down matches
                    ' against that value.
                    riempiGrigliaTipoOrdine()
                    setImpostazionivarie()
                    riempiGrigliaRigheOrdine()
                    decoloraRowsGrid(_dgv_fornitori, Color.DarkGray, -1)
                    ' The header colour follows the supplier branch: it is light only when the
                    ' order's supplier is "TUTTI".
                    If Not _codFornitore = "TUTTI" Then
                        _dgv_fornitori.ColumnHeadersDefaultCellStyle.BackColor = Color.DarkGray
                    Else
                        _dgv_fornitori.ColumnHeadersDefaultCellStyle.BackColor = Color.LemonChiffon
                    End If
                    'scorre tutte le righe della griglia fornitori e colora la riga del codfornitore dell'ordine selezionato nella griglia _dgv_numero
                    Dim riga As DataGridViewRow
                    ' Every supplier row whose CODFORNITORE equals the order's supplier is
                    ' coloured and scrolled to. If several rows match, the last one ends up at the
                    ' top of the view.
                    For Each riga In _dgv_fornitori.Rows
                        If CStr(_dgv_fornitori.Rows.Item(riga.Index).Cells("CODFORNITORE").Value) = _codFornitore Then
                            coloraRigheGriglia(_dgv_fornitori, Color.LemonChiffon, riga.Index)
                            _dgv_fornitori.FirstDisplayedScrollingRowIndex = riga.Index
                        End If
                    Next

                    'scorre tutte le righe della griglia tipoordine e colora la riga del tipoordine dell'ordine selezionato nella griglia _dgv_numero
                    decoloraRowsGrid(_dgv_TipoOrdini, Color.DarkGray, -1)
                    Dim riga1 As DataGridViewRow
                    For Each riga1 In _dgv_TipoOrdini.Rows
                        ' Every type row whose ID equals _tipoOrdine is coloured. Unlike the
                        ' supplier loop, this one does not scroll.
                        If _dgv_TipoOrdini.Rows.Item(riga1.Index).Cells("ID").Value = _tipoOrdine Then
                            coloraRigheGriglia(_dgv_TipoOrdini, Color.LemonChiffon, riga1.Index)
                        End If
                    Next

                    ' The clicked order row is highlighted last, after the supplier and type grids
                    ' have been updated.
                    decoloraRowsGrid(griglia, Color.DarkGray, -1)
                    coloraRigheGriglia(griglia, Color.LemonChiffon, griglia.CurrentCell.RowIndex)
                    impostaLayoutGrigliaProdotti()
                    If Not _codFornitore = "TUTTI" And abilitaPulsanteImportExport() And Not _tipoOrdine = 3 Then
                        _bn_ImportExport.Visible = True
                    Else
                        _bn_ImportExport.Visible = False
                    End If

                    abilitaControlli()
                    Exit Sub
                Case "_dgv_righe", "_dgv_righeMAXI"
                    ' Lines of type 3 orders open no pick lists; the same type also keeps the
                    ' import/export button hidden.
                    If _tipoOrdine = 3 Then Exit Sub
                    ' The grid is left alone for clicks on the row header (ColumnIndex -1), on the
                    ' column header (RowIndex -1), on a button column, or while
                    ' _editRigaCorpoOrdine is True. ColumnIndex is tested first, and OrElse
                    ' short-circuits, so Columns(-1) is never evaluated.
                    If e.ColumnIndex = -1 OrElse TypeOf griglia.Columns(e.ColumnIndex) Is DataGridViewButtonColumn OrElse e.RowIndex = -1 OrElse _editRigaCorpoOrdine = True Then
                        Exit Sub
                    End If
                    ' The column is chosen by the DataPropertyName of the current cell. The pick
                    ' lists therefore react to the bound fields "udm" and "Cliente", not to column
                    ' names or positions.
                    Select Case griglia.Columns(griglia.CurrentCell.ColumnIndex).DataPropertyName
                        Case "udm"
                            ' When the _VG_BLOCCA_CAMBIO_UMR_ORDINI setting is "SI" in any letter
                            ' case, the unit column is made read-only instead of opening the unit
                            ' list.
                            If Libreria_Impostazioni._VG_BLOCCA_CAMBIO_UMR_ORDINI.ToUpper = "SI" Then
                                griglia.Columns(griglia.CurrentCell.ColumnIndex).ReadOnly = True
                            Else
                                gestioneMiniGriglie(griglia, _dgv_unita)
                            End If
                        Case "Cliente"
                            gestioneMiniGriglie(griglia, _dgv_clienti)
                    End Select
            End Select
        Catch ex As Exception
            ' A failure anywhere in the chain of fills is reported through Msg.Err. Fields that
            ' were set before the failure keep their new values.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            If Not IsNothing(griglia) Then
                griglia = Nothing
            End If
        End Try
    End Sub
#End Region
#Region " Gestione minigriglie"
    ''' <summary>
    ''' Applies a pick from the unit or customer list to the current cell of the visible order-line
    ''' grid: _dgv_righeMAXI when shown, otherwise _dgv_righe. Header clicks return before the Try,
    ''' so the list stays open for them.
    ''' </summary>
    Private Sub _miniGriglie_CellMouseClick(ByVal sender As Object, _
ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgv_unita.CellMouseClick, _
_dgv_clienti.CellMouseClick
        If e.RowIndex = -1 Then Exit Sub
        Dim miniGriglia As DataGridView = Nothing
        Try
            miniGriglia = DirectCast(sender, DataGridView)
            Select Case miniGriglia.Name
                Case "_dgv_clienti"
                    If _dgv_righeMAXI.Visible Then
                        ' If the cell already shows the chosen customer, no database call is made.
                        ' The Exit still runs Finally, so the list is hidden, but the row is not
                        ' marked as modified. Otherwise the trimmed name is written only after
                        ' aggiornaClienteRigaOrdine, given the row id and the customer CODICE,
                        ' returns True.
                        If _dgv_righeMAXI.CurrentCell.Value = CStr(miniGriglia.Item("CLIENTE", miniGriglia.CurrentCell.RowIndex).Value) Then Exit Sub
                        If aggiornaClienteRigaOrdine(CLng(_dgv_righeMAXI.Item("id", _dgv_righeMAXI.CurrentCell.RowIndex).Value), CStr(miniGriglia.Item("CODICE", miniGriglia.CurrentCell.RowIndex).Value)) Then
                            _dgv_righeMAXI.CurrentCell.Value = CStr(miniGriglia.Item("CLIENTE", miniGriglia.CurrentCell.RowIndex).Value.trim)
                        End If
                    Else
                        If _dgv_righe.CurrentCell.Value = CStr(miniGriglia.Item("CLIENTE", miniGriglia.CurrentCell.RowIndex).Value) Then Exit Sub
                        If aggiornaClienteRigaOrdine(CLng(_dgv_righe.Item("id", _dgv_righe.CurrentCell.RowIndex).Value), CStr(miniGriglia.Item("CODICE", miniGriglia.CurrentCell.RowIndex).Value)) Then
                            _dgv_righe.CurrentCell.Value = CStr(miniGriglia.Item("CLIENTE", miniGriglia.CurrentCell.RowIndex).Value.trim)
                        End If
                    End If
                Case "_dgv_unita"

                    ' RIGO, Kg and Conf start at zero and are passed to aggiornaUnitaRigaOrdine.
                    ' After a True result, whatever they hold is copied into the rigo, KG and Conf
                    ' columns of the same row, next to the new unit text.
                    Dim RIGO As Decimal = Nothing
                    Dim Kg As Decimal = Nothing
                    Dim Conf As Decimal = Nothing
                    If _dgv_righeMAXI.Visible Then
                        If _dgv_righeMAXI.CurrentCell.Value = CStr(miniGriglia.Item("VALORE", miniGriglia.CurrentCell.RowIndex).Value) Then Exit Sub

                        If aggiornaUnitaRigaOrdine(CLng(_dgv_righeMAXI.Item("id", _dgv_righeMAXI.CurrentCell.RowIndex).Value), _
                                                   CByte(miniGriglia.Item("ID", miniGriglia.CurrentCell.RowIndex).Value), _
                                                   RIGO, Kg, Conf) Then
                            _dgv_righeMAXI.CurrentCell.Value = CStr(miniGriglia.Item("VALORE", miniGriglia.CurrentCell.RowIndex).Value.trim)
                            _dgv_righeMAXI.Item("rigo", _dgv_righeMAXI.CurrentCell.RowIndex).Value = RIGO
                            _dgv_righeMAXI.Item("KG", _dgv_righeMAXI.CurrentCell.RowIndex).Value = Kg
                            _dgv_righeMAXI.Item("Conf", _dgv_righeMAXI.CurrentCell.RowIndex).Value = Conf
                        End If
                    Else
                        If _dgv_righe.CurrentCell.Value = CStr(miniGriglia.Item("VALORE", miniGriglia.CurrentCell.RowIndex).Value) Then Exit Sub

                        If aggiornaUnitaRigaOrdine(CLng(_dgv_righe.Item("id", _dgv_righe.CurrentCell.RowIndex).Value), _
                                                   CByte(miniGriglia.Item("ID", miniGriglia.CurrentCell.RowIndex).Value), _
                                                   RIGO, Kg, Conf) Then
                            _dgv_righe.CurrentCell.Value = CStr(miniGriglia.Item("VALORE", miniGriglia.CurrentCell.RowIndex).Value.trim)
                            _dgv_righe.Item("rigo", _dgv_righe.CurrentCell.RowIndex).Value = RIGO
                            _dgv_righe.Item("KG", _dgv_righe.CurrentCell.RowIndex).Value = Kg
                            _dgv_righe.Item("Conf", _dgv_righe.CurrentCell.RowIndex).Value = Conf
                        End If
                    End If
            End Select
            ' When the Select ends normally, the edited cell's row is marked as modified, even if
            ' the update call returned False.
            If _dgv_righeMAXI.Visible Then
                coloraRigaGrigliaModificata(_dgv_righeMAXI, _dgv_righeMAXI.CurrentCell.RowIndex, _dgv_righeMAXI.CurrentCell.ColumnIndex)
            Else
                coloraRigaGrigliaModificata(_dgv_righe, _dgv_righe.CurrentCell.RowIndex, _dgv_righe.CurrentCell.ColumnIndex)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            ' The pick list is hidden in every outcome, errors included, so a pick always closes
            ' the list.
            If Not IsNothing(miniGriglia) Then
                miniGriglia.Visible = False
                miniGriglia = Nothing
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Clicking a row of either search list inserts that product into the order using its CODICE,
    ''' CODICEFORNITORE and PREZZO. PREZZO goes through CDec, so a non-numeric or DBNull price
    ''' raises an error that is reported, and no insert happens.
    ''' </summary>
    Private Sub _dgv_ListeRicerca_CellMouseClick(ByVal sender As Object, _
ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _
_dgv_ListaXDescrizione.CellMouseClick, _dgv_ListaXCodiceFornitore.CellMouseClick
        If e.RowIndex = -1 Then Exit Sub
        Dim miniListaRicerca As DataGridView = Nothing
        Try
            miniListaRicerca = DirectCast(sender, DataGridView)

            insertProdottoInOrdine(CStr(miniListaRicerca.Item("CODICE", miniListaRicerca.CurrentCell.RowIndex).Value), _
                                   CStr(miniListaRicerca.Item("CODICEFORNITORE", miniListaRicerca.CurrentCell.RowIndex).Value), _
                                   CDec(miniListaRicerca.Item("PREZZO", miniListaRicerca.CurrentCell.RowIndex).Value), _
                                   False)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            If Not IsNothing(miniListaRicerca) Then
                miniListaRicerca.Visible = False
                miniListaRicerca = Nothing
                ' Both search tables are cleared, whichever list was clicked. The clears go
                ' through BeginInvoke, so they run after this mouse handler returns and not while
                ' the grid is still inside its own click event.
                BeginInvoke(New MethodInvoker(AddressOf TABELLARICERCADESC.Rows.Clear))
                BeginInvoke(New MethodInvoker(AddressOf TABELLARICERCACOD.Rows.Clear))
            End If
            ' The search text boxes are emptied in every outcome, even when the insert failed.
            _txt_descrizione.Text = ""
            _txt_codice.Text = ""
        End Try
    End Sub
    Private Sub _dgv_ListeRicerca_KeyDown(ByVal sender As Object, _
ByVal e As System.Windows.Forms.KeyEventArgs) Handles _dgv_ListaXDescrizione.KeyDown, _
_dgv_ListaXCodiceFornitore.KeyDown
        Dim miniListaRicerca As DataGridView = Nothing
        Try
            ' Enter on a search list inserts the current row's product exactly like a click does;
            ' other keys pass through untouched.
            If e.KeyData = Keys.Enter Then
                miniListaRicerca = DirectCast(sender, DataGridView)

                insertProdottoInOrdine(CStr(miniListaRicerca.Item("CODICE", miniListaRicerca.CurrentCell.RowIndex).Value), _
                                       CStr(miniListaRicerca.Item("CODICEFORNITORE", miniListaRicerca.CurrentCell.RowIndex).Value), _
                                       CDec(miniListaRicerca.Item("PREZZO", miniListaRicerca.CurrentCell.RowIndex).Value), _
                                       False)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            ' Here the tables are cleared at once rather than through BeginInvoke. The text boxes
            ' are reset only for Enter, so other keys pressed in the list keep the search text.
            If e.KeyData = Keys.Enter Then
                _txt_descrizione.Text = ""
                _txt_codice.Text = ""
                If Not IsNothing(miniListaRicerca) Then
                    miniListaRicerca.Visible = False
                    miniListaRicerca = Nothing
                    TABELLARICERCADESC.Rows.Clear()
                    TABELLARICERCACOD.Rows.Clear()
                End If
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Moves the pick list into the main grid's Controls, which makes its Location relative to that
    ''' grid, then places its top-left corner on the current cell.
    ''' </summary>
    Private Sub gestioneMiniGriglie(ByVal grigliaContenitore As DataGridView, ByVal grigliaContenuta As DataGridView)
        Dim rettangolo As New Drawing.Rectangle()
        Try
            rettangolo = New Drawing.Rectangle
            grigliaContenitore.Controls.Add(grigliaContenuta) 'inserisce la griglia laterale clienti nelle griglie principali
            ' With cutOverflow True, the rectangle is clipped to the visible part of the cell. A
            ' cell scrolled out of view gives an empty rectangle, and the list then appears at the
            ' grid's top-left corner.
            rettangolo = grigliaContenitore.GetCellDisplayRectangle(grigliaContenitore.CurrentCell.ColumnIndex, grigliaContenitore.CurrentRow.Index, True)
            grigliaContenuta.Location = New Point(rettangolo.X, rettangolo.Y)    'la espone sulla cella corrente
            grigliaContenuta.Visible = True     'rende visibile la griglia laterale clienti
        Catch ex As Exception
            ' Errors are passed back to the calling grid handler, which reports them through
            ' Msg.Err.
            Throw ex
        Finally
            ' Clearing the selection keeps any row of the pick list from looking chosen when it
            ' opens; this runs even after an error.
            grigliaContenuta.ClearSelection()
            rettangolo = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Enter on the supplier grid repeats the supplier branch of the mouse-up handler for the
    ''' current row, with the same fill order. "TUTTI" can arise here only from that row's own
    ''' CODFORNITORE value.
    ''' </summary>
    Private Sub _dgv_fornitori_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _dgv_fornitori.KeyDown
        Try
            If e.KeyData = Keys.Enter Then
                e.SuppressKeyPress = True 'evita il beep della tonalità in caso di pressione invio su una riga
                _codFornitore = CStr(_dgv_fornitori.Item("CODFORNITORE", _dgv_fornitori.CurrentCell.RowIndex).Value)
                _codOrdine = ""
                riempiGrigliaTipoOrdine()
                riempiGrigliaNumeroOrdine()
                setImpostazionivarie()
                riempiGrigliaRigheOrdine()
                impostaLayoutGrigliaProdotti()
                _dgv_fornitori.ColumnHeadersDefaultCellStyle.BackColor = Color.DarkGray
                'colora le righe del fornitore normali
                decoloraRowsGrid(_dgv_fornitori, Color.DarkGray, -1)
                'colora le righe del fornitore selezionato
                coloraRigheGriglia(_dgv_fornitori, Color.LemonChiffon, _dgv_fornitori.CurrentCell.RowIndex)
                If Not _codFornitore = "TUTTI" And abilitaPulsanteImportExport() And Not _tipoOrdine = 3 Then
                    _bn_ImportExport.Visible = True
                Else
                    _bn_ImportExport.Visible = False
                End If

                abilitaControlli()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
#End Region
#Region " Gestione ricerche laterali"
#End Region
#Region "Riempimento tabella DATATABLE X GRIGLIA in memoria"
    ''' <summary>
    ''' Reloads the supplier table with no parameters. The table is emptied first, so if the
    ''' procedure fails the grid shows no suppliers.
    ''' </summary>
    Private Sub riempiGrigliaFornitori()

        Dim CONNECTION As New SqlConnection
        Try
            TABELLAFORNITORI.Rows.Clear()
            ' Each fill opens its own connection from GestioneDB.CNS(0) and releases it through
            ' KillConn in Finally, on success or error. The transaction argument passed is
            ' Nothing.
            CONNECTION.ConnectionString = GestioneDB.CNS(0)
            CONNECTION.Open()

            Dim TRANSAZIONE As SqlTransaction = Nothing
            GestioneDB.FillDataTableBySPInTransazione(CONNECTION, _
                                                           TRANSAZIONE, _
                                                           "SP_NEW_ORDINI_SELECT_FORNITORI", _
                                                           Nothing, _
                                                           TABELLAFORNITORI)


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(CONNECTION)
        End Try
    End Sub
    'GRIGLIA TIPO ORDINI
    Private Sub riempiGrigliaTipoOrdine()

        Dim CONNECTION As New SqlConnection
        Try
            TABELLATIPOORDINE.Rows.Clear()
            CONNECTION.ConnectionString = GestioneDB.CNS(0)
            CONNECTION.Open()

            ' par(4) declares five parameters, with indexes 0 to 4.
            Dim par(4) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
            ' @default is an output TinyInt whose value becomes _tipoOrdine after the fill.
            ' Example: a returned 2 sets _tipoOrdine to 2, which riempiGrigliaNumeroOrdine then
            ' sends as @tipoOrdine.
            par(1) = GestioneDB.GetPar_OUT("@default", 0, SqlDbType.TinyInt, 0)
            ' Both date bounds come from the _dtp_dal and _dtp_al pickers and are sent as
            ' SmallDateTime, the same as in the order-number fill.
            par(2) = GestioneDB.GetPar__IN("@da", _dtp_dal.Value, SqlDbType.SmallDateTime, 0)
            par(3) = GestioneDB.GetPar__IN("@a", _dtp_al.Value, SqlDbType.SmallDateTime, 0)
            par(4) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            Dim TRANSAZIONE As SqlTransaction = Nothing
            GestioneDB.FillDataTableBySPInTransazione(CONNECTION, _
                                                           TRANSAZIONE, _
                                                           "SP_NEW_ORDINI_SELECT_TIPO_ORDINE", _
                                                           par, _
                                                           TABELLATIPOORDINE)
            ' Nothing or DBNull maps to type 0. If the fill throws, this line is skipped:
            ' _tipoOrdine keeps its previous value and the type table stays empty.
            If IsNothingOrIsDBNull(par(1).Value) Then _tipoOrdine = 0 Else _tipoOrdine = CByte(par(1).Value)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(CONNECTION)
        End Try
    End Sub
    'GRIGLIA NUMERO ORDINE
    Private Sub riempiGrigliaNumeroOrdine()
        Dim CONNECTION As New SqlConnection
        Try
            TABELLAORDINE.Rows.Clear()
            CONNECTION.ConnectionString = GestioneDB.CNS(0)
            CONNECTION.Open()

            ' Orders are filtered by the current type, supplier and date range. Because
            ' _tipoOrdine is read here, callers set or refresh it before this fill.
            Dim par(3) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@tipoOrdine", _tipoOrdine, SqlDbType.TinyInt, 0)
            par(1) = GestioneDB.GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
            par(2) = GestioneDB.GetPar__IN("@da", _dtp_dal.Value, SqlDbType.SmallDateTime, 0)
            par(3) = GestioneDB.GetPar__IN("@a", _dtp_al.Value, SqlDbType.SmallDateTime, 0)
            Dim TRANSAZIONE As SqlTransaction = Nothing
            GestioneDB.FillDataTableBySPInTransazione(CONNECTION, _
                                                           TRANSAZIONE, _
                                                           "SP_NEW_ORDINI_SELECT_NUMERO_ORDINE_BY_FORNITORE", _
                                                           par, _
                                                           TABELLAORDINE)
            ' The selection is cleared after the refill, so no order row looks chosen until the
            ' user clicks one.
            _dgv_numero.ClearSelection()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(CONNECTION)
        End Try
    End Sub
#End Region
End Class
