' Fills and manages the header of the document form: it picks stored procedure names by document
' type, looks up payment and carrier data, shows customer, carrier and document fields, and locks
' controls. OttieniProcedura switches on the form's _documentType and hands the requested
' ModalityDocumentistica to one ExtractFor function per document family, each mapping the four
' modes to a procedure name. ShowAnaCliente copies _clienteCorrente into the text boxes, works out
' the customer variation, and then sets up the payment combo in one of two modes chosen by
' noAdEPagamenti. The dropdown handlers reload their lists through the shared _conn field on every
' opening, and the change handlers turn the chosen text back into codes. The lookups report
' failure by setting their ByRef errCode to -1 and never reset it, so callers start it at 0 and
' test it afterwards.
Partial Public Class A130_Documentistica
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

    ''' <summary>
    ''' Returns the payment code whose description matches the text, read from the output parameter
    ''' of SP_GET_CODEPAGAMENTO_FROM_DESCRIZIONE. If anything fails before the output parameter is
    ''' added, p is still the bare parameter created here, so the caller gets its empty Value
    ''' together with errCode -1.
    ''' </summary>
    Private Function GetCodeTipologiaPagamentoByDenominazione(ByVal denominazione As String, ByRef errCode As Short) As String
        Dim p As New SqlClient.SqlParameter
        Dim conn As SqlClient.SqlConnection = Nothing
        Dim cmd As SqlClient.SqlCommand = Nothing
        Try
            If IsNothing(conn) Then conn = New SqlClient.SqlConnection
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()
            cmd = conn.CreateCommand
            With cmd
                .CommandText = "SP_GET_CODEPAGAMENTO_FROM_DESCRIZIONE"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(cmd, "@descrizione", ParameterDirection.Input, denominazione, SqlDbType.NVarChar, 100)
                ' The output parameter is kept in p because its Value is only filled once
                ' ExecuteNonQuery has run, and it is read after the connection is closed.
                p = OLD_FUNCTION.AddParameter(cmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot)
            errCode = -1
        Finally
            ' Runs on success and failure alike, so the connection opened above is always handed
            ' back to GestioneDB.KillConn.
            GestioneDB.KillConn(conn)
        End Try

        Return p.Value
    End Function

    ''' <summary>
    ''' Builds a carrier record from the rows that SP_SELECT_FULL_VETTORE_FROM_DENOMINAZIONE returns
    ''' for the given name. Each row overwrites the same fields, so with several matches the last
    ''' row wins. With no match the record keeps its default values apart from nothing set at all,
    ''' and errCode stays untouched.
    ''' </summary>
    Private Function GetFullVettoreByDenominazione(ByVal denominazione As String, ByRef errCode As Short) As _Strutture.Vettore
        Dim result As New _Strutture.Vettore
        Dim datareader As SqlClient.SqlDataReader
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim conn As SqlClient.SqlConnection = Nothing

        Try
            If IsNothing(conn) Then conn = New SqlClient.SqlConnection
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()
            cmd = conn.CreateCommand
            datareader = Nothing
            With cmd
                .CommandText = "SP_SELECT_FULL_VETTORE_FROM_DENOMINAZIONE"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(cmd, "@denominazione", ParameterDirection.Input, denominazione, SqlDbType.VarChar, 100)
                datareader = cmd.ExecuteReader
                Do While datareader.Read
                    result.Codice = datareader("CODVETTORE")
                    ' The name is taken from the argument, not from the row, so it always equals
                    ' what the user picked in the combo.
                    result.Denominazione = denominazione
                    result.cognome = datareader("COGNOME")
                    result.nome = datareader("NOME")
                    result.tariffavettore = datareader("TARIFFAVETTORE")
                Loop
                datareader.Close()
            End With
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot)
            errCode = -1
        Finally
            GestioneDB.KillConn(conn)
        End Try

        Return result
    End Function


    ''' <summary>
    ''' Maps the current document type and the requested mode to a stored procedure name. For
    ''' example, FatturaImmediata with SelectProgId goes to ExtractForFattura and yields
    ''' SP_SELECT_PROGID_FATTURE_EMESSE. ScontrinoParlante and any type not listed fall through to
    ''' the empty string, so callers must be ready for "".
    ''' </summary>
    Private Function OttieniProcedura(ByVal modality As ModalityDocumentistica) As String

        Select Case _documentType
            Case _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso
                Return ExtractForCorrispettivoNonRiscosso(modality)
            Case _Enumerazioni.ValueDocumentType.DDT
                Return ExtractForDDT(modality)
            ' The three invoice variants share one set of procedures and therefore one set of
            ' tables and counters.
            Case _Enumerazioni.ValueDocumentType.Fattura, _Enumerazioni.ValueDocumentType.FatturaImmediata, _Enumerazioni.ValueDocumentType.FatturaDoppia
                Return ExtractForFattura(modality)
            Case _Enumerazioni.ValueDocumentType.Ricevuta, _Enumerazioni.ValueDocumentType.RicevutaDoppia
                Return ExtractForRicevuta(modality)
            Case _Enumerazioni.ValueDocumentType.ScontrinoParlante
                'non viene elencato come documento interno 
            Case _Enumerazioni.ValueDocumentType.U88_PAT
                Return ExtractForU88_PAT(modality)
            Case _Enumerazioni.ValueDocumentType.VenditaCarteValori 'TOP
                Return ExtractForVenditaCarteValori(modality)
            Case _Enumerazioni.ValueDocumentType.AttestatoVendita 'TOP
                Return ExtractForAttestatoVendita(modality)
            Case _Enumerazioni.ValueDocumentType.DocumentoInterno 'TOP
                Return ExtractForDocumentoInterno(modality)
            Case _Enumerazioni.ValueDocumentType.AttestatoVenditaImmediato
                Return ExtractForAttestatoVenditaImmediato(modality)
            Case _Enumerazioni.ValueDocumentType.FatturaAcconto
                Return ExtractForFatturaAcconto(modality)
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Each ExtractFor function covers all four ModalityDocumentistica values. The final empty
    ''' return is reached only by an integer outside the enum.
    ''' </summary>
    Private Function ExtractForCorrispettivoNonRiscosso(ByVal modality As ModalityDocumentistica) As String
        If modality = ModalityDocumentistica.InsertContatore Then
            Return "SP_INSERT_CONTATORECORRISPETTIVINONRISCOSSI"
        ElseIf modality = ModalityDocumentistica.InsertDocument Then
            Return "SP_INSERT_CORRISPETTIVINONRISCOSSI"
        ElseIf modality = ModalityDocumentistica.SelectProgId Then
            Return "SP_SELECT_PROGID_CORRISPETTIVINONRISCOSSI"
        ElseIf modality = ModalityDocumentistica.SelectNumDoc Then
            Return "SP_SELECT_NEXT_ID_FOR_CORRISPETTIVINONRISCOSSI"
        End If
        Return ""
    End Function

    Private Function ExtractForDDT(ByVal modality As ModalityDocumentistica) As String
        If modality = ModalityDocumentistica.InsertContatore Then
            Return "SP_INSERT_CONTATOREDDT_EMESSI"
        ElseIf modality = ModalityDocumentistica.InsertDocument Then
            Return "SP_INSERT_DDT_EMESSI"
        ElseIf modality = ModalityDocumentistica.SelectProgId Then
            Return "SP_SELECT_PROGID_DDT_EMESSI"
        ElseIf modality = ModalityDocumentistica.SelectNumDoc Then
            Return "SP_SELECT_NEXT_ID_FOR_DDT"
        End If
        Return ""
    End Function

    Private Function ExtractForFattura(ByVal modality As ModalityDocumentistica) As String
        If modality = ModalityDocumentistica.InsertContatore Then
            Return "SP_INSERT_CONTATOREFATTURE_EMESSE"
        ElseIf modality = ModalityDocumentistica.InsertDocument Then
            Return "SP_INSERT_FATTURE_EMESSE"
        ElseIf modality = ModalityDocumentistica.SelectProgId Then
            Return "SP_SELECT_PROGID_FATTURE_EMESSE"
        ElseIf modality = ModalityDocumentistica.SelectNumDoc Then
            Return "SP_SELECT_NEXT_ID_FOR_FATTURE_EMESSE"
        End If
        Return ""
    End Function

    Private Function ExtractForFatturaAcconto(ByVal modality As ModalityDocumentistica) As String
        If modality = ModalityDocumentistica.InsertContatore Then
            Return "SP_INSERT_CONTATORE_FATTURE_EMESSE_ACCONTO"
        ElseIf modality = ModalityDocumentistica.InsertDocument Then
            Return "SP_INSERT_FATTURE_EMESSE_ACCONTO"
        ElseIf modality = ModalityDocumentistica.SelectProgId Then
            Return "SP_SELECT_PROGID_FATTURE_EMESSE_ACCONTO"
        ElseIf modality = ModalityDocumentistica.SelectNumDoc Then
            ' Next-number lookup uses the same procedure name as ordinary invoices in
            ' ExtractForFattura. Only the counter, insert and progressive-id procedures differ for
            ' down-payment invoices.
            Return "SP_SELECT_NEXT_ID_FOR_FATTURE_EMESSE"
        End If
        Return ""
    End Function

    Private Function ExtractForRicevuta(ByVal modality As ModalityDocumentistica) As String
        If modality = ModalityDocumentistica.InsertContatore Then
            Return "SP_INSERT_CONTATORERICEVUTEFISCALI"
        ElseIf modality = ModalityDocumentistica.InsertDocument Then
            Return "SP_INSERT_RICEVUTEFISCALI"
        ElseIf modality = ModalityDocumentistica.SelectProgId Then
            Return "SP_SELECT_PROGID_RICEVUTEFISCALI"
        ElseIf modality = ModalityDocumentistica.SelectNumDoc Then
            Return "SP_SELECT_NEXT_ID_FOR_RICEVUTEFISCALI"
        End If
        Return ""
    End Function

    Private Function ExtractForU88_PAT(ByVal modality As ModalityDocumentistica) As String
        If modality = ModalityDocumentistica.InsertContatore Then
            Return "SP_INSERT_CONTATOREU88PATENTINO"
        ElseIf modality = ModalityDocumentistica.InsertDocument Then
            Return "SP_INSERT_U88PATENTINO"
        ElseIf modality = ModalityDocumentistica.SelectProgId Then
            Return "SP_SELECT_PROGID_U88PATENTINO"
        ElseIf modality = ModalityDocumentistica.SelectNumDoc Then
            Return "SP_SELECT_NEXT_ID_FOR_U88PATENTINO"
        End If
        Return ""
    End Function

    Private Function ExtractForVenditaCarteValori(ByVal modality As ModalityDocumentistica) As String
        If modality = ModalityDocumentistica.InsertContatore Then
            Return "SP_INSERT_CONTATOREVENDITECARTEVALORI"
        ElseIf modality = ModalityDocumentistica.InsertDocument Then
            Return "SP_INSERT_VENDITECARTEVALORI"
        ElseIf modality = ModalityDocumentistica.SelectProgId Then
            Return "SP_SELECT_PROGID_VENDITECARTEVALORI"
        ElseIf modality = ModalityDocumentistica.SelectNumDoc Then
            Return "SP_SELECT_NEXT_ID_FOR_VENDITECARTEVALORI"
        End If
        Return ""
    End Function

    Private Function ExtractForAttestatoVendita(ByVal modality As ModalityDocumentistica) As String
        If modality = ModalityDocumentistica.InsertContatore Then
            Return "SP_INSERT_CONTATORE_ATTESTATIVENDITA"
        ElseIf modality = ModalityDocumentistica.InsertDocument Then
            Return "SP_INSERT_ATTESTATIVENDITA"
        ElseIf modality = ModalityDocumentistica.SelectProgId Then
            Return "SP_SELECT_PROGID_ATTESTATIVENDITA"
        ElseIf modality = ModalityDocumentistica.SelectNumDoc Then
            Return "SP_SELECT_NEXT_ID_FOR_ATTESTATOVENDITA"
        End If
        Return ""
    End Function

    Private Function ExtractForAttestatoVenditaImmediato(ByVal modality As ModalityDocumentistica) As String
        If modality = ModalityDocumentistica.InsertContatore Then
            Return "SP_INSERT_CONTATORE_ATTESTATIVENDITA_EMESSI"
        ElseIf modality = ModalityDocumentistica.InsertDocument Then
            Return "SP_INSERT_ATTESTATIVENDITA_EMESSI"
        ElseIf modality = ModalityDocumentistica.SelectProgId Then
            Return "SP_SELECT_PROGID_ATTESTATIVENDITA_EMESSI"
        ElseIf modality = ModalityDocumentistica.SelectNumDoc Then
            Return "SP_SELECT_NEXT_ID_FOR_ATTESTATIVENDITA_EMESSI"
        End If
        Return ""
    End Function

    Private Function ExtractForDocumentoInterno(ByVal modality As ModalityDocumentistica) As String
        If modality = ModalityDocumentistica.InsertContatore Then
            Return "SP_INSERT_CONTATORE_DOCUMENTI_INTERNI"
        ElseIf modality = ModalityDocumentistica.InsertDocument Then
            Return "SP_INSERT_DOCUMENTI_INTERNI"
        ElseIf modality = ModalityDocumentistica.SelectProgId Then
            Return "SP_SELECT_PROGID_DOCUMENTI_INTERNI"
        ElseIf modality = ModalityDocumentistica.SelectNumDoc Then
            Return "SP_SELECT_NEXT_ID_FOR_DOCUMENTI_INTERNI"
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Copies the number and date of _DatiGeneraliDoc into the header. Any failure is passed up to
    ''' the caller instead of being handled here.
    ''' </summary>
    Private Sub ShowAnaDocument()
        Try
            _txtNumeroDoc.Text = _DatiGeneraliDoc.Numero
            _dtp_DataDoc.Value = _DatiGeneraliDoc.Data
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Shows the current customer and recomputes the variation on the account. Nothing happens when
    ''' the customer code is Nothing. Failures in the variation steps are handled locally, and only
    ''' errors elsewhere set errCode to -1.
    ''' </summary>
    Private Sub ShowAnaCliente(ByRef errCode As Short)
        Try
            If Not IsNothing(_clienteCorrente.codice) Then
                _txtCodCliente.Text = _clienteCorrente.codice
                _txtDenominazione.Text = _clienteCorrente.denominazione
                _txtIva.Text = _clienteCorrente.piva
                _txtCodFiscale.Text = _clienteCorrente.codfisc
                _txtVia.Text = _clienteCorrente.via
                _txtComune.Text = _clienteCorrente.nomecomune
                _txtProvincia.Text = _clienteCorrente.prov
                _txtCap.Text = _clienteCorrente.cap
                ' Blanking and whitening the variation box first means a value or highlight from a
                ' previous customer never stays on screen if the calculation below fails.
                _txtVariazione.Text = ""
                _txtVariazione.BackColor = Color.White
                _txtCodiceDestinatario.Text = _clienteCorrente.ADE_CodiceDestinatario
                _txtPEC.Text = _clienteCorrente.fax

                Try
                    ' The variation is computed from _totaleNonScontato and _variazione, and the
                    ' box then shows whatever numeroVariazione holds after the call. A failure
                    ' here only raises an info message and leaves the box blank.
                    Dim cliente As New Entita_Cliente(_clienteCorrente.codice, True)

                    Dim numeroVariazione As String = ""
                    ' Si usa il valore complessivo del conto
                    ' INCLUDENDO Ammortizzatori sociali e non scontati  2024-10-22
                    cliente.CalcolaVariazioneClienteSuValore(_totaleNonScontato, _variazione, numeroVariazione)
                    _txtVariazione.Text = numeroVariazione

                    cliente = Nothing
                Catch ex As Exception
                    Msg.Info(Localizzazione._DG("00230501"), True, 0)
                End Try

                Try
                    'Implementazione Vecchi Cloni x coupon per soglia
                    If Not A012_Scontrino.ControlloVariazioneSuTotaleConto(_totaleNonScontato, _contoAttivo, _variazione, _documentType = _Enumerazioni.ValueDocumentType.U88_PAT, True, _clienteCorrente.codice) Then
                        _variazione = 0
                    Else
                        _txtVariazione.BackColor = Color.Yellow
                    End If
                Catch ex As Exception
                    ' An exception is treated like a rejected check: the variation is dropped and
                    ' the error is only traced, with no message to the user.
                    _variazione = 0
                    GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
                End Try

                ' Two payment modes. In the first, the combo holds plain text and uses the
                ' handlers below to load the list and resolve codes. In the second, those handlers
                ' are detached and gestioneComboListaPagamenti builds the combo from the
                ' customer's ADE payment modality code.
                If noAdEPagamenti() Then
                    ' DataSource is cleared first because WinForms refuses direct changes to Items
                    ' while a ComboBox is data-bound.
                    _cmbDenPagamento.DataSource = Nothing
                    ' The customer's own payment type is added if missing, so setting Text on the
                    ' next line shows it even before the list has been loaded from the database.
                    If Not _cmbDenPagamento.Items.Contains(_clienteCorrente.TipologiaPagamento) Then
                        _cmbDenPagamento.Items.Add(_clienteCorrente.TipologiaPagamento)
                    End If
                    _cmbDenPagamento.Text = _clienteCorrente.TipologiaPagamento
                    AddHandler _cmbDenPagamento.SelectedValueChanged, AddressOf _cmbDenPagamento_SelectedValueChanged
                    AddHandler _cmbDenPagamento.DropDown, AddressOf _cmbDenPagamento_DropDown
                Else
                    RemoveHandler _cmbDenPagamento.SelectedValueChanged, AddressOf _cmbDenPagamento_SelectedValueChanged
                    RemoveHandler _cmbDenPagamento.DropDown, AddressOf _cmbDenPagamento_DropDown
                    gestioneComboListaPagamenti(_clienteCorrente.ADE_CodeModalitaPagamento)
                End If
            End If
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Turns the chosen payment description into its code in _txtCodPagamento. An empty text clears
    ''' the code. If the lookup reports an error, a message is shown and the previous code is left
    ''' in place.
    ''' </summary>
    Private Sub _cmbDenPagamento_SelectedValueChanged(sender As Object, e As EventArgs)
        Try
            If Not _cmbDenPagamento.Text.Equals("") Then
                Dim errCode As Short = 0
                Dim idpagamento As String = GetCodeTipologiaPagamentoByDenominazione(_cmbDenPagamento.Text, errCode)
                Select Case errCode
                    Case 0
                        'niente 
                    Case Else
                        Msg.Err(Localizzazione._DG("88880505"), True, 0)
                        Exit Sub
                End Select
                _txtCodPagamento.Text = idpagamento
            Else
                _txtCodPagamento.Text = ""
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads every payment description each time the list opens. The typed text is saved first
    ''' because Items.Clear would otherwise lose it. If the user had typed something not in the
    ''' list, it is added back and reselected, so a free entry survives the reload.
    ''' </summary>
    Private Sub _cmbDenPagamento_DropDown(sender As Object, e As EventArgs)
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim datareader As SqlClient.SqlDataReader

        Try
            Dim txt As String = _cmbDenPagamento.Text

            ' Uses the form-level _conn instead of a local one, and it is reopened here and closed
            ' in Finally on every opening.
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_TIPOLOGIAPAGAMENTO"
                .CommandType = CommandType.StoredProcedure

                datareader = .ExecuteReader
                _cmbDenPagamento.Items.Clear()

                With datareader
                    Do While .Read
                        ' Only the first column of each row is read, and it becomes the combo item
                        ' as it is.
                        If Not IsNothing(.Item(0)) Then
                            _cmbDenPagamento.Items.Add(.Item(0))
                        End If
                    Loop
                    .Close()
                End With
            End With

            If Not (txt.Trim = "") Then
                If Not (_cmbDenPagamento.Items.Contains(txt)) Then _cmbDenPagamento.Items.Add(txt)
                _cmbDenPagamento.Text = txt
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot))
        Finally
            GestioneDB.KillConn(_conn)
        End Try
    End Sub

    Private Sub ShowAnaVettore()
        If Not IsNothing(_vettoreCorrente.Codice) Then
            _txtCodVettore.Text = _vettoreCorrente.Codice
            _txtTariffaVettore.Text = _vettoreCorrente.tariffavettore
        End If
    End Sub

    ''' <summary>
    ''' Unlike the payment combo, this handler is wired at design time through Handles, so it is
    ''' always active. Picking a name loads the full carrier into _vettoreCorrente and shows its
    ''' code and rate.
    ''' </summary>
    Private Sub _cmbDenVettori_SelectedValueChanged(sender As Object, e As EventArgs) Handles _cmbDenVettori.SelectedValueChanged
        Try
            If Not _cmbDenVettori.Text.Equals("") Then
                Dim errCode As Short = 0
                _vettoreCorrente = GetFullVettoreByDenominazione(_cmbDenVettori.Text, errCode)
                Select Case errCode
                    Case 0
                        'niente 
                    Case Else
                        Msg.Err(Localizzazione._DG("88880505"), True, 0)
                        Exit Sub
                End Select
                ShowAnaVettore()
            Else
                ' Picking the blank entry clears only the carrier code box, while _vettoreCorrente
                ' and the rate box keep their earlier values.
                _txtCodVettore.Text = ""
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the carrier list on each opening with an empty first entry, which lets the user
    ''' pick no carrier and so reach the clearing branch of the change handler.
    ''' </summary>
    Private Sub _cmbDenVettori_DropDown(sender As Object, e As EventArgs) Handles _cmbDenVettori.DropDown
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim datareader As SqlClient.SqlDataReader

        Try
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_VETTORE"
                .CommandType = CommandType.StoredProcedure

                datareader = .ExecuteReader
                _cmbDenVettori.Items.Clear()
                _cmbDenVettori.Items.Add("")
                With datareader
                    Do While .Read
                        If Not IsNothing(.Item(0)) Then
                            _cmbDenVettori.Items.Add(.Item(0))
                        End If
                    Loop
                    .Close()
                End With
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot))
        Finally
            GestioneDB.KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Locks the header after data is loaded. It looks only at controls placed directly inside a
    ''' GroupBox on the form, and matches exact type names, so subclasses of these controls are not
    ''' affected.
    ''' </summary>
    Private Sub DisabledControls()
        Dim ctr, ctr1 As Control
        For Each ctr In Me.Controls
            If ctr.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                For Each ctr1 In ctr.Controls
                    ' Three text box cases: the document number is fully disabled, destination and
                    ' notes stay editable, and every other text box becomes read-only.
                    If ctr1.GetType.ToString.Equals("System.Windows.Forms.TextBox") Then 'bypassa I RadioButon
                        If ctr1.Name.Equals("_txtNumeroDoc") Then
                            CType(ctr1, TextBox).Enabled = False
                        ElseIf ctr1.Name.Equals("_txt_destinazione") Or ctr1.Name.Equals("_txt_note") Then
                            CType(ctr1, TextBox).Enabled = True
                        Else
                            CType(ctr1, TextBox).ReadOnly = True
                            ' The white background overrides the grey that WinForms gives
                            ' read-only text boxes, so the locked fields keep their normal look.
                            CType(ctr1, TextBox).BackColor = Color.White
                        End If
                    ElseIf ctr1.GetType.ToString.Equals("System.Windows.Forms.DateTimePicker") Then
                        CType(ctr1, DateTimePicker).Enabled = False
                    End If
                    ' Combo boxes stay usable while _modalitaInserimento is True and are disabled
                    ' otherwise. Date pickers are always disabled.
                    If Not _modalitaInserimento Then
                        If ctr1.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            CType(ctr1, ComboBox).Enabled = False
                        End If
                    End If
                Next
            End If
        Next
    End Sub

End Class
