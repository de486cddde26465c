' Loads, edits and saves the per-supplier order settings shown on this form. Choosing a supplier
' runs one stored procedure whose output parameters fill the controls and the form fields
' _rigaMultipla, _rigaMultiplaGestioneQTA, _calcoloPrezzi, _calcoloPrezziPerc, _ordinamentoGriglia
' and _codePulsanteForFocus, and then enables the controls. The combo handlers copy each
' SelectedIndex straight into those fields, so the order of the combo items must match the numeric
' codes the database stores. Either save button sends the values to a second procedure, for the
' chosen supplier or for "TUTTI", and then clears and disables everything, so a supplier must be
' chosen again before the next edit.
Imports System.Data.SqlClient

Partial Public Class A191_New_Ordini_Operazioni
    Inherits System.Windows.Forms.Form

#Region "Variabili Core"
#End Region


#Region "Impostazioni Varie"

#Region "Core"

    'selezione fornitore quando si richiedono le impostazioni
    Private Sub _cmbFornitoriImpostazioniVarie_selected(sender As Object, e As EventArgs) Handles _cmbFornitoriForImpo.SelectedIndexChanged
        ' The connection is created before the Try so that the Finally block can hand it to
        ' KillConn whether the open, the call or the reading of results fails.
        Dim CNSGD As New SqlConnection
        ' Nineteen slots, indexed 0 to 18; the indices filled here must match the indices read
        ' back after the call, because results are read by position and not by name.
        Dim param(18) As SqlClient.SqlParameter
        Try
            ' With no selection (index -1), _codFornitore keeps whatever it already held, and the
            ' query below runs with that value; the index into _listaFornitori relies on that list
            ' and the combo items being in the same order.
            If _cmbFornitoriForImpo.SelectedIndex > -1 Then
                _codFornitore = _listaFornitori(_cmbFornitoriForImpo.SelectedIndex)
            End If

            CNSGD.ConnectionString = GestioneDB.CNS(0)
            CNSGD.Open()

            ' Only param(0) is an input; the other eighteen are output parameters whose starting
            ' values are placeholders overwritten by the procedure.
            param(0) = GestioneDB.GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
            param(1) = GestioneDB.GetPar_OUT("@decimalacq", 0, SqlDbType.Int, 0)
            param(2) = GestioneDB.GetPar_OUT("@decimalqta", 0, SqlDbType.Int, 0)
            param(3) = GestioneDB.GetPar_OUT("@percorsoPDF", "", SqlDbType.VarChar, 4000)
            param(4) = GestioneDB.GetPar_OUT("@ggvendita", 0, SqlDbType.Int, 0)
            param(5) = GestioneDB.GetPar_OUT("@tipoGgVendita", False, SqlDbType.Bit, 0)
            param(6) = GestioneDB.GetPar_OUT("@gestioneFocusRicerca", False, SqlDbType.Bit, 0)
            param(7) = GestioneDB.GetPar_OUT("@tastoFocus", 0, SqlDbType.Int, 0)
            param(8) = GestioneDB.GetPar_OUT("@rigaMultipla", 0, SqlDbType.Int, 0)
            param(9) = GestioneDB.GetParDecimal_OUT("@aumentoPerc", 0, 18, 9, 0)
            param(10) = GestioneDB.GetPar_OUT("@onlyNumbers", False, SqlDbType.Bit, 0)
            param(11) = GestioneDB.GetPar_OUT("@calcoloPrezzi", 0, SqlDbType.Int, 0)
            param(12) = GestioneDB.GetParDecimal_OUT("@calcoloPrezziPerc", 0, 18, 9, 0)
            param(13) = GestioneDB.GetPar_OUT("@abilitaMultiFornitori", True, SqlDbType.Bit, 0)
            param(14) = GestioneDB.GetPar_OUT("@rigaMultiplaGestioneQTA", 0, SqlDbType.TinyInt, 0)
            param(15) = GestioneDB.GetPar_OUT("@disabilitaRicInsNewProdotti", False, SqlDbType.Bit, 0)
            param(16) = GestioneDB.GetPar_OUT("@selezionaConfByEanSingolo", False, SqlDbType.Bit, 0)
            param(17) = GestioneDB.GetPar_OUT("@Ordinamento", 0, SqlDbType.TinyInt, 0)
            param(18) = GestioneDB.GetPar_OUT("@OrdinamentoCrescente", False, SqlDbType.Bit, 0)
            ' After this call every output value can be read from param(i).Value; the reads below
            ' depend on that.
            GestioneDB.EseguiSPInTransazione(CNSGD, Nothing, "SP_NEW_ORDINI_SELECT_IMPO_VARIE_FOR_FORNITORE", param, 0)

            ' Integer values go into Text properties through Visual Basic's implicit conversion to
            ' String.
            _txtPLUS_decimaliPrz.Text = CInt(param(1).Value)
            _txtPLUS_decimaliQta.Text = CInt(param(2).Value)
            _txt_cartella.Text = param(3).Value
            _txtPLUS_statVenditaProdotti.Text = CInt(param(4).Value)
            _chk_tipoStatVendite.Checked = param(5).Value
            _chk_AbilitagestioneFocus.Checked = param(6).Value
            ' The numeric code is kept in the field for saving, while the combo shows a name
            ' fetched in a separate database round trip by returnNomeTastoFocusFromCode.
            _codePulsanteForFocus = param(7).Value
            _cmb_tastoFocus.Text = returnNomeTastoFocusFromCode(_codePulsanteForFocus)
            ' F2 shows two decimals, so a stored 12.3456 appears as "12.35".
            _txtPLUS_AumentoPercentuale.Text = String.Format("{0:F2}", CDec(param(9).Value))
            _chk_codiciTabacchiSoloNumerici.Checked = param(10).Value
            ' Formatting and parsing back rounds the stored percentage to two decimals, for
            ' example 7.129 becomes "7.13" and then 7.13; both steps use the current culture, so
            ' the decimal separator survives the round trip.
            _calcoloPrezziPerc = CDec(String.Format("{0:F2}", CDec(param(12).Value)))
            _chk_AbilitaMultifornitori.Checked = param(13).Value
            _chk_DisabilitaRicInsProdottiNEW.Checked = param(15).Value
            _chkSelezionaConfByEanSingolo.Checked = param(16).Value
            _chkTipoOrdinamento.Checked = param(18).Value

            ' The stored code becomes both the field and the visible text; a code outside 0 to 2
            ' leaves both unchanged from their previous values.
            Select Case CInt(param(8).Value)
                Case 0
                    _rigaMultipla = 0
                    _cmb_RigaMultipla.Text = "SI"
                Case 1
                    _rigaMultipla = 1
                    _cmb_RigaMultipla.Text = "NO"
                Case 2
                    _rigaMultipla = 2
                    _cmb_RigaMultipla.Text = "SI, RICHIEDI CLIENTE"
            End Select

            ' Same mapping for the quantity handling of repeated rows: 0 increase, 1 ask, 2 leave
            ' unchanged, matching the order of the combo items read by its selection handler.
            Select Case CByte(param(14).Value)
                Case 0
                    _rigaMultiplaGestioneQTA = 0
                    _cmb_rigaMultiplaGestioneQTA.Text = "Aumenta Qta"
                Case 1
                    _rigaMultiplaGestioneQTA = 1
                    _cmb_rigaMultiplaGestioneQTA.Text = "Chiedi se Aumentare"
                Case 2
                    _rigaMultiplaGestioneQTA = 2
                    _cmb_rigaMultiplaGestioneQTA.Text = "Lascia Invariata"
            End Select

            ' Price generation modes 0 to 4; only mode 1 uses the percentage typed into
            ' _txt_percSuPrzVen.
            Select Case CInt(param(11).Value)
                Case 0
                    _calcoloPrezzi = 0
                    _cmb_GenerazionePrezzi.Text = "Non Calcolare In Automatico"
                Case 1
                    _calcoloPrezzi = 1
                    _cmb_GenerazionePrezzi.Text = "Da acquisto la vendita in base % immessa"
                Case 2
                    _calcoloPrezzi = 2
                    _cmb_GenerazionePrezzi.Text = "Da vendita l'acquisto in base all'agio"
                Case 3
                    _calcoloPrezzi = 3
                    _cmb_GenerazionePrezzi.Text = "Entrambi in base all'agio"
                Case 4
                    _calcoloPrezzi = 4
                    _cmb_GenerazionePrezzi.Text = "Da acquisto la vendita in base all'agio"
            End Select
            ' The percentage is written even when mode is not 1; enableControlliImpostazioniVarie
            ' decides afterwards whether it is visible.
            _txt_percSuPrzVen.Text = _calcoloPrezziPerc
            ' Grid sort codes 0 to 5 follow the order of the combo items, so the selection handler
            ' can store SelectedIndex directly.
            Select Case CByte(param(17).Value)
                Case 0
                    _ordinamentoGriglia = 0
                    _cmb_OrdinamentoGriglia.Text = "Denominazione Prodotto"
                Case 1
                    _ordinamentoGriglia = 1
                    _cmb_OrdinamentoGriglia.Text = "Prezzo Vendita Prodotto"
                Case 2
                    _ordinamentoGriglia = 2
                    _cmb_OrdinamentoGriglia.Text = "Prezzo Acquisto Prodotto"
                Case 3
                    _ordinamentoGriglia = 3
                    _cmb_OrdinamentoGriglia.Text = "Quantità Prodotto"
                Case 4
                    _ordinamentoGriglia = 4
                    _cmb_OrdinamentoGriglia.Text = "Totale Rigo Acquisto"
                Case 5
                    _ordinamentoGriglia = 5
                    _cmb_OrdinamentoGriglia.Text = "Totale Rigo Vendita"
            End Select

            ' This must run after the Select blocks, because it reads _rigaMultipla and
            ' _calcoloPrezzi to decide which dependent controls to enable or show.
            enableControlliImpostazioniVarie()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(CNSGD)
        End Try
    End Sub

