' Manages, for the station in _codicePostazione, which product categories send order tickets to
' which device port, whether each one is dedicated, and which numbered group each category takes
' on a new ticket. Every database action opens its own connection, calls a stored procedure and
' releases the connection in Finally through KillConn. After a change, the handlers reload the
' register, prospect, secondary-information, pre-bill and order category grids, always in that
' order. Reloading the order grid always ends by rebuilding the group list and the array
' _matriceCategoriaGruppoComanda. Several handlers read _lsvRegCassa.SelectedItems(0), so a port
' must be selected while _inAggiornamento is true, or the call throws into the Catch before
' anything is written.
Imports System.Data.SqlClient

Partial Public Class A080_DispositiviStampa
    Inherits System.Windows.Forms.Form

#Region " Campi "

#End Region


#Region " Gestione lista categorie comande "
    ''' <summary>
    ''' Rebuilds _dgvCategorieComande from the station's rows and then refreshes the group list.
    ''' Each row fills six cells in this order: category code, name, register, port, dedicated flag
    ''' and a presence marker. The click handler relies on that order when it reads cells by name
    ''' and by column index.
    ''' </summary>
    Private Sub CaricaListaRiepilogoCategorieComandeDGV(ByVal codpostazione As String, Optional ByVal restorePosition As Boolean = False)
        Try
            'Carichiamo la tabella che contiene le categorie associate ai dispositivi per le comande
            Dim dbtable As DataTable = DB_REGISTRATORI_SELECT_CATEGORIE_COMANDE(codpostazione)

            ' A value of -1 means there is no position to restore. The position is read before
            ' Clear, because clearing the rows resets the scroll.
            Dim selectedRowIndex As Integer = -1
            If restorePosition Then selectedRowIndex = _dgvCategorieComande.FirstDisplayedScrollingRowIndex
            _dgvCategorieComande.Rows.Clear()
            ' The select helper creates its table before it opens the connection and returns that
            ' table even after an error. A failed query therefore gives an empty grid after the
            ' error message.
            If Not IsNothing(dbtable) Then
                Dim dataRows() As DataRow = dbtable.Select
                If dataRows.Length > 0 Then
                    Dim row As DataRow = Nothing
                    For Each row In dataRows
                        Dim codiceCategoria As String = row.Item("CODCATEGORIA").ToString
                        Dim denominazione As String = row.Item("DENOMINAZIONE").ToString
                        Dim registratoreAssociato As String = row.Item("REGISTRATORE").ToString
                        Dim porta As String = row.Item("PORTA").ToString
                        ' DEDICATA goes through ToString and CBool, so the column must hold text
                        ' that CBool accepts, such as True/False or numeric text like 1/0.
                        Dim dedicata As Boolean = CBool(row.Item("DEDICATA").ToString)
                        ' Column 5 shows "X" whenever PORTA is non-blank after trimming. For
                        ' example, "COM1" gives "X", while "" or "   " gives an empty cell.
                        Dim registratoreSelezionatoPresente As String = CStr(IIf(row.Item("PORTA").ToString.Trim = "", "", "X"))
                        _dgvCategorieComande.Rows.Add(New Object() {codiceCategoria, denominazione, registratoreAssociato, porta, dedicata, registratoreSelezionatoPresente})
                    Next
                End If
            End If
            'Ripristiniamo la posizione
            If restorePosition And selectedRowIndex > -1 Then _dgvCategorieComande.FirstDisplayedScrollingRowIndex = selectedRowIndex

            'gestione associazione codice-gruppo stampa su nuova comanda
            AggiornaAssociazioneCategorieGruppiComande(codpostazione)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Assigns every currently unassigned category to the port selected in _lsvRegCassa. The
    ''' connection is opened even when _inAggiornamento is false, but nothing is executed in that
    ''' case.
    ''' </summary>
    Private Sub _btnAggiungiATutteCategorieLibereComande_Click(sender As Object, e As EventArgs) Handles _btnAggiungiATutteCategorieLibereComande.Click
        Dim CNS As New SqlClient.SqlConnection
        Dim CMD As SqlClient.SqlCommand = Nothing

        Try
            If IsNothing(CNS) Then CNS = New SqlConnection
            CNS.ConnectionString = GestioneDB.CNS
            CNS.Open()

            If _inAggiornamento Then
                'associazione di tutte le categorie libere alla porta selezionata
                CMD = CNS.CreateCommand
                With CMD
                    .CommandText = "SP_REGISTRATORI_INSERT_CATEGORIE_COMANDE_ALL_FREE"
                    .CommandType = CommandType.StoredProcedure
                End With
                AddParameter(CMD, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                ' If no port is selected, SelectedItems(0) throws here, before ExecuteNonQuery, so
                ' the database is left unchanged.
                AddParameter(CMD, "@nomeporta", ParameterDirection.Input, _lsvRegCassa.SelectedItems(0).Text, SqlDbType.NVarChar, 50)
                CMD.ExecuteNonQuery()

                'ricarichiamo la lista delle categorie comande
                CaricaListaRiepilogoCategorieRegistratori(_codicePostazione, False)
                CaricaListaRiepilogoCategorieProspetti(_codicePostazione, False)
                CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione, False)
                CaricaListaRiepilogoCategoriePreconti(_codicePostazione, False)
                CaricaListaRiepilogoCategorieComandeDGV(_codicePostazione)
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(CNS)
        End Try
    End Sub

    ''' <summary>
    ''' Removes every order-category association for the station. Unlike the bulk add, this handler
    ''' does not check _inAggiornamento.
    ''' </summary>
    Private Sub _btnRimuoviTutteCategorieComande_Click(sender As Object, e As EventArgs) Handles _btnRimuoviTutteCategorieComande.Click
        Dim CNS As New SqlClient.SqlConnection
        Dim CMD As SqlClient.SqlCommand = Nothing

        Try
            If IsNothing(CNS) Then CNS = New SqlConnection
            CNS.ConnectionString = GestioneDB.CNS
            CNS.Open()

            CMD = CNS.CreateCommand
            With CMD
                .CommandText = "SP_REGISTRATORI_DELETE_CATEGORIE_COMANDE_ALL"
                .CommandType = CommandType.StoredProcedure
            End With
            AddParameter(CMD, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
            CMD.ExecuteNonQuery()

            'ricarichiamo la lista delle categorie comande
            CaricaListaRiepilogoCategorieRegistratori(_codicePostazione, False)
            CaricaListaRiepilogoCategorieProspetti(_codicePostazione, False)
            CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione, False)
            CaricaListaRiepilogoCategoriePreconti(_codicePostazione, False)
            CaricaListaRiepilogoCategorieComandeDGV(_codicePostazione)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(CNS)
        End Try
    End Sub

    ''' <summary>
    ''' Handles both single clicks and double clicks on a cell. The column clicked decides whether
    ''' to toggle the association, toggle the dedicated flag or delete the row's association.
    ''' </summary>
    Private Sub _dgvCategorieComande_CellMouseClickDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgvCategorieComande.CellMouseDoubleClick, _dgvCategorieComande.CellMouseClick
        Try
            ' A RowIndex of -1 is the column header row, which holds no category.
            If e.RowIndex < 0 Then Exit Sub
            ' Column0 holds the category code and Column3 holds the port, matching the cell order
            ' written by the loader.
            Dim codiceCategoria As String = _dgvCategorieComande.Rows(e.RowIndex).Cells("Column0").Value.ToString
            Dim registratoreCategoria As String = _dgvCategorieComande.Rows(e.RowIndex).Cells("Column3").Value.ToString
            Select Case e.ColumnIndex
                ' Clicking the name, register or port column toggles the association. If the row's
                ' port differs from the selected port (a blank port counts as different), the
                ' category is assigned to the selected port. If it matches, the association is
                ' removed.
                Case 1, 2, 3
                    If _inAggiornamento Then
                        If registratoreCategoria <> _lsvRegCassa.SelectedItems(0).Text Then
                            'Associa la categoria alla porta selezionata
                            DB_REGISTRATORI_INSERT_CATEGORIE_COMANDE(codiceCategoria)
                        Else
                            'Rimuove la categoria se era associata alla porta selezionata
                            DB_REGISTRATORI_DELETE_CATEGORIE_COMANDE(registratoreCategoria, codiceCategoria)
                        End If
                    Else
                        ' Outside update mode there is no selected port to compare against, so a
                        ' click only removes the row's existing association.
                        DB_REGISTRATORI_DELETE_CATEGORIE_COMANDE(registratoreCategoria, codiceCategoria)
                    End If
                Case 4
                    'Categoria DEDICATA/not DEDICATA
                    If registratoreCategoria.Trim <> "" And codiceCategoria.Trim <> "" Then
                        DB_REGISTRATORI_SHIFT_DEDICATA_CATEGORIE_COMANDE(registratoreCategoria, codiceCategoria)
                    End If
                ' Clicking the presence-marker column removes the association, using the row's own
                ' port.
                Case 5
                    'Categoria cancellata
                    DB_REGISTRATORI_DELETE_CATEGORIE_COMANDE(registratoreCategoria, codiceCategoria)
            End Select
            ' Every grid is reloaded with its scroll position restored, so the user keeps their
            ' place after a single-row change.
            CaricaListaRiepilogoCategorieRegistratori(_codicePostazione, True)
            CaricaListaRiepilogoCategorieProspetti(_codicePostazione, True)
            CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione, True)
            CaricaListaRiepilogoCategoriePreconti(_codicePostazione, True)
            CaricaListaRiepilogoCategorieComandeDGV(_codicePostazione, True)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Returns one row per category for the station. The named table is created up front so that
    ''' callers never receive Nothing.
    ''' </summary>
    Private Function DB_REGISTRATORI_SELECT_CATEGORIE_COMANDE(ByVal codpostazione As String) As DataTable
        Dim _DTB As DataTable = New DataTable("RESULTS")
        Dim CNS As New SqlClient.SqlConnection
        Try
            CNS.ConnectionString = GestioneDB.CNS
            CNS.Open()

            Dim PARS(0) As SqlParameter
            PARS(0) = GetPar__IN("@CODPOSTAZIONE", codpostazione, SqlDbType.NChar, 10)

            FillDataTableBySPInTransazione(CNS, Nothing, "SP_REGISTRATORI_SELECT_CATEGORIE_COMANDE", PARS, _DTB)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(CNS)
        End Try
        Return _DTB
    End Function

    ''' <summary>
    ''' Assigns one category to the port currently selected in _lsvRegCassa. The delete and shift
    ''' helpers instead take the port as an argument.
    ''' </summary>
    Private Sub DB_REGISTRATORI_INSERT_CATEGORIE_COMANDE(ByVal categoriaSelezionata As String)
        Dim CNS As New SqlClient.SqlConnection

        Try
            CNS.ConnectionString = GestioneDB.CNS
            CNS.Open()

            Dim pars(2) As SqlParameter
            'parametri di ingresso
            pars(0) = GetPar__IN("@codpostazione", _codicePostazione, SqlDbType.NChar, 10)
            pars(1) = GetPar__IN("@nomeporta", _lsvRegCassa.SelectedItems(0).Text, SqlDbType.NVarChar, 50)
            pars(2) = GetPar__IN("@codcategoria", categoriaSelezionata, SqlDbType.NChar, 16)

            EseguiSPInTransazione(CNS, Nothing, "SP_REGISTRATORI_INSERT_CATEGORIE_COMANDE", pars, 0)

        Catch ex As Exception
            ' Errors are shown here and not rethrown. The calling click handler therefore still
            ' reloads the grids, which then show the actual database state.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(CNS)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the association between the given port and category for the current station.
    ''' </summary>
    Private Sub DB_REGISTRATORI_DELETE_CATEGORIE_COMANDE(ByVal portaSelezionata As String, ByVal categoriaSelezionata As String)
        Dim CNS As New SqlClient.SqlConnection

        Try
            CNS.ConnectionString = GestioneDB.CNS
            CNS.Open()

            Dim PARS(2) As SqlParameter
            'parametri di ingresso
            PARS(0) = GetPar__IN("@codpostazione", _codicePostazione, SqlDbType.NChar, 10)
            PARS(1) = GetPar__IN("@nomeporta", portaSelezionata, SqlDbType.NVarChar, 50)
            PARS(2) = GetPar__IN("@codcategoria", categoriaSelezionata, SqlDbType.NChar, 16)

            EseguiSPInTransazione(CNS, Nothing, "SP_REGISTRATORI_DELETE_CATEGORIE_COMANDE", PARS, 0)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(CNS)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the dedicated flag of one category on one port for the current station.
    ''' </summary>
    Private Sub DB_REGISTRATORI_SHIFT_DEDICATA_CATEGORIE_COMANDE(ByVal portaSelezionata As String, ByVal categoriaSelezionata As String)
        Dim CNS As New SqlClient.SqlConnection

        Try
            CNS.ConnectionString = GestioneDB.CNS
            CNS.Open()

            Dim PARS(2) As SqlParameter
            'parametri di ingresso
            PARS(0) = GetPar__IN("@codpostazione", _codicePostazione, SqlDbType.NChar, 10)
            PARS(1) = GetPar__IN("@nomeporta", portaSelezionata, SqlDbType.NVarChar, 50)
            PARS(2) = GetPar__IN("@codcategoria", categoriaSelezionata, SqlDbType.NChar, 16)

            EseguiSPInTransazione(CNS, Nothing, "SP_REGISTRATORI_SHIFT_DEDICATA_CATEGORIE_COMANDE", PARS, 0)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(CNS)
        End Try
    End Sub
#End Region

#Region "gestione associazione codice-gruppo stampa su nuova comanda"

    ''' <summary>
    ''' Rebuilds both the group list view and _matriceCategoriaGruppoComanda from the station's
    ''' group rows. Each reader record gives a code, a name and a group number. Errors are traced
    ''' and rethrown to the caller.
    ''' </summary>
    Private Function AggiornaAssociazioneCategorieGruppiComande(ByVal codpostazione As String, Optional ByVal restorePosition As Boolean = False) As Object
        Dim operazioneOK As Boolean = False
        Dim CNS As New SqlClient.SqlConnection
        Dim dataReader As SqlClient.SqlDataReader = Nothing

        ' The array, the list and the counter are reset before the query runs. A failed query
        ' therefore leaves them empty instead of holding stale data.
        _matriceCategoriaGruppoComanda = Nothing
        ' The list's position is saved before Clear and restored only after all items have been
        ' re-added.
        If restorePosition Then _lsvSuddivisioneComande.SAVE_TriggerLastTopItemPosition()
        _lsvSuddivisioneComande.Items.Clear()
        _numeroCategoriePresenti = 0

        Try
            CNS.ConnectionString = GestioneDB.CNS
            CNS.Open()

            Dim PARS(0) As SqlParameter
            'parametri di ingresso
            PARS(0) = GetPar__IN("@codpostazione", codpostazione, SqlDbType.NChar, 10)
            FillReaderBySPInTransazione(CNS, Nothing, "SP_REGISTRATORI_GRUPPICOMANDE_SELECT", PARS, dataReader)

            While dataReader.Read()
                ' The counter ends up equal to the number of records read. The selection handler
                ' uses it as the highest group number before wrapping back to 1.
                _numeroCategoriePresenti += 1
                ' The array grows by one slot per record. After n records, UBound is n-1, so the
                ' With block always fills the slot that was just added.
                aggiungiElementoMatriceSuddivisioneComande(_matriceCategoriaGruppoComanda)
                With _matriceCategoriaGruppoComanda(UBound(_matriceCategoriaGruppoComanda))
                    .codice = dataReader(0).ToString
                    .denominazione = dataReader(1).ToString
                    ' Column 2 must hold text that parses as an integer. It supplies both the
                    ' stored group and the item's colour.
                    .gruppoComanda = Integer.Parse(CStr(dataReader(2)))

                    'popoliamo la lista a vista
                    Dim elemento As New ListViewItem
                    elemento.UseItemStyleForSubItems = True
                    elemento.SubItems(0).Text = dataReader(0).ToString
                    ' The first cell's background comes from the group number, so categories in
                    ' the same group share a colour.
                    elemento.SubItems(0).BackColor = decodificaColore(Integer.Parse(CStr(dataReader(2))))
                    elemento.SubItems.Add(dataReader(1).ToString)
                    elemento.SubItems.Add(dataReader(2).ToString)
                    _lsvSuddivisioneComande.Items.Add(elemento)
                End With
            End While

            If restorePosition Then _lsvSuddivisioneComande.RESTORE_TriggerLastTopItemPosition()

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Throw ex
        Finally
            KillConn(CNS)
        End Try

        Return operazioneOK
    End Function

    ''' <summary>
    ''' Maps a group number to one of seven fixed colours, repeating in a cycle. A value of zero or
    ''' below gives white. For example, group 1 gives (1-1) Mod 7 = 0, the first colour, group 8
    ''' gives 7 Mod 7 = 0, the same colour again, and group 9 gives 1.
    ''' </summary>
    Private Function decodificaColore(ByVal numeroColore As Integer) As Color
        Dim returnColor As Color = Color.White
        Try
            If numeroColore > 0 Then
                Select Case ((numeroColore - 1) Mod 7)
                    Case 0
                        returnColor = Color.FromArgb(255, 192, 192, 255)
                    Case 1
                        returnColor = Color.FromArgb(255, 255, 255, 192)
                    Case 2
                        returnColor = Color.FromArgb(255, 255, 192, 192)
                    Case 3
                        returnColor = Color.FromArgb(255, 192, 255, 192)
                    Case 4
                        returnColor = Color.FromArgb(255, 192, 255, 255)
                    Case 5
                        returnColor = Color.FromArgb(255, 255, 224, 192)
                    Case 6
                        returnColor = Color.FromArgb(255, 255, 192, 255)
                End Select
            End If
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Throw ex
        End Try

        Return returnColor
    End Function

    ''' <summary>
    ''' Grows the array by one element and keeps the existing contents. Because the argument is
    ''' ByRef, the caller's field is replaced. A Nothing array becomes a one-element array at index
    ''' 0.
    ''' </summary>
    Private Sub aggiungiElementoMatriceSuddivisioneComande(ByRef matriceOggetti As CategoriaGruppoComanda())
        Try
            Dim nuovoElemento As Integer = 0
            If Not IsNothing(matriceOggetti) Then
                nuovoElemento = UBound(matriceOggetti, 1) + 1
            End If
            ReDim Preserve matriceOggetti(nuovoElemento)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Selecting a category moves it to the next group number and saves the change. With three
    ''' categories the cycle is 1→2, 2→3, 3→1. Group 0 becomes 1, and any value at or above the
    ''' count, such as 5, also wraps to 1.
    ''' </summary>
    Private Sub _lsvSuddivisioneComande_SelectedIndexChanged(sender As Object, e As EventArgs) Handles _lsvSuddivisioneComande.SelectedIndexChanged
        Try
            ' An empty selection does nothing, so only an actual selected item causes a write.
            If _lsvSuddivisioneComande.SelectedIndices.Count > 0 Then
                'recupero della categoria da modificare
                Dim codCategoria As String = _lsvSuddivisioneComande.SelectedItems(0).Text
                Dim gruppoComanda As Integer = Integer.Parse(_lsvSuddivisioneComande.SelectedItems(0).SubItems(2).Text)
                If gruppoComanda >= _numeroCategoriePresenti Then
                    'ricicliamo su uno dei numeri liberi
                    gruppoComanda = 1
                Else
                    'utilizziamo il numero successivo
                    gruppoComanda += 1
                End If
                'salviamo il nuovo valore
                setGruppiComande(_codicePostazione, codCategoria, gruppoComanda)

                'aggiorniamo la lista della visualizzazione
                AggiornaAssociazioneCategorieGruppiComande(_codicePostazione, True)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Writes one category's group number for the given station. Errors are traced and rethrown, so
    ''' the selection handler shows the message and skips the list refresh.
    ''' </summary>
    Private Sub setGruppiComande(ByVal codPostazione As String, ByVal codCategoria As String, ByVal gruppoComande As Integer)
        Dim CNS As New SqlClient.SqlConnection
        Dim CMD As SqlClient.SqlCommand = Nothing

        Try
            If IsNothing(CNS) Then CNS = New SqlConnection
            CNS.ConnectionString = GestioneDB.CNS
            CNS.Open()

            CMD = CNS.CreateCommand
            With CMD
                .CommandText = "SP_REGISTRATORI_GRUPPICOMANDE_SET"
                .CommandType = CommandType.StoredProcedure
            End With
            AddParameter(CMD, "@codpostazione", ParameterDirection.Input, codPostazione, SqlDbType.NChar, 10)
            AddParameter(CMD, "@codCategoria", ParameterDirection.Input, codCategoria, SqlDbType.NChar, 16)
            AddParameter(CMD, "@gruppoComande", ParameterDirection.Input, gruppoComande, SqlDbType.Int, 0)
            CMD.ExecuteNonQuery()

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Throw ex
        Finally
            KillConn(CNS)
        End Try
    End Sub

    ''' <summary>
    ''' Resets all group assignments for the station, then rebuilds the list without restoring the
    ''' scroll position.
    ''' </summary>
    Private Sub _btnResetSuddivisione_Click(sender As Object, e As EventArgs) Handles _btnResetSuddivisione.Click
        Dim CNS As New SqlClient.SqlConnection
        Dim CMD As SqlClient.SqlCommand = Nothing

        Try
            If IsNothing(CNS) Then CNS = New SqlConnection
            CNS.ConnectionString = GestioneDB.CNS
            CNS.Open()

            CMD = CNS.CreateCommand
            With CMD
                .CommandText = "SP_REGISTRATORI_GRUPPICOMANDE_RESET"
                .CommandType = CommandType.StoredProcedure
            End With
            AddParameter(CMD, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
            CMD.ExecuteNonQuery()

            'ricarichiamo la lista delle categorie comande con codice-gruppo
            AggiornaAssociazioneCategorieGruppiComande(_codicePostazione)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(CNS)
        End Try
    End Sub

#End Region

#Region " Gestione misuratore "

    ''' <summary>
    ''' In update mode, records whether the selected port's device is used for reports. Outside
    ''' update mode the click only opens and closes a connection.
    ''' </summary>
    Private Sub _chkUsaPerRapporti_Click(sender As Object, e As EventArgs) Handles _chkUsaPerRapporti.Click
        Dim CNS As New SqlClient.SqlConnection
        Dim CMD As SqlClient.SqlCommand = Nothing

        Try
            If IsNothing(CNS) Then CNS = New SqlConnection
            CNS.ConnectionString = GestioneDB.CNS
            CNS.Open()

            If _inAggiornamento Then
                'impostazione dell'uso del misuratore per i rapporti
                CMD = CNS.CreateCommand
                With CMD
                    ' CheckState is used here as a Boolean. Unchecked (0) selects the RESET
                    ' procedure, while Checked (1) and Indeterminate (2) both select the SET
                    ' procedure.
                    If _chkUsaPerRapporti.CheckState Then
                        .CommandText = "SP_REGISTRATORI_DATI_MISURATORE_PERRAPPORTI_SET"
                    Else
                        .CommandText = "SP_REGISTRATORI_DATI_MISURATORE_PERRAPPORTI_RESET"
                    End If
                    .CommandType = CommandType.StoredProcedure
                End With
                AddParameter(CMD, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                AddParameter(CMD, "@nomeporta", ParameterDirection.Input, _lsvRegCassa.SelectedItems(0).Text, SqlDbType.NVarChar, 50)
                CMD.ExecuteNonQuery()
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(CNS)
        End Try
    End Sub

#End Region

    Private Function getIfDispositivoIsPresent(ByVal IDDisp As Integer) As Integer
        Dim result As Integer = 0
        Dim CNS As SqlConnection = Nothing
        Dim cmd As SqlCommand = Nothing
        Try
            If IsNothing(CNS) Then CNS = New SqlConnection
            CNS.ConnectionString = GestioneDB.CNS
            CNS.Open()
            cmd = CNS.CreateCommand()
            With cmd
                .CommandText = "SP_GET_PHOTOEURO3_BY_POSTAZIONE"
                .CommandType = CommandType.StoredProcedure
                ' Every output parameter is registered, but only @porta is read after execution.
                AddParameter(cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                Dim descr = AddParameter(cmd, "@descrizione", ParameterDirection.Output, "", SqlDbType.VarChar, 100)
                Dim baud = AddParameter(cmd, "@baud", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                Dim parita = AddParameter(cmd, "@parita", ParameterDirection.Output, "", SqlDbType.Char, 1)
                Dim dato = AddParameter(cmd, "@dato", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                Dim stop_photoeuro = AddParameter(cmd, "@stop", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                Dim porta = AddParameter(cmd, "@porta", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                Dim flusso = AddParameter(cmd, "@flusso", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                Dim lastTotal = AddParameter(cmd, "@lastTotal", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                Dim _resultSP = AddParameter(cmd, "@result", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                AddParameter(cmd, "@IDDispositivo", ParameterDirection.Input, IDDisp, SqlDbType.Int, 0)

                .ExecuteNonQuery()
                ' If @porta comes back NULL, CInt throws before the assignment. The error is shown
                ' and the function returns its initial value of 0, which is the same result as an
                ' error at any earlier step.
                result = CInt(porta.Value)
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(CNS)
        End Try
        Return result
    End Function
End Class
