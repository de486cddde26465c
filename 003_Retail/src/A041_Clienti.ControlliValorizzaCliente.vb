' Checks the customer form before saving, fills it from a QR-code reading or from a
' _Strutture.Cliente, and loads the customer's fidelity cards and promotion from the database.
' CheckIsEmpty and CheckIsNotNumeric stop at the first failing field: they report it through
' Msg.Info and return True, and they return False only when every check passes. The Cliente setter
' copies the structure into the controls, then clears the fidelity state before
' recuperoFidelityAssociate rebuilds _matriceZFidelity, and gets the promotion through
' recuperoPromozioniAssociate into _IDPromozione and _DESCPromozione. Both database readers open a
' connection from GestioneDB.CNS(0) and release it through GestioneDB.KillConn in Finally.
Imports System.Data.SqlClient
Imports Retail.AdE

Partial Public Class A041_Clienti
    Inherits System.Windows.Forms.Form


#Region "3. Controlli Pre-Salvataggio"

    ''' <summary>
    ''' Returns True as soon as one required field is missing, so checks further down are not
    ''' evaluated. The order is fixed: customer type, then the name fields, then address, comune,
    ''' CAP, paese assegnante, nazione, province for Italy and payment method, then the optional
    ''' stabile organizzazione and rappresentante fiscale blocks.
    ''' </summary>
    Private Function CheckIsEmpty() As Boolean

        Try
            If _cmbTipologiaCliente.Text = "" Then Msg.Info("Selezionare una Tipologia Cliente.") : Clear(_cmbTipologiaCliente) : Return True

            ' The name rules depend on the background colour of the VAT and tax-code boxes, not on
            ' their text. If both are white, at least one of Denominazione, Cognome and Nome must
            ' be filled. If the VAT box is not white, Denominazione is required. If only the
            ' tax-code box is not white, the person branch below applies.
            If _txtIva.BackColor = Color.White And _txtCodFiscale.BackColor = Color.White Then
                'PF Fisica

                If _txtDenominazione.Text.Trim = "" And _txtCognome.Text.Trim = "" And _txtNome.Text.Trim = "" Then Msg.Info("Valorizzare ALMENO uno dei campi Denominazione, Cognome o Nome del Cliente.") : Clear(_txtDenominazione) : Return True


                ' Builds a missing Denominazione as Nome, a space, then Cognome. For example, Nome
                ' "A" and Cognome "B" give "A B", and an empty Nome with Cognome "B" gives "B"
                ' with no leading space. The space is left out only when the trimmed Nome is
                ' empty.
                If _txtDenominazione.Text.Trim = "" Then _txtDenominazione.Text = _txtNome.Text & IIf(_txtNome.Text.Trim = "", "", " ") & _txtCognome.Text

            Else

                If _txtIva.BackColor <> Color.White Then
                    'PG obbligatoria Denominazione
                    If _txtDenominazione.Text = "" Then Msg.Info("Valorizzare la Denominazione del Cliente. (Persona Giuridica)") : Clear(_txtDenominazione) : Return True

                Else

                    ' When the destination code is exactly 7 characters long, Cognome and Nome are
                    ' each required on their own. Any other length skips both checks.
                    If _NEWADD_txtCodDestinatario.Text.Length = 7 Then
                        If _txtCognome.Text = "" Then Msg.Info("Valorizzare il Cognome del Cliente. (Persona fisica)") : Clear(_txtCognome) : Return True
                        If _txtNome.Text = "" Then Msg.Info("Valorizzare il Nome del Cliente. (Persona fisica)") : Clear(_txtNome) : Return True
                    End If

                    ' Applies the same Nome-plus-Cognome composition as the white-box branch,
                    ' after the 7-character checks have had their chance to stop the save.
                    If _txtDenominazione.Text.Trim = "" Then _txtDenominazione.Text = _txtNome.Text & IIf(_txtNome.Text.Trim = "", "", " ") & _txtCognome.Text
                End If

            End If

            'Indirizzo
            If _txtVia.Text = "" Then Msg.Info("Valorizzare l'Indirizzo del Cliente.") : _txtVia.Focus() : Return True

            'Comune
            If _txt_comune.Text = "" Then Msg.Info("Selezionare il Comune del Cliente.") : _txt_comune.Focus() : Return True

            'CAP
            If _txt_cap.Text = "" Then Msg.Info("Valorizzare il CAP del Cliente.") : _txt_cap.Focus() : Return True

            'PAESE ASSEGNANTE
            If _NEWADD_cbePaeseAssegnante.A_CODICE = "" Then Msg.Info("Valorizzare il Paese Assegnante del Cliente.") : Return True

            'NAZIONE
            If _NEWADD_cbeNazione.A_CODICE = "" Then Msg.Info("Valorizzare la Nazione del Cliente.") : Return True

            'PROVINCIA ITALIA
            If _NEWADD_cbeNazione.A_CODICE = "IT" AndAlso _txt_prov.Text.Trim = "" Then Msg.Info("Valorizzare la Provincia del Cliente.") : _txt_prov.Focus() : Return True

            'MODALITA' PAGAMENTO
            If _cmbPagamenti.Text = "" Then Msg.Info("Valorizzare la modalità di pagamento.") : Return True

            ' The stabile organizzazione address is checked only while its checkbox is ticked. Its
            ' fields are ignored otherwise, even if they are filled.
            If _chkSTAORG.Checked Then

                'Via
                If _STAORG_txtVia.Text = "" Then Msg.Info("Valorizzare l'Indirizzo dello STABILE / ORGANIZZAZIONE.") : _STAORG_txtVia.Focus() : Return True

                'Comune
                If _STAORG_txt_comune.Text = "" Then Msg.Info("Selezionare il Comune dello STABILE / ORGANIZZAZIONE.") : _STAORG_txt_comune.Focus() : Return True

                'Nazione
                If _STAORG_cbeNazione.A_CODICE = "" Then Msg.Info("Valorizzare la Nazione dello STABILE / ORGANIZZAZIONE.") : Return True

                ' As for the customer's own address, the province is required only when the nation
                ' code is exactly "IT". Any other code, or a lowercase "it", lets an empty
                ' province through.
                If _STAORG_cbeNazione.A_CODICE = "IT" AndAlso _STAORG_txt_prov.Text.Trim = "" Then
                    Msg.Info("Valorizzare la Provincia dello STABILE / ORGANIZZAZIONE.") : _STAORG_txt_prov.Focus()
                    Return True
                End If

            End If

            ' The rappresentante fiscale needs only an Id Codice and a paese assegnante here. Its
            ' denominazione, cognome and nome are not checked.
            If _chkRAPFIS.Checked Then

                'Id Codice
                If _RAPFIS_txtIdCodice.Text = "" Then Msg.Info("Valorizzare l'Id Codice del RAPPRESENTANTE FISCALE.") : Clear(_RAPFIS_txtIdCodice) : Return True

                'Paese assegnante
                If _RAPFIS_cbePaeseAssegnante.A_CODICE = "" Then Msg.Info("Valorizzare la Paese Assegnante del RAPPRESENTANTE FISCALE.") : Return True

            End If

            ' Reached only when no earlier check returned True.
            CheckIsEmpty = False

        Catch Ex As Exception
            Msg.Err(GestioneErrori.TraceErr(Ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Function

    ''' <summary>
    ''' Scans only controls that sit directly inside a GroupBox placed on the form, one level deep.
    ''' The type is matched by its exact full name, so subclasses of TextBox or ComboBox and
    ''' controls in nested containers are not checked. Empty text is allowed.
    ''' </summary>
    Private Function CheckIsNotNumeric() As Boolean

        Try
            For Each C As Control In Me.Controls
                If C.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each c2 As Control In C.Controls
                        ' A non-empty, non-numeric text only stops the save for the four discount
                        ' and surcharge boxes named below. For example, "abc" in _txtSconto
                        ' returns True, while the same text in any other box in the group is
                        ' ignored.
                        If (c2.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or c2.GetType.ToString.Equals("System.Windows.Forms.ComboBox")) AndAlso Not IsNumeric(c2.Text) And c2.Text <> "" Then
                            'Controllo se la TXT box e' Percentuale
                            Select Case (c2.Name)
                                Case "_txtSconto"
                                    Msg.Info(Localizzazione._DG("00150529")) : Clear(c2) : Return True
                                Case "_txtMaggiorazione"
                                    Msg.Info(Localizzazione._DG("00150531")) : Clear(c2) : Return True
                                Case "_txtAliqSconto"
                                    Msg.Info(Localizzazione._DG("00150533")) : Clear(c2) : Return True
                                Case "_txtAliqMaggiorazione"
                                    Msg.Info(Localizzazione._DG("00150535")) : Clear(c2) : Return True
                            End Select
                        End If
                    Next
                End If
            Next

            CheckIsNotNumeric = False

        Catch Ex As Exception
            Msg.Err(GestioneErrori.TraceErr(Ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Function

    ''' <summary>
    ''' Nothing or an empty string gives 0, because VB string comparison treats Nothing as "". Any
    ''' other text goes to CInt, which throws for text it cannot convert, and this method does not
    ''' catch that.
    ''' </summary>
    Private Function StrToInt(ByVal Stringa As String) As Integer
        StrToInt = 0 : If Stringa = "" Then Exit Function

        Return CInt(Stringa)

    End Function

    ''' <summary>
    ''' Copies the fields read from a QR code into the form. Only the two nationality arguments may
    ''' be Nothing, and each then defaults to "IT". Every other argument is trimmed directly, so a
    ''' Nothing among them throws and jumps to the Catch, leaving the fields already written in
    ''' place.
    ''' </summary>
    Sub ValorizzaDaQRCode(ByVal QR_Nazionalita As String, ByVal QR_CodiceFiscale As String,
                          ByVal QR_PartitaIva As String, ByVal QR_Denominazione As String, ByVal QR_Provincia As String,
                          ByVal QR_CAP As String, ByVal QR_Comune As String, ByVal QR_Indirizzo As String,
                          ByVal QR_SDI As String, ByVal QR_NazionalitaDomFisc As String)

        Try

            'NAZIONALITA'
            If IsNothing(QR_Nazionalita) Then
                ' A missing nationality means Italy, so the paese assegnante check in CheckIsEmpty
                ' passes.
                _NEWADD_cbePaeseAssegnante.A_CODICE = "IT"
            Else
                _NEWADD_cbePaeseAssegnante.A_CODICE = QR_Nazionalita.Trim
            End If

            'CODICE FISCALE
            WriteTextValue(_txtCodFiscale, QR_CodiceFiscale.Trim)

            'PARTITA IVA
            WriteTextValue(_txtIva, QR_PartitaIva.Trim)

            'DENOMINAZIONE
            WriteTextValue(_txtDenominazione, QR_Denominazione.Trim)

            'PROVINCIA
            _txt_prov.Text = QR_Provincia.Trim


            'CAP
            _txt_cap.Text = QR_CAP.Trim

            'COMUNE
            _txt_comune.Text = QR_Comune.Trim

            'Indirizzo
            WriteTextValue(_txtVia, QR_Indirizzo.Trim)

            ' Codice destinatario (fe)
            _NEWADD_txtCodDestinatario.Text = QR_SDI.Trim

            'NAZIONE
            If IsNothing(QR_NazionalitaDomFisc) Then
                ' The nation of the fiscal domicile defaults to "IT" in the same way, which also
                ' makes the province required at save time.
                _NEWADD_cbeNazione.A_CODICE = "IT"
            Else
                _NEWADD_cbeNazione.A_CODICE = QR_NazionalitaDomFisc.Trim
            End If

        Catch Ex As Exception

            Msg.Err(GestioneErrori.TraceErr(Ex, _VG_errRoot, , , _VG_errMode))

        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Loads a customer into the form. The structure is kept in _artCliente and its code in
    ''' _codCliente, and then every control is overwritten. The setter reads many members of value
    ''' without a null check, so a Nothing customer or a Nothing denominazione throws and goes to
    ''' the Catch, leaving the form partly filled.
    ''' </summary>
    Public WriteOnly Property Cliente As _Strutture.Cliente
        Set(ByVal value As _Strutture.Cliente)

            Try
                _artCliente = value
                _codCliente = value.codice

                WriteTextValue(_txtCodCliente, value.codice)
                WriteTextValue(_txtDenominazione, value.denominazione.Trim)
                WriteTextValue(_txtCognome, value.cognome)
                WriteTextValue(_txtNome, value.nome)
                WriteTextValue(_txtVia, value.via)

                _txt_cap.Text = Trim(value.cap)
                _codComune = Trim(value.codiceComune)
                _txt_comune.Text = Trim(value.nomecomune)
                _txt_prov.Text = Trim(value.prov)

                WriteTextValue(_txtTelefono, value.telefono)

                With _cmbPagamenti
                    ' A ComboBox ignores a SelectedItem that is not in its Items, so an unknown
                    ' payment type is added first to make the selection stick. A Nothing payment
                    ' type clears the selection instead.
                    If Not IsNothing(value.TipologiaPagamento) Then
                        If Not .Items.Contains(value.TipologiaPagamento) Then .Items.Add(value.TipologiaPagamento)
                        .SelectedItem = value.TipologiaPagamento
                    Else
                        .SelectedItem = ""
                    End If
                End With

                WriteTextValue(_txtFax, value.fax)
                WriteTextValue(_txtCellulare, value.cellulare)
                WriteTextValue(_txtMail, value.mail)
                WriteTextValue(_txtCodFiscale, value.codfisc)
                WriteTextValue(_txtIva, value.piva)
                WriteTextValue(_txtNomeBreve, value.nomebreve)
                WriteTextValue(_txtIBan, value.IBAN)
                WriteTextValue(_txtBanca, value.IBANDESC)
                WriteTextValue(_txtWeb, value.web)
                WriteTextValue(_txtSconto, value.Sconto)
                WriteTextValue(_txtMaggiorazione, value.Maggiorazione)
                WriteTextValue(_txtAliqSconto, value.AliqSconto)
                WriteTextValue(_txtAliqMaggiorazione, value.AliqMaggiorazione)

                With _cmbTipologiaCliente
                    If Not IsNothing(value.tipologiacliente) Then
                        ' The customer type is handled with the same add-then-select step as the
                        ' payment combo, so types stored on the customer but absent from the list
                        ' still show.
                        If Not .Items.Contains(value.tipologiacliente) Then .Items.Add(value.tipologiacliente)
                        .SelectedItem = value.tipologiacliente
                    Else
                        .SelectedItem = ""
                    End If
                End With

                _chkInRiordino.Checked = CBool(value.inordine)
                _chkNonInAutomatico.Checked = CBool(value.nonInAutomatico)

                WriteTextValue(_txtNoteSensibili, value.note)

                ' The birth date is written before calcolaEta runs, so the age box reflects the
                ' loaded customer.
                _dtpDataDiNascita.Value = value.dataDiNascita
                AddHandler _dtpDataDiNascita.ValueChanged, AddressOf _dtpDataDiNascita_ValueChanged
                _txt_eta.Text = calcolaEta()

                ' Exactly one of the two gender radio buttons is ticked: M when sessoM is True, F
                ' otherwise.
                If value.sessoM Then
                    _rb_M.Checked = value.sessoM
                Else
                    _rb_F.Checked = Not value.sessoM
                End If

                _cmb_professione.Text = value.professione

                ' Uses the code just written into _txtCodCliente, so it must stay after that
                ' assignment.
                AggiornaCronologiaTrattamenti(_txtCodCliente.Text)

                _bnInserisce.Text = Localizzazione._DG("00150501")
                _bnAnnulla.Text = Localizzazione._DG("00150502")

                'Fidelity
                _matriceZFidelity = Nothing
                ' The fidelity state is reset before loading, so cards of a previously shown
                ' customer do not remain in _matriceZFidelity. The list display is refreshed only
                ' after recuperoFidelityAssociate has filled the array.
                _codFidelity = ""
                _matriceFidelityToRemove = Nothing
                clearFidelityField()
                recuperoFidelityAssociate(value.codice)
                aggiornaVisualizzazioneListaCards()
                selectCategorieEscluseForFidelity()
                _dgv_categorieEscluse.Enabled = True
                _cmb_categorie.Text = ""
                _cmb_categorie.Enabled = True

                'Promozioni
                recuperoPromozioniAssociate(value.codice, _IDPromozione, _DESCPromozione)
                ' The description comes back through ByRef and is empty when the customer has no
                ' active promotion or the lookup failed.
                _lblPromozione.Text = _DESCPromozione

                With Me
                    ._chkSoggettoNonObbligato.Checked = value.ADE_SoggettoNonObbligatoFE

                    ' Each missing country code on the customer falls back to "IT", the same
                    ' default used for QR-code input.
                    If IsNothing(value.ADE_PaeseAssegnante) Then
                        ._NEWADD_cbePaeseAssegnante.A_CODICE = "IT"
                    Else
                        ._NEWADD_cbePaeseAssegnante.A_CODICE = value.ADE_PaeseAssegnante.Trim
                    End If

                    ._NEWADD_txtN.Text = value.ADE_NumeroCivico

                    If IsNothing(value.ADE_Nazione) Then
                        ._NEWADD_cbeNazione.A_CODICE = "IT"
                    Else
                        ._NEWADD_cbeNazione.A_CODICE = value.ADE_Nazione.Trim
                    End If

                    ._NEWADD_txtCodDestinatario.Text = value.ADE_CodiceDestinatario

                    ' The stored payment condition and mode codes are converted to text, parsed as
                    ' enum names or numeric values, and shown through the enum's description
                    ' attribute. A code that Enum.Parse does not recognise throws, and the Catch
                    ' then skips every assignment after this point, including the stabile
                    ' organizzazione and rappresentante fiscale fields and the billing-cost combo.
                    ._NEWADD_cmbCondizione.SelectedItem = GetEnumDescriptionAttribute(CType([Enum].Parse(GetType(CondizioniPagamentoType), CStr(value.ADE_CodeCondizionePagamento)), CondizioniPagamentoType))
                    ._NEWADD_cmbModalita.SelectedItem = GetEnumDescriptionAttribute(CType([Enum].Parse(GetType(ModalitaPagamentoType), CStr(value.ADE_CodeModalitaPagamento)), ModalitaPagamentoType))

                    'Stabile organizzazione
                    ._chkSTAORG.Checked = value.ADE_SpecificaStabileOrganizzazione
                    ._STAORG_txtVia.Text = value.ADE_STAORG_Via
                    ._STAORG_txtN.Text = value.ADE_STAORG_NumeroCivico
                    ._STAORG_txt_comune.Text = value.ADE_STAORG_NomeComune
                    ._STAORG_txt_cap.Text = value.ADE_STAORG_CAP
                    ._STAORG_txt_prov.Text = value.ADE_STAORG_Provincia

                    If IsNothing(value.ADE_STAORG_Nazione) Then
                        ._STAORG_cbeNazione.A_CODICE = "IT"
                    Else
                        ._STAORG_cbeNazione.A_CODICE = value.ADE_STAORG_Nazione.Trim
                    End If

                    'Rappresentante fiscale
                    ._chkRAPFIS.Checked = value.ADE_SpecificaRappresentanteFiscale
                    ._RAPFIS_txtDenominazione.Text = value.ADE_RAPFIS_Denominazione
                    ._RAPFIS_txtCognome.Text = value.ADE_RAPFIS_Cognome
                    ._RAPFIS_txtNome.Text = value.ADE_RAPFIS_Nome
                    ._RAPFIS_txtIdCodice.Text = value.ADE_RAPFIS_IdCodice

                    If IsNothing(value.ADE_RAPFIS_Nazione) Then
                        ._RAPFIS_cbePaeseAssegnante.A_CODICE = "IT"
                    Else
                        ._RAPFIS_cbePaeseAssegnante.A_CODICE = value.ADE_RAPFIS_Nazione.Trim
                    End If

                    ._chkAssociazione.Checked = value.ADE_ASSOCIAZIONE
                End With

                ' Runs last, after all customer fields have been written.
                GestioneComboCostoFatturazione(returnCostoFatturazione())

            Catch Ex As Exception
                Msg.Err(GestioneErrori.TraceErr(Ex, _VG_errRoot, , , _VG_errMode))
            End Try

        End Set
    End Property

    ''' <summary>
    ''' Runs the stored procedure SP_SELECT_FIDELITY_BYCLIENTE for the customer code and appends one
    ''' Fidelity per row whose CODICE is not empty. Each numeric, boolean and date column goes
    ''' through CStr and then Parse, so a NULL in any of them, or in PSW, throws. The Catch then
    ''' stops the loop, and the cards read before that row stay in the array.
    ''' </summary>
    Private Sub recuperoFidelityAssociate(ByVal codiceCliente As String)

        Dim Conn As SqlConnection = Nothing
        Dim Cmd As SqlCommand
        Dim Dr As SqlDataReader
        Dim fid As _Strutture.Fidelity

        Try
            ' Conn is always Nothing here, so a new connection is created on every call.
            If IsNothing(Conn) Then Conn = New SqlConnection
            Conn.ConnectionString = GestioneDB.CNS(0)
            Conn.Open()

            Cmd = Conn.CreateCommand
            With Cmd
                .CommandText = "SP_SELECT_FIDELITY_BYCLIENTE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
                .Parameters.Add(New SqlParameter("@code", codiceCliente))
            End With

            Dr = Cmd.ExecuteReader
            While Dr.Read
                ' Rows without a card code are skipped and add no empty slot to the array.
                If Dr("CODICE").ToString <> "" Then
                    fid = New _Strutture.Fidelity
                    fid.codice = Dr("CODICE").ToString
                    ' Decimal.Parse and DateTime.Parse use the current culture, so the text the
                    ' database value converts to must match the machine's number and date format.
                    fid.euro = Decimal.Parse(CStr(Dr("EURO")))
                    fid.punti = Decimal.Parse(CStr(Dr("PUNTI")))
                    fid.valoreCorrente = Decimal.Parse(CStr(Dr("VALORECORRENTE")))
                    fid.fidoMassimo = Decimal.Parse(CStr(Dr("FIDOMASSIMO")))
                    fid.validitaPeriodica = Boolean.Parse(CStr(Dr("VALIDITAPERIODICA")))
                    fid.inizioValidita = DateTime.Parse(CStr(Dr("INIZIOVALIDITA")))
                    fid.fineValidita = DateTime.Parse(CStr(Dr("FINEVALIDITA")))
                    fid.idTipologia = Integer.Parse(CStr(Dr("IDTIPOLOGIA")))
                    fid.idUnita = Integer.Parse(CStr(Dr("IDUNITA")))
                    fid.immagine = Dr("IMMAGINE").ToString
                    fid.bonus = Decimal.Parse(CStr(Dr("BONUS")))
                    fid.sogliaBonus = Decimal.Parse(CStr(Dr("SOGLIABONUS")))
                    fid.ripetitivo = Boolean.Parse(CStr(Dr("RIPETITIVO")))
                    fid.stampaTagliando = Boolean.Parse(CStr(Dr("STAMPATAGLIANDO")))
                    fid.barcode = Dr("BARCODE").ToString
                    fid.barcode2D = Dr("BARCODE2D").ToString
                    fid.improntaBiometrica = Dr("IMPRONTABIOMETRICA").ToString
                    fid.ShopRelaxPassword = CStr(Dr("PSW"))

                    ' Grows the array by one slot only once the card is fully read, so UBound
                    ' below points at the new empty slot that fid fills.
                    aggiungiElementoMatriceFidelity(_matriceZFidelity)

                    _matriceZFidelity(UBound(_matriceZFidelity)) = fid
                End If
            End While
            ' This is reached only when no row throws. On error, the connection is still released
            ' by the Finally below.
            Dr.Close()

        Catch Ex As Exception
            Msg.Err(GestioneErrori.TraceErr(Ex, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(Conn)
        End Try

    End Sub

    ''' <summary>
    ''' Reads the customer's promotion ID and name with two separate scalar queries that use the
    ''' same join, and keeps only undeleted promotions (ELIMINATO = 0). ExecuteScalar returns the
    ''' first column of the first row, or Nothing when no row matches, so both outputs stay empty
    ''' for a customer without a promotion.
    ''' </summary>
    Private Sub recuperoPromozioniAssociate(ByVal codiceCliente As String, ByRef codicePromozione As String, ByRef denominazionePromozione As String)

        ' The outputs are cleared first, so an early return or an exception never leaves the
        ' caller's previous values in place.
        codicePromozione = ""
        denominazionePromozione = ""

        Dim Conn As New SqlConnection
        Dim SQLid As String
        Dim SQLdesc As String
        Dim risId As Object
        Dim risDesc As Object

        Try
            ' A blank code returns before any connection is opened, and the Finally still runs
            ' KillConn on the unopened connection. A Nothing code throws on Trim and ends in the
            ' Catch.
            If codiceCliente.Trim = "" Then Return

            Conn.ConnectionString = GestioneDB.CNS(0)
            Conn.Open()

            SQLid = "SELECT PROMOZIONI.ID FROM PROMOZIONI,PROMOZIONI_CLIENTI WHERE PROMOZIONI_CLIENTI.IDCLIENTE = @code AND PROMOZIONI.ID = PROMOZIONI_CLIENTI.IDPROMOZIONE AND PROMOZIONI.ELIMINATO = 0;"
            risId = Nothing
            Using Cmd As SqlCommand = Conn.CreateCommand
                Cmd.CommandText = SQLid
                Cmd.Parameters.Add(New SqlParameter("@code", codiceCliente))
                risId = Cmd.ExecuteScalar
            End Using
            ' A NULL ID comes back as DBNull rather than Nothing, and its ToString gives an empty
            ' string.
            If Not IsNothing(risId) Then codicePromozione = risId.ToString.Trim

            SQLdesc = "SELECT PROMOZIONI.DENOMINAZIONE FROM PROMOZIONI,PROMOZIONI_CLIENTI WHERE PROMOZIONI_CLIENTI.IDCLIENTE = @code AND PROMOZIONI.ID = PROMOZIONI_CLIENTI.IDPROMOZIONE AND PROMOZIONI.ELIMINATO = 0;"
            risDesc = Nothing
            Using Cmd As SqlCommand = Conn.CreateCommand
                Cmd.CommandText = SQLdesc
                Cmd.Parameters.Add(New SqlParameter("@code", codiceCliente))
                risDesc = Cmd.ExecuteScalar
            End Using
            If Not IsNothing(risDesc) Then denominazionePromozione = risDesc.ToString.Trim

        Catch Ex As Exception
            Msg.Err(GestioneErrori.TraceErr(Ex, _VG_errRoot, , , _VG_errMode))
            ' After an error, both outputs are reset again, so the caller sees no promotion rather
            ' than a half-read one.
            codicePromozione = ""
            denominazionePromozione = ""
        Finally
            GestioneDB.KillConn(Conn)
        End Try

    End Sub


End Class