#Region "ComboBox Selezione Tasto Per Focus"
    'popolo la combobox con i tasti disponibili
    Private Sub _cmb_tastoFocus_DropDown(sender As Object, e As EventArgs) Handles _cmb_tastoFocus.DropDown
        Dim RDCD As SqlDataReader = Nothing
        Dim CNSDD As New SqlConnection

        ' Resetting the array and the items on every drop-down keeps the two in step: item i of
        ' the combo and slot i of _listePulsanti describe the same button.
        _listePulsanti = Nothing
        _cmb_tastoFocus.Items.Clear()

        Try
            CNSDD.ConnectionString = GestioneDB.CNS(0)
            CNSDD.Open()
            ' The procedure takes no parameters; column 0 of each row is the button code and
            ' column 1 its display name.
            GestioneDB.FillReaderBySPInTransazione(CNSDD, Nothing, "SP_NEW_ORDINI_SELECT_PULSANTI", Nothing, RDCD)

            ' For each row, aggiungiElementoMatriceStringhe is called before the write, and the
            ' code goes into the last slot (UBound) while the trimmed name is added as the combo
            ' item at the same position.
            Do While RDCD.Read
                aggiungiElementoMatriceStringhe(_listePulsanti)
                _listePulsanti(UBound(_listePulsanti)) = RDCD(0)
                _cmb_tastoFocus.Items.Add(RDCD(1).trim)
            Loop
            ' The reader is closed only on the success path; the connection is closed in Finally
            ' either way.
            RDCD.Close()
            RDCD = Nothing

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(CNSDD)
        End Try

    End Sub


    ''' <summary>
    ''' Turns the chosen item back into its code through the parallel _listePulsanti array, which
    ''' only holds matching entries after the drop-down handler has filled both.
    ''' </summary>
    Private Sub _cmb_tastoFocus_selected(sender As Object, e As EventArgs) Handles _cmb_tastoFocus.SelectedIndexChanged
        Try
            If _cmb_tastoFocus.SelectedIndex > -1 Then
                _codePulsanteForFocus = CInt(_listePulsanti(_cmb_tastoFocus.SelectedIndex))
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the display name for a button code, or "" when the lookup fails, since the result is
    ''' set to "" before the Try and an exception skips the assignment.
    ''' </summary>
    Private Function returnNomeTastoFocusFromCode(ByVal code As Integer) As String
        returnNomeTastoFocusFromCode = ""
        Dim cns As New SqlConnection
        Try
            cns.ConnectionString = GestioneDB.CNS(0)
            cns.Open()

            Dim param(1) As SqlClient.SqlParameter
            param(0) = GestioneDB.GetPar__IN("@code", code, SqlDbType.Int, 0)
            param(1) = GestioneDB.GetPar_OUT("@nome", "", SqlDbType.VarChar, 100)

            GestioneDB.EseguiSPInTransazione(cns, Nothing, "SP_NEW_ORDINI_SELECT_NOME_TASTO_FOCUS", param, 0)
            returnNomeTastoFocusFromCode = param(1).Value

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(cns)
        End Try
    End Function

