' Sends, receives and deletes supplier orders and their rows on the orders form, and opens the
' actions, info and automatic-generation dialogs from it. Send and receive start the
' _bgw_spostaOrdine worker with 0 or 1 and then block in a modal progress form. The completion
' handler closes that form, acts on the flags _spedisciOk and _erroreInRicezione that spedisci and
' ricevi set, and resets the selection. Each database step opens its own connection on CNS and
' runs one stored procedure through EseguiSPInTransazione, some reading a bit output parameter as
' the outcome. Row deletion has two phases: double-clicks mark rows in ELIMINATO_LOGICO, and a
' button deletes the marked ones.
Imports System.Data.SqlClient

Partial Public Class A190_New_Ordini
    Inherits System.Windows.Forms.Form

#Region "SPEDISCI - RICEVI ORDINE"

    ''' <summary>
    ''' Runs on the UI thread when the worker ends, and closing the progress dialog here is what
    ''' lets the button handler's ShowDialog return. A worker error is rethrown as a new exception
    ''' so the catch reports it. On every path the Finally hides the sale checkbox and resets both
    ''' outcome flags to False, so the next send or receive starts clean.
    ''' </summary>
    Private Sub _bgw_spostaOrdine_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles _bgw_spostaOrdine.RunWorkerCompleted
        Try
            If e.Error IsNot Nothing Then
                Throw New Exception()
            Else
                'chiudiamo la progressbar
                ' closed with a result: Mono re-enables the dialog's owners only when its close goes through with one
                _progressBarForm.DialogResult = DialogResult.OK
                _progressBarForm.Hide()

                ' _spedisciOk is True only when spedisci got through its stored procedure, so mail
                ' and export follow a successful send only.
                If _spedisciOk Then

                    ''SE SONO QUI IMPOSTAZIONI DEL FORNITORE SETTATE SU INVIO VIA MAIL, INVIAMO MAIL
                    If _VG_NEW_ORDINI_INVIO_MAIL Then
                        InvioMail()
                    End If

                    'chiediamo se generare il pdf e l'excel dell'ordine
                    exportOrdini()

                End If

                ''se c'č messo il segno di spunta sulla generazione del documento allora a seguito della ricezione del documento verrā proposta la generazione in automatico della vendita
                If _chkGeneraVendita.Checked = True AndAlso _spedisciOk = False AndAlso _erroreInRicezione = False Then

                    ' Runs when no send succeeded, ricevi reported no error and the sale checkbox
                    ' is ticked. The sale form is reopened for the same order each time the
                    ' operator answers yes, so one order can yield several documents.
                    Dim continua As Boolean = True
                    While continua
                        Using frmVendita As New A201_New_Ordini_ScaricoProdotti(_chiamante, Nothing,
                                                                                Nothing, Nothing,
                                                                                _codOrdine, _decimaliQta)
                            frmVendita.ShowDialog()
                        End Using
                        continua = Msg.Question("Si desidera generare un nuovo Documento con l'ordine selezionato?")
                    End While
                End If

                ' Clears the selection (supplier back to TUTTI, type and number 0, empty order
                ' code) before refilling the grids. Deletion, the actions dialog and date changes
                ' use the same reset.
                _codOrdine = ""
                _codFornitore = "TUTTI"
                _tipoOrdine = 0
                _numeroOrdine = 0
                riempiGrigliaFornitori()
                riempiGrigliaTipoOrdine()
                riempiGrigliaNumeroOrdine()
                riempiGrigliaRigheOrdine()
                _bn_ImportExport.Visible = False
                ' disposed once the sale's dialogs are over: its modal loop, still running, ends on the
                ' quit that Mono posts at the disposal, which a dialog opened after would take instead
                _progressBarForm.Dispose()
                _progressBarForm = Nothing
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot))
        Finally
            _chkGeneraVendita.Checked = False
            _chkGeneraVendita.Visible = False
            _lblGeneraVendita.Visible = False

            _erroreInRicezione = False
            _spedisciOk = False
        End Try
    End Sub

    ''' <summary>
    ''' Opens the progress form modally over this form with param passed as given (a Boolean and the
    ''' caption text). The call blocks until the completion handler closes the form. Any exception
    ''' while creating or showing it is swallowed.
    ''' </summary>
    Private Sub lanciaBarraProgresso(param As Object)
        Try
            _progressBarForm = New A197_New_Ordini_ProgressBar(Me, Nothing, Nothing, Nothing, param)
            _progressBarForm.ShowDialog(Me)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub _bn_spedisci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bn_spedisci.Click
        Try
            If _codOrdine = String.Empty Then
                Msg.Info("Selezionare Prima l'Ordine nel riquadro a Sinistra!")
                Exit Sub
            End If

            ' The worker starts before the modal form is shown because ShowDialog blocks. Argument
            ' 0 marks a send; the receive button passes 1.
            _bgw_spostaOrdine.RunWorkerAsync(0)

            Dim param() As Object = {False, " ...Spedizione Ordine..."}
            lanciaBarraProgresso(param)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot))
        End Try
    End Sub

    ''' <summary>
    ''' Runs SP_NEW_ORDINI_SPEDIZIONE_ORDINE for the selected order code (NChar 16). _spedisciOk is
    ''' set only after the procedure returns, so any exception leaves it False and the completion
    ''' handler skips mail and export. KillConn releases the connection on both paths.
    ''' </summary>
    Private Sub spedisci()

        Dim conn As New SqlConnection
        Try
            conn.ConnectionString = CNS
            conn.Open()
            Dim p(0) As SqlParameter
            p(0) = GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            EseguiSPInTransazione(conn, Nothing, "SP_NEW_ORDINI_SPEDIZIONE_ORDINE", p)
            _spedisciOk = True
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot))
        Finally
            KillConn(conn)
        End Try

    End Sub

    Private Sub _bn_ricevi_Click(sender As Object, e As EventArgs) Handles _bn_ricevi.Click

        Try

            Dim dataEvasione As String = String.Empty

            'primo controllo prima di iniziare ricezione verificare che l'ordine no sia stato evaso da un'altra postazione
            If checkOrdineEvaso(dataEvasione) Then
                Msg.Info("Ordine già evaso da un'altra postazione in data " & dataEvasione & ", riaggiornare la schermata per visualizzare la situazione attuale.")
                Exit Sub
            End If


            'verifica se č on demand e se č stata inserita la causale: 
            'in questo modo impediamo di lanciare la procedura di ricezione senza che sia stata inserita la causale perchč sarebbe stata comunque richiesta con risultato negativo 
            If Libreria_Impostazioni._VG_CAUSALI_ON_DEMAND.ToUpper = "SI" AndAlso _codCausale.Trim = String.Empty Then
                Msg.Info("Inserire la Causale per il Documento.")
                Exit Sub
            End If

            _bgw_spostaOrdine.RunWorkerAsync(1)

            Dim param() As Object = {False, " ...Ricezione Ordine..."}
            lanciaBarraProgresso(param)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot))
        End Try

    End Sub

    ''' <summary>
    ''' Receives the selected order through SP_NEW_ORDINI_RICEZIONE_ORDINE, passing the operator,
    ''' the export mode and the causale. On failure it sets _erroreInRicezione, which stops the
    ''' completion handler from proposing the sale.
    ''' </summary>
    Private Sub ricevi()

        Dim conn As New SqlConnection
        Try

            'controlliamo se presente impostazione automatica di export degli ordini in formato XLSX
            '0 non č settato nessunofalato esportazione ne xlsx ne xml
            '1 č settata la generazione di file xlsx (adhoc che fa export assieme allXML)
            '2 č settata la gernazione di file xml e xlsx per i corrispettivi

            Dim exp As Byte = 0
            ' Both settings SI give 3, corrispettivi alone gives 2, the ad hoc order export alone
            ' gives 1, and neither leaves 0. For example, _VG_ADHOC_EXP_ORDINI = "si" with
            ' _VG_EXP_CORRISPETTIVI = "No" yields 1, since both are compared upper-cased.
            If _VG_ADHOC_EXP_ORDINI.ToUpper = "SI" AndAlso _VG_EXP_CORRISPETTIVI.ToUpper = "SI" Then
                exp = 3
            ElseIf _VG_EXP_CORRISPETTIVI.ToUpper = "SI" Then
                exp = 2
            ElseIf _VG_ADHOC_EXP_ORDINI.ToUpper = "SI" Then
                exp = 1
            End If

            conn.ConnectionString = CNS
            conn.Open()
            Dim p(3) As SqlParameter
            p(0) = GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            p(1) = GetPar__IN("@codoperatore", Operatore._codice, SqlDbType.NChar, 16)
            p(2) = GetPar__IN("@exp", exp, SqlDbType.TinyInt, 0)
            p(3) = GetPar__IN("@CODCAUSALE", _codCausale, SqlDbType.NChar, 16)
            EseguiSPInTransazione(conn, Nothing, "SP_NEW_ORDINI_RICEZIONE_ORDINE", p)
            'fine - ricevi ordine
        Catch ex As Exception
            _erroreInRicezione = True
            Msg.Err(TraceErr(ex, _VG_errRoot))
        Finally
            KillConn(conn)
        End Try
    End Sub

    Private Function checkOrdineEvaso(ByRef dataEvasione As String) As Boolean

        Try
            Dim p(2) As SqlParameter
            Using c As New SqlClient.SqlConnection(CNS)
                c.Open()
                p(0) = GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
                p(1) = GetPar_OUT("@result", False, SqlDbType.Bit)
                p(2) = GetPar_OUT("@dataEvasione", String.Empty, SqlDbType.NVarChar, 50)
                EseguiSPInTransazione(c, Nothing, "SP_NEW_ORDINI_CHECK_ORDINE_EVASO", p)
            End Using

            If CBool(p(1).Value) Then
                dataEvasione = CStr(p(2).Value)
                Return True
            End If

            Return False

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot))
            Return False
        End Try

    End Function

#End Region

#Region "ELIMINA ORDINE e ELIMINA RIGHE ORDINE"

    ''' <summary>
    ''' After confirmation, deletes the whole order. On success it clears the selection, refills
    ''' every grid, drops the grid selections and sets the supplier header back to LemonChiffon.
    ''' </summary>
    Private Sub _bn_EliminaOrdine_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bn_EliminaOrdine.Click
        Try
            If Msg.Question("Eliminare l'Ordine Selezionato?") Then
                'elimina ordine
                If Not eliminaOrdine() Then
                    ' Shown both when the procedure reports @esito false and when eliminaOrdine
                    ' hit an exception, since that path also yields False.
                    Msg.Info("ORDINE NON ELIMINATO, SELEZIONARE L'ORDINE!")
                Else
                    _codFornitore = "TUTTI"
                    _tipoOrdine = 0
                    _codOrdine = ""
                    _numeroOrdine = 0
                    riempiGrigliaFornitori()
                    riempiGrigliaTipoOrdine()
                    riempiGrigliaNumeroOrdine()
                    riempiGrigliaRigheOrdine()
                    _dgv_numero.ClearSelection()
                    _dgv_fornitori.ClearSelection()
                    _dgv_fornitori.ColumnHeadersDefaultCellStyle.BackColor = Color.LemonChiffon

                    _bn_ImportExport.Visible = False
                End If
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot))
        End Try
    End Sub

    Private Function eliminaOrdine() As Boolean

        Dim conn As New SqlConnection
        Try
            conn.ConnectionString = CNS
            conn.Open()
            Dim p(1) As SqlParameter
            p(0) = GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            p(1) = GetPar_OUT("@esito", False, SqlDbType.Bit)
            EseguiSPInTransazione(conn, Nothing, "SP_NEW_ORDINI_DELETE_ORDINE", p)
            Return CBool(p(1).Value)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot))
        Finally
            KillConn(conn)
        End Try
    End Function

    ''' <summary>
    ''' Toggles a row's pending-delete mark, shared by both row grids. ELIMINATO_LOGICO flags the
    ''' row, its colour switches between Silver and White, and _txt_totalRowForDelete counts the
    ''' marks. Nothing is deleted here; _bn_eliminaRigheOrdine_Click deletes the marked rows.
    ''' </summary>
    Private Sub _dgv_righe_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _dgv_righeMAXI.MouseDoubleClick, _dgv_righe.MouseDoubleClick
        Dim _dgv As DataGridView = Nothing
        Try
            _dgv = CType(sender, DataGridView)
            Dim _hti As DataGridView.HitTestInfo = _dgv.HitTest(e.X, e.Y)

            'Colorazione e disabilitazione righe ordine quando l'ordine č spedito. 
            If _hti.RowIndex = -1 Or _editRigaCorpoOrdine Then
                Exit Sub
            End If

            ' Only the Denominazione column toggles the mark. The check reads the current cell's
            ' column, not the hit-test column.
            If _dgv.Columns(_dgv.CurrentCell.ColumnIndex).DataPropertyName <> "descrizione" Then
                Exit Sub
            End If

            If _hti.Type = DataGridViewHitTestType.Cell Then

                If CBool(_dgv.Rows(_hti.RowIndex).Cells("ELIMINATO_LOGICO").Value) Then
                    coloraRigheGriglia(_dgv, Color.White, _hti.RowIndex)
                    _dgv.Rows(_hti.RowIndex).Cells("ELIMINATO_LOGICO").Value = False

                    ' The counter is kept as text and converted on each change; for example "3"
                    ' becomes 2. When it reaches "0", its RosyBrown highlight goes back to White.
                    _txt_totalRowForDelete.Text = CInt(_txt_totalRowForDelete.Text) - 1
                    If _txt_totalRowForDelete.Text = "0" Then
                        _txt_totalRowForDelete.BackColor = Color.White
                    End If
                Else
                    coloraRigheGriglia(_dgv, Color.Silver, _hti.RowIndex)
                    _dgv.Rows(_hti.RowIndex).Cells("ELIMINATO_LOGICO").Value = True

                    _txt_totalRowForDelete.BackColor = Color.RosyBrown
                    _txt_totalRowForDelete.Text = CInt(_txt_totalRowForDelete.Text) + 1

                    'serve per mettere il focus sulla riga successiva cosģ da sfilare la griglia e poi con _txt_totalRowForDelete impedisce di far spostare la griglia
                    If _dgv.Rows.Count = 1 Then
                        Exit Sub
                    ElseIf _dgv.Rows.Count - 1 = _hti.RowIndex Then
                        _nextRigaForFocusBeforeDelete = _dgv.Rows(_hti.RowIndex - 1).Cells("ID").Value
                    Else
                        _nextRigaForFocusBeforeDelete = _dgv.Rows(_hti.RowIndex + 1).Cells("ID").Value
                    End If

                End If

            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot))
        Finally
            If Not IsNothing(_dgv) Then
                _dgv = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the rows flagged ELIMINATO_LOGICO in whichever grid is visible, one procedure call
    ''' each, and stops at the first failure; rows deleted before that stay deleted. Afterwards the
    ''' rows are reloaded, focus goes to the remembered neighbour, and its ID is reset to -1.
    ''' </summary>
    Private Sub _bn_eliminaRigheOrdine_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bn_eliminaRigheOrdine.Click
        Try
            If Msg.Question("Eliminare le righe Selezionate ?") Then

                Dim countErased As Int32 = 0
                If _dgv_righeMAXI.Visible Then
                    For Each riga As DataGridViewRow In _dgv_righeMAXI.Rows
                        If CBool(_dgv_righeMAXI.Rows(riga.Index).Cells("ELIMINATO_LOGICO").Value) Then
                            If Not eliminaRigaOrdine(_dgv_righeMAXI.Rows(riga.Index).Cells("id").Value) Then
                                Msg.Err("Operazione di Eliminazione Interrotta, Errore su eliminazione Riga con denominazione: " & CStr(_dgv_righeMAXI.Rows(riga.Index).Cells("descrizione").Value).Trim())
                                Exit For
                            Else
                                countErased += 1
                            End If
                        End If
                    Next
                Else
                    For Each riga As DataGridViewRow In _dgv_righe.Rows
                        If CBool(_dgv_righe.Rows(riga.Index).Cells("ELIMINATO_LOGICO").Value) Then
                            If Not eliminaRigaOrdine(_dgv_righe.Rows(riga.Index).Cells("id").Value) Then
                                Msg.Err("Operazione di Eliminazione Interrotta, Errore su eliminazione Riga con denominazione: " & CStr(_dgv_righe.Rows(riga.Index).Cells("descrizione").Value).Trim())
                                Exit For
                            Else
                                countErased += 1
                            End If
                        End If
                    Next
                End If

                riempiGrigliaRigheOrdine()
                findProdottoInGriglia(_nextRigaForFocusBeforeDelete)
                _nextRigaForFocusBeforeDelete = -1

                ' A single deletion shows no message. Zero explains how to mark rows, and two or
                ' more show the count.
                If countErased = 0 Then
                    Msg.Info("Nessuna riga Eliminata. Selezionare le righe da eliminare facendo Doppio Click sulla colonna Denominazione!")
                ElseIf countErased > 1 Then
                    Msg.Info("Eliminate " & countErased & " righe.")
                End If

            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot))
        End Try
    End Sub

    Private Function eliminaRigaOrdine(ByVal idriga As Long) As Boolean

        Dim conn As New SqlConnection
        Try
            conn.ConnectionString = CNS
            conn.Open()
            Dim p(1) As SqlParameter
            p(0) = GetPar__IN("@idriga", idriga, SqlDbType.BigInt, 0)
            p(1) = GetPar_OUT("@esito", False, SqlDbType.Bit)
            EseguiSPInTransazione(conn, Nothing, "SP_NEW_ORDINI_DELETE_RIGA_ORDINE", p)
            Return CBool(p(1).Value)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot))
        Finally
            KillConn(conn)
        End Try
    End Function

    ''' <summary>
    ''' Removes every row of the selected order but keeps the order itself, so automatic generation
    ''' starts from an empty order. Errors are only reported, so the caller cannot tell whether rows
    ''' remain.
    ''' </summary>
    Private Sub eliminaRigheOrdine()

        Dim conn As New SqlConnection
        Try
            conn.ConnectionString = CNS
            conn.Open()
            Dim p(0) As SqlParameter
            p(0) = GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            EseguiSPInTransazione(conn, Nothing, "SP_NEW_ORDINI_DELETE_ONLY_ROWS", p)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot))
        Finally
            KillConn(conn)
        End Try
    End Sub

