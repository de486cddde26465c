' Loads the shop's settings from an XML configuration file into the form's text boxes, check boxes
' and radio buttons, then writes them back when the update button is pressed. The skin, language
' and document combo boxes are filled from SQL Server stored procedures whenever they drop down.
' Each database call reuses the shared _conn, creating it on first use, and hands it to KillConn
' in a Finally block whether the query succeeds or fails. At the end, read_xml stores a snapshot
' of the starting values in the IN* fields, and the update button compares the current values
' against it to decide whether to ask for a restart. Closing is held back until the update button
' sets _chiudi, and a failed save reported through _salvataggioFallito keeps the form open.
Imports System.Data.SqlClient
Imports System.Xml
Imports System.IO
Imports System.Drawing

Imports Retail.Libreria_Impostazioni
Imports Retail.GestioneDB

Partial Public Class A140_Impostazioni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' set_xml sets this to True when writing fails and resets it to False at its start; the update
    ''' button reads it and stays open instead of closing.
    ''' </summary>
    Private _salvataggioFallito As Boolean = False

#Region "metodi pubblici"

#Region "carica immagini"
    Private Sub CaricaImmagini()
        Try
            Dim LC_Percorso As String

            With Me
            End With

        Catch ex As Exception
            ' Each Catch in this class reports the exception the same way: TraceErr builds the
            ' message from the exception with the global error root and mode, and Msg.Err shows
            ' it; the exception is not rethrown, so the caller carries on.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub 'CaricaImmagini
#End Region

#Region "carica testi"
    Private Sub CaricaTesti()
        Try
            Dim LC_Percorso As String

            With Me
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub 'CaricaTesti
#End Region

#End Region

