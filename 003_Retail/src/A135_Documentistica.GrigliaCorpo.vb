' Handles editing of the document body grid _dgv_corpo: saving quantity, discount and surcharge
' changes, marking and deleting rows, and laying out the description search mini-grid. When a
' numeric cell edit ends, aggiornaRigaCorpo sends the row to SP_NEWDOCUMENTI_UPDATE_RIGA_DOCUMENTO
' and refreshes the form-level cache _qta, _sconto, _maggiorazione, _totaleRigaLordo and
' _totaleRigaNetto. The handler then writes that cache back into the grid, so a failed save shows
' the previous values again. Double-clicking a row only toggles its ELIMINATO_LOGICO flag; nothing
' is deleted until _bn_eliminaRigheCorpo is clicked, which calls
' SP_NEWDOCUMENTI_DELETE_RIGA_DOCUMENTO for each flagged row and reloads the grid. Key handlers
' are attached to the grid's editing TextBox each time it is shown and detached when it loses
' focus.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Drawing
Imports Retail.GestioneDB
Imports System.IO.File
Imports System.Windows.Forms
Imports System.Web.HttpUtility

Partial Class A135_Documentistica
    Inherits System.Windows.Forms.Form


#Region "CELL-EDIT"

    '**''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '**  Funzione:       CellEndEditCorpo()
    '**
    '**  Descrizione:    Gestisce l'uscita della modifica della cella
    '**''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub CellEndEditCorpo(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles _dgv_corpo.CellEndEdit
        Try
            ' The handler detaches itself while it works so that changing cells, selection and
            ' focus cannot run it again before it finishes. The Finally block re-attaches it on
            ' every exit path.
            RemoveHandler _dgv_corpo.CellEndEdit, AddressOf Me.CellEndEditCorpo

            If _dgv_corpo.Rows.Count = 0 Then Exit Sub

            ' When the description cell is left with the search list open, focus moves to the list
            ' and its first row is preselected. The early Exit Sub skips saving, but the Finally
            ' block still runs.
            If _dgv_corpo.Columns(_dgv_corpo.CurrentCell.ColumnIndex).DataPropertyName = "DENOMINAZIONE" Then
                'setto la selezione sulla prima riga della griglia descrizione
                If _dgv_ListaXDescrizione.Visible Then
                    _dgv_ListaXDescrizione.ClearSelection()
                    _dgv_ListaXDescrizione.Rows(0).Cells(1).Selected = True
                    _dgv_ListaXDescrizione.Select()
                End If
                Exit Sub
            End If

            '****************************SCELTE PER COLONNE*************************************************
            Select Case _dgv_corpo.Columns(_dgv_corpo.CurrentCell.ColumnIndex).DataPropertyName
                ' Only these three columns cause a database update; edits to any other column end
                ' here with no save.
                Case "QTA", "SCONTO", "MAGGIORAZIONE"


                    Dim stile As DataGridViewCellStyle

                    ' An emptied cell is not saved; the Finally block then restores the cached
                    ' value into it.
                    If IsDBNull(_dgv_corpo.CurrentCell.Value) Then
                        Exit Sub
                    End If

                    ' If all three values match the cache from the last load or save, there is no
                    ' database call. Plain And evaluates all three CDec conversions.
                    If _qta = CDec(_dgv_corpo("QTA", _dgv_corpo.CurrentCell.RowIndex).Value) And _
                           _sconto = CDec(_dgv_corpo("SCONTO", _dgv_corpo.CurrentCell.RowIndex).Value) And _
                            _maggiorazione = CDec(_dgv_corpo("MAGGIORAZIONE", _dgv_corpo.CurrentCell.RowIndex).Value) Then
                        Exit Sub
                    End If

                    '***MODIFICA CAMPI DATABASE***
                    If aggiornaRigaCorpo(CStr(_dgv_corpo("UNIVOCO", _dgv_corpo.CurrentCell.RowIndex).Value),
                                       CDec(_dgv_corpo("QTA", _dgv_corpo.CurrentCell.RowIndex).Value),
                                       CDec(_dgv_corpo("SCONTO", _dgv_corpo.CurrentCell.RowIndex).Value),
                                       CDec(_dgv_corpo("MAGGIORAZIONE", _dgv_corpo.CurrentCell.RowIndex).Value),
                                       CDec(_dgv_corpo("PREZZOVENDITA", _dgv_corpo.CurrentCell.RowIndex).Value)) Then

                        ' The previously saved row keeps a Gold mark on its UNIVOCO cell. The
                        ' style is cloned before BackColor is set, so only that cell changes and
                        ' any shared style object is left alone.
                        If Not penultimaRigaModificataCorpo Is Nothing Then
                            penultimaRigaModificataCorpo.Style = New DataGridViewCellStyle(penultimaRigaModificataCorpo.Style)
                            penultimaRigaModificataCorpo.Style.BackColor = Color.Gold
                        End If

                        ' The edited cell turns light green and its whole row gets a Gold default
                        ' style, marking it as the latest saved row.
                        _dgv_corpo.CurrentCell.Style = New DataGridViewCellStyle(_dgv_corpo.CurrentCell.Style)
                        _dgv_corpo.CurrentCell.Style.BackColor = Color.LightGreen

                        stile = New DataGridViewCellStyle
                        stile.BackColor = Color.Gold
                        _dgv_corpo.Rows(_dgv_corpo.CurrentCell.RowIndex).DefaultCellStyle = stile

                        ' The UNIVOCO cell of this row is stored so that the next successful save
                        ' can mark it as the previous one.
                        penultimaRigaModificataCorpo = _dgv_corpo.Rows(_dgv_corpo.CurrentCell.RowIndex).Cells("UNIVOCO")

                        'aggiornamento totali a livello video
                        AggiornaTotaliVideo()
                    End If

            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            ' Writes the cache back into the row. After a successful save this shows the rounded
            ' saved values and the new totals. After a failure, or an early exit, it puts back the
            ' values from before the edit.
            _dgv_corpo("QTA", _dgv_corpo.CurrentCell.RowIndex).Value = _qta
            _dgv_corpo("SCONTO", _dgv_corpo.CurrentCell.RowIndex).Value = _sconto
            _dgv_corpo("MAGGIORAZIONE", _dgv_corpo.CurrentCell.RowIndex).Value = _maggiorazione
            _dgv_corpo("TOTLORDO", _dgv_corpo.CurrentCell.RowIndex).Value = _totaleRigaLordo
            _dgv_corpo("TOT", _dgv_corpo.CurrentCell.RowIndex).Value = _totaleRigaNetto


            AddHandler _dgv_corpo.CellEndEdit, AddressOf Me.CellEndEditCorpo

        End Try
    End Sub


