' Saves the article being edited on the form by filling a caller-supplied SqlCommand with form
' values and running SP_INSERT_ARTICOLI or SP_UPDATE_ARTICOLI inside the caller's transaction.
' Both save paths first resolve the supplier, brand, category and group codes in that same
' transaction. They reject supplier article codes and barcodes that another article already uses
' through GetIsAlreadyPresent, rolling back and reporting failure through the ByRef errCode. When
' the stored procedure reports affected rows, package links, reorder parameters, optional feature
' records, lot data and media are written on the same transaction, and only then is it committed.
' Insert takes the new article code from an output parameter and can generate a missing supplier
' article code through CalcolaCodArtFornitore, while update works on the code held in
' _artArticolo.
Partial Public Class A030_ArticoliAnagrafica
    Inherits System.Windows.Forms.Form

#Region " Eventi "
#End Region

#Region "Variabili generali del programma"
    '-----------------------------------------------------------------------------------------------

    ' ENTITY

#End Region

    '========================================================================================================================================
    '===================================== FUNZIONI PER GESTIONE CARICAMENTO/SALVATAGGIO ARTICOLI ===========================================
    '========================================================================================================================================
    Private Sub InsertArticolo(ByVal pCmd As SqlClient.SqlCommand, _
                               ByVal trans As SqlClient.SqlTransaction, _
                               ByRef errCode As Integer)
        Dim Out_Code As SqlClient.SqlParameter

        ' Any exception in this block ends in the Catch below, which shows a traced error and sets
        ' errCode to -1. This includes a Double.Parse failure on form text and the rethrow from
        ' the reorder save.
        Try
            ' Recupero il codice del fornitore 
            _codFornitore = GetCodFornitore(_conn, Me._txtFornitore.Text, trans)

            With pCmd
                ' SqlClient refuses to run a command on a connection with a pending local
                ' transaction unless the command carries that transaction, so every lookup below
                ' also receives trans.
                .Transaction = trans

                .CommandText = "SP_INSERT_ARTICOLI"
                ' A stored procedure binds its parameters by name, so the order of the
                ' AddParameter calls does not change the binding; only values computed earlier,
                ' such as a generated supplier article code, depend on the order.
                .CommandType = CommandType.StoredProcedure

                AddParameter(pCmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                AddParameter(pCmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                ' The progressive id is read through the same connection and transaction before
                ' the insert runs, so it comes from the same unit of work as the new row.
                AddParameter(pCmd, "@progid", ParameterDirection.Input, GetProgIdForCode(_conn, trans), SqlDbType.Int, 0)
                AddParameter(pCmd, "@inpromozione", ParameterDirection.Input, Me._chkInPromozione.Checked, SqlDbType.Bit, 1)
                AddParameter(pCmd, "@inconfezione", ParameterDirection.Input, getIsInConfezione(), SqlDbType.Bit, 1)
                AddParameter(pCmd, "@utente", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                ' @codazienda is sent as an empty string on both insert and update.
                AddParameter(pCmd, "@codazienda", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                AddParameter(pCmd, "@dataultimoaggiornamento", ParameterDirection.Input, Date.Now, SqlDbType.DateTime, 0)
                AddParameter(pCmd, "@denominazione", ParameterDirection.Input, Me._txtDenominazione.Text, SqlDbType.NVarChar, 0)
                AddParameter(pCmd, "@destouch", ParameterDirection.Input, Me._txtDesTouchScreen.Text, SqlDbType.NVarChar, 0)

                ' The brand text is resolved to its code inside the transaction, as the category
                ' and group are further down.
                AddParameter(pCmd, "@codmarca", ParameterDirection.Input, GetCodMarca(_conn, Me._txtMarca.Text, trans), SqlDbType.NChar, 16)

                AddParameter(pCmd, "@codfornitore", ParameterDirection.Input, _codFornitore, SqlDbType.NChar, 16)

                ' Controllo se è già presente un articolo con il medesimo codice fornitore
                If GetIsAlreadyPresent(_conn, trans, "", Me._txtCodFornitore.Text, _codFornitore, _Enumerazioni.ModalityIsPresent.CodArtFornitore, errCode) = True Then

                    ' Reached when the supplier article code is already in use. The empty article
                    ' code passed to the search leaves no article excluded from it, whereas update
                    ' passes its own code so that it does not match itself.
                    If Not IsNothing(trans) Then trans.Rollback()

                    ' The caller reads -1 as a failed save; the message is shown before control
                    ' returns.
                    errCode = -1

                    Msg.Err(Localizzazione._DG("88880574"), True, 0)

                    Exit Sub
                Else
                    ' Controllo se il codice è stato inserito
                    If errCode = 0 Then
                        ' Reached only when the duplicate check ran without error. A blank
                        ' supplier article code is replaced by one generated in the same
                        ' transaction and written back to the text box, so the ATG event call
                        ' after the insert sends the generated value. The duplicate check above
                        ' ran on the blank text, before generation.
                        If Me._txtCodFornitore.Text = "" Then
                            Me._txtCodFornitore.Text = CalcolaCodArtFornitore(_conn, trans)
                        End If
                        AddParameter(pCmd, "@codartfornitore", ParameterDirection.Input, Me._txtCodFornitore.Text, SqlDbType.NVarChar, 0)
                    Else
                        ' When the lookup itself failed, errCode keeps the nonzero value
                        ' GetIsAlreadyPresent left in it instead of -1.
                        If Not IsNothing(trans) Then trans.Rollback()

                        Msg.Err(Localizzazione._DG("88880505"), True, 0)

                        Exit Sub
                    End If
                End If

                AddParameter(pCmd, "@image", ParameterDirection.Input, Me._txtImmagine.Text, SqlDbType.NVarChar, 0)
                ' SetFormatoImmagine sets _iFormato from the image path before it is read. With no
                ' image the format sent is 0.
                If Not Me._txtImmagine.Text.Equals("") Then
                    SetFormatoImmagine(Me._txtImmagine.Text)
                    AddParameter(pCmd, "@formato", ParameterDirection.Input, _iFormato, SqlDbType.Int, 0)
                Else
                    AddParameter(pCmd, "@formato", ParameterDirection.Input, 0, SqlDbType.Int, 0)
                End If

                ' @dazio and @permanenza are constant zeros: parsing "0" gives 0.0 and 0.
                AddParameter(pCmd, "@dazio", ParameterDirection.Input, Double.Parse("0"), SqlDbType.Float, 0)
                AddParameter(pCmd, "@permanenza", ParameterDirection.Input, Integer.Parse("0"), SqlDbType.Int, 0)
                ' For composite articles the weight is fixed at 1 and the three units at "pezzi",
                ' whatever the form fields say.
                If Me._chkArticoloComposto.Checked Then 'ALCUNI CAMPI POSSONO ESSERE SETTATI AUTOMATICAMENTE
                    AddParameter(pCmd, "@peso", ParameterDirection.Input, 1, SqlDbType.Float, 0)
                Else
                    ' If the text returned by SPCV cannot be parsed, Double.Parse throws before
                    ' ExecuteNonQuery, so this command writes no article row.
                    AddParameter(pCmd, "@peso", ParameterDirection.Input, Double.Parse(SPCV(Me._txtPeso.Text)), SqlDbType.Float, 0)
                End If
                AddParameter(pCmd, "@annotazioni", ParameterDirection.Input, Me._txtNotes.Text, SqlDbType.NVarChar, 0)

                ' Usati in fase di Aggiornamento
                AddParameter(pCmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 1)

                If Me._chkArticoloComposto.Checked Then 'ALCUNI CAMPI POSSONO ESSERE SETTATI AUTOMATICAMENTE
                    ' "pezzi" has exactly five characters, which matches the size 5 given to the
                    ' unit parameters.
                    AddParameter(pCmd, "@modeacquisto", ParameterDirection.Input, "pezzi", SqlDbType.NVarChar, 5)
                    AddParameter(pCmd, "@modevendita", ParameterDirection.Input, "pezzi", SqlDbType.NVarChar, 5)
                    AddParameter(pCmd, "@udmriordino", ParameterDirection.Input, "pezzi", SqlDbType.NVarChar, 5)
                Else
                    AddParameter(pCmd, "@modeacquisto", ParameterDirection.Input, Me._cmbUdmAcquisto.Text, SqlDbType.NVarChar, 5)
                    AddParameter(pCmd, "@modevendita", ParameterDirection.Input, Me._cmbUdmVendita.Text, SqlDbType.NVarChar, 5)
                    AddParameter(pCmd, "@udmriordino", ParameterDirection.Input, Me._cmbUdmRiordino.Text, SqlDbType.NVarChar, 5)
                End If

                ' The category and group texts are resolved to their codes within the transaction.
                AddParameter(pCmd, "@codcategoria", ParameterDirection.Input, GetCodCategoria(_conn, Me._txtCategoria.Text, trans), SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codgruppo", ParameterDirection.Input, GetCodGruppo(_conn, Me._txtGruppo.Text, trans), SqlDbType.NChar, 16)

                ' These prices are parsed the same way as the weight and raise the same exception
                ' on unreadable text.
                AddParameter(pCmd, "@prezzoacquisto", ParameterDirection.Input, Double.Parse(SPCV(Me._txtPrezzoAcquisto.Text)), SqlDbType.Float, 0)
                AddParameter(pCmd, "@prezzovendita", ParameterDirection.Input, Double.Parse(SPCV(Me._txtPrezzoVendita.Text)), SqlDbType.Float, 0)

                ' Controllo se è già presente un articolo con il medesimo barcode 
                If GetIsAlreadyPresent(_conn, trans, "", Me._txtCodiceABarre.Text, "", _Enumerazioni.ModalityIsPresent.Barcode, errCode) = True Then

                    ' The barcode is checked only after the supplier article code has passed, with
                    ' an empty article code, so no existing article is excluded.
                    If Not IsNothing(trans) Then trans.Rollback()
                    'Chiudo il lavoro e mostro messaggio 

                    errCode = -1

                    Msg.Err(Localizzazione._DG("88880573"), True, 0)

                    Exit Sub
                Else
                    ' Controllo se il codice è stato inserito
                    If errCode = 0 Then
                        ' Reached when no duplicate was found and the lookup succeeded; the
                        ' barcode text is sent unchanged, even when it is empty.
                        AddParameter(pCmd, "@barcode", ParameterDirection.Input, Me._txtCodiceABarre.Text, SqlDbType.NVarChar, 0)
                    Else
                        If Not IsNothing(trans) Then trans.Rollback()

                        Msg.Err(Localizzazione._DG("88880505"), True, 0)

                        Exit Sub
                    End If
                End If

                If Me._chkArticoloComposto.Checked Then 'ALCUNI CAMPI POSSONO ESSERE SETTATI AUTOMATICAMENTE
                    AddParameter(pCmd, "@qtaSingoli", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                Else
                    ' Non-composite articles send _qtaArtSingolo, the same value later passed to
                    ' the package-link insert; composite articles send 0.
                    AddParameter(pCmd, "@qtaSingoli", ParameterDirection.Input, _qtaArtSingolo, SqlDbType.Float, 0)
                End If

                'Inserisco l'attributo vendita libera
                AddParameter(pCmd, "@venditaLibera", ParameterDirection.Input, Me._chkVenditaLibera.Checked, SqlDbType.Bit, 1)

                '08/06/11 - Inserisco il valore di scarto configuazioni 
                AddParameter(pCmd, "@livelloGiacenza", ParameterDirection.Input, _scartaConfezioni.LivelloGiacenza, SqlDbType.Float, 0)
                ' Both values come from the _scartaConfezioni object and are sent as floats.
                AddParameter(pCmd, "@nConfDaScartare", ParameterDirection.Input, _scartaConfezioni.nConf, SqlDbType.Float, 0)

                ' The value is read only after ExecuteNonQuery. The code it holds is used for
                ' package links, reorder parameters, CALLANIA, ATG events and the event below.
                Out_Code = AddParameter(pCmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                AddParameter(pCmd, "@articolocomposto", ParameterDirection.Input, Me._chkArticoloComposto.Checked, SqlDbType.Bit, 0)
                ' The settable-stock flag is honoured only for composite articles; for others it
                ' is forced to False. Update sends the checkbox value in both cases.
                If Me._chkArticoloComposto.Checked Then 'ALCUNI CAMPI POSSONO ESSERE SETTATI AUTOMATICAMENTE
                    AddParameter(pCmd, "@giacenzaimpostabilecomposto", ParameterDirection.Input, Me._chkGiacenzaImpostabileComposto.Checked, SqlDbType.Bit, 0)
                Else
                    AddParameter(pCmd, "@giacenzaimpostabilecomposto", ParameterDirection.Input, False, SqlDbType.Bit, 0)
                End If
                AddParameter(pCmd, "@visualizzasustatistica", ParameterDirection.Input, Me._chkVisualizzazaSuStatistica.Checked, SqlDbType.Bit, 0)

                ' ExecuteNonQuery returns the affected row count. Zero or less goes to the Else
                ' branch, where nothing dependent is written.
                If .ExecuteNonQuery > 0 Then

                    ' On insert, package links, reorder parameters and the CALLANIA record are
                    ' written only for non-composite articles. On update they are written whatever
                    ' the composite flag says.
                    If Me._chkArticoloComposto.Checked = False Then 'ALCUNI CAMPI SON OSETTATI A FALSE AUTOMATICAMENTE
                        ' The package link is keyed on the new code from Out_Code.
                        ' _VG_ATG_GESTIONE picks which of the two insert routines writes it.
                        If getIsInConfezione() = True Then 'e bisogna inserire il legame in'confezioniTemporanee'
                            If _VG_ATG_GESTIONE = True Then  ' Metodo per ATG
                                InsertConfezioniTemporaneeATG(Out_Code.Value, _qtaArtSingolo, trans)
                            Else
                                InsertConfezioniTemporanee(Out_Code.Value, _qtaArtSingolo, trans)
                            End If
                        End If
                        'INSERISCO IN CODICE DELL'ARTICOLO NEI PARAMETRI DI RIORDINO 
                        _entParRiordino._codice = Out_Code.Value
                        Try
                            ' The reorder entity is given the new article code just before it is
                            ' saved. A failure is rethrown and reaches the outer Catch.
                            Me._entParRiordino.InserisciEntitaNelDB()
                        Catch ex As Exception
                            Throw ex
                        End Try

                        ' The CALLANIA record is written with the new code and the current name.
                        If _parCALLANIA.ISCALLANIA = True Then _parCALLANIA_INSERT_UPDATE(Me._conn, trans, Out_Code.Value, Me._txtDenominazione.Text)

                    End If

                    ' IncrementaContatoreArticoli receives the same command object, which still
                    ' carries trans.
                    IncrementaContatoreArticoli(pCmd)

                    ' _codArticolo is set here because the ATG event, the lot step, the media step
                    ' and the composite event all come after it.
                    _codArticolo = Out_Code.Value

                    ' Solamente nel caso in cui si gestisce l'ingresso merci 
                    If _VG_ATG_GESTIONE = True Then
                        ' Mode 1 is passed here and 2 on update. The supplier article code may be
                        ' the one generated above. A False result rolls back everything, including
                        ' the new article row.
                        If InsertATGEvents(Me._txtCodFornitore.Text, 1, _codArticolo, Me._txtCodiceABarre.Text, False) = False Then
                            If IsNothing(trans) = False Then trans.Rollback()
                            errCode = -1
                            Exit Sub
                        End If
                    End If

                    If Libreria_Impostazioni._VG_LOTTI_SCADENZE_Attiva = True Then
                        ' Lot and expiry data are written only while the global setting is active.
                        ' A failure undoes the whole insert in the same way as a failed ATG event.
                        If Me.InsertLottoScadenza(trans) = False Then
                            If IsNothing(trans) = False Then trans.Rollback()
                            errCode = -1
                            Exit Sub
                        End If
                    End If
                    ' Gestione ALTRO 
                    If _VG_ARTICOLI_ALTRO_Attiva Then
                        ' Media handling runs inside the transaction, so it happens before the
                        ' commit.
                        gestioneMedia(False, _conn, trans)
                    End If

                    ' The commit comes only after every dependent write has succeeded. The steps
                    ' after it run outside the transaction, so none of them can undo the saved
                    ' article.
                    trans.Commit()

                    If _VG_MULTIAZ_GEN_DATI = True Then
                        generaFornitoreMultiazienda()
                    End If
                    ' The event is raised after the commit, so a handler receives the code of an
                    ' article that is already stored.
                    If Me._chkArticoloComposto.Checked Then

                        ' Invio l'evento per aprire la gestione degli articoli compositi 

                        RaiseEvent AperturaFormArticoliComposti(_codArticolo)

                    End If

                Else
                    ' When no row is affected, the transaction is rolled back and a message is
                    ' shown. None of the following steps or the commit run.
                    If IsNothing(trans) = False Then trans.Rollback()
                    ' No row was inserted: after the rollback, -1 and a message with " ARTICOLI"
                    ' appended report the failure.
                    errCode = -1
                    Msg.Err(Localizzazione._DG("88880503") & " ARTICOLI", True, 0)
                End If
            End With
        Catch ex As Exception
            ' TraceErr builds the message from the exception using the global error root and mode.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Returns the supplier article code produced by SP_CALCOLA_COD_ART_FORNITORE_BELNEZA through its
    ''' output parameter. On an exception the error is shown and the parameter value is still
    ''' returned.
    ''' </summary>
    Private Function CalcolaCodArtFornitore(ByVal pConn As SqlClient.SqlConnection, _
                                            ByVal trans As SqlClient.SqlTransaction) As String
        Dim cmd As SqlClient.SqlCommand
        Dim param As New SqlClient.SqlParameter

        cmd = pConn.CreateCommand
        Try
            cmd = _conn.CreateCommand
            With cmd
                ' The command joins the caller's transaction, so the generated code is computed in
                ' the same unit of work as the article insert.
                .Transaction = trans
                .CommandText = "SP_CALCOLA_COD_ART_FORNITORE_BELNEZA"
                .CommandType = CommandType.StoredProcedure

                ' The reference returned by AddParameter replaces the empty parameter created
                ' above, so the output value can be read after the procedure runs.
                param = AddParameter(cmd, "@codArticoloForn", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

        Return param.Value.ToString
    End Function

    ''' <summary>
    ''' Empty text becomes 0, and so does Nothing, because VB compares Nothing as equal to "". Other
    ''' text is converted with CType, so "12" gives 12, and text that is not numeric throws
    ''' InvalidCastException.
    ''' </summary>
    Private Function StrToInt(ByVal Stringa As String) As Integer
        If Stringa = "" Then Return 0
        Return CType(Stringa, Integer)
    End Function

    Private Sub UpdateArticolo(ByVal pCmd As SqlClient.SqlCommand, _
                               ByVal trans As SqlClient.SqlTransaction, _
                               ByRef errCode As Integer)
        ' Becomes True only when the purchase or sale price on the form differs from the loaded
        ' article. It later decides whether the user is asked about linked package prices.
        Dim prezziModificati As Boolean = False

        ' Recupero il codice del fornitore 
        _codFornitore = GetCodFornitore(_conn, Me._txtFornitore.Text, trans)
        ' GetCodFornitore runs before this Try, so an exception from it goes to the caller instead
        ' of being reported here.
        Try
            With pCmd
                .Transaction = trans
                .CommandText = "SP_UPDATE_ARTICOLI"
                .CommandType = CommandType.StoredProcedure

                AddParameter(pCmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                AddParameter(pCmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                ' The row to update is identified by the code of the loaded article; no
                ' progressive id is sent on update.
                AddParameter(pCmd, "@code", ParameterDirection.Input, _artArticolo.Codice, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@inpromozione", ParameterDirection.Input, Me._chkInPromozione.Checked, SqlDbType.Bit, 1)
                AddParameter(pCmd, "@inconfezione", ParameterDirection.Input, getIsInConfezione(), SqlDbType.Bit, 1)
                ' Unlike insert, the operator code is sent here as NVarChar with no fixed size.
                AddParameter(pCmd, "@utente", ParameterDirection.Input, Operatore._codice, SqlDbType.NVarChar, 0)
                AddParameter(pCmd, "@codazienda", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                AddParameter(pCmd, "@dataultimoaggiornamento", ParameterDirection.Input, Date.Now, SqlDbType.DateTime, 0)
                AddParameter(pCmd, "@denominazione", ParameterDirection.Input, Me._txtDenominazione.Text, SqlDbType.NVarChar, 0)
                AddParameter(pCmd, "@destouch", ParameterDirection.Input, Me._txtDesTouchScreen.Text, SqlDbType.NVarChar, 0)

                AddParameter(pCmd, "@codmarca", ParameterDirection.Input, GetCodMarca(_conn, Me._txtMarca.Text, trans), SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codfornitore", ParameterDirection.Input, _codFornitore, SqlDbType.NChar, 16)

                ' Controllo se è già presente un articolo con il medesimo codice fornitore
                If GetIsAlreadyPresent(_conn, trans, _artArticolo.Codice, Me._txtCodFornitore.Text, _codFornitore, _Enumerazioni.ModalityIsPresent.CodArtFornitore, errCode) = True Then

                    ' The search excludes _artArticolo.Codice, so the article's own supplier
                    ' article code is not counted as a duplicate.
                    If Not IsNothing(trans) Then trans.Rollback()

                    errCode = -1

                    Msg.Err(Localizzazione._DG("88880574"), True, 0)

                    Exit Sub
                Else
                    ' Controllo se il codice è stato inserito
                    If errCode = 0 Then
                        ' On update a blank supplier article code is sent as it is; no code is
                        ' generated.
                        AddParameter(pCmd, "@codartfornitore", ParameterDirection.Input, Me._txtCodFornitore.Text, SqlDbType.NVarChar, 0)
                    Else
                        If Not IsNothing(trans) Then trans.Rollback()

                        Msg.Err(Localizzazione._DG("88880505"), True, 0)

                        Exit Sub
                    End If
                End If

                AddParameter(pCmd, "@image", ParameterDirection.Input, Me._txtImmagine.Text, SqlDbType.NVarChar, 0)

                If Not Me._txtImmagine.Text.Equals("") Then
                    SetFormatoImmagine(Me._txtImmagine.Text)
                    AddParameter(pCmd, "@formato", ParameterDirection.Input, _iFormato, SqlDbType.Int, 0)
                Else
                    AddParameter(pCmd, "@formato", ParameterDirection.Input, 0, SqlDbType.Int, 0)
                End If
                AddParameter(pCmd, "@dazio", ParameterDirection.Input, Double.Parse("0"), SqlDbType.Float, 0)
                AddParameter(pCmd, "@permanenza", ParameterDirection.Input, Integer.Parse("0"), SqlDbType.Int, 0)
                ' Unlike insert, update always takes the weight and the three units from the form,
                ' even for a composite article, and sends no @qtaSingoli.
                AddParameter(pCmd, "@peso", ParameterDirection.Input, Double.Parse(SPCV(Me._txtPeso.Text)), SqlDbType.Float, 0)

                AddParameter(pCmd, "@annotazioni", ParameterDirection.Input, Me._txtNotes.Text, SqlDbType.NVarChar, 0)
                ' Usati in fase di Aggiornamento
                AddParameter(pCmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 1)

                AddParameter(pCmd, "@modeacquisto", ParameterDirection.Input, Me._cmbUdmAcquisto.Text, SqlDbType.NVarChar, 5)
                AddParameter(pCmd, "@modevendita", ParameterDirection.Input, Me._cmbUdmVendita.Text, SqlDbType.NVarChar, 5)
                AddParameter(pCmd, "@udmriordino", ParameterDirection.Input, Me._cmbUdmRiordino.Text, SqlDbType.NVarChar, 5)
                AddParameter(pCmd, "@codcategoria", ParameterDirection.Input, GetCodCategoria(_conn, Me._txtCategoria.Text, trans), SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codgruppo", ParameterDirection.Input, GetCodGruppo(_conn, Me._txtGruppo.Text, trans), SqlDbType.NChar, 16)

                ' Prezzi
                If _artArticolo.PrezzoAcquisto <> Double.Parse(SPCV(Me._txtPrezzoAcquisto.Text)) Or _
                   _artArticolo.PrezzoVendita <> Double.Parse(SPCV(Me._txtPrezzoVendita.Text)) Then prezziModificati = True

                ' The check above compares doubles exactly, and because it uses Or both prices are
                ' always parsed. For example, a stored sale price of 3.5 against a form value of
                ' 3.9 sets the flag even when the purchase price is unchanged.
                AddParameter(pCmd, "@prezzoacquisto", ParameterDirection.Input, Double.Parse(SPCV(Me._txtPrezzoAcquisto.Text)), SqlDbType.Float, 0)
                AddParameter(pCmd, "@prezzovendita", ParameterDirection.Input, Double.Parse(SPCV(Me._txtPrezzoVendita.Text)), SqlDbType.Float, 0)

                ' Controllo se è già presente un articolo con il medesimo barcode 
                If GetIsAlreadyPresent(_conn, trans, _artArticolo.Codice, Me._txtCodiceABarre.Text, "", _Enumerazioni.ModalityIsPresent.Barcode, errCode) = True Then

                    ' The barcode check excludes the edited article by its code, so the article
                    ' keeps its own barcode without a conflict.
                    If Not IsNothing(trans) Then trans.Rollback()

                    errCode = -1

                    Msg.Err(Localizzazione._DG("88880573"), True, 0)

                    Exit Sub
                Else
                    ' Controllo se il codice è stato inserito
                    If errCode = 0 Then
                        AddParameter(pCmd, "@barcode", ParameterDirection.Input, Me._txtCodiceABarre.Text, SqlDbType.NVarChar, 0)
                    Else
                        If Not IsNothing(trans) Then trans.Rollback()

                        Msg.Err(Localizzazione._DG("88880505"), True, 0)

                        Exit Sub
                    End If
                End If

                'Inserisco l'attributo vendita libera
                AddParameter(pCmd, "@venditaLibera", ParameterDirection.Input, Me._chkVenditaLibera.Checked, SqlDbType.Bit, 1)

                '08/06/11 - Inserisco il valore di scarto configuazioni
                AddParameter(pCmd, "@livelloGiacenza", ParameterDirection.Input, _scartaConfezioni.LivelloGiacenza, SqlDbType.Float, 0)
                AddParameter(pCmd, "@nConfDaScartare", ParameterDirection.Input, _scartaConfezioni.nConf, SqlDbType.Float, 0)

                AddParameter(pCmd, "@articolocomposto", ParameterDirection.Input, Me._chkArticoloComposto.Checked, SqlDbType.Bit, 0)
                ' The settable-stock flag is sent as checked, whatever the composite flag says.
                AddParameter(pCmd, "@giacenzaimpostabilecomposto", ParameterDirection.Input, Me._chkGiacenzaImpostabileComposto.Checked, SqlDbType.Bit, 0)
                AddParameter(pCmd, "@visualizzasustatistica", ParameterDirection.Input, Me._chkVisualizzazaSuStatistica.Checked, SqlDbType.Bit, 0)

                ' Indicatore dell'azienda per identificare il codice fornitore nella edizione MultiAzienda
                AddParameter(pCmd, "@isMultiAzienda", ParameterDirection.Input, IIf(_VG_MULTIAZ_GEN_DATI = True, True, False), SqlDbType.Bit, 0)

                ' A row count of zero or less means the update found no row to change and goes to
                ' the Else branch.
                If .ExecuteNonQuery > 0 Then

                    ' All dependent records on update are keyed on _artArticolo.Codice, because no
                    ' output code comes back from SP_UPDATE_ARTICOLI.
                    If getIsInConfezione() = True Then 'e bisogna inserire il legame in'confezioniTemporanee'
                        If _VG_ATG_GESTIONE = True Then  ' Metodo per ATG
                            InsertConfezioniTemporaneeATG(_artArticolo.Codice, _qtaArtSingolo, trans)
                        Else
                            InsertConfezioniTemporanee(_artArticolo.Codice, _qtaArtSingolo, trans)
                        End If
                    End If

                    'INSERISCO IN CODICE DELL'ARTICOLO NEI PARAMETRI DI RIORDINO 
                    Try
                        ' Unlike insert, _entParRiordino._codice is not assigned here, so the
                        ' entity is saved with whatever code it already holds.
                        Me._entParRiordino.InserisciEntitaNelDB()
                    Catch ex As Exception
                        Throw ex
                    End Try

                    If _parCALLANIA.ISCALLANIA = True Then _parCALLANIA_INSERT_UPDATE(Me._conn, trans, _artArticolo.Codice, Me._txtDenominazione.Text)

                    If prezziModificati = True Then
                        ' The question is asked while the transaction is still open. Only a yes
                        ' runs AggiornaPrezziConfezioniCollegate on trans; a no leaves the prices
                        ' of linked packages as they are.
                        If Msg.Question(Localizzazione._DG("00050540") & vbCrLf & Localizzazione._DG("00050541"), True, 0) = True Then

                            AggiornaPrezziConfezioniCollegate(_artArticolo.Codice, trans)

                        End If
                    End If

                    ' Solamente nel caso in cui si gestisce l'ingresso merci 
                    If _VG_ATG_GESTIONE = True Then
                        ' Mode 2 marks an update event. A False result rolls back the article
                        ' update together with everything written after it.
                        If InsertATGEvents(Me._txtCodFornitore.Text, 2, _artArticolo.Codice, Me._txtCodiceABarre.Text, False) = False Then
                            If IsNothing(trans) = False Then trans.Rollback()
                            errCode = -1
                            Exit Sub
                        End If
                    End If

                    If Libreria_Impostazioni._VG_LOTTI_SCADENZE_Attiva = True Then
                        ' As on insert, a failed lot write undoes the whole update.
                        If Me.InsertLottoScadenza(trans) = False Then
                            If IsNothing(trans) = False Then trans.Rollback()
                            errCode = -1
                            Exit Sub
                        End If
                    End If
                    ' Gestione ALTRO 
                    If _VG_ARTICOLI_ALTRO_Attiva Then
                        gestioneMedia(False, _conn, trans)
                    End If

                    ' switchAggiornaInserisci(False) and clearing _artArticolo.Codice follow the
                    ' commit, so they run only after an update has been stored.
                    trans.Commit()
                    switchAggiornaInserisci(False)
                    _artArticolo.Codice = ""
                Else
                    ' No row was updated: the transaction is rolled back and a message with "
                    ' ARTICOLI" appended is shown.
                    If IsNothing(trans) = False Then trans.Rollback()
                    errCode = -1
                    Msg.Err(Localizzazione._DG("88880504") & " ARTICOLI", True, 0)
                End If
            End With
        Catch ex As Exception
            ' Any exception from the steps above, including a rethrown reorder failure, is
            ' reported here and turns errCode into -1.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            errCode = -1
        End Try
    End Sub
    '========================================================================================================================================
    '========================================================================================================================================
    '========================================================================================================================================

End Class
