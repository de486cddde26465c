' Handles saving, updating and deleting an article record from this form, plus the side buttons
' that open dialogs for brands, packages, stock, supplier articles and reorder parameters. It also
' derives the purchase price from the sale price and margin when the price box loses focus. Most
' handlers reuse the form-level _conn: they set its connection string, open it, and close it
' through KillConn in a Finally block. After each save or delete, the form's article codes are
' cleared, the in-memory CONFEZIONI_TEMPORANEE table is emptied, and _entParRiordino is replaced
' with a fresh empty entity. That table is built by MakeTableConfezioni and read by the package
' list handlers, which index it by the list's selected position.
Imports System.Data.SqlClient
Imports System.Data
Imports Retail._Strutture
Partial Public Class A030_ArticoliAnagrafica
    Inherits System.Windows.Forms.Form

#Region "Campi"


    ' bt284

#End Region

#Region "Metodi"
    Private Function InsertATGEvents(ByVal codProdottoFornitore As String, ByVal tipo As Short, ByVal codProdotto As String, ByVal barcode As String, ByVal confezione As Boolean) As Boolean

        ' Starts False so every failure path, including the catch, returns False unless the output
        ' flag is read back as true.
        Dim esito As Boolean = False

        Dim conn As New SqlClient.SqlConnection

        Try

            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            ' pars(6) declares seven slots, indices 0 to 6, matching the seven parameters filled
            ' below.
            Dim pars(6) As SqlClient.SqlParameter
            pars(0) = GestioneDB.GetPar__IN("@codArtFornitore", codProdottoFornitore, SqlDbType.NChar, 16)
            pars(1) = GestioneDB.GetPar__IN("@tipo", tipo, SqlDbType.TinyInt, 0)
            pars(2) = GestioneDB.GetPar__IN("@codProdotto", codProdotto, SqlDbType.NChar, 16)
            ' The company code is upper-cased before being sent, as in the delete procedure call.
            pars(3) = GestioneDB.GetPar__IN("@codazienda", Azienda.ToUpper(), SqlDbType.NChar, 3)
            pars(4) = GestioneDB.GetPar__IN("@barcode", barcode, SqlDbType.NChar, 20)
            pars(5) = GestioneDB.GetPar__IN("@confezione", confezione, SqlDbType.Bit, 0)
            ' Output parameter read back after execution; its initial value False is only a
            ' placeholder.
            pars(6) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit, 0)

            ' Nothing is passed as the transaction, so the procedure runs outside any transaction
            ' held by the caller.
            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_ATG_INSERT_EVENTO", pars, 0)

            ' CBool on a DBNull output would throw, which lands in the catch and leaves esito
            ' False.
            If CBool(pars(6).Value) = True Then

                esito = True

            End If

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        Finally
            ' Runs on every path, so the local connection is released whether or not the procedure
            ' succeeded.
            KillConn(conn)

        End Try

        Return esito

    End Function

    ''' <summary>
    ''' Lets the user pick one image file and writes its full path into _txtImmagine; cancelling
    ''' leaves the box empty because it is cleared first.
    ''' </summary>
    Private Sub _bnImmagine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnImmagine.Click
        Dim objOFD As OpenFileDialog
        Dim percorso As String

        Try
            _txtImmagine.Text = ""
            objOFD = _OpenFile
            With objOFD
                ' OpenFileDialog can change the process working directory, so it is saved here and
                ' restored after the dialog closes.
                Dim dirSave As String = System.IO.Directory.GetCurrentDirectory()
                '    TOCCATO IL 07-10-2010 PER AGGIUNGERE IL TIPO PNG  
                .Filter = "File JPEG (*.jpg)|*.jpg|File ICO (*.ico)|*.ico|File PNG (*.png)|*.png|File bitmap (.bmp)|*.bmp"
                ' Goes two levels up from _VG_mainRoot and appends ArticoliTouch; for example
                ' X:\a\b\c gives X:\a\b, then X:\a, then X:\a\ArticoliTouch.
                percorso = System.IO.Directory.GetParent(_VG_mainRoot).Parent.FullName
                percorso = percorso & "\ArticoliTouch"
                .InitialDirectory = percorso
                .Multiselect = False
                .Title = _DG("00050543")
                If .ShowDialog = DialogResult.OK Then
                    _txtImmagine.Text = .FileName

                End If
                ' The restore only runs if nothing above threw; an exception skips straight to the
                ' catch.
                System.IO.Directory.SetCurrentDirectory(dirSave)
            End With
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the article as new or updates it, depending on _modalitaAggiornamento. Nothing happens
    ''' without the ARTICOLI_INSERISCI permission. Four validations run before any connection is
    ''' opened, so aborting on them skips the Finally block below and leaves _bnConfezione
    ''' unchanged.
    ''' </summary>
    Private Sub _bnInserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisci.Click

        Dim cmdTemp As SqlClient.SqlCommand = Nothing

        If _permessi.ARTICOLI_INSERISCI Then ' Bt284
            Dim tran As SqlClient.SqlTransaction

            ' Bt352
            ' Controllo la Validità della Scadenza
            If Not controllo_validitaScadenza() Then Exit Sub


            ' Bt377
            ' Controllo che se è aggiornamento allora il codice fornitore non deve essere vuoto
            If _modalitaAggiornamento AndAlso _txtCodFornitore.Text.Trim = String.Empty Then

                ' In update mode a blank supplier article code stops the save before the database
                ' is touched.
                Msg.Info("Codice Articolo Fornitore non valorizzato.", True, 0)
                Exit Sub

            End If


            ' 29/4/15 AGGIUNTA VERIFICA NUMERICO X PREZZO ACQUISTO
            If _VG_ANAGRAFICA_CONTROLLO_PRZACQ AndAlso Not IsNumeric(_txtPrezzoAcquisto.Text.Trim) Then
                ' IsNumeric on the trimmed text also rejects an empty box.
                Msg.Info("Prezzo Acquisto non numerico.", True, 0)
                Exit Sub
            End If

            ' CDbl here is only reached when the flag is on, and the same flag guarantees the
            ' numeric check above already passed. A zero price then needs explicit confirmation,
            ' and only for users allowed to see the purchase price.
            If _VG_ANAGRAFICA_CONTROLLO_PRZACQ AndAlso _permessi.ARTICOLI_PREZZOACQUISTO AndAlso CDbl(_txtPrezzoAcquisto.Text.Trim) = 0 Then
                ' Answering no aborts the save with nothing written.
                If Msg.Question("Si stà salvando il prezzo Acquisto a Zero, Continuare?", True, 0) = False Then
                    Exit Sub
                End If
            End If

            Try

                ' _conn is shared by several handlers; it is created lazily and its connection
                ' string is reassigned on every use.
                If IsNothing(_conn) Then
                    _conn = New SqlClient.SqlConnection
                End If

                _conn.ConnectionString = GestioneDB.CNS(0)
                _conn.Open()

                ' When either check returns True, no save branch runs and only the Finally block
                ' executes.
                If CheckIsEmpty() Then

                ElseIf CheckIsNotNumeric() Then

                Else
                    ' The transaction and the command are both created on _conn and handed to
                    ' InsertArticolo or UpdateArticolo; committing is not done in this handler.
                    tran = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)
                    cmdTemp = _conn.CreateCommand

                    '___________________________________________________+
                    '                                                   I
                    '                     INSERIMENTO NUOVO ANGRAFICO   I
                    '___________________________________________________+
                    If Not _modalitaAggiornamento Then

                        Try

                            ' A nonzero value in result after the call aborts before any field is
                            ' reset, so the form keeps what the user typed.
                            Dim result As Integer = 0
                            InsertArticolo(cmdTemp, tran, result)

                            ' Exit Sub still runs the outer Finally, which closes _conn and
                            ' re-enables _bnConfezione.
                            If result <> 0 Then Exit Sub


                            '___________________________________________
                            '                                          I
                            '                INSERIMENTO PARAMETRI     I
                            '                RIORDINO                  I
                            '___________________________________________
                            If Not IsNothing(_entParRiordino) Then
                                _entParRiordino = Nothing
                            End If

                            ' Reorder parameters start over empty for the next article, whether or
                            ' not an entity existed before.
                            _entParRiordino = New Entita_StrutturaRiordinoArticolo("", "", True)


                            ' After an insert the stock and supplier-article buttons become
                            ' available.
                            _bnQta.Enabled = True
                            _bnArtFornitore.Enabled = True

                            ' _bInConf mirrors whether the package list has items; this is
                            ' getIsInConfezione below, since Visual Basic names ignore case.
                            If GetIsInConfezione() Then
                                _bInConf = True
                            Else
                                _bInConf = False
                            End If

                            ' Clearing _codArticolo makes _bnQta_Click open the stock dialog in
                            ' insert mode next time, since an empty string equals Nothing in that
                            ' comparison.
                            _codArticolo = ""
                            _codArticoloFornitore = ""
                            _codFornitore = String.Empty
                            _parCallania_RESET()
                            _qtaArtSingolo = 0
                            _codConfezione = String.Empty
                            ''rimpio dati formcaricati e modifcati.
                            If _ds.Tables.Contains("CONFEZIONI_TEMPORANEE") Then
                                _ds.Tables("CONFEZIONI_TEMPORANEE").Rows.Clear()
                            End If
                            Clear(_txtCodiceABarre, True)


                        Catch ex As SqlException
                            ' SqlException must be caught before Exception, or that clause could
                            ' never be reached; both show the same message and stop.
                            Msg.Err(_DG("88880534"), True, 0)
                            Exit Sub
                        Catch ex As Exception
                            Msg.Err(_DG("88880534"), True, 0)
                            Exit Sub
                        End Try

                    '___________________________________________________+
                    '                                                   I
                    '                  AGGIORNAMENTO  ANGRAFICO         I
                    '___________________________________________________+
                    ElseIf _modalitaAggiornamento Then

                        Try

                            Dim result As Integer = 0
                            ' Same contract as the insert path: a nonzero result after the call
                            ' aborts without resetting the form.
                            UpdateArticolo(cmdTemp, tran, result)

                            If result <> 0 Then Exit Sub

                            '___________________________________________
                            '                                          I
                            '                AGGIORNAMENTO PARAMETRI   I
                            '                RIORDINO                  I
                            '___________________________________________
                            If Not IsNothing(_entParRiordino) Then
                                _entParRiordino = Nothing
                            End If

                            ' Reorder parameters are reset exactly as after an insert.
                            _entParRiordino = New Entita_StrutturaRiordinoArticolo("", "", True)


                            ''___________________________________________
                            ''                                          I
                            ''          DOPO AGGIORNAMENTO             I
                            ''          SBIANCO CAMPI.                  I
                            ''___________________________________________

                            _bnArtFornitore.Enabled = False
                            ' Unlike the insert path, an update turns the package flag off,
                            ' disables the supplier-article button and leaves _qtaArtSingolo
                            ' unchanged.
                            _bInConf = False
                            _codArticolo = ""
                            _codArticoloFornitore = ""
                            _codFornitore = String.Empty
                            _parCallania_RESET()
                            _codConfezione = String.Empty
                            ''rimpio dati formcaricati e modifcati.
                            If _ds.Tables.Contains("CONFEZIONI_TEMPORANEE") Then
                                _ds.Tables("CONFEZIONI_TEMPORANEE").Rows.Clear()
                            End If
                            Clear(_txtCodiceABarre, True)


                        Catch ex As SqlException
                            Msg.Err(_DG("88880535"), True, 0)
                            Exit Sub
                        Catch ex As Exception
                            Msg.Err(_DG("88880535"), True, 0)
                            Exit Sub
                        End Try

                    End If


                End If

            Catch ex As Exception
                ' Catches failures from opening the connection or starting the transaction, which
                ' the inner handlers do not cover.
                Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Finally
                ' Only reached once the Try was entered, so early validation exits never re-enable
                ' _bnConfezione.
                KillConn(_conn)
                _bnConfezione.Enabled = True
            End Try


        End If


    End Sub

    ''' <summary>
    ''' Returns True when the package list box holds at least one item, whatever the contents of the
    ''' table.
    ''' </summary>
    Private Function getIsInConfezione() As Boolean
        Dim res As Boolean = False
        If _lstConfezione.Items.Count > 0 Then
            res = True
        End If
        Return res
    End Function

    Private Sub _bnMarca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnMarca.Click
        Try

            ' Opens the generic search on MARCHE with this form as caller; the variable holds the
            ' dialog, not a brand code.
            Dim _codMarca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "MARCHE", _Enumerazioni.ValueCallerToReturned.Marca, _Enumerazioni.ModalityQuery.ArticoloForm, "")
            _codMarca.ShowDialog(Me)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current article only after four gates: CheckIsEmptyForDelete returns False, the
    ''' ARTICOLI_ELIMINA permission is held, the article is absent from orders, and the user
    ''' confirms.
    ''' </summary>
    Private Sub _bnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click

        Dim cmdTemp As SqlClient.SqlCommand = Nothing

        If Not CheckIsEmptyForDelete() Then 'andata questa funzione di controllo per A@
            ' Bt284 
            If _permessi.ARTICOLI_ELIMINA Then
                ' This check opens and closes its own connection before _conn is used.
                If Me.controlloArticoloNonPresenteInOrdini(_artArticolo.Codice) Then
                    If Msg.Question(_DG("88880544"), True, 0) Then
                        Try
                            If IsNothing(_conn) Then
                                _conn = New SqlClient.SqlConnection
                            End If

                            _conn.ConnectionString = GestioneDB.CNS(0)
                            _conn.Open()

                            ' An empty article code shows an error instead of calling the delete
                            ' procedure.
                            If _artArticolo.Codice <> "" Then
                                cmdTemp = _conn.CreateCommand
                                With cmdTemp
                                    .CommandText = "SP_DELETE_ARTICOLI"
                                    .CommandType = CommandType.StoredProcedure

                                    ' Client root, company, workstation and article code identify
                                    ' the row to remove; the first two are upper-cased.
                                    AddParameter(cmdTemp, "@KCLI", ParameterDirection.Input, Radice.ToUpper(), SqlDbType.NChar, 3)
                                    AddParameter(cmdTemp, "@KAZI", ParameterDirection.Input, Azienda.ToUpper(), SqlDbType.NChar, 3)
                                    AddParameter(cmdTemp, "@CODPOSTAZIONE", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                                    AddParameter(cmdTemp, "@code", ParameterDirection.Input, _artArticolo.Codice, SqlDbType.NChar, 16)

                                    ' The delete runs without a transaction, so it is already done
                                    ' before the follow-up steps below run.
                                    .ExecuteNonQuery()
                                End With


                                '___________________________________________
                                '                                          I
                                '                    CANCELLAMENTO         I
                                '                    PARAMETRI             I
                                '                    RIORDINO              I
                                '___________________________________________
                                If Not IsNothing(_entParRiordino) Then
                                    _entParRiordino = Nothing
                                End If

                                ' Reorder parameters are reset for whatever article is loaded
                                ' next.
                                _entParRiordino = New Entita_StrutturaRiordinoArticolo("", "", True)

                                'aggiorna touch screen
                                CType(_contenitoreMDI, A010_Principale).RIPETITORE_TOUCH_AGGIORNA()

                                ' Media cleanup only runs when the extra-article feature flag is
                                ' on, and it reuses the open _conn.
                                If _VG_ARTICOLI_ALTRO_Attiva Then
                                    gestioneMedia(True, _conn, Nothing)
                                End If


                                switchAggiornaInserisci(False)

                                'create Evento x ATG
                                If _VG_ATG_GESTIONE AndAlso InsertATGEvents(_txtCodFornitore.Text, 3, _artArticolo.Codice, _txtCodiceABarre.Text, False) = False Then
                                    ' If the ATG event fails, the handler leaves here with the
                                    ' article already deleted but the codes and barcode box not
                                    ' reset; Finally still closes _conn.
                                    Exit Sub
                                End If


                                _codArticolo = ""
                                _codArticoloFornitore = ""
                                _parCallania_RESET()
                                Clear(_txtCodiceABarre, True)
                                ' Clearing the code means a second click hits the empty-code error
                                ' rather than deleting again.
                                _artArticolo.Codice = ""
                                _codConfezione = String.Empty
                                ''rimpio dati formtastiera.
                                If _ds.Tables.Contains("CONFEZIONI_TEMPORANEE") Then
                                    _ds.Tables("CONFEZIONI_TEMPORANEE").Rows.Clear()
                                End If
                            Else
                                Msg.Err(_DG("88880536"), True, 0)
                            End If
                        Catch ex As Exception
                            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
                        Finally
                            KillConn(_conn)
                        End Try
                    End If
                Else
                    ' Also shown when the order lookup threw, because that function returns False
                    ' on any exception.
                    Msg.Info("Articoli presente negli ordini, eliminare prima gli ordini che lo contengono.", True, 0)
                End If
            End If
        End If


    End Sub
    ''' <summary>
    ''' Returns True only when the stored procedure returns an empty result table. Any exception
    ''' returns False, which the delete handler reads as the article being present in orders. Unlike
    ''' the delete call, the company code is passed here without upper-casing.
    ''' </summary>
    Private Function controlloArticoloNonPresenteInOrdini(ByVal codiceProdotto As String) As Boolean

        Dim result As Boolean = False

        Dim dt As New DataTable("RESULT")

        Dim conn As New SqlConnection

        Try

            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            Dim pars(1) As SqlParameter
            pars(0) = GestioneDB.GetPar__IN("@KAZI", Azienda, SqlDbType.NChar, 3)
            pars(1) = GestioneDB.GetPar__IN("@codiceProdotto", codiceProdotto, SqlDbType.NChar, 16)


            GestioneDB.FillDataTableBySPInTransazione(conn, Nothing, "SP_CODPRODOTTO_IN_ORDINE_COMPILAZIONE_RICEZIONE", pars, dt)

            ' Guards against a missing table before counting rows.
            If Not IsNothing(dt) AndAlso dt.Rows.Count = 0 Then

                result = True

            End If

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        Finally

            KillConn(conn)

        End Try


        Return result

    End Function

    ''' <summary>
    ''' Opens the package dialog in insert mode, linked to _codeIdTemporaneoConfezioni. When
    ''' CheckIsEmpty returns True, the empty branch falls through and nothing opens. When
    ''' CheckIsNotNumeric returns True, the handler exits.
    ''' </summary>
    Private Sub _bnConfezione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnConfezione.Click
        Try
            If Not _permessi.TASTO_CONFEZIONI Then
                Exit Sub
            End If

            If CheckIsEmpty() Then
            ElseIf CheckIsNotNumeric() Then
                Exit Sub

            Else
                Dim frm As New A027_Confezioni(Me, Nothing, 0, 0, _Enumerazioni.Modality.Insert, _Enumerazioni.ModalityConfezioni.Insert, _codeIdTemporaneoConfezioni, "", GetInfoArtSingolo)
                With frm
                    .ShowDialog(Me)
                End With
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try


    End Sub

    ''' <summary>
    ''' Edits the double-clicked package. The list index is used directly as a row index into
    ''' CONFEZIONI_TEMPORANEE, so list items and table rows must stay in the same order.
    ''' </summary>
    Private Sub _lstConfezione_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstConfezione.DoubleClick
        Try
            If Not _permessi.TASTO_CONFEZIONI Then
                Exit Sub
            End If
            If _lstConfezione.SelectedIndex = -1 Then Exit Sub
            Dim i As Integer = _lstConfezione.SelectedIndex
            ' The selected row's code is kept in _codConfezione and passed to the dialog.
            _codConfezione = CType(_ds.Tables("CONFEZIONI_TEMPORANEE").Rows(i).Item("CODICE"), String)
            Dim frm As A027_Confezioni
            'Se la confezione è Temporanea
            If Boolean.Parse(_ds.Tables("CONFEZIONI_TEMPORANEE").Rows(i).Item("ISCONFEZIONETEMPORANEA").ToString()) Then
                ' Temporary packages open with ModalityConfezioni.Insert and saved ones with
                ' Update; both use Modality.Update. Boolean.Parse accepts only True or False text,
                ' in any case, and anything else throws into the catch.
                frm = New A027_Confezioni(Me, Nothing, 0, 0, _Enumerazioni.Modality.Update, _Enumerazioni.ModalityConfezioni.Insert, _codeIdTemporaneoConfezioni, _codConfezione, GetInfoArtSingolo)
            Else
                frm = New A027_Confezioni(Me, Nothing, 0, 0, _Enumerazioni.Modality.Update, _Enumerazioni.ModalityConfezioni.Update, _codeIdTemporaneoConfezioni, _codConfezione, GetInfoArtSingolo)

            End If
            With frm
                .ShowDialog(Me)
            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' On each new selection, reads the package quantity by description and shows it in _txtQta.
    ''' When _isDeleteModeConfezione is set, the flag is cleared and the query is skipped, so it
    ''' suppresses exactly one selection change; the connection is still opened and closed.
    ''' </summary>
    Private Sub _lstConfezione_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lstConfezione.SelectedIndexChanged

        Dim cmdTemp As SqlClient.SqlCommand = Nothing

        If _lstConfezione.SelectedIndex <> -1 Then

            Try

                If IsNothing(_conn) Then
                    _conn = New SqlClient.SqlConnection
                End If

                _conn.ConnectionString = GestioneDB.CNS(0)
                _conn.Open()

                If _isDeleteModeConfezione = False Then

                    cmdTemp = _conn.CreateCommand

                    Dim ParPrezzo As New SqlParameter
                    With cmdTemp
                        .CommandText = "SP_SELECT_QUANTITA_FOR_CONFEZIONE"
                        .CommandType = CommandType.StoredProcedure

                        ' The selected list item itself is sent as the description, so items must
                        ' match the stored descriptions.
                        AddParameter(cmdTemp, "@descrizione", ParameterDirection.Input, _lstConfezione.Items(_lstConfezione.SelectedIndex), SqlDbType.NVarChar, 0)
                        ' ParPrezzo receives the @qta output parameter, whose value is read after
                        ' execution.
                        ParPrezzo = AddParameter(cmdTemp, "@qta", ParameterDirection.Output, 0, SqlDbType.Float, 0)

                        .ExecuteNonQuery()

                        ' A DBNull output turns into an empty string through ToString.
                        WriteTextValue(_txtQta, ParPrezzo.Value.ToString)

                    End With

                Else
                    _isDeleteModeConfezione = False
                End If

            Catch ex As Exception
                Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Finally
                KillConn(_conn)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Opens the stock dialog. Unless at least one of the six modules is active, a notice is shown
    ''' and nothing opens; the TASTO_GIACENZE permission is checked next.
    ''' </summary>
    Private Sub _bnQta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnQta.Click

        If Not Guardian._Mod_TABACCHI And Not Guardian._Mod_BAR And Not Guardian._Mod_RISTORANTE And Not Guardian._Mod_BEAUTY And
            Not Guardian._Mod_PLAYA And Not Guardian._Mod_MULTIAZIENDA Then
            Msg.Info(_DG("88880602") + vbCrLf + _DG("88880603") + vbCrLf + _DG("88880604"), True, 0)
            Exit Sub
        End If

        Try
            If Not _permessi.TASTO_GIACENZE Then
                Exit Sub
            End If

            ' Also true when _codArticolo is an empty string, so a cleared form opens in insert
            ' mode and passes _qtaArtSingolo.
            If _codArticolo = Nothing Then
                Dim frm As A038_Giacenze = New A038_Giacenze(Me, Nothing, 0, 0, _codArticolo, _bInConf, _Enumerazioni.ModalityGiacenze.ArticoloFormInsert)
                frm.QuantitaArticolo = _qtaArtSingolo
                frm.CodeIdConfezioniTemporanee = _codeIdTemporaneoConfezioni
                With frm
                    .ShowDialog(Me)
                End With
            Else
                Dim frm As A038_Giacenze = New A038_Giacenze(Me, Nothing, 0, 0, _codArticolo, _bInConf, _Enumerazioni.ModalityGiacenze.ArticoloForm)
                frm.CodeIdConfezioniTemporanee = _codeIdTemporaneoConfezioni
                With frm
                    .ShowDialog(Me)
                End With
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Derives the purchase price from the sale price and the margin in _txtAgio. The Static flag
    ''' survives between calls and blocks re-entry while the handler is still running, for example
    ''' when its own Focus calls or messages move focus.
    ''' </summary>
    Private Sub _txtPrezzoVendita_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtPrezzoVendita.LostFocus
        Static inevento As Boolean

        If inevento Then Exit Sub
        inevento = True

        Try

            ' Exit Try jumps past End Try, so the re-entry flag is still reset; only the exact
            ' text 0 is caught here.
            If _txtAgio.Text.Equals("0") Then Exit Try

            'Se sono in modifica prezzo non calcolo nulla'
            If Not _bPrezzoInModifica Then

                ' Each failed check shows its own error and moves focus back to the offending box.
                If IsNumeric(_txtAgio.Text) Then
                    If Not _txtPrezzoVendita.Text.Equals("") Then
                        If IsNumeric(_txtPrezzoVendita.Text) Then
                            If Double.Parse(_txtAgio.Text) > 0 Then
                                ' Any _tipoAgio other than 1 treats the margin as a percentage: a
                                ' sale price of 10 with margin 20 gives 10 - 20*10/100 = 8.
                                If _tipoAgio <> 1 Then
                                    _txtPrezzoAcquisto.Text = CStr(Double.Parse(SPCV(_txtPrezzoVendita.Text)) - ((Double.Parse(_txtAgio.Text) * Double.Parse(SPCV(_txtPrezzoVendita.Text))) / 100))
                                Else
                                    'bt732
                                    If CDbl(_txtPrezzoVendita.Text) >= CDbl(_txtAgio.Text) Then
                                        ' With _tipoAgio 1 the margin is an absolute amount: 10 -
                                        ' 3 = 7.
                                        _txtPrezzoAcquisto.Text = CStr(Double.Parse(SPCV(_txtPrezzoVendita.Text)) - Double.Parse(_txtAgio.Text))
                                    Else
                                        ' A margin larger than the sale price, such as 12 against
                                        ' 10, gives 0 instead of a negative price.
                                        _txtPrezzoAcquisto.Text = "0"
                                    End If

                                End If
                            End If
                        Else
                            'MESSAGGIO ERRORE PREZZO VENDITA NON VALIDO'
                            Msg.Err(_DG("88880541"), True, 0)
                            _txtPrezzoVendita.Focus()
                        End If
                    Else
                        'MESSAGGIO ERRORE PREZZO VENDITA NON VALIDO'
                        Msg.Err(_DG("88880542"), True, 0)
                        _txtPrezzoVendita.Focus()
                    End If
                Else
                    'MESSAGGIO ERRORE PREZZO AGIO  NON VALIDO'
                    Msg.Err(_DG("88880543"), True, 0)
                    _txtAgio.Focus()
                End If

            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

        ' Reached after the catch too, so an exception never leaves the handler blocked for later
        ' focus changes.
        inevento = False
    End Sub

    Private Sub _bnArtFornitore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnArtFornitore.Click
        Try
            ' Opens the supplier-article search for the current _codArticolo, which is empty right
            ' after a save.
            Dim frm As New A039_ArticoliRicercaArticoliFornitori(Me, Nothing, 0, 0, _codArticolo)
            With frm
                .ShowDialog(Me)
            End With
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ' bt284
    Private Sub btnParametriRiordino_Click(sender As Object, e As EventArgs) Handles _bnParametriRiordino.Click
        ' The Standard version gets the same notice as an inactive module and cannot open reorder
        ' parameters.
        If Guardian._Versione = Guardian.Versioni.Standard Then
            Msg.Info(_DG("88880602") + vbCrLf + _DG("88880603") + vbCrLf + _DG("88880604"), True, 0)
            Exit Sub
        End If
        If Not Guardian._Mod_TABACCHI And Not Guardian._Mod_BAR And Not Guardian._Mod_RISTORANTE And Not Guardian._Mod_BEAUTY And
            Not Guardian._Mod_PLAYA And Not Guardian._Mod_MULTIAZIENDA Then
            Msg.Info(_DG("88880602") + vbCrLf + _DG("88880603") + vbCrLf + _DG("88880604"), True, 0)
            Exit Sub
        End If
        Try

            ' Without the ARTICOLI_PARAMETRIRIORDINO permission the click does nothing, with no
            ' message.
            If _permessi.ARTICOLI_PARAMETRIRIORDINO Then '01/07/2019 aggiunto permesso parametro riordino
                Dim frm As A036_ParametriOrdineArticolo

                ' The dialog gets the current _entParRiordino, which is replaced after each save
                ' or delete.
                frm = New A036_ParametriOrdineArticolo(Me, Nothing, 0, 0, _entParRiordino, False)
                frm.ShowDialog()
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try


    End Sub

#End Region

#Region "Metodi Privati"

    ''' <summary>
    ''' Builds the in-memory CONFEZIONI_TEMPORANEE table with four string columns and adds it to
    ''' _ds. ISCONFEZIONETEMPORANEA is stored as text, which the double-click handler reads with
    ''' Boolean.Parse. Adding a second table with the same name throws, and that error is shown by
    ''' the catch.
    ''' </summary>
    Private Sub MakeTableConfezioni()

        Try

            Dim tabella As New DataTable("CONFEZIONI_TEMPORANEE")
            Dim colonna As DataColumn

            colonna = New DataColumn()
            colonna.DataType = System.Type.GetType("System.String")
            colonna.ColumnName = "CODICE"
            tabella.Columns.Add(colonna)

            colonna = New DataColumn()
            colonna.DataType = System.Type.GetType("System.String")
            colonna.ColumnName = "DESCRIZIONE"
            tabella.Columns.Add(colonna)

            colonna = New DataColumn()
            colonna.DataType = System.Type.GetType("System.String")
            colonna.ColumnName = "QUANTITA"
            tabella.Columns.Add(colonna)

            colonna = New DataColumn()
            colonna.DataType = System.Type.GetType("System.String")
            colonna.ColumnName = "ISCONFEZIONETEMPORANEA"
            tabella.Columns.Add(colonna)


            _ds.Tables.Add(tabella)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

#End Region


End Class
