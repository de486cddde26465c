' Saves and loads one merchant record on this form. salva reads the form controls into a fixed
' array of stored procedure parameters and runs SP_ESERCENTE_SALVADATI in a transaction. It then
' reads two output parameters: a result code, where failure codes become exceptions, and a flag
' saying whether the record was forced to be the default. selezionaEsercente works the other way,
' copying an Esercente object into the same controls; ripulisciControlli blanks the form by
' passing it a newly built Esercente. Two key handlers shape what users can type into some of the
' fields that salva later reads.
Imports System.ComponentModel
Imports System.Data.SqlClient

Partial Public Class A213_Esercente
    Inherits Form

#Region "Enumerazioni"
    ''' <summary>
    ''' The Description attributes give Italian display labels for folder grouping: single folder,
    ''' weekly, monthly, bimonthly, quarterly, half-yearly and yearly. They can be read through
    ''' System.ComponentModel, while the member names themselves are short two-letter codes.
    ''' </summary>
    Enum A213_gestioneCartelle
        <Description("Unica Cartella")> SA
        <Description("Settimanale")> SB
        <Description("Mensile")> SC
        <Description("Bimestrale")> SD
        <Description("Trimestrale")> SE
        <Description("Semestrale")> SF
        <Description("Annuale")> SG
    End Enum
#End Region

#Region "Variabili Private"
#End Region

#Region "Metodi Privati"

    ''' <summary>
    ''' Returns True only when the stored procedure runs and its result code is not 0, 2, 3 or 4.
    ''' Any exception, including those thrown for these codes, is shown to the user through Msg.Err
    ''' and leaves the result False.
    ''' </summary>
    Private Function salva() As Boolean
        salva = False
        Dim Default_ As Boolean
        Try
            Default_ = False
            ' OrElse short-circuits, so on the first run the question is never asked and the
            ' merchant is always sent as the default. Otherwise it becomes the default only if the
            ' user answers yes.
            If _FirstTime OrElse Msg.Question("Si desidera utilizzare questo Esercente come Default per la generazione dei Documenti per tutte le postazioni?", True, 0) Then
                Default_ = True
            End If
            ' The Using block closes the connection even when one of the result-code exceptions
            ' below is thrown inside it.
            Using cn As SqlClient.SqlConnection = New SqlClient.SqlConnection(GestioneDB.CNS(0))
                cn.Open()
                ' The array is declared with upper bound 86, giving slots 0 to 86, and every slot
                ' is filled before the call. Adding a parameter means raising the bound and using
                ' the next free index.
                Dim parCmd(86) As SqlClient.SqlParameter
                parCmd(0) = GestioneDB.GetPar__IN("@DEFAULT", Default_, SqlDbType.Bit, 0)
                parCmd(1) = GestioneDB.GetPar__IN("@PERSONAGIURIDICA", _rbPersonaGiuridica.Checked, SqlDbType.Bit, 0)
                ' The same AppParameters.Azienda value is also sent a second time as @KEYAZ at
                ' index 62.
                parCmd(2) = GestioneDB.GetPar__IN("@CODICEAZIENDA", AppParameters.Azienda, SqlDbType.NChar, 3)
                parCmd(3) = GestioneDB.GetPar__IN("@DA_PAESEASSEGNANTE", DA_txtIdPaese.Text.Trim.ToUpper, SqlDbType.NChar, 2)
                parCmd(4) = GestioneDB.GetPar__IN("@DA_CODICE", DA_txtIdCodice.Text.Trim, SqlDbType.NVarChar, 28)
                parCmd(5) = GestioneDB.GetPar__IN("@DA_CFISCALE", DA_txtCFiscale.Text.Trim.ToUpper, SqlDbType.NChar, 16)
                parCmd(6) = GestioneDB.GetPar__IN("@DA_DENOMINAZIONE", DA_txtDenominazione.Text.Trim, SqlDbType.NVarChar, 80)
                parCmd(7) = GestioneDB.GetPar__IN("@DA_COGNOME", DA_txtCognome.Text.Trim, SqlDbType.NVarChar, 60)
                parCmd(8) = GestioneDB.GetPar__IN("@DA_NOME", DA_txtNome.Text.Trim, SqlDbType.NVarChar, 60)
                parCmd(9) = GestioneDB.GetPar__IN("@DA_TITOLO", DA_txtTitolo.Text.Trim, SqlDbType.NVarChar, 10)
                parCmd(10) = GestioneDB.GetPar__IN("@DA_EORI_CODE", DA_txtEori.Text.Trim, SqlDbType.NVarChar, 17)
                ' Calling ToString on SelectedValue throws when the combo has no selection. The
                ' catch then shows the error and salva returns False; the same applies to the
                ' other combos read below.
                parCmd(11) = GestioneDB.GetPar__IN("@DA_REGIME_FISCALE", DA_cmbRegimeFiscale.SelectedValue.ToString.ToUpper, SqlDbType.NChar, 4)
                parCmd(12) = GestioneDB.GetPar__IN("@DA_INDIRIZZO", DA_txtIndirizzo.Text.Trim, SqlDbType.NVarChar, 60)
                parCmd(13) = GestioneDB.GetPar__IN("@DA_COMUNE", DA_txtComune.Text.Trim, SqlDbType.NVarChar, 60)
                parCmd(14) = GestioneDB.GetPar__IN("@DA_NUMCIVICO", DA_txtNumCivico.Text.Trim, SqlDbType.NVarChar, 8)
                parCmd(15) = GestioneDB.GetPar__IN("@DA_CAP", DA_txtCap.Text.Trim.ToUpper, SqlDbType.NChar, 5)
                parCmd(16) = GestioneDB.GetPar__IN("@DA_PROV", DA_txtProv.Text.Trim.ToUpper, SqlDbType.NChar, 2)
                parCmd(17) = GestioneDB.GetPar__IN("@DA_NAZIONE", DA_txtNazione.Text.Trim.ToUpper, SqlDbType.NChar, 2)
                ' A blank port is sent as "0" and any other text is sent as trimmed, so "" becomes
                ' "0" and " 465 " becomes "465".
                parCmd(18) = GestioneDB.GetPar__IN("@DA_TELEFONO", DA_telefono.Text.Trim, SqlDbType.NVarChar, 12)
                parCmd(19) = GestioneDB.GetPar__IN("@DA_MAIL", DA_mail.Text.Trim, SqlDbType.NVarChar, 256)
                parCmd(20) = GestioneDB.GetPar__IN("@DA_FAX", DA_fax.Text.Trim, SqlDbType.NVarChar, 12)
                parCmd(21) = GestioneDB.GetPar__IN("@DA_IBAN", DA_txt_Iban.Text.Trim, SqlDbType.NVarChar, 34)
                parCmd(22) = GestioneDB.GetPar__IN("@REA_ENABLED", REA_Enabled.Checked, SqlDbType.Bit, 0)
                parCmd(23) = GestioneDB.GetPar__IN("@REA_UFFICIOCODE", REA_ufficio.Text.Trim, SqlDbType.NChar, 2)
                parCmd(24) = GestioneDB.GetPar__IN("@REA_NUMERO", REA_Numero.Text.Trim.ToUpper, SqlDbType.NVarChar, 20)
                ' Unlike most fields, this text is not trimmed. The KeyPress handler below has
                ' already turned typed commas into dots, so typing 1000,50 stores 1000.50.
                parCmd(25) = GestioneDB.GetPar__IN("@REA_CAPSOC", REA_CapSociale.Text, SqlDbType.NVarChar, 50)
                parCmd(26) = GestioneDB.GetPar__IN("@REA_SOCIOUNICO", REA_cmbSocioUnico.SelectedValue.ToString.ToUpper, SqlDbType.NChar, 2)
                parCmd(27) = GestioneDB.GetPar__IN("@REA_STATOLIQ", REA_cmbSatoLiquidazione.SelectedValue.ToString.ToUpper, SqlDbType.NChar, 2)
                parCmd(28) = GestioneDB.GetPar__IN("@FE_PAESE_ASSEGNANTE", FE_txtIdPaese.Text.Trim.ToUpper, SqlDbType.NChar, 2)
                parCmd(29) = GestioneDB.GetPar__IN("@FE_CODICE", FE_txtCodice.Text.Trim, SqlDbType.NVarChar, 28)
                parCmd(30) = GestioneDB.GetPar__IN("@FE_SEZIONALE", FE_txtSezionaleDocumenti.Text.Trim, SqlDbType.NVarChar, 8)
                parCmd(31) = GestioneDB.GetPar__IN("@FE_SEZIONALE_TIPO", FE_rbPrefix.Checked, SqlDbType.Bit, 0)
                parCmd(32) = GestioneDB.GetPar__IN("@FE_PATH_XML_FILE", FE_pathDocumento.Text.Trim, SqlDbType.NVarChar, 1000)
                parCmd(33) = GestioneDB.GetPar__IN("@FE_DIVIDI_GG", FE_chkDividiGG.Checked, SqlDbType.Bit, 0)
                parCmd(34) = GestioneDB.GetPar__IN("@SO_ENABLED", SO_Enabled.Checked, SqlDbType.Bit, 0)
                parCmd(35) = GestioneDB.GetPar__IN("@SO_INDIRIZZO", STORG_Indirizzo.Text.Trim, SqlDbType.NVarChar, 60)
                parCmd(36) = GestioneDB.GetPar__IN("@SO_COMUNE", STORG_Comune.Text.Trim.ToUpper, SqlDbType.NVarChar, 60)
                parCmd(37) = GestioneDB.GetPar__IN("@SO_NUMCIVICO", STORG_NumCivico.Text.Trim, SqlDbType.NVarChar, 8)
                parCmd(38) = GestioneDB.GetPar__IN("@SO_CAP", STORG_Cap.Text.Trim, SqlDbType.NChar, 5)
                parCmd(39) = GestioneDB.GetPar__IN("@SO_PROV", STORG_Prov.Text.Trim.ToUpper, SqlDbType.NChar, 2)
                parCmd(40) = GestioneDB.GetPar__IN("@SO_NAZIONE", STORG_Nazione.Text.Trim.ToUpper, SqlDbType.NChar, 2)
                parCmd(41) = GestioneDB.GetPar__IN("@RF_ENABLED", RF_Enabled.Checked, SqlDbType.Bit, 0)
                parCmd(42) = GestioneDB.GetPar__IN("@RF_PERSONA_GIURIDICA", RF_personaGiuridica.Checked, SqlDbType.Bit, 0)
                parCmd(43) = GestioneDB.GetPar__IN("@RF_PAESE_ASSEGNANTE", RF_IdPaese.Text.Trim.ToUpper, SqlDbType.NChar, 2)
                parCmd(44) = GestioneDB.GetPar__IN("@RF_CODICE", RF_IdCodice.Text.Trim, SqlDbType.NVarChar, 28)
                parCmd(45) = GestioneDB.GetPar__IN("@RF_CFISCALE", RF_CodFiscale.Text.Trim.ToUpper, SqlDbType.NChar, 16)
                parCmd(46) = GestioneDB.GetPar__IN("@RF_DENOMINAZIONE", RF_Denominazione.Text.Trim, SqlDbType.NVarChar, 80)
                parCmd(47) = GestioneDB.GetPar__IN("@RF_COGNOME", RF_Cognome.Text.Trim, SqlDbType.NVarChar, 60)
                parCmd(48) = GestioneDB.GetPar__IN("@RF_NOME", RF_Nome.Text.Trim, SqlDbType.NVarChar, 60)
                parCmd(49) = GestioneDB.GetPar__IN("@RF_TITOLO", RF_Titolo.Text.Trim, SqlDbType.NChar, 10)
                parCmd(50) = GestioneDB.GetPar__IN("@RF_EORICODE", RF_CodiceEori.Text.Trim, SqlDbType.NVarChar, 17)
                parCmd(51) = GestioneDB.GetPar__IN("@PEC_ENABLED", PECenabled.Checked, SqlDbType.Bit, 0)
                parCmd(52) = GestioneDB.GetPar__IN("@PEC_MAIL_ESERCENTE", PECmailMittente.Text.Trim, SqlDbType.NVarChar, 400)
                parCmd(53) = GestioneDB.GetPar__IN("@PEC_SMTP", PEC_smtp.Text.Trim, SqlDbType.NVarChar, 400)
                parCmd(54) = GestioneDB.GetPar__IN("@PEC_PORTA", If(PEC_porta.Text.Trim = String.Empty, "0", PEC_porta.Text.Trim), SqlDbType.Int, 0)
                parCmd(55) = GestioneDB.GetPar__IN("@PEC_USR", PEC_usr.Text.Trim, SqlDbType.NVarChar, 400)
                ' An empty box sends an empty string, and any other text is passed through
                ' EsercenteCriptaggio.Encode first. The test uses the untrimmed text, so a
                ' password made only of spaces is still encoded.
                If PEC_pwd.Text = "" Then
                    parCmd(56) = GestioneDB.GetPar__IN("@PEC_PWD", "", SqlDbType.NVarChar, 4000)
                Else
                    parCmd(56) = GestioneDB.GetPar__IN("@PEC_PWD", EsercenteCriptaggio.Encode(PEC_pwd.Text), SqlDbType.NVarChar, 4000)
                End If
                ' IIf evaluates both arguments and returns False whenever PEC is disabled, so the
                ' BCC flag is stored as True only when both boxes are checked.
                parCmd(57) = GestioneDB.GetPar__IN("@PEC_BCC_ENABLED", IIf(PECenabled.Checked, PEC_enabledBCC.Checked, False), SqlDbType.Bit, 0)
                parCmd(58) = GestioneDB.GetPar__IN("@PEC_MAIL_ADE", PEC_mailADE.Text.Trim, SqlDbType.NVarChar, 400)
                ' The record key comes from ID_DB, which selezionaEsercente fills from the loaded
                ' merchant's _codice.
                parCmd(59) = GestioneDB.GetPar__IN("@CODE", ID_DB.Text.Trim, SqlDbType.NChar, 16)
                ' Output code, checked in the Select Case after EseguiSPInTransazione.
                parCmd(60) = GestioneDB.GetPar_OUT("@RESULT", 0, SqlDbType.TinyInt, 0)
                parCmd(61) = GestioneDB.GetPar__IN("@KEY", AppParameters.Radice, SqlDbType.NChar, 3)
                parCmd(62) = GestioneDB.GetPar__IN("@KEYAZ", AppParameters.Azienda, SqlDbType.NChar, 3)
                parCmd(63) = GestioneDB.GetPar__IN("@SE_ENABLED", SE_Enabled.Checked, SqlDbType.Bit, 0)
                parCmd(64) = GestioneDB.GetPar__IN("@SE_PERSONA_GIURIDICA", SE_personaGiuridica.Checked, SqlDbType.Bit, 0)
                parCmd(65) = GestioneDB.GetPar__IN("@SE_PAESE_ASSEGNANTE", SE_IdPaese.Text.Trim.ToUpper, SqlDbType.NChar, 2)
                parCmd(66) = GestioneDB.GetPar__IN("@SE_CODICE", SE_IdCodice.Text.Trim, SqlDbType.NVarChar, 28)
                parCmd(67) = GestioneDB.GetPar__IN("@SE_CFISCALE", SE_CodFiscale.Text.Trim.ToUpper, SqlDbType.NChar, 16)
                parCmd(68) = GestioneDB.GetPar__IN("@SE_DENOMINAZIONE", SE_Denominazione.Text.Trim, SqlDbType.NVarChar, 80)
                parCmd(69) = GestioneDB.GetPar__IN("@SE_COGNOME", SE_Cognome.Text.Trim, SqlDbType.NVarChar, 60)
                parCmd(70) = GestioneDB.GetPar__IN("@SE_NOME", SE_Nome.Text.Trim, SqlDbType.NVarChar, 60)
                parCmd(71) = GestioneDB.GetPar__IN("@SE_TITOLO", SE_Titolo.Text.Trim, SqlDbType.NChar, 10)
                parCmd(72) = GestioneDB.GetPar__IN("@SE_EORICODE", SE_CodiceEori.Text.Trim, SqlDbType.NVarChar, 17)
                parCmd(73) = GestioneDB.GetPar__IN("@SEM_ENABLED", SEM_Enabled.Checked, SqlDbType.Bit, 0)
                parCmd(74) = GestioneDB.GetPar__IN("@SEM_TIPOSOGGETTO", SEM_cmbSoggettoEmittente.SelectedValue.ToString.ToUpper, SqlDbType.NChar, 2)
                ' This is an output parameter. Its value, set by the procedure, is read after the
                ' call to decide whether to tell the user the record was made the default.
                parCmd(75) = GestioneDB.GetPar_OUT("@DEFAULT_FORZATO", False, SqlDbType.Bit, 0)
                parCmd(76) = GestioneDB.GetPar__IN("@FE_MAIL", FE_mail.Text.Trim, SqlDbType.NVarChar, 256)
                parCmd(77) = GestioneDB.GetPar__IN("@FE_TELEFONO", FE_telefono.Text.Trim, SqlDbType.NVarChar, 12)
                parCmd(78) = GestioneDB.GetPar__IN("@FE_TIPOCARTELLA", FE_cmbCartelle.SelectedValue.ToString.ToUpper, SqlDbType.NChar, 2)
                parCmd(79) = GestioneDB.GetPar__IN("@HO_ENABLED", HO_enabled.Checked, SqlDbType.Bit, 0)
                parCmd(80) = GestioneDB.GetPar__IN("@HO_URL", HO_url.Text.Trim, SqlDbType.NVarChar, 4000)
                ' The HO user, password and IV follow the same rule as the PEC password: empty
                ' text is sent empty and anything else is encoded.
                If HO_usr.Text = "" Then
                    parCmd(81) = GestioneDB.GetPar__IN("@HO_USR", "", SqlDbType.NVarChar, 1000)
                Else
                    parCmd(81) = GestioneDB.GetPar__IN("@HO_USR", EsercenteCriptaggio.Encode(HO_usr.Text), SqlDbType.NVarChar, 1000)
                End If
                If HO_pwd.Text = "" Then
                    parCmd(82) = GestioneDB.GetPar__IN("@HO_PWD", "", SqlDbType.NVarChar, 1000)
                Else
                    parCmd(82) = GestioneDB.GetPar__IN("@HO_PWD", EsercenteCriptaggio.Encode(HO_pwd.Text), SqlDbType.NVarChar, 1000)
                End If
                If HO_iv.Text = "" Then
                    parCmd(83) = GestioneDB.GetPar__IN("@HO_IV", "", SqlDbType.NVarChar, 1000)
                Else
                    parCmd(83) = GestioneDB.GetPar__IN("@HO_IV", EsercenteCriptaggio.Encode(HO_iv.Text), SqlDbType.NVarChar, 1000)
                End If
                parCmd(84) = GestioneDB.GetPar__IN("@HO_AZIENDA", HO_azienda.Text.Trim, SqlDbType.NVarChar, 50)
                ' This value is uppercased but not trimmed before it is sent as a three-character
                ' NChar.
                parCmd(85) = GestioneDB.GetPar__IN("@NF_CODICE", _txtCodiceGenNomeFileXml.Text.ToUpper, SqlDbType.NChar, 3)
                parCmd(86) = GestioneDB.GetPar__IN("@PEC_INVIA_A_INTERMEDIARIO", PEC_chkInviaIntermediario.Checked, SqlDbType.Bit, 0)
                ' No existing transaction is passed. Output values are read back from the same
                ' parCmd entries once the call returns.
                GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_ESERCENTE_SALVADATI", parCmd, 0)
                ' Code 0 is a general failure. Code 2 is a duplicate XML file-name code among
                ' merchants with the same IDCodice, and 3 and 4 are duplicate sectionals for the
                ' same IDCodice or the same fiscal code. Any other value, including 1, counts as
                ' success.
                Select Case CByte(parCmd(60).Value)
                    Case 0
                        Throw New Exception("Errore nel salvataggio dell'esercente nel db")
                    Case 2
                        Throw New Exception("Codice Nome File XML già esistente nel db per esercenti con IDCodice Uguale")
                    Case 3
                        Throw New Exception("Sezionale già esistente nel db per esercenti con IDCodice Uguale")
                    Case 4
                        Throw New Exception("Sezionale già esistente nel db per esercenti con Cod. Fiscale Uguale")
                    Case Else
                        ' This message appears only on success, when the procedure reports that no
                        ' default merchant existed and so made this one the default.
                        If CBool(parCmd(75).Value) Then
                            Msg.Info("Non essendo presenti Esercenti di Default, l'esercente appena inserito/modificato sarà considerato il Default.", True, 0)
                        End If
                End Select
            End Using
            ' Reached only when no exception was raised, either by the database call or by the
            ' result-code checks.
            salva = True
        Catch ex As Exception
            ' The error is routed through TraceErr with the shared library settings before it is
            ' shown, and the function then returns its initial False.
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Function

    ''' <summary>
    ''' Copies every property of the given Esercente into its control, mirroring the fields that
    ''' salva reads. Using ese disposes the passed object at the end, so callers must not use it
    ''' afterwards. Exceptions are rethrown to the caller and are not shown here.
    ''' </summary>
    Private Sub selezionaEsercente(ese As Esercente)
        Try
            Using ese
                With ese
                    ' Both branches check one button of the pair, so one of the two person-type
                    ' buttons is always left selected.
                    If ._personaGiuridica Then
                        _rbPersonaGiuridica.Checked = True
                    Else
                        _rbPersonaFisica.Checked = True
                    End If
                    DA_txtIdPaese.Text = ._DA_paeseAssegnante
                    DA_txtIdCodice.Text = ._DA_codice
                    DA_txtCFiscale.Text = ._DA_cFiscale
                    DA_txtDenominazione.Text = ._DA_denominazione
                    DA_txtCognome.Text = ._DA_cognome
                    DA_txtNome.Text = ._DA_nome
                    DA_txtTitolo.Text = ._DA_titolo
                    DA_txtEori.Text = ._DA_eoriCode
                    DA_cmbRegimeFiscale.SelectedValue = ._DA_regimeFiscale
                    DA_txt_Iban.Text = ._DA_Iban
                    DA_txtIndirizzo.Text = ._DA_indirizzo
                    DA_txtComune.Text = ._DA_comune
                    DA_txtProv.Text = ._DA_prov
                    DA_txtNumCivico.Text = ._DA_numCivico
                    DA_txtCap.Text = ._DA_cap
                    DA_txtNazione.Text = ._DA_nazione
                    DA_telefono.Text = ._DA_telefono
                    DA_fax.Text = ._DA_fax
                    DA_mail.Text = ._DA_mail

                    FE_txtCodice.Text = ._FE_codice
                    FE_txtIdPaese.Text = ._FE_paeseAssegnante
                    FE_txtSezionaleDocumenti.Text = ._FE_sezionale
                    ' Round-trips with @FE_SEZIONALE_TIPO in salva, which saves
                    ' FE_rbPrefix.Checked.
                    FE_rbPrefix.Checked = ._FE_TipoSezionale
                    FE_pathDocumento.Text = ._FE_PathFile
                    FE_chkDividiGG.Checked = ._FE_DividiPathXgg

                    REA_Enabled.Checked = ._REA_enabled
                    REA_ufficio.Text = ._REA_ufficioCode
                    REA_Numero.Text = ._REA_numero
                    REA_CapSociale.Text = ._REA_capSociale
                    REA_cmbSocioUnico.SelectedValue = ._REA_socioUnico
                    REA_cmbSatoLiquidazione.SelectedValue = ._REA_statoLiquidazione

                    SO_Enabled.Checked = ._SO_enabled
                    STORG_Cap.Text = ._SO_cap
                    STORG_Comune.Text = ._SO_comune
                    STORG_Indirizzo.Text = ._SO_indirizzo
                    STORG_Nazione.Text = ._SO_nazione
                    STORG_NumCivico.Text = ._SO_numCivico
                    STORG_Prov.Text = ._SO_prov

                    ' RF, SE and SEM blocks each load an enabled flag plus their own fields. salva
                    ' sends these back with matching prefixes.
                    RF_Enabled.Checked = ._RF_enabled
                    If ._RF_personaGiuridica Then
                        _RF_personaGiuridica.Checked = True
                    Else
                        RF_personaFisica.Checked = True
                    End If
                    RF_CodFiscale.Text = ._RF_cFiscale
                    RF_IdCodice.Text = ._RF_codice
                    RF_Cognome.Text = ._RF_cognome
                    RF_Denominazione.Text = ._RF_denominazione
                    RF_CodiceEori.Text = ._RF_eoriCode
                    RF_IdPaese.Text = ._RF_paeseAssegnante
                    RF_Nome.Text = ._RF_nome
                    RF_Titolo.Text = ._RF_titolo

                    PEC_enabledBCC.Checked = ._PEC_BCCenabled
                    PEC_mailADE.Text = ._PEC_mailADE
                    PECmailMittente.Text = ._PEC_mailEsercente
                    PEC_porta.Text = ._PEC_porta
                    ' The text shown here is what salva encodes on the next save if it is not
                    ' empty.
                    PEC_pwd.Text = ._PEC_pwd
                    PEC_smtp.Text = ._PEC_smtp
                    PEC_usr.Text = ._PEC_usr
                    ' This sets the PEC enabled flag after the BCC flag. salva stores BCC as True
                    ' only when both are checked.
                    PECenabled.Checked = ._PEC_enabled
                    PEC_chkInviaIntermediario.Checked = ._PEC_InviaIntermediario

                    SE_Enabled.Checked = ._SE_enabled
                    If ._SE_personaGiuridica Then
                        SE_personaGiuridica.Checked = True
                    Else
                        SE_personaFisica.Checked = True
                    End If
                    SE_CodFiscale.Text = ._SE_cFiscale
                    SE_IdCodice.Text = ._SE_codice
                    SE_Cognome.Text = ._SE_cognome
                    SE_Denominazione.Text = ._SE_denominazione
                    SE_CodiceEori.Text = ._SE_eoriCode
                    SE_IdPaese.Text = ._SE_paeseAssegnante
                    SE_Nome.Text = ._SE_nome
                    SE_Titolo.Text = ._SE_titolo

                    SEM_Enabled.Checked = ._SEM_enabled
                    SEM_cmbSoggettoEmittente.SelectedValue = ._SEM_tipoSoggetto
                    ' Fills the key that salva sends as @CODE, tying the next save to this record.
                    ID_DB.Text = ._codice
                    'Aggiunta 05.01.2024
                    FE_mail.Text = ._FE_mail
                    FE_telefono.Text = ._FE_telefono
                    FE_cmbCartelle.SelectedValue = ._FE_cmbCartelle
                    HO_enabled.Checked = ._HO_enabled
                    HO_url.Text = ._HO_url
                    ' The HO user, password and IV are loaded as they are. salva encodes each one
                    ' again on save unless it is empty.
                    HO_usr.Text = ._HO_usr
                    HO_pwd.Text = ._HO_pwd
                    HO_iv.Text = ._HO_iv
                    HO_azienda.Text = ._HO_azienda
                    _txtCodiceGenNomeFileXml.Text = ._NF_codNomeFile
                End With
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Returns the form to a blank state by loading a new Esercente, so the blank values are
    ''' whatever its defaults are. It then calls gestioneComboListaEsercenti with Nothing, sets the
    ''' exit button text to ESCI and hides the delete button. Errors propagate to the caller.
    ''' </summary>
    Private Sub ripulisciControlli()
        Try
            ' The new object is disposed inside selezionaEsercente, so it needs no separate
            ' cleanup here.
            selezionaEsercente(New Esercente)
            gestioneComboListaEsercenti(Nothing)
            HO_LessPwdChar.Checked = False
            _bnEsci.Text = "ESCI"
            _bnElimina.Visible = False
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

#End Region

#Region "Eventi Privati"
    ''' <summary>
    ''' Replaces a typed comma with character code 46, a dot, before the text box receives it. Other
    ''' keys pass through unchanged.
    ''' </summary>
    Private Sub REA_CapSociale_KeyPress(sender As Object, e As KeyPressEventArgs) Handles REA_CapSociale.KeyPress
        Try
            Dim ch As Int16 = Asc(e.KeyChar)
            If e.KeyChar = ","c Then
                ch = 46
                e.KeyChar = Chr(ch)
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves four text boxes. Only a plain Enter matches, because KeyData includes
    ''' modifiers: Shift+Enter is Enter or Shift, which does not equal Keys.Enter, so that
    ''' combination still reaches the control.
    ''' </summary>
    Private Sub MultilineControls_KeyDown(sender As Object, e As KeyEventArgs) Handles RF_Denominazione.KeyDown, SE_Denominazione.KeyDown, DA_mail.KeyDown, DA_txtDenominazione.KeyDown
        Try
            If e.KeyData = Keys.Enter Then
                e.SuppressKeyPress = True
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
#End Region

End Class
