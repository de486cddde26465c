' Lists document headers in one grid and the selected document's body lines in a second grid,
' loading both through stored procedures, and handles deleting documents and filtering headers by
' payment state. Clicking a header cell copies that row's keys into form-level fields such as
' _codDocumento, _codCliente and _codCausale. caricaCorpo, the delete handler and
' gestionePagamentiDocumenti then read those fields, so a header must be clicked before those
' paths act on the right document. Each loader opens its own connection, refills a shared
' DataTable (TABELLA for headers, TABELLACORPO for body lines) and closes the connection through
' GestioneDB.KillConn in Finally. formattaGrigliaCorpo builds the body grid columns bound by
' DataPropertyName, and CellbeginEdit snapshots a body row's values before an edit starts.
Imports System
Imports System.data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Drawing
Imports System.math
Imports Microsoft.VisualBasic
Imports Retail.RetailModel

Partial Public Class A135_Documentistica
    Inherits System.Windows.Forms.Form

#Region " Parametri Webform "

    'Privati temp

    'Chiave Univoca

#End Region

#Region " Gestioni "

    ''' <summary>
    ''' HitTest drops clicks on column headers, row headers and empty grid area, so the selection
    ''' state changes only when the click lands on a data cell.
    ''' </summary>
    Private Sub _dgv_intestazioni_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _dgv_intestazioni.MouseClick

        Try

            Dim hti As DataGridView.HitTestInfo = _dgv_intestazioni.HitTest(e.X, e.Y)
            If hti.Type = DataGridViewHitTestType.Cell Then

                ' These fields are shared with caricaCorpo, the delete handler and the payment
                ' update, and they are overwritten here before the customer lookup is checked. The
                ' named columns must exist in the header result set, or the exception goes to the
                ' Catch below.
                _codDocumento = _dgv_intestazioni.Rows(hti.RowIndex).Cells("CODICE").Value
                _codCliente = _dgv_intestazioni.Rows(hti.RowIndex).Cells("codiceCLI").Value
                _numDocumento = CInt(_dgv_intestazioni.Rows(hti.RowIndex).Cells("NUMERO").Value)
                ' CInt drops any leading zeros, so the date string is day/month/year with no zero
                ' padding.
                _dataDocumento = CInt(_dgv_intestazioni.Rows(hti.RowIndex).Cells("GG").Value) & "/" & CInt(_dgv_intestazioni.Rows(hti.RowIndex).Cells("MM").Value) & "/" & CInt(_dgv_intestazioni.Rows(hti.RowIndex).Cells("AA").Value)

                _sezionale = _dgv_intestazioni.Rows(hti.RowIndex).Cells("SEZIONALE").Value
                ' CBool fails on a DBNull cell, and the outer Catch reports it.
                _tipoSezionale = CBool(_dgv_intestazioni.Rows(hti.RowIndex).Cells("TIPOSEZIONALE").Value)

                ' The customer lookup reports its outcome through ris. A value of -1 stops here
                ' before the body reloads, so the body grid keeps the previous document's lines
                ' while the fields above already describe the new row.
                Dim ris As Short = 0


                _clienteCorrente = GetClienteByCodeForDocumentistica(_codCliente, ris)

                If ris = -1 Then
                    Msg.Err(Localizzazione._DG("88880505"), True, 0)
                    Exit Sub
                End If

                ' caricaCorpo runs before the type-specific branch below, because it also sets
                ' _codCausale and the causale combo from the procedure's output parameters.
                caricaCorpo()

                ' Types 1, 3 and 11 match this case but take no action. Only 2, 14 and 15 change
                ' the payment controls, and only 13 changes the note.
                Select Case _bnAttivo
                    Case 1, 2, 3, 11, 13, 14, 15
                        ' For types 2, 14 and 15 the payment group and sezionale fields are shown.
                        ' The payment combo is preset from the customer just loaded, so it depends
                        ' on the ris check above having passed.
                        If _bnAttivo = 2 Or _bnAttivo = 14 Or _bnAttivo = 15 Then
                            _gbTipoPagamento.Visible = True
                            _txtSezionale.Visible = True
                            _lblSez.Visible = True
                            gestioneComboListaPagamenti(_clienteCorrente.ADE_CodeModalitaPagamento)

                            _txt_note.Text = " Riferimento Note Collegate : " & recuperaFatturaFromNotaCredito()
                        End If
                        ' Type 13 replaces the note text with a different prefix. Both branches
                        ' use the same recuperaFatturaFromNotaCredito lookup.
                        If _bnAttivo = 13 Then
                            _txt_note.Text = " Riferimento Fattura : " & recuperaFatturaFromNotaCredito()
                        End If
                End Select

                ' This runs for every clicked data cell, whatever the document type.
                _cmbAliquota.Enabled = isEsteraSocieta()

            End If

        Catch ex As Exception

            ' The error is traced and shown, not rethrown, so a failed click leaves whatever
            ' fields were already assigned.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

    ''' <summary>
    ''' Loads the body lines of _codDocumento for document type _bnAttivo into TABELLACORPO, then
    ''' updates the on-screen totals and the document's causale.
    ''' </summary>
    Private Sub caricaCorpo()

        Dim CNS As New SqlClient.SqlConnection

        ' The table is cleared before the Try, so the body grid is empty even if the connection or
        ' the procedure fails.
        TABELLACORPO.Rows.Clear()

        Try

            CNS.ConnectionString = GestioneDB.CNS

            CNS.Open()

            'aggiungo i parametri alla SP e mando in esecuzione
            Dim pr(4) As SqlParameter

            pr(0) = GestioneDB.GetPar__IN("@codiceDoc", _codDocumento, SqlDbType.NChar, 16)
            pr(1) = GestioneDB.GetPar__IN("@tipoDoc", _bnAttivo, SqlDbType.TinyInt, 0)
            pr(2) = GestioneDB.GetPar__IN("@lngClick", _lngClick, SqlDbType.Bit, 0)


            ' @CAUSALE and @DENCAUSALE are output parameters. Their values are only read after the
            ' fill has run the procedure.
            pr(3) = GestioneDB.GetPar_OUT("@CAUSALE", String.Empty, SqlDbType.NChar, 16)
            pr(4) = GestioneDB.GetPar_OUT("@DENCAUSALE", String.Empty, SqlDbType.NVarChar, 4000)

            Dim STrans As SqlClient.SqlTransaction = Nothing
            GestioneDB.FillDataTableBySPInTransazione(CNS, STrans, "SP_NEWDOCUMENTI_SELECT_CORPO_DOCUMENTI", pr, TABELLACORPO)
            ' DataSource is set to Nothing first so the grid rebinds, even though the same
            ' TABELLACORPO instance is assigned again.
            _dgv_corpo.DataSource = Nothing : _dgv_corpo.DataSource = TABELLACORPO

            ' Totals are recomputed after the rebind so they reflect the rows just loaded.
            AggiornaTotaliVideo()

            ' _codCausale is later checked by the delete handler when causali are required on
            ' demand.
            _codCausale = pr(3).Value
            _cmbCausali.Text = Trim(pr(4).Value)

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        Finally

            ' Runs on success and on failure, so every call releases its own connection.
            GestioneDB.KillConn(CNS)

        End Try

    End Sub

    ''' <summary>
    ''' Guards run in order: causale required, document selected, confirmation, and an extra
    ''' confirmation for type 14. Any refusal exits before anything is deleted.
    ''' </summary>
    Private Sub _bn_eliminaDocumento_Click(sender As Object, e As EventArgs) Handles _bn_eliminaDocumento.Click

        'Esegue l'eliminazione di un documento.

        Try

            ' ToUpper makes the setting match "SI" in any letter case. Trim treats a causale of
            ' only spaces as missing.
            If _VG_CAUSALI_ON_DEMAND.ToUpper() = "SI" AndAlso _codCausale.Trim() = String.Empty Then

                Msg.Info("Inserire la Causale per il Documento.", True, 0)

                Exit Sub

            End If

            ' In Visual Basic, = with String.Empty also matches Nothing, so a never-assigned code
            ' is caught here too.
            If _codDocumento = String.Empty Then

                Msg.Info("Documento non selezionato!", True, 0)

                Exit Sub

            End If

            If Not Msg.Question("Eliminare il Documento Selezionato ?", True, 0) Then

                Exit Sub

            End If

            ' Only type 14 asks this second question about the linked DDTs being released rather
            ' than deleted.
            If _bnAttivo = 14 AndAlso Not Msg.Question("Verranno ""liberati"", ma non eliminati i DDT collegati alla Fattura Differita in eliminazione, CONTINUARE?", True, 0) Then

                Exit Sub

            End If


            ' Only a return of 1 counts as success. Any other value shows the failure message and
            ' skips the reset and reload.
            If eDocumento.eliminaDocumento(_codDocumento, _bnAttivo, _lngClick, _codCausale, _codCliente, True) = 1 Then 'cancellazione logica

                ' Types 2, 14 and 15 also mark the electronic invoice info. If that step fails, an
                ' error is shown, but the reset and reload below still run.
                If _bnAttivo = 2 OrElse _bnAttivo = 14 OrElse _bnAttivo = 15 Then

                    Msg.Info("Si ricorda di eliminare l'eventuale file .Pdf e file XML della Fattura Elettronica, generati automaticamente all'atto della creazione del documento in fase di vendita." &
                             vbCrLf & "....ATTENZIONE...." & vbCrLf &
                             "Questa operazione non avrà alcun effetto sul file Xml relativo a questo documento, inviato allo SdI.", True, 0)

                    'Da ora in poi, marco le Info della Fattura Elettronica come eliminate, tenendo traccia che è stata emessa.
                    If Not eDocumento.deleteLogFile(_codDocumento) Then

                        Msg.Err("Errore nell'eliminazione delle Info Fattura Elettronica dal db, Contattare l'assistenza, quanto prima per effettuare l'eliminazione manuale.", True, 0)

                    End If

                Else

                    ' Other document types get only the PDF reminder and touch no electronic
                    ' invoice info.
                    Msg.Info("Si ricorda di eliminare anche l'eventuale file .Pdfgenerato automaticamente all'atto della creazione del documento in fase di vendita.", True, 0)

                End If

                'Reset Causali.
                AzzeraVarGestioneDocumenti()

                ' Headers are reloaded with an empty code filter after the reset. caricaCorpo then
                ' runs with whatever _codDocumento the reset left.
                caricaIntestazioni("")

                caricaCorpo()

            Else

                Msg.Err("Errore, DOCUMENTO NON ELIMINATO!", True, 0)

            End If

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

    ''' <summary>
    ''' Refills TABELLA with headers in the date range of _dtp_dal.._dtp_al for the current company,
    ''' type, customer filter and esercente, optionally narrowed by codiceDocumento.
    ''' </summary>
    Private Sub caricaIntestazioni(Optional ByVal codiceDocumento As String = "")

        Dim CNS As New SqlClient.SqlConnection

        TABELLA.Rows.Clear()

        Try

            CNS.ConnectionString = GestioneDB.CNS

            CNS.Open()

            'aggiungo i parametri alla SP e mando in esecuzione
            Dim pr(8) As SqlParameter

            ' The parameter list matches the one in _rbFiltriPagamenti_CheckedChanged except
            ' @filtroPagati, which is fixed at 0 here.
            pr(0) = GestioneDB.GetPar__IN("@codAzienda", _wrapperAzienda, SqlDbType.NChar, 16)
            pr(1) = GestioneDB.GetPar__IN("@da", _dtp_dal.Value, SqlDbType.SmallDateTime, 0)
            pr(2) = GestioneDB.GetPar__IN("@a", _dtp_al.Value, SqlDbType.SmallDateTime, 0)
            pr(3) = GestioneDB.GetPar__IN("@tipoDoc", _bnAttivo, SqlDbType.TinyInt, 0)
            pr(4) = GestioneDB.GetPar__IN("@codcliente", _codClienteForFiltro, SqlDbType.NChar, 16)
            pr(5) = GestioneDB.GetPar__IN("@lngClick", _lngClick, SqlDbType.Bit, 0)
            pr(6) = GestioneDB.GetPar__IN("@codDocumento", codiceDocumento, SqlDbType.NChar, 16)
            pr(7) = GestioneDB.GetPar__IN("@filtroPagati", 0, SqlDbType.TinyInt, 0)
            pr(8) = GestioneDB.GetPar__IN("@codEsercente", _EsercenteAttuale._codice, SqlDbType.NChar, 16)

            Dim STrans As SqlClient.SqlTransaction = Nothing
            GestioneDB.FillDataTableBySPInTransazione(CNS, STrans, "SP_NEWDOCUMENTI_SELECT_INTESTAZIONI_DOCUMENTI", pr, TABELLA)
            ' The DataSource is cleared and reassigned so the grid rebinds to the refilled table.
            _dgv_intestazioni.DataSource = Nothing : _dgv_intestazioni.DataSource = TABELLA

            Dim _cnt As DataGridViewColumn

            ' Sorting is switched off again after every rebind, across all columns.
            For Each _cnt In _dgv_intestazioni.Columns
                _cnt.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        Finally

            GestioneDB.KillConn(CNS)

        End Try

    End Sub

    ''' <summary>
    ''' Writes the payment state of _codDocumento, using the PAGATO cell of the header grid's
    ''' current row with today's date, the operator, the workstation and the company. The current
    ''' cell must be set, or reading its RowIndex throws.
    ''' </summary>
    Private Sub gestionePagamentiDocumenti()

        Dim CNS As New SqlClient.SqlConnection
        Dim cmd As SqlCommand = Nothing

        Try

            If IsNothing(CNS) Then

                CNS = New SqlClient.SqlConnection

            End If

            CNS.ConnectionString = GestioneDB.CNS

            CNS.Open()

            cmd = CNS.CreateCommand()

            With cmd

                .CommandText = "SP_NEW_DOCUMENTI_INSERT_PAGAMENTO"
                .CommandType = CommandType.StoredProcedure

                .Parameters.Clear()
                ' A CommandTimeout of 0 makes ADO.NET wait with no time limit.
                .CommandTimeout = 0

                OLD_FUNCTION.AddParameter(cmd, "@CODDOCUMENTO", ParameterDirection.Input, _codDocumento, SqlDbType.NChar, 16)
                ' The row comes from CurrentCell, not from the row last clicked, so both must
                ' point at the same document. CBool fails on a DBNull cell.
                OLD_FUNCTION.AddParameter(cmd, "@PAGATO", ParameterDirection.Input, CBool(_dgv_intestazioni("PAGATO", _dgv_intestazioni.CurrentCell.RowIndex).Value), SqlDbType.Bit, 0)
                ' The payment code is always the fixed value "NOSET". The date is Now.Date, so the
                ' time part is midnight.
                OLD_FUNCTION.AddParameter(cmd, "@CODPAGAMENTO", ParameterDirection.Input, "NOSET", SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@DATAPAGAMENTO", ParameterDirection.Input, Now.Date, SqlDbType.SmallDateTime, 0)
                OLD_FUNCTION.AddParameter(cmd, "@CODOPERATORE", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@CODPOSTAZIONE", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                OLD_FUNCTION.AddParameter(cmd, "@CODAZIENDA", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)
                .ExecuteNonQuery()

            End With

        Catch ex As Exception

            ' Unlike the other methods, this one passes errors to its caller instead of showing
            ' them. The Finally block still closes the connection.
            Throw ex

        Finally

            GestioneDB.KillConn(CNS)

        End Try


    End Sub

    ''' <summary>
    ''' Reloads the headers filtered by payment state, based on the name of the radio button that
    ''' raised the event. Checked is not tested, so the button being cleared also triggers a reload
    ''' with its own filter. A sender that is not a RadioButton fails in CType, and the Catch
    ''' reports it.
    ''' </summary>
    Private Sub _rbFiltriPagamenti_CheckedChanged(ByVal sender As System.Object, ByVal e As EventArgs)

        Dim CNS As New SqlClient.SqlConnection
        Dim filtroPagati As Byte

        Try

            ' The selection state is reset before the reload, so no stale document stays selected
            ' against the new list.
            AzzeraVarGestioneDocumenti()

            TABELLA.Rows.Clear()

            ' Only type 6 recolors the attestati button.
            If _bnAttivo = 6 Then

                _bn_attestati.BackColor = Color.Coral

            End If

            CNS.ConnectionString = GestioneDB.CNS

            CNS.Open()

            'aggiungo i parametri alla SP e mando in esecuzione
            Dim pr(8) As SqlParameter

            pr(0) = GestioneDB.GetPar__IN("@codAzienda", _wrapperAzienda, SqlDbType.NChar, 16)
            pr(1) = GestioneDB.GetPar__IN("@da", _dtp_dal.Value, SqlDbType.SmallDateTime, 0)
            pr(2) = GestioneDB.GetPar__IN("@a", _dtp_al.Value, SqlDbType.SmallDateTime, 0)
            pr(3) = GestioneDB.GetPar__IN("@tipoDoc", _bnAttivo, SqlDbType.TinyInt, 0)
            pr(4) = GestioneDB.GetPar__IN("@codcliente", _codClienteForFiltro, SqlDbType.NChar, 16)
            pr(5) = GestioneDB.GetPar__IN("@lngClick", _lngClick, SqlDbType.Bit, 0)

            ' The mapping is _rbNonPagati to 1 and _rbPagati to 2. Any other button name keeps 0,
            ' the same value caricaIntestazioni sends.
            filtroPagati = 0

            Select Case CType(sender, RadioButton).Name
                Case "_rbNonPagati"

                    filtroPagati = 1

                Case "_rbPagati"

                    filtroPagati = 2

            End Select

            pr(6) = GestioneDB.GetPar__IN("@codDocumento", String.Empty, SqlDbType.NChar, 16)
            pr(7) = GestioneDB.GetPar__IN("@filtroPagati", filtroPagati, SqlDbType.TinyInt, 0)
            pr(8) = GestioneDB.GetPar__IN("@codEsercente", _EsercenteAttuale._codice, SqlDbType.NChar, 16)

            Dim STrans As SqlClient.SqlTransaction = Nothing
            ' No DataSource rebind follows here. The grid shows the refilled TABELLA through its
            ' existing binding.
            GestioneDB.FillDataTableBySPInTransazione(CNS, STrans, "SP_NEWDOCUMENTI_SELECT_INTESTAZIONI_DOCUMENTI", pr, TABELLA)

            Dim _cnt As DataGridViewColumn

            For Each _cnt In _dgv_intestazioni.Columns
                _cnt.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        Finally

            GestioneDB.KillConn(CNS)

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the body grid columns from scratch in a fixed order. Each DataPropertyName must
    ''' match a TABELLACORPO column, or that column shows empty.
    ''' </summary>
    Private Sub formattaGrigliaCorpo()

        Try

            With Me._dgv_corpo

                .Columns.Clear()

                .DefaultCellStyle.BackColor = Color.GhostWhite
                .DefaultCellStyle.ForeColor = Color.Black
                .RowHeadersVisible = False

            End With

            ' The hidden UNIVOCO column keeps each line's key in the grid, so CellbeginEdit can
            ' read it.
            Dim colScomparso As New DataGridViewTextBoxColumn
            With colScomparso

                .Visible = False

                .HeaderText = "UNIVOCO"
                .DataPropertyName = "UNIVOCO"
                .Name = "UNIVOCO"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)

            End With

            'Codice Articolo
            Dim colCodice As New DataGridViewTextBoxColumn
            With colCodice

                .HeaderText = "Codice"
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = 80
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)

            End With

            Dim colProdotto As New DataGridViewTextBoxColumn
            With colProdotto

                .HeaderText = "Articolo"
                .DataPropertyName = "DENOMINAZIONE"
                .Name = "DENOMINAZIONE"
                .Width = 180
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)

            End With


            ' QTA, SCONTO and MAGGIORAZIONE are the only columns with ReadOnly False. All the
            ' others are read-only.
            Dim colquantita As New DataGridViewTextBoxColumn
            With colquantita

                .HeaderText = "Qta"
                .DataPropertyName = "QTA"
                .Name = "QTA"
                .Width = 40
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter


                .ReadOnly = False
                .ValueType = GetType(Decimal)

                ' The format shows up to nine decimals with no trailing zeros, so 2.500 displays
                ' as 2.5 and 3.000 as 3.
                .DefaultCellStyle.Format = "0.#########"
            End With


            Dim cpUnitario As New DataGridViewTextBoxColumn
            With cpUnitario

                .HeaderText = "Prz"
                .DataPropertyName = "PREZZOVENDITA"
                .Name = "PREZZOVENDITA"
                .Width = 40
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter


                .ReadOnly = True
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"

            End With


            Dim totaleRigaLordo As New DataGridViewTextBoxColumn
            With totaleRigaLordo

                .HeaderText = "Lordo"
                .DataPropertyName = "TOTLORDO"
                .Name = "TOTLORDO"
                .Width = 80
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter


                .ReadOnly = True
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With


            Dim totaleRigaNetto As New DataGridViewTextBoxColumn
            With totaleRigaNetto

                .HeaderText = "Netto"
                .DataPropertyName = "TOT"
                .Name = "TOT"
                .Width = 80
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter


                .ReadOnly = True
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"

            End With


            Dim sconto As New DataGridViewTextBoxColumn
            With sconto

                .HeaderText = "Sc."
                .DataPropertyName = "SCONTO"
                .Name = "SCONTO"
                .Width = 40
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter


                .ReadOnly = False
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"

            End With

            Dim maggiorazione As New DataGridViewTextBoxColumn
            With maggiorazione

                .HeaderText = "Mag."
                .DataPropertyName = "MAGGIORAZIONE"
                .Name = "MAGGIORAZIONE"
                .Width = 40
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

                .ReadOnly = False
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With


            ' The hidden Boolean column keeps each line's logical deletion flag in the grid
            ' without showing it.
            Dim eliminato_logico As New DataGridViewTextBoxColumn
            With eliminato_logico

                .Visible = False

                .HeaderText = "eliminato"
                .DataPropertyName = "ELIMINATO_LOGICO"
                .Name = "ELIMINATO_LOGICO"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.Boolean)

            End With

            ' The order of these Add calls sets the on-screen column order.
            _dgv_corpo.Columns.Add(colScomparso)
            _dgv_corpo.Columns.Add(colCodice)
            _dgv_corpo.Columns.Add(colProdotto)
            _dgv_corpo.Columns.Add(colquantita)
            _dgv_corpo.Columns.Add(cpUnitario)
            _dgv_corpo.Columns.Add(totaleRigaLordo)
            _dgv_corpo.Columns.Add(totaleRigaNetto)
            _dgv_corpo.Columns.Add(sconto)
            _dgv_corpo.Columns.Add(maggiorazione)
            _dgv_corpo.Columns.Add(eliminato_logico)

            Dim _cnt As DataGridViewColumn

            ' Sorting is disabled on every body column, as in the header grid.
            For Each _cnt In _dgv_corpo.Columns
                _cnt.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try


    End Sub

    ''' <summary>
    ''' Before an edit begins, stores the row's quantity, discount, surcharge, gross and net totals
    ''' and key in form fields for later handlers to compare against. Editing DENOMINAZIONE also
    ''' opens the lookup mini grid.
    ''' </summary>
    Private Sub CellbeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles _dgv_corpo.CellBeginEdit

        Try

            If _dgv_corpo.Columns(_dgv_corpo.CurrentCell.ColumnIndex).DataPropertyName = "DENOMINAZIONE" Then

                gestioneMiniGriglie(_dgv_corpo, _dgv_ListaXDescrizione)

            End If

            'Important to Remember.
            _qta = _dgv_corpo("QTA", e.RowIndex).Value
            ' A DBNull in any of these cells fails on conversion and is reported by the Catch.
            _sconto = _dgv_corpo("SCONTO", e.RowIndex).Value
            _maggiorazione = _dgv_corpo("MAGGIORAZIONE", e.RowIndex).Value

            _totaleRigaLordo = _dgv_corpo("TOTLORDO", e.RowIndex).Value
            _totaleRigaNetto = _dgv_corpo("TOT", e.RowIndex).Value

            ' UNIVOCO is read from the current cell's row, while the other values use e.RowIndex.
            _univoco = _dgv_corpo("UNIVOCO", _dgv_corpo.CurrentCell.RowIndex).Value

            ' The value is gross minus (net + discount - surcharge). For example, gross 100, net
            ' 85, discount 10 and surcharge 0 give 100 - 95 = 5, while gross 100, net 80 and
            ' discount 20 give 0.
            _variazioneSuTotaleVentilato = _totaleRigaLordo - (_totaleRigaNetto + _sconto - _maggiorazione)

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

#End Region

End Class
