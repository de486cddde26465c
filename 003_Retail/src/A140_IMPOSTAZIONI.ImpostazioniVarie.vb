' A settings form that connects its controls to database stored procedures, an XML settings file
' and global _VG_ variables. Document, skin and language choices go to and from the database
' through stored procedures, and most checkbox and radio handlers copy their state into globals as
' soon as it changes. Several methods reuse the form-level _conn field and always pass it to
' GestioneDB.KillConn in Finally before the next one opens it. Fast-order templates are inserted
' or updated from the input fields, and the text of _bn_inserisci chooses between the two.
' _listaFornitori keeps supplier codes in the same order as the supplier combo items.
Imports System.Data.SqlClient

Partial Public Class A140_Impostazioni
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reads the default document code from the XML settings file into _COD_documento, then asks
    ''' the procedure for that code's description and shows it in _cmb_documento. update_documento
    ''' does the reverse, turning a description back into a code. On any exception the combo text
    ''' stays as it was and the error goes to Msg.Err.
    ''' </summary>
    Private Sub inizializza_combo_documento()
        Dim CMD As SqlClient.SqlCommand = Nothing
        Dim PAR_external As SqlClient.SqlParameter
        Try
            ' The shared field is created only once, but its ConnectionString is set again on
            ' every call, so it always matches GestioneDB.CNS.
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()

            Dim handlerXml As SostitutoHandlerXml = New SostitutoHandlerXml("..\..\Configs\Impostazioni.xml")
            _COD_documento = handlerXml.GetValue("//documentoDefault/text()")

            PAR_external = Nothing

            CMD = _conn.CreateCommand

            With CMD
                .CommandText = "SP_SELECT_DOCUMENTO_ATTUALE"
                .CommandType = CommandType.StoredProcedure

                AddParameter(CMD, "@codDocumento", ParameterDirection.Input, _COD_documento, SqlDbType.NChar, 16)
                PAR_external = AddParameter(CMD, "@descrizione", ParameterDirection.Output, "", SqlDbType.NVarChar, 100)

                .ExecuteNonQuery()

                _cmb_documento.Text = PAR_external.Value

            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            GestioneDB.KillConn(_conn)
        End Try
    End Sub

    Private Sub inizializza_griglia_fornitori()
        Dim _conn As New SqlClient.SqlConnection
        Dim CMD As SqlClient.SqlCommand = Nothing
        Dim DA As SqlClient.SqlDataAdapter
        Dim DS As New DataSet
        Try
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()
            CMD = _conn.CreateCommand

            With CMD
                .CommandText = "SP_SELECT_ORDINI_FAST"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
            End With

            If DS.Tables.Contains("Lista") Then
                DS.Tables("Lista").Rows.Clear()
            End If

            DA = New SqlClient.SqlDataAdapter(CMD)

            If Not DS.Tables.Contains("Lista") Then
                DS.Tables.Add(New DataTable("Lista"))
            End If

            ' Fill writes into the table named "Lista", which is also the table bound to the grid
            ' on the next line.
            DA.Fill(DS, "Lista")

            _dgv_ordini_fast.DataSource = DS.Tables("Lista")
            ' The id stays in the bound table but is hidden from the user.
            _dgv_ordini_fast.Columns("id").Visible = False
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            GestioneDB.KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Saves _cmb_skin.Text as the current skin. The parameter size is 20, and SqlClient cuts
    ''' longer strings to that length before sending them.
    ''' </summary>
    Private Sub Update_skin()
        Dim CMD As SqlClient.SqlCommand = Nothing
        Try
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()
            CMD = _conn.CreateCommand

            With CMD
                .CommandText = "SP_UPDATE_SKIN_ATTUALE"
                .CommandType = CommandType.StoredProcedure

                AddParameter(CMD, "@descrizione", ParameterDirection.Input, _cmb_skin.Text, SqlDbType.VarChar, 20)


                .ExecuteNonQuery()

            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            GestioneDB.KillConn(_conn)
        End Try
    End Sub

    Private Sub update_lingua()
        Dim CMD As SqlClient.SqlCommand = Nothing
        Try
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()
            CMD = _conn.CreateCommand

            With CMD
                .CommandText = "SP_UPDATE_LINGUA_ATTUALE"
                .CommandType = CommandType.StoredProcedure

                AddParameter(CMD, "@descrizione", ParameterDirection.Input, _cmb_lingua.Text, SqlDbType.VarChar, 200)
                _LINGUA_path = AddParameter(CMD, "@path", ParameterDirection.Output, "", SqlDbType.VarChar, 200)

                .ExecuteNonQuery()

            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            GestioneDB.KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Turns the description in _cmb_documento into its document code. _COD_documento changes only
    ''' when the procedure call succeeds. After an exception it keeps its old value.
    ''' </summary>
    Private Sub update_documento()
        Dim CMD As SqlClient.SqlCommand = Nothing
        Dim PAR_external As SqlClient.SqlParameter
        Try
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()
            PAR_external = Nothing
            CMD = _conn.CreateCommand

            With CMD
                .CommandText = "SP_SELECT_COD_DOCUMENTO_FROM_DESCRIZIONE"
                .CommandType = CommandType.StoredProcedure

                AddParameter(CMD, "@descrizione", ParameterDirection.Input, _cmb_documento.Text, SqlDbType.NVarChar, 100)
                PAR_external = AddParameter(CMD, "@coddocumento", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                .ExecuteNonQuery()

                _COD_documento = PAR_external.Value
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            GestioneDB.KillConn(_conn)
        End Try
    End Sub


    ''' <summary>
    ''' Copies the checkbox state into the price-precision global. Like the other checkbox handlers
    ''' here, it also runs when Checked is set from code, so loading settings into the form updates
    ''' the globals too.
    ''' </summary>
    Private Sub _chk_decimali_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chk_decimali.CheckedChanged
        Try

            If _chk_decimali.Checked Then
                _VG_PRECISIONEPREZZI_Attivo = True

            Else
                _VG_PRECISIONEPREZZI_Attivo = False

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Copies the checkbox state into the global for sending orders.
    ''' </summary>
    Private Sub _chk_comande_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chk_comande.CheckedChanged
        Try
            If _chk_comande.Checked Then
                _VG_invio_comande = True
            Else
                _VG_invio_comande = False
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub


    ''' <summary>
    ''' When checked, both default access globals become a single space. When unchecked, they get
    ''' fixed default values.
    ''' </summary>
    Private Sub _chk_login_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chk_login.CheckedChanged
        Try
            If _chk_login.Checked Then
                _VG_accesso_defaultPWD = " "
                _VG_accesso_defaultUID = " "
            Else
                _VG_accesso_defaultPWD = "1"
                _VG_accesso_defaultUID = "AMMINISTRATORE"
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub


    ''' <summary>
    ''' Copies the checkbox into the global for changing prices on exempt items during a sale.
    ''' </summary>
    Private Sub _chk_sconto_esenti_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chk_sconto_esenti.CheckedChanged
        Try
            If _chk_sconto_esenti.Checked Then
                _VG_vendita_variazioneArticoliEsenti = True
            Else
                _VG_vendita_variazioneArticoliEsenti = False
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Copies the checkbox into the global for tracing items that are not found during a sale.
    ''' </summary>
    Private Sub _chk_log_assenti_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chk_log_assenti.CheckedChanged
        Try
            If _chk_log_assenti.Checked Then
                _VG_vendita_traceArticoliNonPresenti = True
            Else
                _VG_vendita_traceArticoliNonPresenti = False
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Copies the checkbox into the global for exporting logistics orders to Excel.
    ''' </summary>
    Private Sub _chk_esporta_su_excel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chk_esporta_su_excel.CheckedChanged
        Try
            If _chk_esporta_su_excel.Checked Then
                _VG_esporta_ordine_logista_su_excel = True
            Else
                _VG_esporta_ordine_logista_su_excel = False
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Aggiunto il controllo con validazione ORARI senza SOVRAPPOSIZIONI
    ''' </summary>
    Private Sub _rb_turniAutomatici_CheckedChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles _rb_turniAutomatici.CheckedChanged
        Try


            ' Only the change to checked is handled here. When this option is unchecked, the
            ' handler of the newly checked option sets the globals.
            If _rb_turniAutomatici.Checked Then
                If Not ValidazioneOrari() Then
                    ' Puts back the price-list option saved in _rbSelezionato by the other two
                    ' handlers. Setting it to checked runs that option's own handler, which resets
                    ' both globals. If _rbSelezionato matches neither name, nothing is put back and
                    ' this option stays checked without changing the globals.
                    Select Case _rbSelezionato
                        Case "_rbLiStinoPermanente"
                            _rbLiStinoPermanente.Checked = True

                        Case "_rb_listinoDiDefault"
                            _rb_listinoDiDefault.Checked = True

                    End Select
                    Exit Sub
                End If
                ' Automatic shift change turns off the permanent price list. _rbSelezionato is not
                ' updated here, so it still names the option to fall back to next time.
                _VG_SCONTRINO_ListinoPermanente = False
                _VG_CAMBIO_TURNO_AUTOMATICO = "SI"
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Turns on the permanent price list, turns off automatic shift change, and saves this option's
    ''' name for the rollback in _rb_turniAutomatici_CheckedChanged.
    ''' </summary>
    Private Sub _rbLiStinoPermanente_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbLiStinoPermanente.CheckedChanged

        Try

            If _rbLiStinoPermanente.Checked Then
                _VG_SCONTRINO_ListinoPermanente = True
                _VG_CAMBIO_TURNO_AUTOMATICO = "NO"
                _rbSelezionato = CType(sender, RadioButton).Name
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try


    End Sub

    ''' <summary>
    ''' Chooses the default price list and saves this option's name for the same rollback.
    ''' </summary>
    Private Sub _rb_listinoDiDefault_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rb_listinoDiDefault.CheckedChanged
        Try

            If _rb_listinoDiDefault.Checked Then
                _VG_SCONTRINO_ListinoPermanente = False
                _VG_CAMBIO_TURNO_AUTOMATICO = "NO"
                _rbSelezionato = CType(sender, RadioButton).Name
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    Private Function ValidazioneOrari() As Boolean
        Dim per_validazioneOrari As Boolean = True

        Dim _conn As New SqlClient.SqlConnection()

        Try
            _conn.ConnectionString = GestioneDB.CNS

            _conn.Open()


            ' PARS(1) declares two elements, indexes 0 and 1, one for each parameter.
            Dim PARS(1) As SqlClient.SqlParameter

            ' The company key is sent in upper case as a 3-character NChar.
            PARS(0) = GestioneDB.GetPar__IN("@keyAz", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            PARS(1) = GestioneDB.GetPar_OUT("@msg", "", SqlDbType.VarChar, 200)

            GestioneDB.EseguiSPInTransazione(_conn, Nothing, "SP_NEW_TURNI_VALIDAZIONE_ORARI", PARS, 0)

            If CType(PARS(1).Value, String) <> String.Empty Then
                per_validazioneOrari = False
                Msg.Info(CType(PARS(1).Value, String) + vbCrLf + "Modificare l'Anagrafica Turni!", True)

            End If

        Catch ex As Exception
            per_validazioneOrari = False
            ' The exception is thrown again, so Return is not reached and the caller's Catch deals
            ' with it.
            Throw ex
        Finally
            GestioneDB.KillConn(_conn)
        End Try
        Return per_validazioneOrari

    End Function

    ''' <summary>
    ''' Copies the checkbox into the global for reading scales.
    ''' </summary>
    Private Sub _chk_leggi_bilance_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chk_leggi_bilance.CheckedChanged
        Try
            If _chk_leggi_bilance.Checked Then
                _VG_leggi_bilance = True
            Else
                _VG_leggi_bilance = False
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    Private Sub _chk_Gunnebo_CheckedChanged(sender As Object, e As EventArgs) Handles _chk_Gunnebo.CheckedChanged
        Try
            ' The XML node is written first, with "1" or "0". The in-memory flag is set to True
            ' only when Guardian._Mod_CashHandling is set; otherwise a licence message is shown.
            If _chk_Gunnebo.Checked Then
                Dim handlerXml = New SostitutoHandlerXml("..\..\Configs\Impostazioni.xml")
                handlerXml.SetValue("//SafePay_state/text()", "1")

                If Guardian._Mod_CashHandling Then
                    _VG_SafePay_state = True
                Else
                    Msg.Info("Licenza BELNEZA non attiva per il dispositivo Safepay , il dispositivo è stato disabilitato.")
                End If

            Else
                Dim handlerXml = New SostitutoHandlerXml("..\..\Configs\Impostazioni.xml")
                handlerXml.SetValue("//SafePay_state/text()", "0")
                _VG_SafePay_state = False

            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Works like the previous handler, but writes Boolean.TrueString or Boolean.FalseString
    ''' ("True"/"False") instead of "1"/"0". Code that reads the two nodes must parse them
    ''' differently.
    ''' </summary>
    Private Sub _chk_MisterUp_CheckedChanged(sender As Object, e As EventArgs) Handles _chk_MisterUp.CheckedChanged
        Try
            If _chk_MisterUp.Checked Then
                Dim handlerXml = New SostitutoHandlerXml("..\..\Configs\Impostazioni.xml")
                handlerXml.SetValue("//MISTERUP_state/text()", Boolean.TrueString)

                If Guardian._Mod_CashHandling Then
                    _VG_MISTERUP_state = True
                Else
                    Msg.Info("Licenza BELNEZA non attiva per il dispositivo MisterUp , il dispositivo è stato disabilitato.")
                End If

            Else
                Dim handlerXml = New SostitutoHandlerXml("..\..\Configs\Impostazioni.xml")
                handlerXml.SetValue("//MISTERUP_state/text()", Boolean.FalseString)
                _VG_MISTERUP_state = False
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the supplier list every time the combo opens. Each row adds the code from column 2
    ''' at the last array slot and the name from column 0 as a combo item. For example, the third
    ''' row read ends up at index 2 in both, which is the pairing
    ''' _cmbFornitoriImpostazioniVarie_selected depends on.
    ''' </summary>
    Private Sub _cmb_fornitore_DropDown(sender As Object, e As EventArgs) Handles _cmb_fornitore.DropDown
        Dim _conn As New SqlClient.SqlConnection
        Dim DR As SqlClient.SqlDataReader = Nothing
        ' The array and the items are cleared together so their indexes start again from zero in
        ' step.
        _listaFornitori = Nothing
        _cmb_fornitore.Items.Clear()
        Try
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()
            GestioneDB.FillReaderBySPInTransazione(_conn, Nothing, "SP_SELECT_FORNITORE_DENOMINAZIONE", Nothing, DR)

            Do While DR.Read
                aggiungiElementoMatriceStringhe(_listaFornitori)
                _listaFornitori(UBound(_listaFornitori)) = DR(2) 'cod
                _cmb_fornitore.Items.Add(DR(0).trim)  'Denominazione
            Loop
            DR.Close()
            DR = Nothing
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            GestioneDB.KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Turns the selected combo index into a supplier code through the parallel array. An index of
    ''' -1, as after Items.Clear, is ignored, so _codfornitore keeps its previous value.
    ''' </summary>
    Private Sub _cmbFornitoriImpostazioniVarie_selected(sender As Object, e As EventArgs) Handles _cmb_fornitore.SelectedIndexChanged
        Try
            If _cmb_fornitore.SelectedIndex > -1 Then
                _codfornitore = _listaFornitori(_cmb_fornitore.SelectedIndex)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Saves a fast-order template. The button text is the mode flag: "MODIFICA MODELLO ORDINE
    ''' FAST" updates the row identified by _rigaSelezionata, and any other text inserts a new one.
    ''' </summary>
    Private Sub _bn_inserisci_Click(sender As Object, e As EventArgs) Handles _bn_inserisci.Click
        ' New templates are limited to 20. With 19 rows, 19+1 is not over 20, so the insert goes
        ' ahead; with 20 rows, 21 is refused. Edit mode skips this check.
        If (_dgv_ordini_fast.RowCount + 1) > 20 And Not _bn_inserisci.Text = "MODIFICA MODELLO ORDINE FAST" Then
            Msg.Info("Raggiunto numero Massimo Ordini PreImpostati")
            Exit Sub
        End If
        If _cmb_tiporiordino.Text = "" Or _cmb_fornitore.Text = "" Or _codfornitore = "" Then
            Msg.Info("Dati mancanti")
            Exit Sub
        End If
        Dim _conn As New SqlClient.SqlConnection

        Dim PARS() As SqlClient.SqlParameter = Nothing
        Try
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()
            ' ReDim PARS(15) gives 16 slots, indexes 0 to 15, and the @esito output goes in the
            ' last one.
            ReDim PARS(15)

            PARS(0) = GestioneDB.GetPar__IN("@ID", _rigaSelezionata, SqlDbType.BigInt)
            PARS(1) = GestioneDB.GetPar__IN("@fornitore", _codfornitore, SqlDbType.NChar, 16)
            PARS(2) = GestioneDB.GetPar__IN("@tipoRiordino", _cmb_tiporiordino.Text, SqlDbType.VarChar, 200)
            ' A blank document type is sent as the literal "VUOTO".
            If _cmb_documenti.Text.Trim = "" Then
                PARS(3) = GestioneDB.GetPar__IN("@tipodocumentoStampa", "VUOTO", SqlDbType.VarChar, 100)
            Else
                PARS(3) = GestioneDB.GetPar__IN("@tipodocumentoStampa", _cmb_documenti.Text, SqlDbType.VarChar, 100)
            End If

            ' CType throws for non-numeric text such as "" or "abc". The Catch then shows the
            ' error and nothing is saved.
            PARS(4) = GestioneDB.GetPar__IN("@ggstat", CType(_txt_ggStatistica.Text, Integer), SqlDbType.Int)
            PARS(5) = GestioneDB.GetPar__IN("@ggfabb", CType(_txt_ggFabbisogno.Text, Integer), SqlDbType.Int)
            PARS(6) = GestioneDB.GetPar__IN("@ggArrivo", CType(_txt_ggArrivo.Text, Integer), SqlDbType.Int)
            PARS(7) = GestioneDB.GetParDecimal__IN("@castelletto", CType(_txt_castelletto.Text, Decimal), 18, 9)
            PARS(8) = GestioneDB.GetPar__IN("@noReintegro", _chk_reintegro.Checked, SqlDbType.Bit)

            ' An image path wins over a button name. With an image, @pulsante is a single space.
            ' Without one, a blank name is sent as "VUOTO", and @immagine is a single space in
            ' both cases.
            If _txt_immagine.Text.Trim <> "" Then
                PARS(9) = GestioneDB.GetPar__IN("@pulsante", " ", SqlDbType.VarChar, 30)
                PARS(10) = GestioneDB.GetPar__IN("@immagine", _txt_immagine.Text.Trim, SqlDbType.VarChar, 200)

            Else
                If _txt_nomePulsante.Text.Trim = "" Then
                    PARS(9) = GestioneDB.GetPar__IN("@pulsante", "VUOTO", SqlDbType.VarChar, 30)
                    PARS(10) = GestioneDB.GetPar__IN("@immagine", " ", SqlDbType.VarChar, 200)

                Else
                    PARS(9) = GestioneDB.GetPar__IN("@pulsante", _txt_nomePulsante.Text.Trim, SqlDbType.VarChar, 30)
                    PARS(10) = GestioneDB.GetPar__IN("@immagine", " ", SqlDbType.VarChar, 200)
                End If

            End If
            PARS(11) = GestioneDB.GetPar__IN("@abilitaStatVendite", _chk_AbilitaStatVendite.Checked, SqlDbType.Bit)
            PARS(12) = GestioneDB.GetPar__IN("@tipoStatVendite", _chk_tipoStatVendite.Checked, SqlDbType.Bit)

            PARS(13) = GestioneDB.GetParDecimal__IN("@aumentoPerc", CType(_txtPLUS_AumentoPercentuale.Text, Decimal), 18, 9)

            PARS(14) = GestioneDB.GetPar__IN("@soloCodiciNumerici", _chk_codiciTabacchiSoloNumerici.Checked, SqlDbType.Bit)

            PARS(15) = GestioneDB.GetPar_OUT("@esito", 0, SqlDbType.Int)

            If _bn_inserisci.Text = "MODIFICA MODELLO ORDINE FAST" Then
                GestioneDB.EseguiSPInTransazione(_conn, Nothing, "SP_UPDATE_ORDINI_FAST", PARS, 0)
            Else
                GestioneDB.EseguiSPInTransazione(_conn, Nothing, "SP_INSERT_ORDINI_FAST", PARS, 0)
            End If

            ' 0 means success, and the form is reset for a new entry. 1 shows an insert error. Any
            ' other value leaves the form as it is and shows nothing.
            Select Case CType(PARS(15).Value, Integer)
                Case 0 'OK
                    inizializza_griglia_fornitori()
                    _txt_nomePulsante.Text = ""
                    _txt_immagine.Text = ""
                    _cmb_fornitore.Text = ""
                    _codfornitore = Nothing
                    _cmb_tiporiordino.Text = ""
                    _cmb_documenti.Text = ""
                    ' The integer 0 is turned into the text "0" when assigned to Text.
                    _txt_ggStatistica.Text = 0
                    _txt_ggFabbisogno.Text = 0
                    _txt_ggArrivo.Text = 0
                    ' The F2 format gives two decimals for zero, using the current culture's
                    ' decimal separator, for example "0.00".
                    _txt_castelletto.Text = String.Format("{0:F2}", 0)
                    _chk_reintegro.Checked = False

                    _chk_AbilitaStatVendite.Checked = False
                    _chk_tipoStatVendite.Checked = False
                    _txtPLUS_AumentoPercentuale.Text = String.Format("{0:F2}", 0)
                    _chk_codiciTabacchiSoloNumerici.Checked = False
                    _bn_inserisci.Text = "INSERISCI MODELLO ORDINE FAST"
                    Return

                Case 1
                    Msg.Err("INSERIMENTO NELLA TABELLA ORDINI FAST ERRATO", True)
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            GestioneDB.KillConn(_conn)
        End Try
    End Sub
End Class