#Region "DESCRIZIONE_TEXT_BOX"

    ''' <summary>
    ''' The grid reuses one editing TextBox, so these handlers are added each time the editor
    ''' appears and removed in EditingControl_Leave_corpo. This keeps the same handler from being
    ''' attached more than once.
    ''' </summary>
    Private Sub corpoDataGridView_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles _dgv_corpo.EditingControlShowing

        Try

            If TypeOf e.Control Is TextBox Then

                ' tbc keeps a form-level reference to the current editing TextBox.
                tbc = CType(e.Control, TextBox)

                AddHandler tbc.KeyPress, AddressOf EditingControl_KeyPress_corpo
                AddHandler tbc.Leave, AddressOf EditingControl_Leave_corpo
                AddHandler tbc.KeyUp, AddressOf EditingControl_KeyUp_corpo

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub

    Private Sub EditingControl_KeyPress_corpo(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Try

            Select Case _dgv_corpo.Columns(_dgv_corpo.CurrentCell.ColumnIndex).DataPropertyName

                Case "QTA"
                    ' Filters the typed characters so the cell only takes numeric input. The two
                    ' calls differ only in 9 for QTA against 2 for discount and surcharge, and the
                    ' 9 matches the 9-decimal rounding of quantity in aggiornaRigaCorpo.
                    consentiSoloNumeriDecimali(sender, e, -1, 9, False, True)

                Case "SCONTO", "MAGGIORAZIONE"
                    consentiSoloNumeriDecimali(sender, e, -1, 2, False, True)

            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub EditingControl_Leave_corpo(sender As Object, e As EventArgs)
        Try
            Dim tb As TextBox = CType(sender, TextBox)
            ' Removes exactly the three handlers added in corpoDataGridView_EditingControlShowing,
            ' so the next time the editor is shown it starts with one copy of each.
            RemoveHandler tb.KeyPress, AddressOf EditingControl_KeyPress_corpo
            RemoveHandler tb.Leave, AddressOf EditingControl_Leave_corpo
            RemoveHandler tb.KeyUp, AddressOf EditingControl_KeyUp_corpo

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub EditingControl_KeyUp_corpo(sender As Object, e As KeyEventArgs)

        Try
            '******************GESTIONE RICERCA PER DESCRIZIONE************************************************
            Select Case _dgv_corpo.Columns(_dgv_corpo.CurrentCell.ColumnIndex).DataPropertyName

                ' Each key release in the description column reruns the search through
                ' LoadGridRicercaForDesc, so the list follows the text as it is typed.
                Case "DENOMINAZIONE"
                    LoadGridRicercaForDesc()

            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

#End Region


    '**************************************************************************************************************************************
    '*
    '*          FINE GESTIONE FORMATTAZIONI 
    '*
    '**************************************************************************************************************************************

    Private Function aggiornaRigaCorpo(ByVal univoco As String, ByVal qtamodificata As Decimal, ByVal scontoRiga As Decimal, ByVal maggiorazioneRiga As Decimal, ByVal prezzo As Decimal) As Boolean

        Dim cn As New SqlClient.SqlConnection
        Dim retVal As Boolean = False

        Try

            ' When causals are configured as required ("SI") and none is set, no update is sent.
            ' Exit Try jumps to Finally and the function returns False.
            If _VG_CAUSALI_ON_DEMAND.ToUpper = "SI" AndAlso _codCausale.Trim = String.Empty Then
                Msg.Info("Inserire la Causale per il Documento.")
                Exit Try
            End If

            cn.ConnectionString = CNS
            cn.Open()

            ' The array has 13 parameters, indexes 0 to 12. Index 8 is the output flag read after
            ' the call.
            Dim ArPar(12) As SqlClient.SqlParameter

            ArPar(0) = GestioneDB.GetPar__IN("@univoco", univoco, SqlDbType.NChar, 16)
            ArPar(1) = GestioneDB.GetParDecimal__IN("@qtamodificata", Math.Round(qtamodificata, 9, MidpointRounding.AwayFromZero), 18, 9, 0)
            ' Example: qta 2.5 × prezzo 4.13 = 10.325, which rounds away from zero to 10.33. The
            ' net total sent here subtracts only _variazioneSuTotaleVentilato. Discount and
            ' surcharge travel separately, and the discount is sent with its sign flipped.
            ArPar(2) = GestioneDB.GetParDecimal__IN("@totaleRigaNetta", Math.Round(qtamodificata * prezzo - _variazioneSuTotaleVentilato, 2, MidpointRounding.AwayFromZero), 18, 9, 0)
            ArPar(3) = GestioneDB.GetParDecimal__IN("@scontoRiga", -scontoRiga, 18, 9, 0)
            ArPar(4) = GestioneDB.GetParDecimal__IN("@maggiorazioneRiga", maggiorazioneRiga, 18, 9, 0)
            ArPar(5) = GestioneDB.GetPar__IN("@codAzienda", AppParameters.Azienda, SqlDbType.NChar, 3)
            ArPar(6) = GestioneDB.GetPar__IN("@codiceOperatore", Operatore._codice, SqlDbType.NChar, 16)
            ArPar(7) = GestioneDB.GetParDecimal__IN("@totaleRigaLorda", Math.Round(qtamodificata * prezzo, 2, MidpointRounding.AwayFromZero), 18, 9, 0)
            ArPar(8) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit)
            ArPar(9) = GestioneDB.GetPar__IN("@lngClick", _lngClick, SqlDbType.Bit)
            ArPar(10) = GestioneDB.GetPar__IN("@CODCAUSALE", _codCausale, SqlDbType.NChar, 16)
            ArPar(11) = GestioneDB.GetPar__IN("@codCliente", _codCliente, SqlDbType.NChar, 16)
            ArPar(12) = GestioneDB.GetPar__IN("@codDocumento", _codDocumento, SqlDbType.NChar, 16)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_NEWDOCUMENTI_UPDATE_RIGA_DOCUMENTO", ArPar)

            ' The procedure reports success only through the @esito output bit. The cache below
            ' changes only when it is true, so a rejected update leaves the old values to be
            ' restored by the caller.
            retVal = CBool(ArPar(8).Value)

            If retVal Then

                _qta = Math.Round(qtamodificata, 9, MidpointRounding.AwayFromZero)
                _sconto = scontoRiga
                _maggiorazione = maggiorazioneRiga
                _totaleRigaLordo = Math.Round(qtamodificata * prezzo, 2, MidpointRounding.AwayFromZero)
                ' Example: lordo 10.33, variazione 0, sconto 1.00, maggiorazione 0.50 gives 10.33
                ' − 0 − 1.00 + 0.50 = 9.83, which is the value the grid shows in TOT.
                _totaleRigaNetto = Math.Round(_totaleRigaLordo - _variazioneSuTotaleVentilato - scontoRiga + maggiorazioneRiga, 2, MidpointRounding.AwayFromZero)

            End If

        Catch ex As Exception
            ' Errors are passed up to CellEndEditCorpo, which shows them. The connection is still
            ' closed in Finally.
            Throw ex
        Finally
            KillConn(cn)
        End Try
        Return retVal
    End Function

#End Region

#Region "EVENTI"

    Private Sub _dgv_corpo_MouseDoubleClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles _dgv_corpo.MouseDoubleClick
        Try
            ' While _lngClick is set, double-clicking does not mark or unmark rows. The same flag
            ' is also passed to the update procedure.
            If _lngClick Then Exit Sub

            Dim hti As DataGridView.HitTestInfo = _dgv_corpo.HitTest(e.X, e.Y)

            ' Only clicks that land on a cell count; double-clicks on headers or empty space are
            ' ignored.
            If hti.Type = DataGridViewHitTestType.Cell Then


                ' Toggles the logical-delete flag in the grid only. Silver means marked and white
                ' means unmarked; the database does not change until the delete button is used.
                If CBool(_dgv_corpo.Rows(hti.RowIndex).Cells("ELIMINATO_LOGICO").Value) Then

                    Dim stile As New DataGridViewCellStyle
                    stile.BackColor = Color.White
                    _dgv_corpo.Rows(hti.RowIndex).DefaultCellStyle = stile
                    _dgv_corpo.Rows(hti.RowIndex).Cells("ELIMINATO_LOGICO").Value = False

                Else

                    Dim stile As New DataGridViewCellStyle
                    stile.BackColor = Color.Silver
                    _dgv_corpo.Rows(hti.RowIndex).DefaultCellStyle = stile
                    _dgv_corpo.Rows(hti.RowIndex).Cells("ELIMINATO_LOGICO").Value = True

                End If

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub _bn_eliminaRigheCorpo_Click(sender As System.Object, e As System.EventArgs) Handles _bn_eliminaRigheCorpo.Click
        Try
            ' Deletion needs the same causal as a row update and also a current document code. The
            ' user must confirm before anything is removed.
            If _VG_CAUSALI_ON_DEMAND.ToUpper = "SI" AndAlso _codCausale.Trim = String.Empty Then
                Msg.Info("Inserire la Causale per il Documento.")
                Exit Sub
            End If

            If _codDocumento = String.Empty Then Exit Sub

            If Not Msg.Question("Eliminare Definitivamente le righe Selezionate ?, Attenzione, OPERAZIONE NON REVERSIBILE!!") Then Exit Sub

            Dim risultatoOK As Integer = 0
            ' Each flagged row is deleted in its own procedure call. If one returns anything other
            ' than 1, the loop stops, and rows already deleted stay deleted. risultatoOK counts
            ' only the rows that succeeded.
            For Each riga As DataGridViewRow In _dgv_corpo.Rows
                If CBool(_dgv_corpo.Rows(riga.Index).Cells("ELIMINATO_LOGICO").Value) Then
                    'ELIMINO FISICAMENTE LA RIGA DAL DB
                    If Not eliminaRigaDocumento(CStr(_dgv_corpo.Rows(riga.Index).Cells("UNIVOCO").Value)) = 1 Then
                        Msg.Err("Operazione di Eliminazione Interrotta, Errore su eliminazione Riga con denominazione: " & CStr(_dgv_corpo.Rows(riga.Index).Cells("DENOMINAZIONE").Value).Trim, True)
                        Exit For
                    End If
                    risultatoOK += 1
                End If
            Next

            ' The body is reloaded whether the loop finished or stopped early, so the grid shows
            ' what is actually left in the database.
            caricaCorpo()

            If risultatoOK = 0 Then
                Msg.Info("Nessuna riga Eliminata. Selezionare le righe da eliminare facendoci Doppio Click!")
            Else
                Msg.Info("Eliminate " & risultatoOK & " righe.")
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Function eliminaRigaDocumento(ByVal univoco As String) As Integer

        Dim cn As New SqlClient.SqlConnection
        Dim esito As Integer = 0

        Try

            cn.ConnectionString = CNS
            cn.Open()

            ' Seven parameters, indexes 0 to 6. Index 3 is the integer output read after the call.
            Dim ArPar(6) As SqlClient.SqlParameter

            ArPar(0) = GestioneDB.GetPar__IN("@univoco", univoco, SqlDbType.NChar, 16)
            ArPar(1) = GestioneDB.GetPar__IN("@codAzienda", AppParameters.Azienda, SqlDbType.NChar, 3)
            ArPar(2) = GestioneDB.GetPar__IN("@codiceOperatore", Operatore._codice, SqlDbType.NChar, 16)
            ArPar(3) = GestioneDB.GetPar_OUT("@esito", 0, SqlDbType.Int)
            ArPar(4) = GestioneDB.GetPar__IN("@CODCAUSALE", _codCausale, SqlDbType.NChar, 16)
            ArPar(5) = GestioneDB.GetPar__IN("@codCliente", _codCliente, SqlDbType.NChar, 16)
            ArPar(6) = GestioneDB.GetPar__IN("@codDocumento", _codDocumento, SqlDbType.NChar, 16)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_NEWDOCUMENTI_DELETE_RIGA_DOCUMENTO", ArPar)

            esito = CInt(ArPar(3).Value)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            KillConn(cn)
        End Try
        Return esito
    End Function

#End Region

#Region "GRIGLIE"

    ''' <summary>
    ''' Rebuilds the search list columns from scratch on each call, so calling it more than once
    ''' does not add duplicate columns. Full-row single selection lets one row stand for the chosen
    ''' item.
    ''' </summary>
    Private Sub formattagrigliaRicercaXDescrizione()
        Try
            With _dgv_ListaXDescrizione
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With

            Dim colDescrizione As New DataGridViewTextBoxColumn
            With colDescrizione
                .Visible = True
                .HeaderText = "Descrizione"
                .DataPropertyName = "DESCRIZIONE"
                .Name = "DESCRIZIONE"
                .Width = 230
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim colCodiceFornitore As New DataGridViewTextBoxColumn
            With colCodiceFornitore
                .Visible = True
                .HeaderText = "Codice"
                .DataPropertyName = "CODICEFORNITORE"
                .Name = "CODICEFORNITORE"
                .Width = 100
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim colNomeFornitore As New DataGridViewTextBoxColumn
            With colNomeFornitore
                .Visible = True
                .HeaderText = "Fornitore"
                .DataPropertyName = "NOMEFORNITORE"
                .Name = "NOMEFORNITORE"
                .Width = 100
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim colPrezzo As New DataGridViewTextBoxColumn
            With colPrezzo
                .Visible = True
                .HeaderText = "Prezzo"
                .DataPropertyName = "PREZZO"
                .Name = "PREZZO"
                .Width = 70
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim colGiacenza As New DataGridViewTextBoxColumn
            With colGiacenza
                .Visible = True
                .HeaderText = "Giacenza"
                .DataPropertyName = "GIACENZA"
                .Name = "GIACENZA"
                .Width = 70
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Double)
            End With

            ' ORDGENERALE, VANTAGGIOSO and CODICE are hidden but still bound, so their values are
            ' there for code that reads the selected row.
            Dim colOrdGenerale As New DataGridViewTextBoxColumn
            With colOrdGenerale
                .Visible = False
                .HeaderText = "ORDGENERALE"
                .DataPropertyName = "ORDGENERALE"
                .Name = "ORDGENERALE"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Long)
            End With

            Dim colVantaggioso As New DataGridViewTextBoxColumn
            With colVantaggioso
                .Visible = False
                .HeaderText = "VANTAGGIOSO"
                .DataPropertyName = "VANTAGGIOSO"
                .Name = "VANTAGGIOSO"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Long)
            End With

            Dim colCodice As New DataGridViewTextBoxColumn
            With colCodice
                .Visible = False
                .HeaderText = "CODICE"
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            ' The order of Add sets the column indexes. Index 1 is CODICEFORNITORE, the cell
            ' CellEndEditCorpo selects in the first row.
            _dgv_ListaXDescrizione.Columns.Add(colDescrizione)
            _dgv_ListaXDescrizione.Columns.Add(colCodiceFornitore)
            _dgv_ListaXDescrizione.Columns.Add(colNomeFornitore)
            _dgv_ListaXDescrizione.Columns.Add(colPrezzo)
            _dgv_ListaXDescrizione.Columns.Add(colGiacenza)
            _dgv_ListaXDescrizione.Columns.Add(colOrdGenerale)
            _dgv_ListaXDescrizione.Columns.Add(colVantaggioso)
            _dgv_ListaXDescrizione.Columns.Add(colCodice)

            ' Sorting is turned off, so clicking a header cannot change the order in which rows
            ' were loaded.
            For Each colonna As DataGridViewColumn In _dgv_ListaXDescrizione.Columns
                colonna.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Shows grigliaContenuta as a child control of grigliaContenitore next to its current cell.
    ''' Because it is a child, the cell rectangle's coordinates can be used directly as its
    ''' location.
    ''' </summary>
    Private Sub gestioneMiniGriglie(ByVal grigliaContenitore As DataGridView, ByVal grigliaContenuta As DataGridView)

        Dim rettangolo As New Rectangle

        Try
            grigliaContenitore.Controls.Add(grigliaContenuta)

            ' Scrolls so the current row is the last visible one when it is at or past the bottom
            ' edge. Example: first shown 0, 10 rows shown, current index 12: 0 + 10 <= 13, so the
            ' first shown row becomes 12 − 10 + 1 = 3 and rows 3 to 12 are visible.
            If grigliaContenitore.FirstDisplayedScrollingRowIndex + grigliaContenitore.DisplayedRowCount(True) <= grigliaContenitore.CurrentRow.Index + 1 Then
                grigliaContenitore.FirstDisplayedScrollingRowIndex = grigliaContenitore.CurrentRow.Index - grigliaContenitore.DisplayedRowCount(True) + 1
            End If

            rettangolo = grigliaContenitore.GetCellDisplayRectangle(grigliaContenitore.CurrentCell.ColumnIndex, grigliaContenitore.CurrentRow.Index, False)

            ' The popup opens above the cell when the grid has more than 12 rows and the current
            ' row is the last one displayed, or when the current row is past the twelfth.
            ' Otherwise it opens one row-template height below the cell. Example: 5 rows with
            ' current index 2 places it below.
            If (grigliaContenitore.RowCount > 12 AndAlso grigliaContenitore.FirstDisplayedScrollingRowIndex + grigliaContenitore.DisplayedRowCount(True) = grigliaContenitore.CurrentRow.Index + 1) OrElse grigliaContenitore.CurrentRow.Index + 1 > 12 Then
                With grigliaContenuta
                    .Location = New Point(rettangolo.X, rettangolo.Y - grigliaContenuta.Height)
                End With
            Else
                With grigliaContenuta
                    .Location = New Point(rettangolo.X, rettangolo.Y + grigliaContenitore.RowTemplate.Height)
                End With
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' Clearing the popup's selection leaves no row preselected until the caller chooses
            ' one.
            grigliaContenuta.ClearSelection()
            rettangolo = Nothing
        End Try
    End Sub

#End Region


End Class
