' Event handlers and helpers for the merchant (Esercente) maintenance form. Picking an entry in
' the merchant combo loads it into the controls and switches the exit button between closing the
' form ("ESCI") and clearing it ("RIPULISCI"). esci_Click later reads that caption, so the caption
' is the state the two handlers share. Saving copies every control into a temporary Esercente
' through caricaEsercente, checks it with isOK, persists it with salva, then reloads the global
' _VG_Esercenti_LISTA. Deleting runs a stored procedure and reloads the same list. The remaining
' handlers toggle sections on and off, recolour required fields and mask credentials.
Imports System.Data.SqlClient
Imports System.IO
Imports KPLib.KPLib
Imports Retail.DocumentoElettronico._FattureElettroniche

Partial Public Class A213_Esercente
    Inherits Form

    ''' <summary>
    ''' Loads the selected Esercente into the form. When its _codice is empty (the blank entry), it
    ''' then loads a fresh Esercente over it, so the controls end up empty. It also sets the exit
    ''' caption to ESCI and hides delete. Any other entry gets RIPULISCI and a visible delete
    ''' button. esci_Click depends on these exact captions.
    ''' </summary>
    Private Sub _cmbListaEsercenti_SelectedValueChanged(sender As Object, e As EventArgs)
        Try

            ' The DirectCast throws if SelectedValue is not an Esercente. The exception is caught
            ' below and shown through Msg.Err rather than propagating.
            Dim _selEsercente As Esercente = DirectCast(DirectCast(sender, ComboBox).SelectedValue, Esercente)
            Me.selezionaEsercente(_selEsercente)

            'visualizzo il tasto elimina
            If (DirectCast(DirectCast(sender, ComboBox).SelectedValue, Esercente)._codice = String.Empty) Then
                Me.selezionaEsercente(New Esercente)

                Me._bnEsci.Text = "ESCI"
                Me._bnElimina.Visible = False
            Else
                Me._bnEsci.Text = "RIPULISCI"
                Me._bnElimina.Visible = True
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a dictionary mapping each A213_gestioneCartelle value to the text from
    ''' eDocumentoLoader.descrizioneEnumerazione. It binds that dictionary to FE_cmbCartelle and
    ''' preselects selectedValue. Exceptions are rethrown to the caller.
    ''' </summary>
    Private Sub gestioneComboCartelle(ByVal selectedValue As A213_gestioneCartelle)
        Try
            Dim elencoEsenzioni As New Dictionary(Of A213_gestioneCartelle, String)()
            For Each _foreach As A213_gestioneCartelle In [Enum].GetValues(GetType(A213_gestioneCartelle))
                elencoEsenzioni.Add(_foreach, eDocumentoLoader.descrizioneEnumerazione(_foreach))
            Next

            With Me.FE_cmbCartelle
                ' Binding a Dictionary through a BindingSource exposes KeyValuePair items, so
                ' "Value" is the shown description and "Key" is the enum. caricaEsercente later
                ' casts SelectedValue back to A213_gestioneCartelle.
                .DisplayMember = "Value"
                .ValueMember = "Key"
                .DataSource = New BindingSource(elencoEsenzioni, Nothing)
                ' SelectedValue is assigned only after DataSource, because a value can only be
                ' matched against items that are already bound.
                .SelectedValue = selectedValue


            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when the radio is checked and when it is cleared. When checked
    ''' (legal person), Denominazione gets the yellow label and LemonChiffon box, and Cognome/Nome
    ''' turn white. Otherwise the highlighting is reversed.
    ''' </summary>
    Private Sub _rbPersonaGiuridica_CheckedChanged(sender As Object, e As EventArgs) Handles _rbPersonaGiuridica.CheckedChanged
        Try
            If DirectCast(sender, RadioButton).Checked Then
                Me.DA_lblDenominazione.ForeColor = Drawing.Color.Yellow
                Me.DA_txtDenominazione.BackColor = Drawing.Color.LemonChiffon

                Me.DA_lblCognome.ForeColor = Drawing.Color.White
                Me.DA_txtCognome.BackColor = Drawing.Color.White

                Me.DA_lblNome.ForeColor = Drawing.Color.White
                Me.DA_txtNome.BackColor = Drawing.Color.White
            Else
                Me.DA_lblDenominazione.ForeColor = Drawing.Color.White
                Me.DA_txtDenominazione.BackColor = Drawing.Color.White

                Me.DA_lblCognome.ForeColor = Drawing.Color.Yellow
                Me.DA_txtCognome.BackColor = Drawing.Color.LemonChiffon

                Me.DA_lblNome.ForeColor = Drawing.Color.Yellow
                Me.DA_txtNome.BackColor = Drawing.Color.LemonChiffon
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Same highlighting switch as _rbPersonaGiuridica_CheckedChanged, applied to the RF group's
    ''' Denominazione, Cognome and Nome controls.
    ''' </summary>
    Private Sub RF_personaGiuridica_CheckedChanged(sender As Object, e As EventArgs) Handles RF_personaGiuridica.CheckedChanged
        Try
            If DirectCast(sender, RadioButton).Checked Then
                Me.RF_lblDenominazione.ForeColor = Drawing.Color.Yellow
                Me.RF_Denominazione.BackColor = Drawing.Color.LemonChiffon

                Me.RF_lblCognome.ForeColor = Drawing.Color.White
                Me.RF_Cognome.BackColor = Drawing.Color.White

                Me.RF_lblNome.ForeColor = Drawing.Color.White
                Me.RF_Nome.BackColor = Drawing.Color.White
            Else
                Me.RF_lblDenominazione.ForeColor = Drawing.Color.White
                Me.RF_Denominazione.BackColor = Drawing.Color.White

                Me.RF_lblCognome.ForeColor = Drawing.Color.Yellow
                Me.RF_Cognome.BackColor = Drawing.Color.LemonChiffon

                Me.RF_lblNome.ForeColor = Drawing.Color.Yellow
                Me.RF_Nome.BackColor = Drawing.Color.LemonChiffon
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Same highlighting switch again, for the SE group's Denominazione, Cognome and Nome controls.
    ''' </summary>
    Private Sub SE_personaGiuridica_CheckedChanged(sender As Object, e As EventArgs) Handles SE_personaGiuridica.CheckedChanged
        Try
            If DirectCast(sender, RadioButton).Checked Then
                Me.SE_lblDenominazione.ForeColor = Drawing.Color.Yellow
                Me.SE_Denominazione.BackColor = Drawing.Color.LemonChiffon

                Me.SE_lblCognome.ForeColor = Drawing.Color.White
                Me.SE_Cognome.BackColor = Drawing.Color.White

                Me.SE_lblNome.ForeColor = Drawing.Color.White
                Me.SE_Nome.BackColor = Drawing.Color.White
            Else
                Me.SE_lblDenominazione.ForeColor = Drawing.Color.White
                Me.SE_Denominazione.BackColor = Drawing.Color.White

                Me.SE_lblCognome.ForeColor = Drawing.Color.Yellow
                Me.SE_Cognome.BackColor = Drawing.Color.LemonChiffon

                Me.SE_lblNome.ForeColor = Drawing.Color.Yellow
                Me.SE_Nome.BackColor = Drawing.Color.LemonChiffon
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The action is chosen by comparing the button text to "RIPULISCI" as set in the combo
    ''' handler. RIPULISCI clears the controls and keeps the form open. Any other caption marks
    ''' _chiudi and closes the form.
    ''' </summary>
    Private Sub esci_Click(sender As Object, e As EventArgs) Handles _bnEsci.Click
        Try
            If (Me._bnEsci.Text = "RIPULISCI") Then
                Me.ripulisciControlli()
            Else
                _chiudi = True
                Me.Close()
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Order matters here. The form content is validated first, and nothing is written when isOK
    ''' fails. The global list is reloaded only after salva succeeds. Finally the form closes on
    ''' first use or is cleared for another entry.
    ''' </summary>
    Private Sub _bnSalva_Click(sender As Object, e As EventArgs) Handles _bnSalva.Click
        Try

            Dim _msgErr As String
            ' The Using disposes the temporary Esercente even when Exit Sub leaves inside the
            ' block after a failed validation.
            Using _eso As New Esercente
                Call Me.caricaEsercente(_eso)

                _msgErr = String.Empty
                ' isOK fills _msgErr by reference with the reasons for failure, which are appended
                ' after a line break in the message.
                If Not (_eso.isOK(_msgErr)) Then
                    Call Msg.Info(String.Concat("Campi Obbligatori mancanti o non Corretti: ", vbNewLine, _msgErr), True, 0)
                    Exit Sub
                End If

            End Using

            ' A False result from salva stops here, so the global list is not reloaded and the
            ' controls keep what the user typed.
            If Not Me.salva() Then
                Call Msg.Info("Salvataggio nell'archivio non Riuscito, contattare l'assistenza.", True, 0)
                Exit Sub
            End If

            ' Replaces _VG_Esercenti_LISTA with a freshly built list, so later lookups such as the
            ' single-merchant check in _bnElimina_Click see the saved record.
            Using _mgm As New listOfEsercenti
                _VG_Esercenti_LISTA = _mgm._lista_
            End Using

            ' With _FirstTime set, the form closes right after the first successful save.
            ' Otherwise it is cleared for the next entry.
            If Me._FirstTime Then
                _chiudi = True
                Me.Close()
            Else
                Call Me.ripulisciControlli()
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Three guards run before any database work, in this order. The blank combo entry is refused.
    ''' Deleting is refused when exactly one merchant passes listOfEsercenti.esercenteVisible; for
    ''' example, 3 stored and 1 visible gives Count = 1 and blocks it. Finally the user must
    ''' confirm.
    ''' </summary>
    Private Sub _bnElimina_Click(sender As Object, e As EventArgs) Handles _bnElimina.Click
        Try

            Dim _esoInCombo As Esercente = DirectCast(Me._cmbListaEsercenti.SelectedValue, Esercente)
            If (_esoInCombo._codice = String.Empty) Then
                Call Msg.Info("Esercente non selezionato, non è possibile eliminarlo.", True, 0)
                Exit Sub
            End If

            If (_VG_Esercenti_LISTA.FindAll(AddressOf listOfEsercenti.esercenteVisible).Count = 1) Then
                Call Msg.Info("E' presente un unico Esercente, non è possibile eliminarlo.", True, 0)
                Exit Sub
            End If

            If Not Msg.Question("Si desidera eliminare l'anagrafica selezionata?", True, 0) Then
                Exit Sub
            End If


            ' @CODE is sent as NChar(16) with the selected _codice. @RESULT is a bit output
            ' parameter that the procedure sets to report success.
            Using _cn As New SqlConnection(GestioneDB.CNS)

                _cn.Open()

                Dim _pp() As SqlParameter = {
                    GestioneDB.GetPar__IN("@CODE", _esoInCombo._codice, SqlDbType.NChar, 16),
                    GestioneDB.GetPar_OUT("@RESULT", False, SqlDbType.Bit, 0)}

                ' EseguiSPInTransazione is called with Nothing as the transaction argument on the
                ' connection opened just above.
                Call GestioneDB.EseguiSPInTransazione(_cn, Nothing, "SP_ESERCENTE_ELIMINA", _pp, 0)

                ' _pp(1) is the @RESULT output. False throws, which the Catch below reports,
                ' skipping both the list reload and the clearing of the controls.
                If Not CBool(_pp(1).Value) Then
                    Throw New Exception("Errore nella eliminazione dell'esercente nel db")
                End If

                ' The list is reloaded while still inside the connection's Using block, after a
                ' confirmed deletion.
                Using _mgm As New listOfEsercenti
                    _VG_Esercenti_LISTA = _mgm._lista_
                End Using
            End Using


            ' Clears the form after a successful delete, so the removed merchant's data no longer
            ' appears in the controls.
            Call Me.ripulisciControlli()
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the path box opens the folder picker. Cancelling leaves the current path as is,
    ''' while an exception empties the box before reporting the error.
    ''' </summary>
    Private Sub FE_pathDocumento_MouseClick(sender As Object, e As MouseEventArgs) Handles FE_pathDocumento.MouseClick
        Try

            If (Me.FolderBrowserDialog.ShowDialog = Windows.Forms.DialogResult.OK) Then
                Me.FE_pathDocumento.Text = Me.FolderBrowserDialog.SelectedPath
            End If

        Catch ex As Exception
            Me.FE_pathDocumento.Text = String.Empty
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Enables or disables every direct child of the REA group box to match the checkbox. The
    ''' checkbox itself is skipped by its Name so it stays clickable and the section can be
    ''' re-enabled.
    ''' </summary>
    Private Sub REA_Enabled_CheckedChanged(sender As Object, e As EventArgs) Handles REA_Enabled.CheckedChanged
        Try
            For Each _cont As Control In Me._REA_gb.Controls
                If (_cont.Name = "REA_Enabled") Then
                    Continue For
                End If

                _cont.Enabled = DirectCast(sender, CheckBox).Checked
            Next
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Same enable/disable loop for the RF group box, skipping RF_Enabled by name.
    ''' </summary>
    Private Sub RF_Enabled_CheckedChanged(sender As Object, e As EventArgs) Handles RF_Enabled.CheckedChanged
        Try
            For Each _cont As Control In Me._RF_gb.Controls
                If (_cont.Name = "RF_Enabled") Then
                    Continue For
                End If

                _cont.Enabled = DirectCast(sender, CheckBox).Checked
            Next
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Same loop for the SO group box, skipping SO_Enabled by name.
    ''' </summary>
    Private Sub SO_Enabled_CheckedChanged(sender As Object, e As EventArgs) Handles SO_Enabled.CheckedChanged
        Try
            For Each _cont As Control In Me._SO_gb.Controls
                If (_cont.Name = "SO_Enabled") Then
                    Continue For
                End If

                _cont.Enabled = DirectCast(sender, CheckBox).Checked
            Next
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Same loop for the PEC group box, skipping PECenabled by name.
    ''' </summary>
    Private Sub PECenabled_CheckedChanged(sender As Object, e As EventArgs) Handles PECenabled.CheckedChanged
        Try
            For Each _cont As Control In Me._PEC_gb.Controls
                If (_cont.Name = "PECenabled") Then
                    Continue For
                End If

                _cont.Enabled = DirectCast(sender, CheckBox).Checked
            Next
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Same loop for the SEM group box, skipping SEM_Enabled by name.
    ''' </summary>
    Private Sub SEM_Enabled_CheckedChanged(sender As Object, e As EventArgs) Handles SEM_Enabled.CheckedChanged
        Try
            For Each _cont As Control In Me._SEM_gb.Controls
                If (_cont.Name = "SEM_Enabled") Then
                    Continue For
                End If

                _cont.Enabled = DirectCast(sender, CheckBox).Checked
            Next
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Same loop for the SE group box, skipping SE_Enabled by name.
    ''' </summary>
    Private Sub SE_Enabled_CheckedChanged(sender As Object, e As EventArgs) Handles SE_Enabled.CheckedChanged
        Try
            For Each _cont As Control In Me._SE_gb.Controls
                If (_cont.Name = "SE_Enabled") Then
                    Continue For
                End If

                _cont.Enabled = DirectCast(sender, CheckBox).Checked
            Next
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Same loop for HO_gb. The name compared is "HO_enabled" with a lower-case e, matching this
    ''' control's name.
    ''' </summary>
    Private Sub HO_enabled_CheckedChanged(sender As Object, e As EventArgs) Handles HO_enabled.CheckedChanged
        Try
            For Each _cont As Control In Me.HO_gb.Controls
                If (_cont.Name = "HO_enabled") Then
                    Continue For
                End If

                _cont.Enabled = DirectCast(sender, CheckBox).Checked
            Next
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Checking the box sets PasswordChar to vbNullChar, which makes a TextBox show plain text.
    ''' Unchecking masks the user, password and iv fields with '*'. IIf returns Object, which is
    ''' converted to Char on assignment.
    ''' </summary>
    Private Sub HO_LessPwdChar_CheckedChanged(sender As Object, e As EventArgs) Handles HO_LessPwdChar.CheckedChanged
        Try
            Me.HO_usr.PasswordChar = IIf(DirectCast(sender, CheckBox).Checked, vbNullChar, "*"c)
            Me.HO_pwd.PasswordChar = IIf(DirectCast(sender, CheckBox).Checked, vbNullChar, "*"c)
            Me.HO_iv.PasswordChar = IIf(DirectCast(sender, CheckBox).Checked, vbNullChar, "*"c)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Only the two captions change, between the intermediary wording and the tax agency PEC
    ''' wording. caricaEsercente still reads the same PEC_mailADE box either way.
    ''' </summary>
    Private Sub PEC_chkInviaIntermediario_CheckedChanged(sender As Object, e As EventArgs) Handles PEC_chkInviaIntermediario.CheckedChanged
        Try
            If DirectCast(sender, CheckBox).Checked Then
                Me.Label46.Text = "Email Intermediario"
                Me.Label47.Text = "Indirizzo Mail Intermediario"
            Else
                Me.Label46.Text = "Email PEC AdE"
                Me.Label47.Text = "Indirizzo Mail PEC Agenzia delle Entrate"
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Prefills a new merchant from the XML configuration file, using XPath reads on the cliente
    ''' node. The country is fixed to "IT" and copied into Nazione and the FE country code. The FE
    ''' code reuses the codice fiscale, the document prefix defaults to "Fatt_", and the file-name
    ''' code is the company. The merchant combo is disabled while these defaults are shown.
    ''' </summary>
    Private Sub initialize()
        Try
            Dim objDoc As New SostitutoHandlerXml(_VG_fileConfigurazione)
            With objDoc
                Me.DA_txtIdPaese.Text = "IT"
                Me.DA_txtIdCodice.Text = .GetValue("//cliente/@piva").Trim
                Me.DA_txtCFiscale.Text = .GetValue("//cliente/@codfiscale").Trim
                Me.DA_txtDenominazione.Text = .GetValue("//cliente/text()").Trim
                Me.DA_txtIndirizzo.Text = .GetValue("//cliente/@indirizzo").Trim
                Me.DA_txtComune.Text = .GetValue("//cliente/@citta").Trim
                Me.DA_txtCap.Text = .GetValue("//cliente/@cap").Trim
                Me.DA_txtProv.Text = .GetValue("//cliente/@provincia").Trim
                Me.DA_txtNazione.Text = Me.DA_txtIdPaese.Text

                Me.FE_txtIdPaese.Text = Me.DA_txtIdPaese.Text
                Me.FE_txtCodice.Text = Me.DA_txtCFiscale.Text
                Me.FE_txtSezionaleDocumenti.Text = "Fatt_"
                Me._txtCodiceGenNomeFileXml.Text = AppParameters.Azienda

                'cartella applicazione 
                Dim _pathFolder As String = _VG_mainRoot & "Reports\Documenti_Elettronici\"

                ' _VG_mainRoot is concatenated directly, so it must end with a path separator.
                ' CreateDirectory also creates any missing intermediate folders.
                If Not Directory.Exists(_pathFolder) Then
                    Call Directory.CreateDirectory(_pathFolder)
                End If
                Me.FE_pathDocumento.Text = _pathFolder


                Me._cmbListaEsercenti.Enabled = False

                ' When the configured IBAN equals the literal compared here, the field is left
                ' empty; any other value is copied as read. GetValue is called twice for the same
                ' path.
                Me.DA_txt_Iban.Text = IIf(.GetValue("//clienteIban/text()") = "000000000000000", String.Empty, .GetValue("//clienteIban/text()"))

            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Copies every control of the form into the given Esercente, one field per control, section by
    ''' section. Text is trimmed except for REA_CapSociale and the HO credentials. Combo values are
    ''' cast to the AdE enum types, so those combos must be bound with enum values, like
    ''' FE_cmbCartelle. Any exception is rethrown to the calling handler, which reports it.
    ''' </summary>
    Private Sub caricaEsercente(ByRef es As Esercente)
        Try
            With es
                ._codiceAzienda = AppParameters.Azienda
                ._personaGiuridica = Me._rbPersonaGiuridica.Checked
                ._DA_paeseAssegnante = Me.DA_txtIdPaese.Text.Trim
                ._DA_codice = Me.DA_txtIdCodice.Text.Trim
                ._DA_cFiscale = Me.DA_txtCFiscale.Text.Trim
                ._DA_denominazione = Me.DA_txtDenominazione.Text.Trim
                ._DA_cognome = Me.DA_txtCognome.Text.Trim
                ._DA_nome = Me.DA_txtNome.Text.Trim
                ._DA_titolo = Me.DA_txtTitolo.Text.Trim
                ._DA_eoriCode = Me.DA_txtEori.Text.Trim
                ._DA_regimeFiscale = CType(Me.DA_cmbRegimeFiscale.SelectedValue, AdE.RegimeFiscaleType)
                ._DA_Iban = Me.DA_txt_Iban.Text.Trim

                ._DA_indirizzo = Me.DA_txtIndirizzo.Text.Trim
                ._DA_comune = Me.DA_txtComune.Text.Trim
                ._DA_prov = Me.DA_txtProv.Text.Trim
                ._DA_numCivico = Me.DA_txtNumCivico.Text.Trim
                ._DA_cap = Me.DA_txtCap.Text.Trim
                ._DA_nazione = Me.DA_txtNazione.Text.Trim
                ._DA_telefono = Me.DA_telefono.Text.Trim
                ._DA_fax = Me.DA_fax.Text.Trim
                ._DA_mail = Me.DA_mail.Text.Trim

                ._FE_codice = Me.FE_txtCodice.Text.Trim
                ._FE_paeseAssegnante = Me.FE_txtIdPaese.Text.Trim
                ._FE_sezionale = Me.FE_txtSezionaleDocumenti.Text.Trim
                ._FE_TipoSezionale = Me.FE_rbPrefix.Checked
                ._FE_PathFile = Me.FE_pathDocumento.Text.Trim
                ._FE_DividiPathXgg = Me.FE_chkDividiGG.Checked

                ._REA_enabled = Me.REA_Enabled.Checked
                ._REA_ufficioCode = Me.REA_ufficio.Text.Trim
                ._REA_numero = Me.REA_Numero.Text.Trim
                ' The share capital text is stored without Trim, unlike its neighbouring REA
                ' fields.
                ._REA_capSociale = Me.REA_CapSociale.Text
                ._REA_socioUnico = CType(Me.REA_cmbSocioUnico.SelectedValue, AdE.SocioUnicoType)
                ._REA_statoLiquidazione = CType(Me.REA_cmbSatoLiquidazione.SelectedValue, AdE.StatoLiquidazioneType)

                ._SO_enabled = Me.SO_Enabled.Checked
                ._SO_cap = Me.STORG_Cap.Text.Trim
                ._SO_comune = Me.STORG_Comune.Text.Trim
                ._SO_indirizzo = Me.STORG_Indirizzo.Text.Trim
                ._SO_nazione = Me.STORG_Nazione.Text.Trim
                ._SO_numCivico = Me.STORG_NumCivico.Text.Trim
                ._SO_prov = Me.STORG_Prov.Text.Trim

                ._RF_enabled = Me.RF_Enabled.Checked
                ._RF_personaGiuridica = Me.RF_personaGiuridica.Checked
                ._RF_cFiscale = Me.RF_CodFiscale.Text.Trim
                ._RF_codice = Me.RF_IdCodice.Text.Trim
                ._RF_cognome = Me.RF_Cognome.Text.Trim
                ._RF_denominazione = Me.RF_Denominazione.Text.Trim
                ._RF_eoriCode = Me.RF_CodiceEori.Text.Trim
                ._RF_paeseAssegnante = Me.RF_IdPaese.Text.Trim
                ._RF_nome = Me.RF_Nome.Text.Trim
                ._RF_titolo = Me.RF_Titolo.Text.Trim

                ._PEC_BCCenabled = Me.PEC_enabledBCC.Checked
                ._PEC_mailADE = Me.PEC_mailADE.Text.Trim
                ._PEC_mailEsercente = Me.PECmailMittente.Text.Trim
                ' With certified mail off, an empty port is left at 0. Otherwise CInt throws on empty
                ' or non-numeric text; the exception is rethrown to the Salva handler, which reports
                ' it as an error before isOK ever runs.
                If Me.PECenabled.Checked OrElse Me.PEC_porta.Text.Trim <> String.Empty Then ._PEC_porta = CInt(Me.PEC_porta.Text.Trim)
                ' Password, SMTP host and user are trimmed like the other PEC text fields,
                ' whatever the state of PECenabled.
                ._PEC_pwd = Me.PEC_pwd.Text.Trim
                ._PEC_smtp = Me.PEC_smtp.Text.Trim
                ._PEC_usr = Me.PEC_usr.Text.Trim
                ._PEC_enabled = Me.PECenabled.Checked
                ._PEC_InviaIntermediario = Me.PEC_chkInviaIntermediario.Checked

                ._SE_enabled = Me.SE_Enabled.Checked
                ._SE_personaGiuridica = Me.SE_personaGiuridica.Checked
                ._SE_cFiscale = Me.SE_CodFiscale.Text.Trim
                ._SE_codice = Me.SE_IdCodice.Text.Trim
                ._SE_cognome = Me.SE_Cognome.Text.Trim
                ._SE_denominazione = Me.SE_Denominazione.Text.Trim
                ._SE_eoriCode = Me.SE_CodiceEori.Text.Trim
                ._SE_paeseAssegnante = Me.SE_IdPaese.Text.Trim
                ._SE_nome = Me.SE_Nome.Text.Trim
                ._SE_titolo = Me.SE_Titolo.Text.Trim


                ._SEM_enabled = Me.SEM_Enabled.Checked
                ._SEM_tipoSoggetto = CType(Me.SEM_cmbSoggettoEmittente.SelectedValue, AdE.SoggettoEmittenteType)

                ' _codice comes from the ID_DB box. The combo and delete handlers treat an empty
                ' _codice as no selected merchant.
                ._codice = Me.ID_DB.Text.Trim
                ._FE_mail = Me.FE_mail.Text.Trim
                ._FE_telefono = Me.FE_telefono.Text.Trim
                ' The cast works because FE_cmbCartelle is bound with enum keys by
                ' gestioneComboCartelle.
                ._FE_cmbCartelle = CType(Me.FE_cmbCartelle.SelectedValue, A213_gestioneCartelle)

                ._HO_enabled = Me.HO_enabled.Checked
                ._HO_url = Me.HO_url.Text.Trim
                ' The HO user, password and iv are stored exactly as typed, with no Trim, so
                ' leading or trailing spaces are kept.
                ._HO_usr = Me.HO_usr.Text
                ._HO_pwd = Me.HO_pwd.Text
                ._HO_iv = Me.HO_iv.Text
                ._HO_azienda = Me.HO_azienda.Text.Trim
                ._NF_codNomeFile = Me._txtCodiceGenNomeFileXml.Text.Trim
            End With


        Catch ex As Exception
            Throw ex
        End Try
    End Sub
End Class