#End Region

#Region "SCROLLBAR CONTROL"

    ''' <summary>
    ''' Opens the order-operations dialog for the current order. When it closes, the handler reloads
    ''' the general settings and rebuilds every grid, the products layout and the order-grid layout
    ''' from a cleared selection.
    ''' </summary>
    Private Sub _bn_azioniSuOrdini_Click(sender As Object, e As EventArgs) Handles _bn_azioniSuOrdini.Click
        Try
            abilitaControlli()
            _bn_ImportExport.Visible = False
            OperazioneSuOrdini = New A191_New_Ordini_Operazioni(Me, Nothing, Nothing, Nothing, _codOrdine, _tipoOrdine, _numeroOrdine)
            OperazioneSuOrdini.ShowDialog(Me)

            If Not IsNothing(OperazioneSuOrdini) Then
                OperazioneSuOrdini.Dispose()
            End If

            'Non deve attivarsi la pianificazione migliorata, che invece č attiva.!
            selectImpostazioniGenerali()

            _codFornitore = "TUTTI"
            _tipoOrdine = 0
            _codOrdine = ""
            _numeroOrdine = 0
            riempiGrigliaFornitori()
            riempiGrigliaTipoOrdine()
            riempiGrigliaNumeroOrdine()
            riempiGrigliaRigheOrdine()
            riempiGrigliaClienti()
            riempiGrigliaUnita()
            impostaLayoutGrigliaProdotti()
            _dgv_unita.Visible = False
            _dgv_clienti.Visible = False

            'Richiamiamo la procedura per cambiare il layout della griglia degli ordini
            setImpostazionivarie()

            _dgv_numero.ClearSelection()
            _dgv_fornitori.ClearSelection()
            _dgv_fornitori.ColumnHeadersDefaultCellStyle.BackColor = Color.LemonChiffon
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot))
        Finally
            ' Cleared in Finally so no reference to the dialog survives, even when an exception
            ' skipped the Dispose.
            OperazioneSuOrdini = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Opens the info dialog only when an order and a type are selected and the visible row grid
    ''' has rows. Afterwards it reloads the rows and copies the dialog's causale into _codCausale,
    ''' which the receive check and ricevi read.
    ''' </summary>
    Private Sub _bn_info_Click(sender As Object, e As EventArgs) Handles _bn_info.Click
        Try
            abilitaControlli()

            If _dgv_righeMAXI.Visible = True Then
                If _codOrdine = "" Or _tipoOrdine = 0 Or _dgv_righeMAXI.RowCount = 0 Then
                    Exit Sub
                End If
            Else
                If _codOrdine = "" Or _tipoOrdine = 0 Or _dgv_righe.RowCount = 0 Then
                    Exit Sub
                End If
            End If

            InfoOrdini = New A192_New_Ordini_Info_Ordini(Me, Nothing, Nothing, Nothing, _codOrdine, _tipoOrdine, _numeroOrdine, _codFornitore, _VisibleKG, _Visibleconf, _cartellaPDF)

            InfoOrdini.ShowDialog(Me)
            _dgv_unita.Visible = False
            _dgv_clienti.Visible = False

            'aggiorniamo la griglia delle righe in caso di modifche fatte sulla info dell'ordine
            riempiGrigliaRigheOrdine()

            'p.e. se č stata cambiata la causale
            _codCausale = InfoOrdini.causaliOnDemand

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot))
        Finally
            ' Disposed in Finally, so this also happens when reading values back from the dialog
            ' threw.
            If Not IsNothing(InfoOrdini) Then
                InfoOrdini.Dispose()
            End If

            InfoOrdini = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Changing the start date clears the selection and refills the grids from suppliers down to
    ''' rows. Unlike the _dtp_al handler, this one carries no Handles clause.
    ''' </summary>
    Private Sub _dtpDal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            _codFornitore = "TUTTI"
            _tipoOrdine = 0
            _codOrdine = ""
            _numeroOrdine = 0
            riempiGrigliaFornitori()
            riempiGrigliaTipoOrdine()
            riempiGrigliaNumeroOrdine()
            riempiGrigliaRigheOrdine()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot))
        End Try
    End Sub

    ''' <summary>
    ''' Same reset as for the start date, applied when the end date changes.
    ''' </summary>
    Private Sub _dtp_al_ValueChanged(sender As Object, e As EventArgs) Handles _dtp_al.ValueChanged
        Try
            _codFornitore = "TUTTI"
            _tipoOrdine = 0
            _codOrdine = ""
            _numeroOrdine = 0
            riempiGrigliaFornitori()
            riempiGrigliaTipoOrdine()
            riempiGrigliaNumeroOrdine()
            riempiGrigliaRigheOrdine()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot))
        End Try
    End Sub

#End Region

#Region "GENERAZIONE ORDINE AUTOMATICA"

    ''' <summary>
    ''' Needs a selected order and type. Existing rows in the visible grid are deleted, after
    ''' confirmation, before the generation dialog opens; declining leaves the order untouched and
    ''' opens nothing.
    ''' </summary>
    Private Sub _bnGenera_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnGenera.Click
        Try
            If _codOrdine = "" Or _tipoOrdine = 0 Then Exit Sub

            If _dgv_righeMAXI.Visible = True Then

                If _dgv_righeMAXI.RowCount > 0 Then
                    If Not Msg.Question("Le Righe presenti nell'ordine verrano Eliminate, Continuare?") Then Exit Sub
                    eliminaRigheOrdine()
                    riempiGrigliaRigheOrdine()
                End If

            Else

                If _dgv_righe.RowCount > 0 Then
                    If Not Msg.Question("Le Righe presenti nell'ordine verrano Eliminate, Continuare?") Then Exit Sub
                    eliminaRigheOrdine()
                    riempiGrigliaRigheOrdine()
                End If

            End If

            ' The dialog receives the order, the supplier and the sales-statistics, price-decimal
            ' and percentage-increase settings held by this form.
            frmOrdineAutomatico = New A195_New_Ordini_GenerazioneAutomatica(Me, Nothing, Nothing, Nothing, _
                                                                            _codOrdine, _codFornitore, _ggVenditaStatistica, _
                                                                            _decimaliPrz, _tipoGgVenditaStatistica, _aumentoOrdinePerc, _codFornitoreOnlyNumeric)

            frmOrdineAutomatico.ShowDialog(Me)

            ' After the dialog closes, an operator abort goes to eliminaRigheOrdineForAbort;
            ' otherwise segnalaEventualiErroriGenerazione reports any generation errors. The rows
            ' are reloaded in both cases.
            If frmOrdineAutomatico._abortfromOperatore Then
                eliminaRigheOrdineForAbort()
            Else
                segnalaEventualiErroriGenerazione()
            End If

            If Not IsNothing(frmOrdineAutomatico) Then
                frmOrdineAutomatico.Dispose()
            End If

            riempiGrigliaRigheOrdine()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot))
        Finally
            frmOrdineAutomatico = Nothing
        End Try
    End Sub

#End Region

End Class
