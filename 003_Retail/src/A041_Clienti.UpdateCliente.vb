' Saves the client shown on the form through the stored procedure SP_UPDATE_CLIENTI, building
' every parameter from the form's controls, including the e-invoicing data for the buyer. It also
' reads the next client progressive, links a promotion to a client, fills the client-type and
' payment lists on demand, keeps each discount and surcharge pair mutually exclusive, relabels the
' buttons, lays out the town search grid and starts the town search from key presses.
' UpdateCliente and GetProgIdForCodeCliente run inside the caller's transaction, while the
' promotion insert and the two list loaders open connections of their own. The field _codComune is
' shared: the town KeyUp handler clears it and UpdateCliente reads it to choose the town code it
' sends.
Imports System.Data.SqlClient
Imports Retail.GestioneStringhe
Imports Retail.GestioneErrori
Imports Retail.Libreria_Impostazioni
Imports Retail.OLD_FUNCTION

Partial Public Class A041_Clienti
    Inherits System.Windows.Forms.Form

#Region "FASE_VECCHIA"

#Region "UpdateCliente"
    ''' <summary>
    ''' Reuses the caller's command and transaction rather than opening its own, so the update
    ''' commits or rolls back with the rest of the caller's work. Failures are never thrown out: a
    ''' missing field or any other exception sets errCode to -1, and a percentage over 100 sets it
    ''' to -3. errCode is written only on these failure paths, so on success it keeps whatever value
    ''' the caller passed in.
    ''' </summary>
    Private Sub UpdateCliente(ByRef pCmd As SqlCommand, ByRef trans As SqlTransaction, ByRef errCode As Integer)
        ' Set later from the value that _artCliente holds for the selected nation, and sent as
        ' @ADE_PersonaFisica.
        Dim isPersonaFisica As Boolean
        Try
            With pCmd
                ' The command comes from the caller and may still hold parameters from an earlier
                ' use, so it is cleared before any new ones are added.
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_UPDATE_CLIENTI"
                .CommandType = CommandType.StoredProcedure
                ' An empty short name takes the company name. The value is written back into the
                ' text box, so the user sees it and @nomebreve receives it.
                If _txtNomeBreve.Text = "" Then
                    _txtNomeBreve.Text = _txtDenominazione.Text
                End If
                AddParameter(pCmd, "@code", ParameterDirection.Input, _txtCodCliente.Text, SqlDbType.NChar, 0)
                AddParameter(pCmd, "@cognome", ParameterDirection.Input, _txtCognome.Text, SqlDbType.VarChar, 100)
                AddParameter(pCmd, "@nome", ParameterDirection.Input, _txtNome.Text, SqlDbType.VarChar, 100)
                AddParameter(pCmd, "@via", ParameterDirection.Input, _txtVia.Text, SqlDbType.VarChar, 1000)
                ' CAP, town and province are required. Each check throws, and the catch turns that
                ' into a message with errCode -1, so the procedure is not run. The parameters
                ' already added stay on the command until the next Clear.
                If Trim(_txt_cap.Text) = String.Empty Then
                    Throw New Exception("Inserire Il Cap")
                End If

                If Trim(_txt_comune.Text) = String.Empty Then
                    Throw New Exception("Inserire Il Comune")
                End If

                If Trim(_txt_prov.Text) = String.Empty Then
                    Throw New Exception("Inserire la Provincia")
                End If

                ' An empty _codComune means no town was picked from the search grid since the last
                ' key other than Down in the town box. The value returned by CreaComune() is then
                ' sent instead.
                If _codComune = String.Empty Then
                    AddParameter(pCmd, "@codcomune", ParameterDirection.Input, CreaComune(), SqlDbType.VarChar, 0)
                Else
                    AddParameter(pCmd, "@codcomune", ParameterDirection.Input, _codComune, SqlDbType.VarChar, 0)
                End If

                AddParameter(pCmd, "@telefono", ParameterDirection.Input, _txtTelefono.Text, SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@tipologiapagamento", ParameterDirection.Input, _cmbPagamenti.Text, SqlDbType.NVarChar, 0)
                AddParameter(pCmd, "@fax", ParameterDirection.Input, _txtFax.Text, SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@numerocellulare", ParameterDirection.Input, _txtCellulare.Text, SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@mail", ParameterDirection.Input, _txtMail.Text, SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@codfisc", ParameterDirection.Input, _txtCodFiscale.Text, SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@piva", ParameterDirection.Input, _txtIva.Text, SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@denominazione", ParameterDirection.Input, _txtDenominazione.Text, SqlDbType.VarChar, 100)
                AddParameter(pCmd, "@nomebreve", ParameterDirection.Input, _txtNomeBreve.Text, SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@IBAN", ParameterDirection.Input, _txtIBan.Text, SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@IBANDESC", ParameterDirection.Input, _txtBanca.Text, SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@web", ParameterDirection.Input, _txtWeb.Text, SqlDbType.VarChar, 0)
                ' An empty amount sends 0. Otherwise the text goes through SPCV and then
                ' Double.Parse, which follows the current culture. Text that does not parse throws
                ' and ends in errCode -1.
                If _txtSconto.Text.Equals("") Then
                    AddParameter(pCmd, "@sconto", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                Else
                    AddParameter(pCmd, "@sconto", ParameterDirection.Input, Double.Parse(SPCV(_txtSconto.Text)), SqlDbType.Float, 0)
                End If

                If _txtMaggiorazione.Text.Equals("") Then
                    AddParameter(pCmd, "@maggiorazione", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                Else
                    AddParameter(pCmd, "@maggiorazione", ParameterDirection.Input, Double.Parse(SPCV(_txtMaggiorazione.Text)), SqlDbType.Float, 0)
                End If
                'par83: A causa della modifica della percentuale (da 2 a 4 cifre decimali) è necessario eseguire un controllo aggiuntivo 
                If _txtAliqSconto.Text.Equals("") Then
                    ' An empty percentage sends 0. The 100 limit is checked with CDec on the raw
                    ' text, and the value actually sent is parsed through SPCV.
                    AddParameter(pCmd, "@aliqsconto", ParameterDirection.Input, 0, SqlDbType.Float, 0)

                ElseIf CDec(_txtAliqSconto.Text) <= 100 Then
                    AddParameter(pCmd, "@aliqsconto", ParameterDirection.Input, Double.Parse(SPCV(_txtAliqSconto.Text)), SqlDbType.Float, 0)
                Else
                    ' Over the limit the update still runs. For example, "150" shows the message,
                    ' sends 0 as @aliqsconto, sets errCode to -3, and execution continues to
                    ' ExecuteNonQuery.
                    Msg.Err("L'Aliquota non può superare il 100%", True, 0)
                    AddParameter(pCmd, "@aliqsconto", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                    errCode = -3
                End If

                ' Same rule as the discount percentage. If both percentages are over 100, the
                ' message appears twice and errCode stays -3.
                If _txtAliqMaggiorazione.Text.Equals("") Then
                    AddParameter(pCmd, "@aliqmaggiorazione", ParameterDirection.Input, 0, SqlDbType.Float, 0)

                ElseIf CDec(_txtAliqMaggiorazione.Text) <= 100 Then
                    AddParameter(pCmd, "@aliqmaggiorazione", ParameterDirection.Input, Double.Parse(SPCV(_txtAliqMaggiorazione.Text)), SqlDbType.Float, 0)
                Else
                    Msg.Err("L'Aliquota non può superare il 100%", True, 0)
                    AddParameter(pCmd, "@aliqmaggiorazione", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                    errCode = -3
                End If
                'End par83.
                AddParameter(pCmd, "@note", ParameterDirection.Input, _txtNoteSensibili.Text, SqlDbType.NVarChar, 4000)
                ' The date picker always holds a value, so a birth date is always sent, even when
                ' the user never touched the picker.
                AddParameter(pCmd, "@datadinascita", ParameterDirection.Input, _dtpDataDiNascita.Value, SqlDbType.SmallDateTime, 0)
                ' Sex is stored as a single bit: True only when the M radio button is checked, and
                ' False for every other state.
                AddParameter(pCmd, "@sessoM", ParameterDirection.Input, _rb_M.Checked, SqlDbType.Bit, 0)
                AddParameter(pCmd, "@professione", ParameterDirection.Input, _cmb_professione.Text.Trim, SqlDbType.VarChar, 400)
                AddParameter(pCmd, "@inriordino", ParameterDirection.Input, _chkInRiordino.Checked, SqlDbType.Bit, 0)
                AddParameter(pCmd, "@noninautomatico", ParameterDirection.Input, _chkNonInAutomatico.Checked, SqlDbType.Bit, 0)
                AddParameter(pCmd, "@tipologiacliente", ParameterDirection.Input, _cmbTipologiaCliente.Text, SqlDbType.VarChar, 0)

                '----------------------------------------------------------------------------------------------------------------------
                ' FATTURAZIONE ELETTRONICA - DATI DEL CESSIONARIO/COMMITTENTE (CLIENTI)                                                
                '----------------------------------------------------------------------------------------------------------------------

                If _artCliente(_NEWADD_cbeNazione.A_CODICE) < 2 Then
                    ' The value that _artCliente holds under the selected nation's code decides
                    ' the flag. For example, 1 gives True and 2 gives False.
                    isPersonaFisica = True
                Else
                    isPersonaFisica = False
                End If

                ' conversione del parametro:
                AddParameter(pCmd, "@ADE_PersonaFisica", ParameterDirection.Input, isPersonaFisica, SqlDbType.Bit, 0)
                AddParameter(pCmd, "@ADE_SoggettoNonObbligatoFE", ParameterDirection.Input, _chkSoggettoNonObbligato.Checked, SqlDbType.Bit, 0)
                ' Country codes are upper-cased and sent as two-character VarChar values, and the
                ' other nation fields below follow the same pattern.
                AddParameter(pCmd, "@ADE_PaeseAssegnante", ParameterDirection.Input, _NEWADD_cbePaeseAssegnante.A_CODICE.ToUpper, SqlDbType.VarChar, 2)

                ' Street number limited to 8 characters.
                AddParameter(pCmd, "@ADE_NumeroCivico", ParameterDirection.Input, _NEWADD_txtN.Text, SqlDbType.VarChar, 8)
                AddParameter(pCmd, "@ADE_Nazione", ParameterDirection.Input, _NEWADD_cbeNazione.A_CODICE.ToUpper, SqlDbType.VarChar, 2)
                ' Recipient code upper-cased and limited to 7 characters.
                AddParameter(pCmd, "@ADE_CodiceDestinatario", ParameterDirection.Input, _NEWADD_txtCodDestinatario.Text.ToUpper, SqlDbType.VarChar, 7)

                ' The combo shows the text of a Description attribute.
                ' GetEnumFromDescriptionAttribute maps that text back to its enum member, and the
                ' member's name, via ToString, is what is sent, in at most 4 characters.
                AddParameter(pCmd, "@ADE_CodeCondizionePagamento", ParameterDirection.Input, GetEnumFromDescriptionAttribute(Of Retail.AdE.CondizioniPagamentoType)(_NEWADD_cmbCondizione.Text).ToString, SqlDbType.VarChar, 4)
                AddParameter(pCmd, "@ADE_CodeModalitaPagamento", ParameterDirection.Input, GetEnumFromDescriptionAttribute(Of Retail.AdE.ModalitaPagamentoType)(_NEWADD_cmbModalita.Text).ToString, SqlDbType.VarChar, 4)

                ' The permanent-establishment address is sent whatever the state of the check box,
                ' and the check box state travels beside it as its own bit.
                AddParameter(pCmd, "@ADE_SpecificaStabileOrganizzazione", ParameterDirection.Input, _chkSTAORG.Checked, SqlDbType.Bit, 0)
                AddParameter(pCmd, "@ADE_STAORG_Via", ParameterDirection.Input, _STAORG_txtVia.Text, SqlDbType.VarChar, 60)
                AddParameter(pCmd, "@ADE_STAORG_NumeroCivico", ParameterDirection.Input, _STAORG_txtN.Text, SqlDbType.VarChar, 8)
                AddParameter(pCmd, "@ADE_STAORG_NomeComune", ParameterDirection.Input, _STAORG_txt_comune.Text, SqlDbType.VarChar, 60)
                AddParameter(pCmd, "@ADE_STAORG_CAP", ParameterDirection.Input, _STAORG_txt_cap.Text, SqlDbType.VarChar, 5)
                AddParameter(pCmd, "@ADE_STAORG_Provincia", ParameterDirection.Input, _STAORG_txt_prov.Text.ToUpper, SqlDbType.VarChar, 2)
                AddParameter(pCmd, "@ADE_STAORG_Nazione", ParameterDirection.Input, _STAORG_cbeNazione.A_CODICE.ToUpper, SqlDbType.VarChar, 2)

                ' The tax-representative data is likewise sent every time, together with the bit
                ' from its check box.
                AddParameter(pCmd, "@ADE_SpecificaRappresentanteFiscale", ParameterDirection.Input, _chkRAPFIS.Checked, SqlDbType.Bit, 0)
                AddParameter(pCmd, "@ADE_RAPFIS_Denominazione", ParameterDirection.Input, _RAPFIS_txtDenominazione.Text, SqlDbType.VarChar, 80)
                AddParameter(pCmd, "@ADE_RAPFIS_Cognome", ParameterDirection.Input, _RAPFIS_txtCognome.Text, SqlDbType.VarChar, 60)
                AddParameter(pCmd, "@ADE_RAPFIS_Nome", ParameterDirection.Input, _RAPFIS_txtNome.Text, SqlDbType.VarChar, 60)
                AddParameter(pCmd, "@ADE_RAPFIS_IdCodice", ParameterDirection.Input, _RAPFIS_txtIdCodice.Text, SqlDbType.VarChar, 28)
                AddParameter(pCmd, "@ADE_RAPFIS_Nazione", ParameterDirection.Input, _RAPFIS_cbePaeseAssegnante.A_CODICE.ToUpper, SqlDbType.VarChar, 2)
                '----------------------------------------------------------------------------------------------------------------------
                AddParameter(pCmd, "@NO_ADE_MODALITY_Pagamento", ParameterDirection.Input, noAdEPagamenti(), SqlDbType.Bit, 0)
                ' Last parameter. After it the procedure runs inside the caller's transaction, and
                ' committing is left to the caller.
                AddParameter(pCmd, "@ADE_ASSOCIAZIONE", ParameterDirection.Input, _chkAssociazione.Checked, SqlDbType.Bit, 0)
                ' Also reached after a -3 percentage error, so the client is saved with 0 for that
                ' percentage.
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            ' Reports the error and sets errCode to -1 instead of rethrowing, so the caller learns
            ' of the failure only through errCode.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            errCode = -1
        End Try
    End Sub
#End Region

#Region "GetProgIdForCodeCliente"

    ''' <summary>
    ''' Recupera il primo progressivo per l'inserimento del nuovo cliente.
    ''' </summary>
    Private Function GetProgIdForCodeCliente(ByVal pConn As SqlConnection, ByVal trans As SqlTransaction) As String
        ' Reads the next progressive from SP_SELECT_PROGID_CLIENTI through the @progid output
        ' parameter, inside the caller's transaction. A failure is passed on to the caller,
        ' which shows it and rolls the transaction back.
        Dim cmdCodeProg As SqlCommand = pConn.CreateCommand()
        ' Declared outside the Try so the output value can be read after the command has run.
        Dim param As New SqlParameter
        Try
            With cmdCodeProg
                .Transaction = trans
                .CommandText = "SP_SELECT_PROGID_CLIENTI"
                .CommandType = CommandType.StoredProcedure
                ' The value 0 only initialises the output parameter, and the procedure overwrites
                ' it.
                param = AddParameter(cmdCodeProg, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            Throw
        End Try
        ' The same progressive is kept as an integer in _iCount and returned as a string.
        _iCount = CInt(param.Value)
        Return param.Value.ToString
    End Function

#End Region

#Region "Inserisci Promozioni"
    ''' <summary>
    ''' Links one promotion to one client on a separate connection, outside any caller transaction,
    ''' so the row is committed on its own. Errors are shown and not thrown.
    ''' </summary>
    Private Sub inserisciPromozioniAssociate(ByVal codicePromozione As String, ByVal codiceCliente As String)


        Dim cn As New SqlConnection
        Try
            ' A blank or whitespace-only code on either side skips the insert without any message.
            If codicePromozione.Trim = "" Or codiceCliente.Trim = "" Then
                Exit Sub
            End If
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()
            Dim cmdPromo As SqlCommand = cn.CreateCommand()
            ' The INSERT names no columns, so the values fill the table's columns in order:
            ' promotion code first, then client code.
            cmdPromo.CommandText = "INSERT INTO PROMOZIONI_CLIENTI VALUES (@codicePromozione, @codiceCliente);"
            cmdPromo.Parameters.AddWithValue("@codicePromozione", codicePromozione)
            cmdPromo.Parameters.AddWithValue("@codiceCliente", codiceCliente)
            cmdPromo.ExecuteNonQuery()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Runs on both the success and the error path, so the connection opened here is always
            ' handed to KillConn.
            GestioneDB.KillConn(cn)
        End Try



    End Sub

#End Region

#Region "SCONTI/MAGGIORAZIONI"

    ''' <summary>
    ''' Entering the absolute discount zeroes the percentage, so only one of the pair carries a
    ''' value. For example, after typing 10 in the percentage and then clicking the amount, the
    ''' percentage reads "0", and UpdateCliente sends 0 for it.
    ''' </summary>
    Private Sub _txtSconto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtSconto.GotFocus
        _txtAliqSconto.Text = 0
    End Sub

    ''' <summary>
    ''' The opposite direction: focusing the percentage zeroes the absolute discount.
    ''' </summary>
    Private Sub _txtAliqSconto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtAliqSconto.GotFocus
        _txtSconto.Text = 0
    End Sub

    ''' <summary>
    ''' Same exclusion for the surcharge: the amount wins and the percentage is set to 0.
    ''' </summary>
    Private Sub _txtMaggiorazione_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtMaggiorazione.GotFocus
        _txtAliqMaggiorazione.Text = 0
    End Sub

    ''' <summary>
    ''' Focusing the surcharge percentage sets the surcharge amount to 0.
    ''' </summary>
    Private Sub _txtAliqMaggiorazione_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtAliqMaggiorazione.GotFocus
        _txtMaggiorazione.Text = 0
    End Sub

#End Region

#Region "LEGGO TIPOLOGIA_CLIENTI"

    ''' <summary>
    ''' Reloads the client types every time the list opens, so newly added types appear without
    ''' reopening the form. It uses the shared _conn field, creating it only the first time and
    ''' resetting its connection string on each call.
    ''' </summary>
    Private Sub _cmbTipologiaCliente_dropdown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbTipologiaCliente.DropDown

        Dim cmd As SqlClient.SqlCommand = Nothing

        Try

            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If

            _conn.ConnectionString = GestioneDB.CNS(0)

            _conn.Open()

            cmd = _conn.CreateCommand

            With cmd
                .CommandText = "SP_SELECT_DENOMINAZIONI_TIPOLOGIECLIENTI"
                .CommandType = CommandType.StoredProcedure
                Dim reader As SqlDataReader
                reader = .ExecuteReader
                ' The list is emptied first and a blank entry is added at the top, so the user can
                ' also pick no type.
                _cmbTipologiaCliente.Items.Clear()

                _cmbTipologiaCliente.Items.Add("")

                With reader
                    While .Read
                        If Not IsNothing(reader(0)) Then
                            _cmbTipologiaCliente.Items.Add(reader(0))
                        End If

                    End While

                    .Close()
                End With
            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Closes the shared connection on both paths, so the next list load can open it again.
            GestioneDB.KillConn(_conn)
        End Try
    End Sub

#End Region

#Region "SCATTA AL CAMBIAMENTO DI TIPOLOGIA_CLIENTE"

    ''' <summary>
    ''' Chooses the button captions by state. A type plus a client code gives one pair, and a type
    ''' without a code gives a second pair. No type and no company name gives a third pair, and no
    ''' type with a name present leaves the captions as they are.
    ''' </summary>
    Private Sub _cmbTipologiaCliente_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _cmbTipologiaCliente.SelectedValueChanged

        If Not (_cmbTipologiaCliente.Text.Equals("") _
        Or _txtCodCliente.Text.Equals("")) Then
            ' Captions come from Localizzazione._DG by key, so the text follows the configured
            ' language.
            _bnInserisce.Text = Localizzazione._DG("00150539")
            _bnAnnulla.Text = Localizzazione._DG("00150540")

        ElseIf Not _cmbTipologiaCliente.Text.Equals("") And _
            _txtCodCliente.Text.Equals("") Then
            _bnInserisce.Text = Localizzazione._DG("00150541")
            _bnAnnulla.Text = Localizzazione._DG("00150542")
        ElseIf _cmbTipologiaCliente.Text.Equals("") And _
            _txtDenominazione.Text.Equals("") Then
            _bnInserisce.Text = Localizzazione._DG("00150543")
            _bnAnnulla.Text = Localizzazione._DG("00150544")
        End If
    End Sub

#End Region

#Region "LEGGO PAGAMENTI"

    ''' <summary>
    ''' Loads the payment types with the same pattern as the client-type list: a blank first entry
    ''' followed by one entry for each row of the procedure.
    ''' </summary>
    Private Sub _cmbPagamenti_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbPagamenti.DropDown

        Dim cmd As SqlClient.SqlCommand = Nothing

        Try
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If

            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            cmd = _conn.CreateCommand

            With cmd

                .CommandText = "SP_SELECT_TIPOLOGIEPAGAMENTI_FROM_DENOMINAZIONE"
                .CommandType = CommandType.StoredProcedure
                Dim reader As SqlDataReader
                reader = .ExecuteReader
                _cmbPagamenti.Items.Clear()
                _cmbPagamenti.Items.Add("")
                With reader
                    While .Read
                        If Not IsNothing(reader(0)) Then
                            _cmbPagamenti.Items.Add(reader(0))
                        End If
                    End While
                    .Close()
                End With
            End With
            ' Here KillConn sits inside the Try, so it runs only when loading succeeds.
            GestioneDB.KillConn(_conn)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "SCATTA AL CAMBIAMENTO DI PAGAMENTO"
    ''' <summary>
    ''' Same caption rules as the client-type handler, but driven by the payment combo and using its
    ''' own caption keys.
    ''' </summary>
    Private Sub _cmbPagamenti_SelectedValueChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles _cmbPagamenti.SelectedValueChanged
        If Not (_cmbPagamenti.Text.Equals("") Or _txtCodCliente.Text.Equals("")) Then
            _bnInserisce.Text = Localizzazione._DG("00150545")
            _bnAnnulla.Text = Localizzazione._DG("00150546")

        ElseIf Not _cmbPagamenti.Text.Equals("") And _
        _txtCodCliente.Text.Equals("") Then
            _bnInserisce.Text = Localizzazione._DG("00150547")
            _bnAnnulla.Text = Localizzazione._DG("00150548")
        ElseIf _cmbPagamenti.Text.Equals("") And _
            _txtDenominazione.Text.Equals("") Then
            _bnInserisce.Text = Localizzazione._DG("00150549")
            _bnAnnulla.Text = Localizzazione._DG("00150550")
        End If
    End Sub

#End Region

#Region "Formatta Griglia Ricerca Comuni"
    ''' <summary>
    ''' Prepares a grid for the town search. It clears the grid's columns, then adds three visible,
    ''' read-only columns bound to DESCRIZIONE, CAP and PROV, plus hidden CODICE and IDRIGA columns.
    ''' Hidden headers, single full-row selection and disabled sorting make every row one selectable
    ''' town.
    ''' </summary>
    Private Sub formattagrigliaRicercaComuni(ByRef DGW As DataGridView)
        Dim colCellText As New DataGridViewTextBoxColumn
        Dim colCellTextIvaEsenz As New DataGridViewTextBoxColumn
        Dim colIVA As New DataGridViewTextBoxColumn
        Dim colCellText4 As New DataGridViewTextBoxColumn
        Dim colCellText5 As New DataGridViewTextBoxColumn
        Try
            With DGW

                ' Row headers are hidden so the grid shows only the town data.
                .RowHeadersVisible = False
                ' Hide the column headers.
                .ColumnHeadersVisible = False

                ' Remove all columns.
                .Columns.Clear()

                ' Set the data grid default colors to black on white.
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                ' Do not allow multi-select.
                .MultiSelect = False

                ' Select whole row.
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            End With

            ' Create columns.
            With colCellText
                .Visible = True
                .HeaderText = "Nome"
                .DataPropertyName = "DESCRIZIONE"
                .Name = "DESCRIZIONE"
                ' Fixed widths: 120 for the name, and 50 each for CAP and province.
                .Width = 120
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            With colCellText4
                .Visible = True
                .HeaderText = "CAP"
                .DataPropertyName = "CAP"
                .Name = "CAP"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            With colCellText5
                .Visible = True
                .HeaderText = "PROV"
                .DataPropertyName = "PROV"
                .Name = "PROV"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            ' Stays invisible but keeps each row's CODICE bound, so the code remains readable from
            ' the selected row.
            With colCellTextIvaEsenz
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            ' Hidden IDRIGA column typed as Long, kept in the same way as CODICE.
            With colIVA
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "IDRIGA"
                .Name = "IDRIGA"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(Long)
            End With

            With DGW

                ' Add columns
                .Columns.Add(colCellText)
                ' The order of the Add calls fixes the column indexes: DESCRIZIONE 0, CAP 1, PROV
                ' 2, CODICE 3, IDRIGA 4.
                .Columns.Add(colCellText4)
                .Columns.Add(colCellText5)
                .Columns.Add(colCellTextIvaEsenz)
                .Columns.Add(colIVA)

            End With

            ' Clicking a header cannot reorder the rows, so the rows keep the order of the bound
            ' data.
            For Each column As System.Windows.Forms.DataGridViewColumn In _
                DGW.Columns
                column.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Only the Down arrow passes True to LoadGridRicerca; every other key passes False and drops
    ''' the code of the town picked before.
    ''' </summary>
    Private Sub _txt_comune_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txt_comune.KeyUp

        Try

            ' Stays False for every key except Down.
            Dim pressed As Boolean = False
            If e.KeyData = Keys.Down Then
                pressed = True
            Else
                ' Typing anything clears the chosen town code, so UpdateCliente falls back to
                ' CreaComune() unless a town is picked again.
                _codComune = String.Empty
            End If

            LoadGridRicerca(pressed, _dgv_ListaComuni)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Same Down-arrow rule for the permanent-establishment town box, but other keys do not touch
    ''' _codComune, and the results go to the _STAORG_dgv_ListaComuni grid.
    ''' </summary>
    Private Sub _CESCOM_txt_comune_STABILE_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _STAORG_txt_comune.KeyUp

        Try

            Dim pressed As Boolean = False
            If e.KeyData = Keys.Down Then
                pressed = True
            End If

            LoadGridRicerca(pressed, _STAORG_dgv_ListaComuni)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

#End Region

End Class
