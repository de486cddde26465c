' Holds the order-management logic of a Windows form: it toggles and clears a panel of checkbox
' and position-textbox pairs for grid layout settings, lists deleted orders in _dgv_listaNumeri,
' restores a chosen one, moves the current order to receiving, archives or un-archives orders by
' date range, and loads suppliers into a combo. Deleted orders flow from a stored procedure into
' TABELLORDINIELIMINATI, which is bound to grid columns matched by DataPropertyName. A row click
' stores that order's code and number in form fields, which the restore button reads and then
' resets. Each database method opens its own connection from GestioneDB.CNS(0) and closes it with
' GestioneDB.KillConn in Finally, so early Exit Sub paths also release it. Exceptions are traced
' and shown through Msg.Err instead of being rethrown.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Linq

Partial Public Class A191_New_Ordini_Operazioni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets only the values of the layout controls by unchecking every checkbox and emptying
    ''' every position textbox. Enabled states stay unchanged, so call disableControlliLayoutGriglia
    ''' as well when the panel must also be locked.
    ''' </summary>
    Private Sub ripulisciControlliLayoutGriglia()
        Try
            ' Only the combo's text is emptied; its item list is kept.
            _cmbFornitori.Text = ""
            _chk_CodArtforn.Checked = False
            _chk_denominazione.Checked = False
            _chkQTA.Checked = False
            _chk_UDM.Checked = False
            _chk_PRZACQ.Checked = False
            _chkRIGO.Checked = False
            _chkGiacenza.Checked = False
            _chk_cliente.Checked = False
            _chk_PrzVen.Checked = False
            _chk_Automatico.Checked = False
            _chk_KG.Checked = False
            _chkCONF.Checked = False
            _txtPLUS_posCodArtForn.Text = ""
            _txtPLUS_posdenominazione.Text = ""
            _txtPLUS_posQTA.Text = ""
            _txtPLUS_posUDM.Text = ""
            _txtPLUS_posPRZACQ.Text = ""
            _txtPLUS_posRIGO.Text = ""
            _txtPLUS_posGIACENZA.Text = ""
            _txtPLUS_posCliente.Text = ""
            _txtPLUS_posPRZVEN.Text = ""
            _txtPLUS_posAutomatico.Text = ""
            _txtPLUS_PosKG.Text = ""
            _txtPLUS_posCONF.Text = ""
            _chk_vendite.Checked = False
            _txtPLUS_posVENDITE.Text = ""
            _txtPLUS_posbtnAna.Text = ""
            _chk_btnAna.Checked = False
            _chk_scontoValore.Checked = False
            _txtPLUS_scontoValore.Text = ""
            _chk_scontoPerc.Checked = False
            _txtPLUS_scontoPerc.Text = ""
            _chk_prezzoAcqNetto.Checked = False
            _txtPLUS_prezzoAcqNetto.Text = ""
            _chk_Multifornitori.Checked = False
            _txtPLUS_MultiFornitori.Text = ""
            _chkRIGOVENDITA.Checked = False
            _txtPLUS_posRIGOVENDITA.Text = ""
        Catch ex As Exception
            ' Any exception in this method, for example from a control already disposed, is traced
            ' and reported, and the method returns normally.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Locks every layout checkbox and textbox but leaves their Checked and Text values unchanged.
    ''' It also empties the supplier combo text and _codFornitore, so after this call no supplier
    ''' code remains set.
    ''' </summary>
    Private Sub disableControlliLayoutGriglia()
        Try
            _cmbFornitori.Text = ""
            _chk_CodArtforn.Enabled = False
            _chk_denominazione.Enabled = False
            _chkQTA.Enabled = False
            _chk_UDM.Enabled = False
            _chk_PRZACQ.Enabled = False
            _chkRIGO.Enabled = False
            _chkGiacenza.Enabled = False
            _chk_cliente.Enabled = False
            _chk_PrzVen.Enabled = False
            _chk_Automatico.Enabled = False
            _chk_KG.Enabled = False
            _chkCONF.Enabled = False
            _txtPLUS_posCodArtForn.Enabled = False
            _txtPLUS_posdenominazione.Enabled = False
            _txtPLUS_posQTA.Enabled = False
            _txtPLUS_posUDM.Enabled = False
            _txtPLUS_posPRZACQ.Enabled = False
            _txtPLUS_posRIGO.Enabled = False
            _txtPLUS_posGIACENZA.Enabled = False
            _txtPLUS_posCliente.Enabled = False
            _txtPLUS_posPRZVEN.Enabled = False
            _txtPLUS_posAutomatico.Enabled = False
            _txtPLUS_PosKG.Enabled = False
            _txtPLUS_posCONF.Enabled = False
            _chk_vendite.Enabled = False
            _txtPLUS_posVENDITE.Enabled = False
            _txtPLUS_posbtnAna.Enabled = False
            _chk_btnAna.Enabled = False
            _chk_scontoValore.Enabled = False
            _txtPLUS_scontoValore.Enabled = False
            _chk_scontoPerc.Enabled = False
            _txtPLUS_scontoPerc.Enabled = False
            _chk_prezzoAcqNetto.Enabled = False
            _txtPLUS_prezzoAcqNetto.Enabled = False
            _chk_Multifornitori.Enabled = False
            _txtPLUS_MultiFornitori.Enabled = False
            _chkRIGOVENDITA.Enabled = False
            _txtPLUS_posRIGOVENDITA.Enabled = False
            ' Clearing the stored supplier code together with the combo text keeps the two from
            ' disagreeing.
            _codFornitore = String.Empty
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Unlocks the layout controls, but it is not the mirror of the disable method. The supplier
    ''' combo is left untouched, and two checkboxes stay disabled.
    ''' </summary>
    Private Sub enableControlliLayoutGriglia()
        Try
            _chk_CodArtforn.Enabled = True
            ' The denominazione and QTA checkboxes stay locked while their position textboxes are
            ' enabled. The user can move those columns but cannot toggle them here.
            _chk_denominazione.Enabled = False
            _chkQTA.Enabled = False
            _chk_UDM.Enabled = True
            _chk_PRZACQ.Enabled = True
            _chkRIGO.Enabled = True
            _chkGiacenza.Enabled = True
            _chk_cliente.Enabled = True
            _chk_PrzVen.Enabled = True
            _chk_Automatico.Enabled = True
            _chk_KG.Enabled = True
            _chkCONF.Enabled = True
            _txtPLUS_posCodArtForn.Enabled = True
            _txtPLUS_posdenominazione.Enabled = True
            _txtPLUS_posQTA.Enabled = True
            _txtPLUS_posUDM.Enabled = True
            _txtPLUS_posPRZACQ.Enabled = True
            _txtPLUS_posRIGO.Enabled = True
            _txtPLUS_posGIACENZA.Enabled = True
            _txtPLUS_posCliente.Enabled = True
            _txtPLUS_posPRZVEN.Enabled = True
            _txtPLUS_posAutomatico.Enabled = True
            _txtPLUS_PosKG.Enabled = True
            _txtPLUS_posCONF.Enabled = True
            _chk_vendite.Enabled = True
            _txtPLUS_posVENDITE.Enabled = True
            _txtPLUS_posbtnAna.Enabled = True
            _chk_btnAna.Enabled = True
            _chk_scontoValore.Enabled = True
            _txtPLUS_scontoValore.Enabled = True
            _chk_scontoPerc.Enabled = True
            _txtPLUS_scontoPerc.Enabled = True
            _chk_prezzoAcqNetto.Enabled = True
            _txtPLUS_prezzoAcqNetto.Enabled = True
            _chk_Multifornitori.Enabled = True
            _txtPLUS_MultiFornitori.Enabled = True
            _chkRIGOVENDITA.Enabled = True
            _txtPLUS_posRIGOVENDITA.Enabled = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the deleted-orders grid with four text columns, one of them hidden.
    ''' DataPropertyName must match the column names in TABELLORDINIELIMINATI for binding to fill
    ''' them. The Name values are the keys that the click and timer handlers use to read cells.
    ''' </summary>
    Private Sub formattagrigliaNumeriData()
        Try
            With _dgv_listaNumeri
                ' Removing the existing columns first lets this method run more than once without
                ' duplicating columns.
                .Columns.Clear()
                .DefaultCellStyle.ForeColor = Color.Black
                .RowHeadersVisible = False
            End With
            'Codice
            Dim _COLcodOrdine As New DataGridViewTextBoxColumn
            With _COLcodOrdine
                ' Hidden from the user but kept in the grid, because the click handler reads the
                ' order code from this column by its Name.
                .Visible = False
                .HeaderText = "CODORDINE"
                .DataPropertyName = "CODORDINE"
                .Name = "CODORDINE"
                ' Sets the width to the column's own minimum, since the column is not shown.
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With
            'N° Ordine
            Dim _COLnumero As New DataGridViewTextBoxColumn
            With _COLnumero
                .Visible = True
                .HeaderText = "Numero"
                .DataPropertyName = "numero"
                ' The click handler reads the order number through this Name.
                .Name = "numero"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(System.Int64)
            End With
            'Data
            Dim _COLdata As New DataGridViewTextBoxColumn
            With _COLdata
                .Visible = True
                .HeaderText = "Data"
                .DataPropertyName = "data"
                .Name = "data"
                .Width = 120
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                ' Typed as String with no format string, so the grid applies no date formatting of
                ' its own.
                .ValueType = GetType(System.String)
            End With
            'Descrizione Fornitore
            Dim _COLfornitore As New DataGridViewTextBoxColumn
            With _COLfornitore
                .Visible = True
                .HeaderText = "Fornitore"
                .DataPropertyName = "fornitore"
                .Name = "fornitore"
                .Width = 200
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            ' The order of these Add calls sets the left-to-right display order.
            _dgv_listaNumeri.Columns.Add(_COLcodOrdine)
            _dgv_listaNumeri.Columns.Add(_COLnumero)
            _dgv_listaNumeri.Columns.Add(_COLdata)
            _dgv_listaNumeri.Columns.Add(_COLfornitore)
            ' Sorting is turned off on every column, the hidden one included.
            For Each dcNew As DataGridViewColumn In _dgv_listaNumeri.Columns
                dcNew.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the deleted orders from SP_NEW_ORDINI_SELECT_ORDINI_ELIMINATI, which takes no
    ''' parameters, into the shared table and rebinds the grid to it.
    ''' </summary>
    Private Sub riempiGrigliaOrdiniEliminati()
        Dim CNS As New SqlConnection
        Try

            ' Clearing the rows first keeps the fill from adding to rows left by an earlier load,
            ' while the table's columns are kept.
            TABELLORDINIELIMINATI.Rows.Clear()
            CNS.ConnectionString = GestioneDB.CNS(0)
            CNS.Open()
            GestioneDB.FillDataTableBySPInTransazione(CNS, Nothing, "SP_NEW_ORDINI_SELECT_ORDINI_ELIMINATI", Nothing, TABELLORDINIELIMINATI)
            ' Setting DataSource to Nothing before assigning the same table object again makes the
            ' grid rebind and rebuild its rows.
            _dgv_listaNumeri.DataSource = Nothing : _dgv_listaNumeri.DataSource = TABELLORDINIELIMINATI

            ' Removes the default selection. The stored order code and number change only through
            ' the click handler, not through selection.
            _dgv_listaNumeri.ClearSelection()

            ' Nothing in this method sets Enabled back to True. After an empty load, the grid
            ' stays disabled even if a later reload returns rows.
            If TABELLORDINIELIMINATI.Rows.Count = 0 Then
                _dgv_listaNumeri.Enabled = False  'disattivo la grglia se non có nulla
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            ' Runs whether the fill succeeded or threw, so the connection is always released.
            GestioneDB.KillConn(CNS)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the code and number of the clicked order for the restore button. The row is taken
    ''' from CurrentCell, not from e.RowIndex, so the values come from whichever row is current when
    ''' the click is handled.
    ''' </summary>
    Private Sub _dgv_listaNumeri_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles _dgv_listaNumeri.CellMouseClick
        Try
            _codOrdineEliminato = _dgv_listaNumeri.Item("CODORDINE", _dgv_listaNumeri.CurrentCell.RowIndex).Value
            _numeroOrdineEliminato = _dgv_listaNumeri.Item("numero", _dgv_listaNumeri.CurrentCell.RowIndex).Value
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the code column again and clears the selection. Finally turns the timer off even on
    ''' error, so each time the timer is started this runs a single time.
    ''' </summary>
    Private Sub TimerInvisibleColumnsOnStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerInvisibleColumnsOnStart.Tick
        Try
            'Chiudo colonne non utlizzate dall'utente
            _dgv_listaNumeri.Columns("CODORDINE").Visible = False

            _dgv_listaNumeri.ClearSelection()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            TimerInvisibleColumnsOnStart.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' Restores the deleted order selected by the last row click through
    ''' SP_NEW_ORDINI_RIPRISTINA_ORDINE_ELIMINATO. On success it clears the selection fields and
    ''' reloads the grid.
    ''' </summary>
    Private Sub _bn_RipristinaOrdineEliminato_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_RipristinaOrdineEliminato.Click
        ' Without the permission the method exits silently, with no message and no connection
        ' opened.
        If Not Operatore._permessi.ORDINI_NEW_RIPRISTINA_ORDINI Then Exit Sub
        ' An empty grid stops the method before any connection is opened.
        If _dgv_listaNumeri.RowCount = 0 Then Exit Sub

        Dim CNS As New SqlConnection
        Dim _par() As SqlParameter

        Try
            CNS.ConnectionString = GestioneDB.CNS(0)
            CNS.Open()
            ' On an Integer, Nothing equals 0. This test therefore only stops the restore when no
            ' row has been clicked since the form opened or since the last restore. The Exit Sub still passes through
            ' Finally, so the connection opened above is closed.
            If _numeroOrdineEliminato = Nothing OrElse _numeroOrdineEliminato = 0 Then Exit Sub

            ' Declining the confirmation still leaves through Finally, which closes the open
            ' connection.
            If Not Msg.Question("Ripristinare L'ordine n° " & _numeroOrdineEliminato.ToString & " ?" & vbCrLf & "(Attenzione verranno ripristinate anche eventuali righe eliminate singolarmente in Precedenza.)", True, 0) Then Exit Sub

            ' ReDim with upper bound 1 gives two slots: the input code and the output message.
            ReDim _par(1)
            _par(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdineEliminato, SqlDbType.NChar, 16)
            ' The procedure writes its result text into this output parameter, up to 100
            ' characters.
            _par(1) = GestioneDB.GetPar_OUT("@msg", "", SqlDbType.VarChar, 100)
            GestioneDB.EseguiSPInTransazione(CNS, Nothing, "SP_NEW_ORDINI_RIPRISTINA_ORDINE_ELIMINATO", _par, 0)

            ' Only this exact text counts as failure. Any other text, including an empty one, is
            ' shown as information and takes the success path.
            If CStr(_par(1).Value) = "Ripristino Ordine Non Riuscito!" Then
                Msg.Err(_par(1).Value, True, 0)
            Else
                Msg.Info(_par(1).Value, True, 0)
                ' Resetting the number to 0 means the guard above blocks another restore until a
                ' new row is clicked.
                _numeroOrdineEliminato = 0
                _codOrdineEliminato = Nothing
                ' The reload opens a second connection of its own while this method's connection
                ' is still open.
                riempiGrigliaOrdiniEliminati()
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(CNS)
        End Try

    End Sub

    ''' <summary>
    ''' Moves the form's current order, read from _codOrdine and _numeroOrdine and not from the
    ''' deleted-order fields, to receiving through SP_NEW_ORDINI_SPOSTA_ORDINE. It is gated by the
    ''' same permission flag as the restore button.
    ''' </summary>
    Private Sub _bn_Ricezione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_Ricezione.Click
        If Not Operatore._permessi.ORDINI_NEW_RIPRISTINA_ORDINI Then Exit Sub

        Dim CNS As New SqlConnection
        Dim _par(4) As SqlParameter

        Try
            CNS.ConnectionString = GestioneDB.CNS(0)
            CNS.Open()

            ' ToUpper makes the setting match "SI" in any letter case. When the setting has any
            ' other value, this question is skipped.
            If Libreria_Impostazioni._VG_ADHOC_EXP_ORDINI.ToUpper = "SI" AndAlso Not Msg.Question("E' attiva l'esportazione automatica degli Ordini Evasi verso Sw Esterni, questo potrebbe causare il reinvio dell'ordine al sw. Esterno, in fase di RiEvasione, Continuare ?", True, 0) Then Exit Sub

            Dim sottrailGiacenza As Boolean = False

            ' Answering no does not cancel the move. It only sends False for @modificaGiacenze.
            If Msg.Question("Sottrarre alle Giacenze la Quantità dei Prodotti presenti nell'Ordine n° " & _numeroOrdine & " ?", True, 0) Then
                sottrailGiacenza = True
            End If
            _par(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            _par(1) = GestioneDB.GetPar_OUT("@msg", "", SqlDbType.VarChar, 100)
            ' The company code is sent as NChar(3) and the operator code as NChar(16), together
            ' with the order code.
            _par(2) = GestioneDB.GetPar__IN("@codAzienda", AppParameters.Azienda, SqlDbType.NChar, 3)
            _par(3) = GestioneDB.GetPar__IN("@codoperatore", Operatore._codice, SqlDbType.NChar, 16)
            _par(4) = GestioneDB.GetPar__IN("@modificaGiacenze", sottrailGiacenza, SqlDbType.Bit, 0)
            GestioneDB.EseguiSPInTransazione(CNS, Nothing, "SP_NEW_ORDINI_SPOSTA_ORDINE", _par, 0)

            ' Here failure is signalled by an empty output message, unlike the restore procedure's
            ' fixed failure text.
            If CStr(_par(1).Value) = String.Empty Then
                Msg.Err("Spostamento Ordine n° " & _numeroOrdine & " Non Riuscito!", True, 0)
            Else
                Msg.Info(_par(1).Value, True, 0)
                ' The button is relabelled only when the move succeeded.
                _bn_Ricezione.BackColor = Color.Orange
                _bn_Ricezione.Text = "Ordine n° " & _numeroOrdine & " Spostato in Ricezione"
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(CNS)
        End Try

    End Sub

    Private Sub _bn_Operazioni_Archiviazione(sender As Object, e As EventArgs) Handles _bn_DISArchivia.Click, _bn_Archivia.Click
        Dim CNS As New SqlConnection
        Dim _par(2) As SqlParameter
        Dim dataDaFine As Date
        Dim dataADaFine As Date
        Try
            ' The question comes before the connection is opened, so declining touches no
            ' database.
            If Not Msg.Question("Procedere con le Operazioni di Archiviazione degli Ordini nel periodo Considerato?", True, 0) Then Exit Sub

            dataDaFine = _dtp_da.Value.Date
            ' Takes the end date's day and adds 23:59. A range from day 3 to day 5 becomes day 3
            ' 00:00 to day 5 23:59, the last minute that SmallDateTime, which has minute
            ' precision, can hold for that day.
            dataADaFine = _dtp_a.Value.Date.Add(New TimeSpan(23, 59, 0))

            CNS.ConnectionString = GestioneDB.CNS(0)
            CNS.Open()

            _par(0) = GestioneDB.GetPar__IN("@dataDa", dataDaFine, SqlDbType.SmallDateTime, 0)
            _par(1) = GestioneDB.GetPar__IN("@dataA", dataADaFine, SqlDbType.SmallDateTime, 0)

            ' The direction is chosen by the button's Name string. Any button whose Name is not
            ' exactly "_bn_Archivia" sends False.
            If DirectCast(sender, Button).Name = "_bn_Archivia" Then
                _par(2) = GestioneDB.GetPar__IN("@verso", True, SqlDbType.Bit, 0)
            Else
                _par(2) = GestioneDB.GetPar__IN("@verso", False, SqlDbType.Bit, 0)
            End If

            GestioneDB.EseguiSPInTransazione(CNS, Nothing, "SP_NEW_ORDINI_OPERAZIONI_ARCHIVIAZIONE_ORDINI", _par, 0)
            Msg.Info("Archiviazione Ordini Effettuata!", True, 0)

        Catch ex As Exception
            ' Failure produces two messages: a fixed notice, then the traced exception.
            Msg.Err("Archiviazione Ordini NON Effettuata!", True, 0)
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(CNS)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the supplier list each time the combo opens. The procedure's column 0 goes into
    ''' _listaFornitori and its trimmed column 1 becomes the combo item, so array index i matches
    ''' combo item i.
    ''' </summary>
    Private Sub _cmbFornitoriImpostazioniVarie_DropDown(sender As Object, e As EventArgs) Handles _cmbFornitoriForImpo.DropDown
        Dim CNS As New SqlConnection
        Dim RS As SqlDataReader = Nothing
        ' Both lists are emptied before the query, so repeated openings do not pile up entries. If
        ' the query fails partway, both keep only the rows read so far.
        _listaFornitori = Nothing
        _cmbFornitoriForImpo.Items.Clear()

        Try
            CNS.ConnectionString = GestioneDB.CNS(0)
            CNS.Open()
            GestioneDB.FillReaderBySPInTransazione(CNS, Nothing, "SP_NEW_ORDINI_SELECT_FORNITORI_FOR_LAYOUT", Nothing, RS)

            ' Each row adds exactly one entry to each list, which keeps the two indexes aligned.
            While RS.Read
                aggiungiElementoMatriceStringhe(_listaFornitori)
                ' UBound points at the last slot, so this relies on the preceding call having
                ' grown the array by one element. Only the combo text is trimmed, not this value.
                _listaFornitori(UBound(_listaFornitori)) = RS(0)
                _cmbFornitoriForImpo.Items.Add(RS(1).trim)
            End While
            RS.Close()
            RS = Nothing

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(CNS)
        End Try
    End Sub

End Class