#Region "eventi form"
    ''' <summary>
    ''' Cancels every close request, whether from the title bar or from Me.Close, while _chiudi is
    ''' False; the update button sets _chiudi before its own Close call so that its close goes
    ''' through.
    ''' </summary>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            If Not _chiudi Then
                e.Cancel = True
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Runs once the close was allowed: it releases the rescaling helper and forces a garbage
    ''' collection; a False from Clean_GC is turned into an exception so it is reported through the
    ''' same error path.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            If Not Clean_GC() Then Throw New Exception("Error on cleaning GC.")

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub 'Me_FormClosed
#End Region

#Region "pulsante aggiorna"
    ''' <summary>
    ''' Checks run in order: the skin must be BLACK, GREEN or YELLOW, then the language must be
    ''' ITALIANO or SPAGNOLO; the first failed check shows a message and leaves the form open with
    ''' nothing saved. For example, skin GREEN with language INGLESE passes the first test, fails
    ''' the second, and set_xml is never called.
    ''' </summary>
    Private Sub _bnAggiorna_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAggiorna.Click
        Try
            If _cmb_skin.Text <> "BLACK" AndAlso _cmb_skin.Text <> "GREEN" AndAlso _cmb_skin.Text <> "YELLOW" Then
                Msg.Info("Shin non impostata", True, 0)
                Exit Sub

            ElseIf _cmb_lingua.Text <> "ITALIANO" AndAlso _cmb_lingua.Text <> "SPAGNOLO" Then
                Msg.Info("Lingua non impostata", True, 0)
                Exit Sub

            Else
                ' The values are written before the change check below, so the restart message and
                ' the cover check both come after the file has already been updated; if the save
                ' failed, the form stays open so the user can retry.
                set_xml()
                If _salvataggioFallito Then Exit Sub

                ' Uses Or rather than OrElse, so every comparison is evaluated; any single field
                ' that differs from its snapshot taken in read_xml raises one restart message. For
                ' example, changing only the phone text box makes _txt_tel.Text differ from INTEL
                ' and the message appears.
                If (_txt_rag_soc.Text <> INRAG) Or (_txt_via.Text <> INVIA) Or (_txt_prov.Text <> INPROV) Or
                       (_txt_cap.Text <> INCAP) Or (_txt_citta.Text <> INCITTA) Or (_txt_deposito.Text <> INDEPOSITO) Or
                       (_txt_codcliente.Text <> INCODCLI) Or (_txt_comune.Text <> INCOMUNE) Or (_txt_riv.Text <> INRIV) Or
                       (_txt_tel.Text <> INTEL) Or (_txt_cognome.Text <> INCOGNOME) Or (_txt_nome.Text <> INNOME) Or
                       (_txt_percorso_xls.Text <> INPERCORSO) Or _txt_nome_file_xls.Text <> INNOMEFILE Or
                       (_txt_livello_giac.Text <> INLIVGIAC) Or (_txt_n_conf.Text <> INNCONF) Or
                       (_cmb_skin.Text <> INSKIN) Or (_cmb_lingua.Text <> INLINGUA) Or (_cmb_documento.Text <> INDOCUMENTODEFAULT) Or
                       (_txt_limite_scontrino.Text <> INLIMITESCONTRINO) Or (_chk_decimali.Checked <> INCHKDECIMALI) Or
                       (_chk_comande.Checked <> ININVIOCOMANDE) Or (_chk_sconto_esenti.Checked <> INSCONTOESENTI) Or
                       (_chk_log_assenti.Checked <> INLOGASSENTI) Or (_chk_esporta_su_excel.Checked <> INESPORTAXLS) Or
                       (_chk_leggi_bilance.Checked <> INLEGGIBILANCE) Or (_txt_vbcodicecliente.Text <> codiceposte) Or
                       (_txt_vbfax.Text <> fax) Or (_txt_vb_mail.Text <> mail) Or (_txt_vb_cell.Text <> cell) Or
                       (_rb_turniAutomatici.Checked <> INTURNIAUTOMATICI) Or (_rbLiStinoPermanente.Checked <> INLISTINOPERMANENTE) Then

                    ' The message is only informative; execution continues towards closing unless
                    ' the cover check below stops it.
                    Msg.Info("Per Rendere effettive le Modifiche,  Chiudere e Riaprire il Programma.", True, 0)
                End If

                ' With cover management active a cover product code is required; returning here
                ' leaves the form open even though set_xml has already written the XML.
                If _VG_GESTIONE_COPERTI_Attivo AndAlso (_txt_CopertoCodprodotto.Text.Trim = String.Empty) Then
                    Msg.Info("Selezionare l'articolo COPERTO in Specifici III, nelle Impostazioni Ristorante", True, 0)
                    Exit Sub
                End If

                ' _chiudi must be True before Close, or Me_Closing would cancel the close.
                _chiudi = True
                Me.Close()
                Me.Dispose()
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region "gestione xml"

    ''' <summary>
    ''' Fills the form from the XML through XPath reads, then sets the check boxes and radio buttons
    ''' from global flags, fills the three combos and finally takes the IN* snapshot that the update
    ''' button compares against.
    ''' </summary>
    Public Sub read_xml()
        Try
            ' set_xml builds its handler from the same relative path string, so reading and
            ' writing act on one file.
            Dim handlerXml As SostitutoHandlerXml = New SostitutoHandlerXml("..\..\Configs\Impostazioni.xml")

            With handlerXml
                ' Expressions ending in text() address element content and those with @ address an
                ' attribute; set_xml writes back through the same expressions, so a path changed
                ' here must be changed there too.
                _txt_rag_soc.Text = .GetValue("//cliente/text()")

                _txt_via.Text = .GetValue("//cliente/@indirizzo")

                _txt_prov.Text = .GetValue("//cliente/@provincia")

                _txt_cap.Text = .GetValue("//cliente/@cap")

                _txt_citta.Text = .GetValue("//cliente/@citta")

                ' Deposit, municipality and reseller number live under //u88/export, while
                ' customer code, phone and names live under //u88DataFax/export.
                _txt_deposito.Text = .GetValue("//u88/export/@deposito")

                _txt_codcliente.Text = .GetValue("//u88DataFax/export/@codiceCliente")

                _txt_comune.Text = .GetValue("//u88/export/@comune")

                _txt_riv.Text = .GetValue("//u88/export/@numriv")

                _txt_tel.Text = .GetValue("//u88DataFax/export/@Tel")

                _txt_cognome.Text = .GetValue("//u88DataFax/export/@Cognome")

                _txt_nome.Text = .GetValue("//u88DataFax/export/@Nome")

                _txt_percorso_xls.Text = .GetValue("//logista/export/@path")

                _txt_nome_file_xls.Text = .GetValue("//logista/export/@nomefile")

                _txt_livello_giac.Text = .GetValue("//scartaConfezioni_livelloGiacenzaPerScarto/text()")

                _txt_n_conf.Text = .GetValue("//scartaConfezioni_confezioniDaScartare/text()")

                _txt_vb_cell.Text = .GetValue("//cellulare/text()")

                _txt_vb_mail.Text = .GetValue("//mailvaloribollati/text()")

                _txt_vbcodicecliente.Text = .GetValue("//poste_codiceCliente/text()")

                _txt_vbfax.Text = .GetValue("//fax/text()")

                _txt_limite_scontrino.Text = .GetValue("//LIMITE_IMPORTO_SCONTRINO/text()")

                ' Cover settings come from global flags, not from the XML; the product code box is
                ' hidden when covers are off and is filled through LoadInfoProdottoCoperto only
                ' when they are on.
                _chkCopertoState.Checked = _VG_GESTIONE_COPERTI_Attivo
                _txt_CopertoCodprodotto.Visible = _VG_GESTIONE_COPERTI_Attivo
                If _VG_GESTIONE_COPERTI_Attivo Then _txt_CopertoCodprodotto.Text = LoadInfoProdottoCoperto()
                _chkCopertoRicNumeri.Checked = _VG_RISTO_RichiestaNumeroCoperti

            End With

            'BOX --------------------------------------------------------
            codiceposte = _txt_vbcodicecliente.Text
            ' Together with codiceposte just above, these four values are the baseline the update
            ' button compares the second set of contact boxes against.
            fax = _txt_vbfax.Text
            mail = _txt_vb_mail.Text
            cell = _txt_vb_cell.Text

            ' Each check box is only switched on here, never off, so an unchecked box keeps
            ' whatever state the control held before read_xml ran.
            If _VG_PRECISIONEPREZZI_Attivo = True Then _chk_decimali.Checked = True
            If _VG_invio_comande Then _chk_comande.Checked = True
            If _VG_vendita_variazioneArticoliEsenti Then _chk_sconto_esenti.Checked = True
            If _VG_vendita_traceArticoliNonPresenti Then _chk_log_assenti.Checked = True
            If _VG_esporta_ordine_logista_su_excel Then _chk_esporta_su_excel.Checked = True
            If _VG_leggi_bilance Then _chk_leggi_bilance.Checked = True
            If _VG_SafePay_state Then _chk_Gunnebo.Checked = True
            If _VG_MISTERUP_state Then _chk_MisterUp.Checked = True

            ' With CAMBIO_TURNO "NO" and listino permanente False, the default list is chosen.
            ' With "NO" and True, only the permanent list is set. With "SI" and False, only the
            ' automatic shifts option is set. With "SI" and True, both blocks run and the
            ' permanent list is handled last.
            If (_VG_CAMBIO_TURNO_AUTOMATICO <> "SI") And _VG_SCONTRINO_ListinoPermanente = False Then
                _rb_listinoDiDefault.Checked = True
                _rbSelezionato = "_rb_listinoDiDefault"

            Else

                If _VG_CAMBIO_TURNO_AUTOMATICO = "SI" Then
                    _rb_turniAutomatici.Checked = True
                    _rbSelezionato = "_rb_turniAutomatici"
                End If
                ' In this branch _rbSelezionato follows the option that ends up checked.

                If _VG_SCONTRINO_ListinoPermanente = True Then
                    _rbLiStinoPermanente.Checked = True
                    _rbSelezionato = "_rbLiStinoPermanente"
                End If

            End If

            '---------------------------------------------------
            ' COMBO SKIN 
            '---------------------------------------------------
            inizializza_combo_skin(Nothing, Nothing)
            '---------------------------------------------------
            ' COMBO LINGUA
            '---------------------------------------------------
            inizializza_combo_lingua()
            '//---------------------------------------------------
            '// COMBO DOCUMENTO
            '//---------------------------------------------------
            inizializza_combo_documento()

            '//---------------------------------------------------
            '// GRIGLIA FORNITORI Bar
            '//---------------------------------------------------
            inizializza_griglia_fornitori()

            'prendo valori x verificare che siano cambiati
            INRAG = _txt_rag_soc.Text
            ' With INRAG just above, the snapshot is taken last, after the combo initializers, so
            ' INSKIN, INLINGUA and INDOCUMENTODEFAULT hold the values the stored procedures put
            ' into the combos rather than blanks.
            INVIA = _txt_via.Text
            INPROV = _txt_prov.Text
            INCAP = _txt_cap.Text
            INCITTA = _txt_citta.Text
            INDEPOSITO = _txt_deposito.Text
            INCODCLI = _txt_codcliente.Text
            INCOMUNE = _txt_comune.Text
            INRIV = _txt_riv.Text
            INTEL = _txt_tel.Text
            INCOGNOME = _txt_cognome.Text
            INNOME = _txt_nome.Text
            INPERCORSO = _txt_percorso_xls.Text
            INNOMEFILE = _txt_nome_file_xls.Text
            INLIVGIAC = _txt_livello_giac.Text
            INNCONF = _txt_n_conf.Text
            INCHKDECIMALI = _chk_decimali.Checked
            ININVIOCOMANDE = _chk_comande.Checked
            INSCONTOESENTI = _chk_sconto_esenti.Checked
            INLOGASSENTI = _chk_log_assenti.Checked
            INESPORTAXLS = _chk_esporta_su_excel.Checked
            INLEGGIBILANCE = _chk_leggi_bilance.Checked
            INSKIN = _cmb_skin.Text
            INLINGUA = _cmb_lingua.Text
            INDOCUMENTODEFAULT = _cmb_documento.Text
            INLIMITESCONTRINO = _txt_limite_scontrino.Text
            INTURNIAUTOMATICI = _rb_turniAutomatici.Checked
            INLISTINOPERMANENTE = _rbLiStinoPermanente.Checked

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Update_skin, update_lingua and update_documento run before the XML is opened; if one of them
    ''' throws, no SetValue call runs and the failure flag is set. _LINGUA_path and _COD_documento
    ''' are read only after those calls.
    ''' </summary>
    Public Sub set_xml()
        ' Cleared on every call so that an earlier failure does not block a later successful save.
        _salvataggioFallito = False
        Try

            Update_skin()
            update_lingua()
            update_documento()

            Dim handlerXml As SostitutoHandlerXml = New SostitutoHandlerXml("..\..\Configs\Impostazioni.xml")

            With handlerXml
                .SetValue("//cliente/text()", _txt_rag_soc.Text)

                .SetValue("//cliente/@indirizzo", _txt_via.Text)

                .SetValue("//cliente/@provincia", _txt_prov.Text)

                .SetValue("//cliente/@cap", _txt_cap.Text)

                .SetValue("//cliente/@citta", _txt_citta.Text)

                .SetValue("//u88/export/@deposito", _txt_deposito.Text)

                .SetValue("//u88DataFax/export/@codiceCliente", _txt_codcliente.Text)

                .SetValue("//u88/export/@comune", _txt_comune.Text)

                .SetValue("//u88/export/@numriv", _txt_riv.Text)

                .SetValue("//u88DataFax/export/@Tel", _txt_tel.Text)

                .SetValue("//u88DataFax/export/@Cognome", _txt_cognome.Text)

                .SetValue("//u88DataFax/export/@Nome", _txt_nome.Text)

                .SetValue("//logista/export/@path", _txt_percorso_xls.Text)

                .SetValue("//logista/export/@nomefile", _txt_nome_file_xls.Text)

                ' The image folder is derived from the skin name: skin BLACK writes
                ' IMMAGINI\BLACK\ with a trailing backslash.
                .SetValue("//imageRoot/text()", "IMMAGINI\" + _cmb_skin.Text + "\")

                .SetValue("//lingua/text()", _cmb_lingua.Text)

                .SetValue("//linguaRoot/text()", CStr(_LINGUA_path.Value))

                ' From here on the flags are written from the _VG_ globals with ToString, as True
                ' or False, not from the check boxes or radio buttons, so a box toggled on the
                ' form reaches the file only if its global holds the new value.
                .SetValue("//documentoDefault/text()", Trim(_COD_documento))

                '//---------------------------------------------------
                '// PRECISIONE PREZZI
                '//---------------------------------------------------
                .SetValue("//PRECISIONEPREZZI_Attivo/text()", _VG_PRECISIONEPREZZI_Attivo.ToString)

                '//---------------------------------------------------
                '// INVIO COMANDE AUTOMATICO
                '//---------------------------------------------------
                .SetValue("//INVIO_COMANDE_Automatico/text()", _VG_invio_comande.ToString)

                '//---------------------------------------------------
                '// LOG ARTICOLI ASSENTI
                '//---------------------------------------------------
                .SetValue("//vendita_traceArticoliNonPresenti/text()", _VG_vendita_traceArticoliNonPresenti.ToString)

                '//---------------------------------------------------
                '// LOG ARTICOLI CON PERCENTUALE DI SCONTO AZZERATO
                '//---------------------------------------------------
                .SetValue("//vendita_variazioneArticoliEsenti/text()", _VG_vendita_variazioneArticoliEsenti.ToString)

                '//---------------------------------------------------
                '// SCARTA CONFEZIONI
                '//---------------------------------------------------

                'Livello Giacenza Per Scarto
                .SetValue("//scartaConfezioni_livelloGiacenzaPerScarto/text()", _txt_livello_giac.Text)
                'confezioni da scartare
                .SetValue("//scartaConfezioni_confezioniDaScartare/text()", _txt_n_conf.Text)
                '//limite scontrino
                .SetValue("//LIMITE_IMPORTO_SCONTRINO/text()", _txt_limite_scontrino.Text)

                '//---------------------------------------------------
                '// ESPORTA IN EXCEL
                '//---------------------------------------------------
                .SetValue("//Esporta_ordine_Logista_su_excel/text()", _VG_esporta_ordine_logista_su_excel.ToString)

                '//---------------------------------------------------
                '// LEGGI BARCODE BILANCE
                '//---------------------------------------------------
                .SetValue("//Leggi_BC_Bilance/text()", _VG_leggi_bilance.ToString)

                ' These four contact fields are written from the text boxes that read_xml fills
                ' from the same paths.
                .SetValue("//poste_codiceCliente/text()", _txt_vbcodicecliente.Text)
                .SetValue("//cellulare/text()", _txt_vb_cell.Text)
                .SetValue("//fax/text()", _txt_vbfax.Text)
                .SetValue("//mailvaloribollati/text()", _txt_vb_mail.Text)

                ' Upper-cased so that a value held as "si" is stored as "SI", which is the exact
                ' text read_xml tests for when choosing the automatic shifts option.
                .SetValue("//CAMBIOTURNO_AUTOMATICO/text()", _VG_CAMBIO_TURNO_AUTOMATICO.ToString.ToUpper)
                .SetValue("//SCONTRINO_ListinoPermanente/text()", _VG_SCONTRINO_ListinoPermanente.ToString)

            End With

        Catch ex As Exception
            ' The update button checks this flag right after calling set_xml and returns without
            ' closing.
            _salvataggioFallito = True
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub
#End Region

#Region "combo drop down - riempimento elementi"

    ''' <summary>
    ''' Rebuilds the skin list from the first column of SP_SELECT_SKIN each time the combo opens.
    ''' The items are cleared only after ExecuteReader succeeds, so if the connection or query fails
    ''' the previous list stays. The connection string is reassigned on each call because the shared
    ''' _conn may have been reset by KillConn.
    ''' </summary>
    Private Sub _cmb_skin_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_skin.DropDown
        Dim LC_CMD As SqlClient.SqlCommand = Nothing

        Try
            Dim LC_DR As SqlClient.SqlDataReader

            If IsNothing(_conn) Then _conn = New SqlConnection

            _conn.ConnectionString = CNS(0)
            _conn.Open()

            LC_CMD = _conn.CreateCommand
            With LC_CMD
                .CommandText = "SP_SELECT_SKIN"
                .CommandType = CommandType.StoredProcedure

                LC_DR = .ExecuteReader

                _cmb_skin.Items.Clear()

                With LC_DR
                    While .Read
                        If Not IsNothing(LC_DR(0)) Then _cmb_skin.Items.Add(LC_DR(0))
                    End While
                    .Close()
                End With
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the skin drop-down, filled from SP_SELECT_LINGUA; the update button accepts
    ''' only ITALIANO or SPAGNOLO, whatever the procedure returns.
    ''' </summary>
    Private Sub _cmb_lingua_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_lingua.DropDown
        Dim LC_CMD As SqlClient.SqlCommand = Nothing

        Try
            Dim LC_DR As SqlClient.SqlDataReader

            If IsNothing(_conn) Then _conn = New SqlConnection

            _conn.ConnectionString = CNS(0)
            _conn.Open()

            LC_CMD = _conn.CreateCommand
            With LC_CMD
                .CommandText = "SP_SELECT_LINGUA"
                .CommandType = CommandType.StoredProcedure

                LC_DR = .ExecuteReader

                _cmb_lingua.Items.Clear()

                With LC_DR
                    While .Read
                        If Not IsNothing(LC_DR(0)) Then _cmb_lingua.Items.Add(LC_DR(0))
                    End While
                    .Close()
                End With
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, filled from SP_SELECT_DOCUMENTI; the chosen text is compared with
    ''' INDOCUMENTODEFAULT by the update button.
    ''' </summary>
    Private Sub _cmb_documento_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_documento.DropDown
        Dim LC_CMD As SqlClient.SqlCommand = Nothing

        Try
            Dim LC_DR As SqlClient.SqlDataReader

            If IsNothing(_conn) Then _conn = New SqlConnection

            _conn.ConnectionString = CNS(0)
            _conn.Open()

            LC_CMD = _conn.CreateCommand
            With LC_CMD
                .CommandText = "SP_SELECT_DOCUMENTI"
                .CommandType = CommandType.StoredProcedure

                LC_DR = .ExecuteReader

                _cmb_documento.Items.Clear()

                With LC_DR
                    While .Read
                        If Not IsNothing(LC_DR(0)) Then _cmb_documento.Items.Add(LC_DR(0))
                    End While
                    .Close()
                End With
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' A fixed list rebuilt on every opening, so repeated drop-downs never add duplicate entries.
    ''' </summary>
    Private Sub _cmb_tiporiordino_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_tiporiordino.DropDown
        _cmb_tiporiordino.Items.Clear()
        _cmb_tiporiordino.Items.Add("SOLO VENDUTO")
        _cmb_tiporiordino.Items.Add("VENDUTO X GIORNI")
        _cmb_tiporiordino.Items.Add("PARAMETRICO")
    End Sub

    ''' <summary>
    ''' The empty first entry lets the user pick no document as well as the Excel option.
    ''' </summary>
    Private Sub _cmb_documenti_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_documenti.DropDown
        _cmb_documenti.Items.Clear()
        _cmb_documenti.Items.Add("")
        _cmb_documenti.Items.Add("LOGISTA EXCEL")

    End Sub

    ''' <summary>
    ''' Fills _cmb_fornitore from the first column of SP_SELECT_FORNITORE_DENOMINAZIONE, using the
    ''' same shared connection and clear-after-query pattern as the other drop-downs.
    ''' </summary>
    Private Sub _cmb_fornitori_DropDown(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim LC_CMD As SqlClient.SqlCommand = Nothing

        Try
            Dim LC_DR As SqlClient.SqlDataReader

            If IsNothing(_conn) Then _conn = New SqlConnection

            _conn.ConnectionString = CNS(0)
            _conn.Open()

            LC_CMD = _conn.CreateCommand
            With LC_CMD
                .CommandText = "SP_SELECT_FORNITORE_DENOMINAZIONE"
                .CommandType = CommandType.StoredProcedure

                LC_DR = .ExecuteReader

                _cmb_fornitore.Items.Clear()

                With LC_DR
                    While .Read
                        If Not IsNothing(LC_DR(0)) Then _cmb_fornitore.Items.Add(LC_DR(0))
                    End While
                    .Close()
                End With
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(_conn)
        End Try
    End Sub

#End Region

#Region "INIZIALIZZAZIONE"

    Private Sub inizializza_combo_skin(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_skin.SelectedIndexChanged
        Dim LC_CMD As SqlClient.SqlCommand = Nothing

        Try
            Dim LC_PARAM_skin As SqlClient.SqlParameter
            Dim LC_PARAM_path As SqlClient.SqlParameter

            If IsNothing(_conn) Then _conn = New SqlConnection

            _conn.ConnectionString = CNS(0)
            _conn.Open()

            LC_PARAM_skin = Nothing
            LC_PARAM_path = Nothing

            LC_CMD = _conn.CreateCommand
            With LC_CMD
                .CommandText = "SP_SELECT_SKIN_ATTUALE"
                .CommandType = CommandType.StoredProcedure

                If IsNothing(sender) Then
                    AddParameter(LC_CMD, "@modalita", ParameterDirection.Input, 0, SqlDbType.Int, 0)
                Else
                    AddParameter(LC_CMD, "@modalita", ParameterDirection.Input, 1, SqlDbType.Int, 0)
                End If

                ' The current combo text is sent as @nome (up to 20 characters); the outputs allow
                ' 20 characters for the description and 200 for the image path.
                AddParameter(LC_CMD, "@nome", ParameterDirection.Input, _cmb_skin.Text, SqlDbType.VarChar, 20)
                LC_PARAM_skin = AddParameter(LC_CMD, "@descrizione", ParameterDirection.Output, "", SqlDbType.VarChar, 20)
                LC_PARAM_path = AddParameter(LC_CMD, "@path", ParameterDirection.Output, "", SqlDbType.VarChar, 200)

                .ExecuteNonQuery()

                If IsNothing(sender) Then
                    _cmb_skin.Text = CStr(LC_PARAM_skin.Value)
                End If

                ' The new image is assigned before the old one is disposed, so the picture box
                ' never shows a disposed image; if FromFile throws, the old image stays in place.
                ' An image loaded with FromFile keeps its file locked until it is disposed.
                Dim LC_old As Image = _pct.Image
                _pct.Image = Image.FromFile(CStr(LC_PARAM_path.Value))
                If LC_old IsNot Nothing Then LC_old.Dispose()
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the current language through the single output parameter of SP_SELECT_LINGUA_ATTUALE
    ''' and puts it into the combo text; no input is sent.
    ''' </summary>
    Private Sub inizializza_combo_lingua()
        Dim LC_CMD As SqlClient.SqlCommand = Nothing

        Try
            Dim LC_PARAM As SqlClient.SqlParameter

            If IsNothing(_conn) Then _conn = New SqlConnection

            _conn.ConnectionString = CNS(0)
            _conn.Open()

            LC_PARAM = Nothing

            LC_CMD = _conn.CreateCommand
            With LC_CMD
                .CommandText = "SP_SELECT_LINGUA_ATTUALE"
                .CommandType = CommandType.StoredProcedure

                LC_PARAM = AddParameter(LC_CMD, "@descrizione", ParameterDirection.Output, "", SqlDbType.VarChar, 200)

                .ExecuteNonQuery()

                _cmb_lingua.Text = CStr(LC_PARAM.Value)
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(_conn)
        End Try
    End Sub

#End Region

End Class