#End Region

#Region "ComboBox Riga Multipla"
    ''' <summary>
    ''' The SelectedIndex is stored as the code: 0 "SI", 1 "NO", 2 "SI, RICHIEDI CLIENTE".
    ''' </summary>
    Private Sub _cmb_RigaMultipla_selected(sender As Object, e As EventArgs) Handles _cmb_RigaMultipla.SelectedIndexChanged
        Try
            _rigaMultipla = _cmb_RigaMultipla.SelectedIndex

            ' Only code 1 enables the quantity combo, preset to "Lascia Invariata" (code 2); the
            ' other codes clear and disable it, and the save handler then sends 2 for them
            ' regardless.
            If _rigaMultipla = 1 Then
                _cmb_rigaMultiplaGestioneQTA.Text = "Lascia Invariata"
                _cmb_rigaMultiplaGestioneQTA.Enabled = True
                _rigaMultiplaGestioneQTA = 2
            Else
                _cmb_rigaMultiplaGestioneQTA.Text = ""
                _cmb_rigaMultiplaGestioneQTA.Enabled = False
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    Private Sub _cmb_rigaMultiplaGestioneQTA_selected(sender As Object, e As EventArgs) Handles _cmb_rigaMultiplaGestioneQTA.SelectedIndexChanged
        Try
            ' A SelectedIndex of -1 cannot convert to Byte, so in that case CByte throws and the
            ' Catch reports it, leaving the field unchanged.
            _rigaMultiplaGestioneQTA = CByte(_cmb_rigaMultiplaGestioneQTA.SelectedIndex)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region "ComboBox Calcolo Prezzi"
    ''' <summary>
    ''' Stores the chosen price mode, 0 to 4 in combo order, and shows the percentage box only for
    ''' mode 1.
    ''' </summary>
    Private Sub _cmb_GenerazionePrezzi_selected(sender As Object, e As EventArgs) Handles _cmb_GenerazionePrezzi.SelectedIndexChanged
        Try
            _calcoloPrezzi = _cmb_GenerazionePrezzi.SelectedIndex
            Select Case _calcoloPrezzi
                Case 0, 2, 3, 4
                    _txt_percSuPrzVen.Visible = False
                    _lbl_perc.Visible = False
                    ' Writing "0" keeps the hidden box numeric, so the CDec at save succeeds and
                    ' sends a percentage of 0 for these modes.
                    _txt_percSuPrzVen.Text = 0
                Case 1
                    _txt_percSuPrzVen.Visible = True
                    _lbl_perc.Visible = True
                    ' Switching back to mode 1 restores the percentage loaded from the database,
                    ' not any value typed earlier.
                    _txt_percSuPrzVen.Text = _calcoloPrezziPerc
            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region "ComboBox Ordinamento Griglia"
    ''' <summary>
    ''' Stores the grid sort code, 0 to 5, from the combo position.
    ''' </summary>
    Private Sub _cmb_OrdinamentoGrigliaselected(sender As Object, e As EventArgs) Handles _cmb_OrdinamentoGriglia.SelectedIndexChanged
        Try
            _ordinamentoGriglia = CByte(_cmb_OrdinamentoGriglia.SelectedIndex)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "Disabilito Controlli Impostazioni Varie"

    ''' <summary>
    ''' Puts the settings panel back into its idle state after a save: texts emptied, controls
    ''' disabled and the percentage hidden.
    ''' </summary>
    Private Sub disableControlliImpostazioniVarie()
        Try
            _cmbFornitoriForImpo.Text = ""
            _txt_cartella.Enabled = False
            _txtPLUS_decimaliPrz.Enabled = False
            _txtPLUS_decimaliQta.Enabled = False
            _txtPLUS_statVenditaProdotti.Enabled = False
            _chk_tipoStatVendite.Enabled = False
            _chk_AbilitagestioneFocus.Enabled = False
            _cmb_tastoFocus.Text = ""
            _cmb_tastoFocus.Enabled = False
            _chk_AbilitagestioneFocus.Checked = False
            _chk_tipoStatVendite.Checked = False
            _txtPLUS_decimaliPrz.Text = ""
            _txtPLUS_decimaliQta.Text = ""
            _txt_cartella.Text = ""
            _txtPLUS_statVenditaProdotti.Text = ""
            _cmb_RigaMultipla.Text = ""
            _cmb_RigaMultipla.Enabled = False
            _cmb_rigaMultiplaGestioneQTA.Text = ""
            _cmb_rigaMultiplaGestioneQTA.Enabled = False
            _txtPLUS_AumentoPercentuale.Text = ""
            _txtPLUS_AumentoPercentuale.Enabled = False
            _chk_codiciTabacchiSoloNumerici.Enabled = False
            _chk_AbilitaMultifornitori.Enabled = False
            _chkSelezionaConfByEanSingolo.Enabled = False
            _chk_DisabilitaRicInsProdottiNEW.Enabled = False
            _cmb_GenerazionePrezzi.Text = ""
            _cmb_GenerazionePrezzi.Enabled = False
            _txt_percSuPrzVen.Text = ""
            _txt_percSuPrzVen.Visible = False
            _lbl_perc.Visible = False

            _cmb_OrdinamentoGriglia.Text = ""
            _chkTipoOrdinamento.Enabled = False
            _chkTipoOrdinamento.Checked = False

            ' Clearing the supplier code means a later single-supplier save sends an empty code
            ' unless a supplier is chosen again.
            _codFornitore = String.Empty

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "Abilito controlli impostazioni varie"

    ''' <summary>
    ''' Enables the settings controls after a supplier's values are loaded; the dependent controls
    ''' follow the fields the loader has just set.
    ''' </summary>
    Private Sub enableControlliImpostazioniVarie()
        Try
            _cmbFornitoriForImpo.Text = ""
            _txt_cartella.Enabled = True
            _txtPLUS_decimaliPrz.Enabled = True
            _txtPLUS_decimaliQta.Enabled = True
            _txtPLUS_statVenditaProdotti.Enabled = True
            _chk_tipoStatVendite.Enabled = True
            _chk_AbilitagestioneFocus.Enabled = True
            _cmb_tastoFocus.Enabled = True

            _cmb_RigaMultipla.Enabled = True
            ' Mirrors the rule of the Riga Multipla handler: the quantity combo is usable only
            ' when _rigaMultipla is 1.
            If _rigaMultipla = 1 Then
                _cmb_rigaMultiplaGestioneQTA.Enabled = True
            Else
                _cmb_rigaMultiplaGestioneQTA.Text = ""
                _cmb_rigaMultiplaGestioneQTA.Enabled = False
            End If

            _txtPLUS_AumentoPercentuale.Enabled = True
            _chk_codiciTabacchiSoloNumerici.Enabled = True
            _chk_AbilitaMultifornitori.Enabled = True
            _chkSelezionaConfByEanSingolo.Enabled = True
            _cmb_GenerazionePrezzi.Enabled = True
            _chk_DisabilitaRicInsProdottiNEW.Enabled = True
            ' Both branches fill the percentage box, so even when it is hidden the save sends the
            ' loaded percentage; for example mode 3 with a stored 5.00 saves 5.00 unless the user
            ' re-selects a mode, which zeroes the box.
            Select Case _calcoloPrezzi
                Case 0, 2, 3, 4
                    _txt_percSuPrzVen.Visible = False
                    _lbl_perc.Visible = False
                    _txt_percSuPrzVen.Text = _calcoloPrezziPerc
                Case 1
                    _txt_percSuPrzVen.Visible = True
                    _lbl_perc.Visible = True
                    _txt_percSuPrzVen.Text = _calcoloPrezziPerc
            End Select
            _cmb_OrdinamentoGriglia.Enabled = True
            _chkTipoOrdinamento.Enabled = True

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

    'funzioni pulsanti update x tutti/x fornitore
    Private Sub _bn_funzioniVarie_Click(sender As Object, e As EventArgs) Handles _bn_varieSoloIlfornitore.Click, _bn_varieTuttiIfornitori.Click
        ' Only blank fields are rejected here; text that is not numeric passes this check and
        ' fails later in CInt or CDec, where the Catch reports it and nothing is saved.
        If _txtPLUS_decimaliPrz.Text.Trim = "" Or _txtPLUS_decimaliQta.Text.Trim = "" Or _txtPLUS_statVenditaProdotti.Text.Trim = "" Or _txtPLUS_AumentoPercentuale.Text.Trim = "" Then
            Msg.Info("Valori non Consentiti!", True, 0)
            Exit Sub
        End If
        Dim CNSBP As New SqlConnection
        Dim param(18) As SqlClient.SqlParameter
        Try
            CNSBP.ConnectionString = GestioneDB.CNS(0)
            CNSBP.Open()
            ' The two buttons share this handler and are told apart by the sender's Name; the
            ' all-suppliers button sends "TUTTI" as the supplier code, the other sends
            ' _codFornitore set by the supplier combo.
            If DirectCast(sender, Button).Name = "_bn_varieTuttiIfornitori" Then
                param(0) = GestioneDB.GetPar__IN("@codFornitore", "TUTTI", SqlDbType.NChar, 16)
            Else
                param(0) = GestioneDB.GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
            End If

            ' The conversions use the current culture; a value that cannot be converted throws
            ' before the procedure runs.
            param(1) = GestioneDB.GetPar__IN("@decimalacq", CInt(_txtPLUS_decimaliPrz.Text), SqlDbType.Int, 0)
            param(2) = GestioneDB.GetPar__IN("@decimalqta", CInt(_txtPLUS_decimaliQta.Text), SqlDbType.Int, 0)
            param(3) = GestioneDB.GetPar__IN("@percorsoPDF", _txt_cartella.Text.Trim, SqlDbType.VarChar, 4000)
            param(4) = GestioneDB.GetPar__IN("@ggvendita", CInt(_txtPLUS_statVenditaProdotti.Text), SqlDbType.Int, 0)
            param(5) = GestioneDB.GetPar__IN("@tipoVendita", _chk_tipoStatVendite.Checked, SqlDbType.Bit, 0)
            param(6) = GestioneDB.GetPar__IN("@gestioneFocusRicerca", _chk_AbilitagestioneFocus.Checked, SqlDbType.Bit, 0)
            param(7) = GestioneDB.GetPar__IN("@codeTastoFocus", _codePulsanteForFocus, SqlDbType.Int, 0)

            param(8) = GestioneDB.GetPar__IN("@rigaMultipla", _rigaMultipla, SqlDbType.Int, 0)

            param(9) = GestioneDB.GetParDecimal__IN("@aumentoPerc", CDec(_txtPLUS_AumentoPercentuale.Text), 18, 9, 0)
            param(10) = GestioneDB.GetPar__IN("@onlyNumbers", _chk_codiciTabacchiSoloNumerici.Checked, SqlDbType.Bit, 0)
            param(11) = GestioneDB.GetPar__IN("@calcoloPrezzi", _calcoloPrezzi, SqlDbType.Int, 0)
            ' Re-applies the percentage box visibility for the current mode before its text is
            ' read.
            Select Case _calcoloPrezzi
                Case 0, 2, 3, 4
                    _txt_percSuPrzVen.Visible = False
                    _lbl_perc.Visible = False
                Case 1
                    _txt_percSuPrzVen.Visible = True
                    _lbl_perc.Visible = True
            End Select
            ' The hidden box still holds a value, "0" after a mode change or the loaded
            ' percentage, so CDec normally has a number to parse.
            param(12) = GestioneDB.GetParDecimal__IN("@calcoloPrezziPerc", CDec(_txt_percSuPrzVen.Text), 18, 9, 0)
            param(13) = GestioneDB.GetPar__IN("@disabilitaMultiFornitori", _chk_AbilitaMultifornitori.Checked, SqlDbType.Bit, 0)

            ' For codes 0 and 2 the quantity mode is forced to 2, matching the cleared combo; for
            ' example _rigaMultipla 0 with _rigaMultiplaGestioneQTA 0 still saves 2, and only code
            ' 1 sends the user's choice.
            If _rigaMultipla = 0 Or _rigaMultipla = 2 Then
                param(14) = GestioneDB.GetPar__IN("@rigaMultiplaGestioneQTA", 2, SqlDbType.TinyInt, 0)
            Else
                param(14) = GestioneDB.GetPar__IN("@rigaMultiplaGestioneQTA", _rigaMultiplaGestioneQTA, SqlDbType.TinyInt, 0)
            End If

            param(15) = GestioneDB.GetPar__IN("@disabilitaRicInsNewProdotti", _chk_DisabilitaRicInsProdottiNEW.Checked, SqlDbType.Bit, 0)
            param(16) = GestioneDB.GetPar__IN("@selezionaConfByEanSingolo", _chkSelezionaConfByEanSingolo.Checked, SqlDbType.Bit, 0)
            param(17) = GestioneDB.GetPar__IN("@Ordinamento", _ordinamentoGriglia, SqlDbType.TinyInt, 0)
            param(18) = GestioneDB.GetPar__IN("@OrdinamentoCrescente", _chkTipoOrdinamento.Checked, SqlDbType.Bit, 0)

            ' The reset and the confirmation run only if the procedure call succeeds; after an
            ' exception the controls stay enabled with the user's values so the save can be
            ' retried.
            GestioneDB.EseguiSPInTransazione(CNSBP, Nothing, "SP_NEW_ORDINI_INSERT_IMPO_VARIE_FOR_FORNITORE", param, 0)
            disableControlliImpostazioniVarie()
            Msg.Info("Impostazioni Salvate!", True, 0)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(CNSBP)
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the folder box opens a folder picker that starts at the current path; cancelling
    ''' leaves the text unchanged.
    ''' </summary>
    Private Sub _txt_cartella_MouseClick(sender As Object, e As MouseEventArgs) Handles _txt_cartella.MouseClick
        Try
            Dim v As New FolderBrowserDialog
            ' Rooting the dialog at the Desktop lets the user browse the whole tree that Windows
            ' shows under it.
            v.RootFolder = Environment.SpecialFolder.Desktop
            v.SelectedPath = _txt_cartella.Text.Trim
            v.Description = "Seleziona Cartella X Salvataggio PDF"

            If v.ShowDialog = Windows.Forms.DialogResult.OK Then
                _txt_cartella.Text = v.SelectedPath
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#End Region


End Class
