' Lets the user pick a data source for a label layout (a database table, or a predefined query or
' stored procedure), list its columns, and bind a column to each label box held in _MATCAS. Every
' change to the source, filter, sort, custom list or a bound column ends in
' AGGIORNA_ASSOCIAZIONE_CAMPI_CASELLE. It reloads the rows, applies filter and sort in memory,
' sets the label count and fills each bound box's value array with one string per row;
' AGGIORNA_VISUALIZZAZIONE(False) then redraws. A second group maintains the _CUSTOM table, whose
' TESTO values can restrict rows through an IN subquery.
Imports System.Data.SqlClient
Imports System.Security.Principal

Imports Retail.utenteRetail
Imports Retail.DBControls
Imports Retail.GestioneSicurezzaRetail
Imports System.Drawing.Printing

Partial Public Class A300_LabelSystem
    Inherits System.Windows.Forms.Form

#Region "ELEMENTI DELLA GUI"

    ''' <summary>
    ''' Refills the source combo each time it opens. With the table option it lists table names from
    ''' INFORMATION_SCHEMA; otherwise it lists the descriptions of _matriceQueryPredefinite in array
    ''' order, so the combo's SelectedIndex later works as an index into that array.
    ''' </summary>
    Private Sub _cmbTABELLA_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbTABELLA.DropDown
        Try
            If _rdbTabella.Checked Then
                Dim tb As New DataTable
                Dim cs As New SqlConnection(GestioneDB.CNS(0))
                ' System tables (names starting with sys, and dtproperties) are excluded;
                ' INFORMATION_SCHEMA.TABLES also lists views, so views are offered too.
                Dim sql As String = "SELECT T.TABLE_NAME AS [Tabella]" & vbCrLf & _
                                    "FROM INFORMATION_SCHEMA.Tables T" & vbCrLf & _
                                    "WHERE T.TABLE_NAME NOT LIKE 'sys%'" & vbCrLf & _
                                    "AND T.TABLE_NAME <> 'dtproperties'" & vbCrLf & _
                                    "AND T.TABLE_SCHEMA <> 'INFORMATION_SCHEMA'" & vbCrLf & _
                                    "ORDER BY T.TABLE_NAME"
                ' A nonzero return from FillDTByCMD counts as failure, and the combo keeps its
                ' previous items.
                If GestioneDB.FillDTByCMD(cs, Nothing, sql, tb) <> 0 Then
                    Exit Sub
                End If
                ' Clearing Text raises TextChanged when it was not already empty, and that handler
                ' drops every existing box association.
                _cmbTABELLA.Text = ""
                _cmbTABELLA.Items.Clear()
                For Each row As DataRow In tb.Rows
                    _cmbTABELLA.Items.Add(row(0))
                Next
            Else
                _cmbTABELLA.Text = ""
                _cmbTABELLA.Items.Clear()
                For qp As Integer = 0 To UBound(_matriceQueryPredefinite)
                    _cmbTABELLA.Items.Add(_matriceQueryPredefinite(qp).descrizione)
                Next
            End If
        Catch ex As Exception
            ' Errors are traced and shown through Msg.Err rather than escaping the event handler;
            ' the same pattern closes every handler below.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Changing the source invalidates all associations, because CampoIndice is a position in the
    ''' column list that is about to be rebuilt.
    ''' </summary>
    Private Sub _cmbTABELLA_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbTABELLA.TextChanged
        Try
            ' SCOLLEGO DALLA MATRICE DATI LE CASELLE ASSOCIATE AD UNA COLONNA D'ORIGINE
            If Not IsNothing(_MATCAS) Then
                For i As Integer = 0 To UBound(_MATCAS)
                    RimuoviAssociazioneMatriceACasella(i)
                Next
            End If

            ' Unchecking raises their CheckedChanged handlers only if they were checked; those
            ' clear the filter and sort settings and rebuild values before the column list is
            ' refreshed.
            _chkFiltro.Checked = False
            _chkOrdinamento.Checked = False

            AGGIORNA_VISUALIZZAZIONE(False)

            ' CARICO LE COLONNE DELLA TABELLA SELEZIONATA
            _lsbCAMPI.Items.Clear()

            ' For a table, column names come from INFORMATION_SCHEMA in alphabetical order. For a
            ' predefined entry, the query or procedure is run in full and the names are read from
            ' the result columns in the order returned.
            If _cmbTABELLA.Text <> "" Then
                If _rdbTabella.Checked Then
                    Dim tb As New DataTable
                    Dim cs As New SqlConnection(GestioneDB.CNS(0))
                    Dim sql As String = "SELECT T.COLUMN_NAME AS [Colonna]" & vbCrLf & _
                                        "FROM INFORMATION_SCHEMA.COLUMNS T" & vbCrLf & _
                                        "WHERE T.TABLE_NAME = '" & Replace(_cmbTABELLA.Text, "'", "''") & "'" & vbCrLf & _
                                        "AND T.TABLE_SCHEMA <> 'INFORMATION_SCHEMA'" & vbCrLf & _
                                        "ORDER BY T.COLUMN_NAME"
                    If GestioneDB.FillDTByCMD(cs, Nothing, sql, tb) <> 0 Then
                        Exit Sub
                    End If
                    For Each row As DataRow In tb.Rows
                        _lsbCAMPI.Items.Add(row(0))
                    Next
                Else
                    Dim tbResult As New DataTable
                    Dim csResult As New SqlConnection(GestioneDB.CNS(0))
                    ' The index works because the dropdown added items in array order; text typed
                    ' by hand that matches no item leaves SelectedIndex at -1, and the resulting
                    ' exception is reported by the Catch.
                    Dim stringaQueryPredefinita As String = _matriceQueryPredefinite(_cmbTABELLA.SelectedIndex).stringaQuery
                    Dim stringaSP As String = _matriceQueryPredefinite(_cmbTABELLA.SelectedIndex).nomeStoredProcedure
                    ' isStoredProcedure decides which field is used: nomeStoredProcedure, run with
                    ' no parameters, or stringaQuery, run as command text.
                    If _matriceQueryPredefinite(_cmbTABELLA.SelectedIndex).isStoredProcedure Then
                        If GestioneDB.FillDataTableBySPInTransazione(csResult, Nothing, stringaSP, Nothing, tbResult) <> 0 Then
                            Exit Sub
                        End If
                    Else
                        If GestioneDB.FillDTByCMD(csResult, Nothing, stringaQueryPredefinita, tbResult) <> 0 Then
                            Exit Sub
                        End If
                    End If
                    For Each column As DataColumn In tbResult.Columns
                        _lsbCAMPI.Items.Add(column.ColumnName)
                    Next
                End If
            Else
                _lsbCAMPI.Items.Clear()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Outside box-insert mode, binds the selected column to the box being edited. It stores the
    ''' list position rather than the name, then rebuilds the values of every bound box and redraws.
    ''' </summary>
    Private Sub _bnAssocia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAssocia.Click
        Try
            If Not _modalitaInserimentoCaselle Then
                If _lsbCAMPI.SelectedIndex > -1 Then
                    _MATCAS(_indiceCasellaInAggiornamento).CampoAssociato = True
                    _MATCAS(_indiceCasellaInAggiornamento).CampoIndice = _lsbCAMPI.SelectedIndex
                    AGGIORNA_ASSOCIAZIONE_CAMPI_CASELLE()
                    AGGIORNA_VISUALIZZAZIONE(False)
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Unbinds only the box being edited; the other boxes' values are unchanged, so no rebuild is
    ''' needed before redrawing.
    ''' </summary>
    Private Sub _bnDisassocia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnDisassocia.Click
        Try
            If Not _modalitaInserimentoCaselle Then
                RimuoviAssociazioneMatriceACasella(_indiceCasellaInAggiornamento)
                AGGIORNA_VISUALIZZAZIONE(False)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Resets flag, index and values together, so a box never keeps values from a previous column;
    ''' exceptions go back to the caller's handler.
    ''' </summary>
    Private Sub RimuoviAssociazioneMatriceACasella(ByVal indiceCasella As Integer)
        Try
            _MATCAS(indiceCasella).CampoAssociato = False
            _MATCAS(indiceCasella).CampoIndice = -1
            _MATCAS(indiceCasella).CampoMatriceValori = Nothing
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Loads the rows of the current source, builds filter and sort strings that are applied with
    ''' DataTable.Select, sets the label count, and fills the value array of each bound box.
    ''' </summary>
    Private Sub AGGIORNA_ASSOCIAZIONE_CAMPI_CASELLE()
        Try
            Dim tbResult As New DataTable
            Dim csResult As New SqlConnection(GestioneDB.CNS(0))
            Dim stringaSelect, stringaOrderBy, stringaWhere, stringaSQL, stringaSP As String
            If _rdbTabella.Checked Then
                If _cmbTABELLA.Text <> "" Then
                    ' Closing brackets are doubled so the name stays a single bracketed
                    ' identifier.
                    stringaSelect = "SELECT * " & vbCrLf & "FROM [" & Replace(_cmbTABELLA.Text, "]", "]]") & "]"
                    ' INCLUDO EVENTUALE FILTRO
                    If _chkFiltro.Checked And _chkInCUSTOM.Checked AndAlso _lblFiltro.Text <> "" AndAlso Not IsNothing(_tabCUSTOM) Then
                        stringaSelect = stringaSelect & " WHERE " & _lblFiltro.Text & " IN (SELECT TESTO FROM _CUSTOM)"
                    End If
                    If GestioneDB.FillDTByCMD(csResult, Nothing, stringaSelect, tbResult) <> 0 Then
                        Exit Sub
                    End If
                End If
            Else
                If _cmbTABELLA.SelectedIndex <> -1 Then
                    If Not _matriceQueryPredefinite(_cmbTABELLA.SelectedIndex).isStoredProcedure Then
                        stringaSQL = _matriceQueryPredefinite(_cmbTABELLA.SelectedIndex).stringaQuery
                        ' INCLUDO EVENTUALE FILTRO
                        If _chkFiltro.Checked And _chkInCUSTOM.Checked AndAlso _lblFiltro.Text <> "" AndAlso Not IsNothing(_tabCUSTOM) Then
                            ' For predefined queries the condition is appended with AND, so the
                            ' resulting SQL is valid only when the stored query text ends inside a
                            ' WHERE clause.
                            stringaSQL = stringaSQL & " AND " & _lblFiltro.Text & " IN (SELECT TESTO FROM _CUSTOM)"
                        End If
                        If GestioneDB.FillDTByCMD(csResult, Nothing, stringaSQL, tbResult) <> 0 Then
                            Exit Sub
                        End If
                    Else
                        ' Stored procedures get no custom-list condition; only the in-memory
                        ' filter and sort apply to their rows.
                        stringaSP = _matriceQueryPredefinite(_cmbTABELLA.SelectedIndex).nomeStoredProcedure
                        If GestioneDB.FillDataTableBySPInTransazione(csResult, Nothing, stringaSP, Nothing, tbResult) <> 0 Then
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' INCLUDO EVENTUALE CLAUSOLA DI ORDINAMENTO
            stringaOrderBy = ""
            ' Builds the sort in DataTable.Select syntax, e.g. "Prezzo DESC"; an empty string
            ' keeps the table's own row order.
            If _chkOrdinamento.Checked Then
                If _rdbASC.Checked Then
                    stringaOrderBy = _lblOrdinamento.Text & " ASC"
                Else
                    stringaOrderBy = _lblOrdinamento.Text & " DESC"
                End If
            End If
            ' INCLUDO EVENTUALE FILTRO NELLA FORMA [Colonna] >= 'dato', oppure stringa vuota se non attivato
            stringaWhere = ""
            ' The filter form follows the .NET type of the filter column. Boolean tests equality
            ' with the Da box. DateTime uses the picker, plus an optional HH:MM, as a lower bound.
            ' Any other type is a string range with Da as the lower bound and an optional A. The
            ' matching inputs are made visible on every rebuild.
            If _chkFiltro.Checked Then
                If Not _chkInCUSTOM.Checked Then 'Solo se NON è prodotto attivando la spunta "In elenco CUSTOM"
                    If tbResult.Columns(_lblFiltro.Text).DataType.Name = "Boolean" Then
                        _lblDa.Visible = True
                        _txtDa.Visible = True
                        _txtA.Visible = True
                        _lblA.Visible = True

                        _dtpDallaData.Visible = False
                        _lblAlle.Visible = False
                        _mtbOra.Visible = False

                        ' Only "True"/"1" or "False"/"0" produce a condition; any other text
                        ' leaves the Boolean filter empty, so every row passes.
                        If _txtDa.Text = "True" Or _txtDa.Text = "1" Then
                            stringaWhere = _lblFiltro.Text & " = True"
                        ElseIf _txtDa.Text = "False" Or _txtDa.Text = "0" Then
                            stringaWhere = _lblFiltro.Text & " = False"
                        End If
                    ElseIf tbResult.Columns(_lblFiltro.Text).DataType.Name = "DateTime" Then
                        _lblDa.Visible = True
                        _txtDa.Visible = False
                        _txtA.Visible = False
                        _lblA.Visible = False

                        _dtpDallaData.Visible = True
                        _lblAlle.Visible = True
                        _mtbOra.Visible = True


                        Dim dtCorretta As Date = _dtpDallaData.Value
                        ' The time is applied only when the masked text is exactly 5 characters.
                        ' For example, "14:30" takes hours from characters 1–2 and minutes from
                        ' 4–5, giving the picked day at 14:30:00. Otherwise the picker's own
                        ' value, including its time part, is used.
                        If Len(_mtbOra.Text) = 5 Then
                            dtCorretta = New Date(_dtpDallaData.Value.Year, _dtpDallaData.Value.Month, _dtpDallaData.Value.Day, _
                                            Integer.Parse(Mid(_mtbOra.Text, 1, 2)), Integer.Parse(Mid(_mtbOra.Text, 4, 2)), 0)
                        End If

                        ' The date is written with the current culture's default ToString inside
                        ' quotes, and DataTable.Select must parse it back as a date.
                        stringaWhere = _lblFiltro.Text & " >= '" & dtCorretta.ToString & "'"

                    Else
                        _lblDa.Visible = True
                        _txtDa.Visible = True
                        _txtA.Visible = True
                        _lblA.Visible = True

                        _dtpDallaData.Visible = False
                        _lblAlle.Visible = False
                        _mtbOra.Visible = False

                        ' Example: Da "B" and A "D" on column Nome give Nome >= 'B' AND Nome <=
                        ' 'D'. An A without a Da gives no filter at all. Quotes are doubled for
                        ' the Select expression.
                        If _txtDa.Text <> "" Then
                            stringaWhere = _lblFiltro.Text & " >= '" & Replace(_txtDa.Text, "'", "''") & "'"
                            If _txtA.Text <> "" Then
                                stringaWhere = stringaWhere & " AND " & _lblFiltro.Text & " <= '" & Replace(_txtA.Text, "'", "''") & "'"
                            End If
                        End If
                    End If
                Else
                    ' With the custom-list option the rows were already restricted in SQL, so the
                    ' range inputs are hidden and no in-memory filter is added.
                    _lblDa.Visible = False
                    _txtDa.Visible = False
                    _txtA.Visible = False
                    _lblA.Visible = False

                    _dtpDallaData.Visible = False
                    _lblAlle.Visible = False
                    _mtbOra.Visible = False

                    stringaWhere = ""
                End If
            End If
            ' DETERMINO IL NUMERO DI RECORD RELATIVO ALLA QUERY DA PRODURRE
            _numeroRecordQuery = UBound(tbResult.Select(stringaWhere, stringaOrderBy)) + 1
            ' The label counter never drops below 1, even when no row matches.
            If _numeroRecordQuery > 0 Then
                _numeroEtichetteDaStampare = _numeroRecordQuery
            Else
                _numeroEtichetteDaStampare = 1
            End If
            _nupEtichetteDaStampare.Value = _numeroEtichetteDaStampare

            ' AGGIORNO I VALORI DELLA MATRICE DATI RELATIVAMENTE AL CAMPO ASSOCIATO
            ' NEI CASI IN CUI ESISTONO CASELLE DINAMICHE
            If Not IsNothing(_MATCAS) Then
                ' Each bound box's array is rebuilt from Nothing with one element per selected
                ' row, in the same sort order, so element k of every box refers to the same
                ' record. Unbound boxes are left as they are.
                For indiceCAS As Integer = 0 To UBound(_MATCAS)
                    If _MATCAS(indiceCAS).CampoAssociato Then
                        _MATCAS(indiceCAS).CampoMatriceValori = Nothing
                        ' Select runs again for each box with the same strings, so every box sees
                        ' the same rows in the same order.
                        For Each row As DataRow In tbResult.Select(stringaWhere, stringaOrderBy)
                            ' After this helper call, the value is written into the array's last
                            ' slot.
                            aggiungiElementoMatriceStringhe(_MATCAS(indiceCAS).CampoMatriceValori)
                            ' The column name is recovered from _lsbCAMPI through the stored
                            ' index, so the list must be the one loaded for the current source.
                            Dim nomeColonnaCorrente As String = _lsbCAMPI.Items(_MATCAS(indiceCAS).CampoIndice).ToString
                            Dim valoreColonnaCorrente As String
                            ' Database nulls become the literal text "NULL". Other values are
                            ' converted with ToString and right-trimmed, so a padded "ABC   " is
                            ' stored as "ABC".
                            If IsDBNull(row.Item(nomeColonnaCorrente)) Then
                                valoreColonnaCorrente = "NULL"
                            Else
                                valoreColonnaCorrente = RTrim(row.Item(nomeColonnaCorrente).ToString)
                            End If
                            _MATCAS(indiceCAS).CampoMatriceValori( _
                                UBound(_MATCAS(indiceCAS).CampoMatriceValori)) = _
                                valoreColonnaCorrente
                        Next
                    End If
                Next
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' A date change rebuilds values only while the filter is active; otherwise it has no effect on
    ''' the boxes.
    ''' </summary>
    Private Sub _dtpDallaData_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _dtpDallaData.ValueChanged
        Try
            If _chkFiltro.Checked Then
                AGGIORNA_ASSOCIAZIONE_CAMPI_CASELLE()
                AGGIORNA_VISUALIZZAZIONE(False)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Every keystroke in the time box triggers a rebuild while the filter is on, but the time is
    ''' used only once the text is 5 characters long.
    ''' </summary>
    Private Sub _mtbOra_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _mtbOra.TextChanged
        Try
            If _chkFiltro.Checked Then
                AGGIORNA_ASSOCIAZIONE_CAMPI_CASELLE()
                AGGIORNA_VISUALIZZAZIONE(False)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Checking the box takes the selected column as the filter column. With nothing selected it
    ''' reverts the check, which re-enters this handler through the unchecked branch, so the rebuild
    ''' runs twice. Unchecking clears the filter, turns off the custom option and restores the text
    ''' inputs.
    ''' </summary>
    Private Sub _chkFiltro_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chkFiltro.CheckedChanged
        Try
            If _chkFiltro.Checked Then
                If _lsbCAMPI.SelectedIndex > -1 Then
                    _lblFiltro.Text = _lsbCAMPI.Items(_lsbCAMPI.SelectedIndex)
                Else
                    _chkFiltro.Checked = False
                End If
            Else
                resettaFiltro()
                _chkInCUSTOM.Checked = False
                _lblDa.Visible = True
                _txtDa.Visible = True
                _txtA.Visible = True
                _lblA.Visible = True

                _dtpDallaData.Visible = False
                _lblAlle.Visible = False
                _mtbOra.Visible = False
            End If
            AGGIORNA_ASSOCIAZIONE_CAMPI_CASELLE()
            AGGIORNA_VISUALIZZAZIONE(False)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds on every toggle, though the custom option changes results only while the filter is
    ''' checked.
    ''' </summary>
    Private Sub _chkInCUSTOM_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chkInCUSTOM.CheckedChanged
        Try
            AGGIORNA_ASSOCIAZIONE_CAMPI_CASELLE()
            AGGIORNA_VISUALIZZAZIONE(False)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Clearing the two texts raises their TextChanged handlers, which rebuild only if the filter
    ''' is still checked.
    ''' </summary>
    Private Sub resettaFiltro()
        Try
            _lblFiltro.Text = ""
            _txtDa.Text = ""
            _txtA.Text = ""
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Each change to the lower bound rebuilds while the filter is on.
    ''' </summary>
    Private Sub _txtDa_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDa.TextChanged
        Try
            If _chkFiltro.Checked Then
                AGGIORNA_ASSOCIAZIONE_CAMPI_CASELLE()
                AGGIORNA_VISUALIZZAZIONE(False)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Each change to the upper bound rebuilds while the filter is on; it matters only when Da is
    ''' also filled in.
    ''' </summary>
    Private Sub _txtA_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtA.TextChanged
        Try
            If _chkFiltro.Checked Then
                AGGIORNA_ASSOCIAZIONE_CAMPI_CASELLE()
                AGGIORNA_VISUALIZZAZIONE(False)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same pattern as the filter check: the selected column becomes the sort column,
    ''' and with no selection the check is reverted and the handler re-enters.
    ''' </summary>
    Private Sub _chkOrdinamento_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chkOrdinamento.CheckedChanged
        Try
            If _chkOrdinamento.Checked Then
                If _lsbCAMPI.SelectedIndex > -1 Then
                    _lblOrdinamento.Text = _lsbCAMPI.Items(_lsbCAMPI.SelectedIndex)
                Else
                    _chkOrdinamento.Checked = False
                End If
            Else
                resettaOrdinamento()
            End If
            AGGIORNA_ASSOCIAZIONE_CAMPI_CASELLE()
            AGGIORNA_VISUALIZZAZIONE(False)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Restores ascending order; checking _rdbASC raises its handler only if DESC was selected.
    ''' </summary>
    Private Sub resettaOrdinamento()
        Try
            _lblOrdinamento.Text = ""
            _rdbASC.Checked = True
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' CheckedChanged fires when ASC gains or loses the check, so switching to DESC also reaches
    ''' this handler and rebuilds.
    ''' </summary>
    Private Sub _rdbASC_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rdbASC.CheckedChanged
        Try
            AGGIORNA_ASSOCIAZIONE_CAMPI_CASELLE()
            AGGIORNA_VISUALIZZAZIONE(False)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "ELEMENTI DELL'ELENCO CUSTOM"

    ''' <summary>
    ''' Loads _CUSTOM newest ID first and lists column 1. Each list position equals a row index in
    ''' _tabCUSTOM, which deletion relies on.
    ''' </summary>
    Private Sub loadTabellaCustom()
        Try
            _tabCUSTOM = New DataTable
            Dim csC As New SqlConnection(GestioneDB.CNS(0))
            Dim sqlC As String = "SELECT * FROM _CUSTOM ORDER BY ID DESC"
            If GestioneDB.FillDTByCMD(csC, Nothing, sqlC, _tabCUSTOM) <> 0 Then
                Exit Sub
            End If

            _lsbElencoCUSTOM.Items.Clear()
            For Each row As DataRow In _tabCUSTOM.Rows
                _lsbElencoCUSTOM.Items.Add(row.Item(1))
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' On the ELENCO CUSTOM tab (index 4) it resets the input, reloads the table and list, and
    ''' rebuilds values. On the FILTRO tab (index 3) it only reloads _tabCUSTOM, so the custom
    ''' condition finds it loaded.
    ''' </summary>
    Private Sub CONSOLE_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CONSOLE.SelectedIndexChanged
        Try
            If CONSOLE.SelectedIndex = 4 Then   'TabPage "ELENCO CUSTOM"
                ' Azzero pannello di input messaggio
                _txtElencoCUSTOM.Text = ""
                _txtElencoCUSTOM.Focus()

                _tabCUSTOM = New DataTable
                Dim csC As New SqlConnection(GestioneDB.CNS(0))
                Dim sqlC As String = "SELECT * FROM _CUSTOM ORDER BY ID DESC"
                If GestioneDB.FillDTByCMD(csC, Nothing, sqlC, _tabCUSTOM) <> 0 Then
                    Exit Sub
                End If

                _lsbElencoCUSTOM.Items.Clear()
                For Each row As DataRow In _tabCUSTOM.Rows
                    _lsbElencoCUSTOM.Items.Add(row(1))
                Next

                AGGIORNA_ASSOCIAZIONE_CAMPI_CASELLE()
                AGGIORNA_VISUALIZZAZIONE(False)

            ElseIf CONSOLE.SelectedIndex = 3 Then   'TabPage "FILTRO"
                _tabCUSTOM = New DataTable
                Dim csC As New SqlConnection(GestioneDB.CNS(0))
                Dim sqlC As String = "SELECT * FROM _CUSTOM ORDER BY ID DESC"
                If GestioneDB.FillDTByCMD(csC, Nothing, sqlC, _tabCUSTOM) <> 0 Then
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Pressing Enter in the text box acts like the Insert button.
    ''' </summary>
    Private Sub _txtElencoCUSTOM_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtElencoCUSTOM.KeyPress
        Try
            If e.KeyChar = ControlChars.Cr Then
                _btnInserisciCUSTOM_Click(Nothing, Nothing)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the trimmed text with a single value and no column list, so _CUSTOM must have
    ''' exactly one column that takes an explicit value. The tab handler is then called to reload
    ''' the list, which happens only while tab 3 or 4 is selected.
    ''' </summary>
    Private Sub _btnInserisciCUSTOM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnInserisciCUSTOM.Click
        Try
            Dim newRecord As String = _txtElencoCUSTOM.Text.Trim
            If newRecord <> "" Then
                Dim cs As New SqlConnection(GestioneDB.CNS(0))
                Dim sql As String = "INSERT INTO _CUSTOM VALUES('" & Replace(newRecord, "'", "''") & "')"
                ' The connection is opened before ExecCMD and closed after it.
                cs.Open()
                GestioneDB.ExecCMD(cs, Nothing, sql, 0)
                cs.Close()

                CONSOLE_SelectedIndexChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes by the ID of the row at the same index in _tabCUSTOM; this holds because the list
    ''' was filled from that table in the same order.
    ''' </summary>
    Private Sub _btnEliminaCUSTOM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnEliminaCUSTOM.Click
        Try
            Dim rigaSelezionata As Integer = _lsbElencoCUSTOM.SelectedIndex
            If rigaSelezionata > -1 Then
                Dim cs As New SqlConnection(GestioneDB.CNS(0))
                Dim sql As String = "DELETE _CUSTOM WHERE ID = " & _tabCUSTOM.Rows(rigaSelezionata).Item(0)
                cs.Open()
                GestioneDB.ExecCMD(cs, Nothing, sql, 0)
                cs.Close()

                CONSOLE_SelectedIndexChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

#End Region


End Class
