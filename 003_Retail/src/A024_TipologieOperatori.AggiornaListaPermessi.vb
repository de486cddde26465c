' Lets the user look up an operator type through a generalized search dialog, shows the chosen
' type's code, name and permissions, and deletes it from the database. A type is loaded only
' through the write-only property. The property stores the type in `_artTipologiaoperatore`,
' writes its code and name into the text boxes, relabels the insert and cancel buttons, and
' rebuilds the permission checklist from the type's flags. The delete handler reads the code back
' from that same stored field, so a type must be loaded before a delete can target anything. The
' handler then runs a stored procedure and puts the form back into insert mode. `_conn` is shared
' state. It is created on first use and reopened on each delete.
Partial Public Class A024_TipologieOperatori
    Inherits System.Windows.Forms.Form

#Region " Campi Maschera Ricerca "

#End Region

#Region " Variabili Utente "

    ' Tipologia di operatori in elaborazione.
    '

#End Region


    ''' <summary>
    ''' Opens the generalized search modally, passing this form, the TIPOLOGIEOPERATORI table name,
    ''' a value-to-return selector and general query mode. Nothing is read back from the dialog
    ''' here.
    ''' </summary>
    Private Sub btnRicercaTipologieOperatori_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click
        Try
            ' Effettuo ricerca generalizzata.
            '
            Using fRicercaGen As New Z010_RicercaGeneralizzata(Me, Nothing, 0D, 0D, _
                                                             "TIPOLOGIEOPERATORI", _Enumerazioni.ValueCallerToReturned.Tipologiaoperatore, _
                                                             _Enumerazioni.ModalityQuery.General, "")
                ' `ShowDialog` blocks until the dialog closes. The `Using` block then disposes it,
                ' so the dialog instance cannot be reused after this line.
                fRicercaGen.ShowDialog(Me)
            End Using
        Catch ex As Exception
            ' Any failure in building or showing the dialog is traced and shown to the user, not
            ' rethrown, so the form stays open and usable.
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _
                                                 Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Write-only: the form can be given a type but never reports one back. Each assignment
    ''' replaces the current display completely.
    ''' </summary>
    Public WriteOnly Property tipologiaoperatore() As Operatore._tipologiaOperatore
        Set(ByVal value As Operatore._tipologiaOperatore)
            Try
                ' Stored before any UI work so the delete handler can find the code even if a
                ' later step in this setter throws.
                _artTipologiaoperatore = value

                ' The code box is filled here, but the delete path later clears only the name box.
                ' After a delete the code text therefore stays as it was.
                WriteTextValue(_txtCodice, value.codice)
                WriteTextValue(_txtDenominazione, value.denominazione)

                ' The localized texts come from two keys used only in this setter. The delete path
                ' switches the same two buttons to different keys, which is how the form moves
                ' between loaded mode and insert mode.
                _bnInserisce.Text = Localizzazione._DG("00670509")
                _bnAnnulla.Text = Localizzazione._DG("00670510")

                ' Called last, so the text boxes and buttons already reflect the new type even if
                ' rebuilding the checklist fails.
                AggiornaListaPermessi(value)
            Catch ex As Exception
                ' An exception is reported and swallowed. Steps after the failing one are skipped:
                ' for example, if the relabeling throws, the fields show the new type while the
                ' checklist still shows the previous one.
                Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _
                                                     Libreria_Impostazioni._VG_errMode), True, 0)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Validates, asks for confirmation, deletes through a stored procedure, and resets the form
    ''' for insertion. The early returns happen before the `Try`, so on those paths no connection is
    ''' opened and the `Finally` never runs.
    ''' </summary>
    Private Sub btnElimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnElimina.Click

        ' Declared outside the `Try` so it exists for the whole method. It stays `Nothing` if the
        ' connection fails to open.
        Dim cmd As SqlClient.SqlCommand = Nothing

        ' Controllo se ci sono dei campi da eliminare.
        '
        If CheckIsEmptyForDelete() Then Return
        ' Chiedo conferma per l'eliminazione della tipologia operatore.
        '
        If Msg.Question("Eliminare la tipologia operatore?", True, 0) = False Then Return
        ' Every database step is inside this block, so one handler covers open, execute and UI
        ' reset failures alike.
        Try
            ' Reuses the existing connection object across clicks and creates one only the first
            ' time. `ConnectionString` can be set only while the connection is closed, so this
            ' line depends on `_conn` not being left open by an earlier call.
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            ' The connection string is reassigned on every delete, not cached.
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()

            ' Creating the command from the connection binds it to that connection. No transaction
            ' is attached, so the stored procedure's own behavior decides atomicity.
            cmd = _conn.CreateCommand
            With cmd
                ' The SQL text is a procedure name and is run as a stored procedure. The only
                ' input is the code of the last type loaded through the property.
                .CommandText = "SP_DELETE_TIPOLOGIEOPERATORI"
                .CommandType = CommandType.StoredProcedure

                ' Codice TIPOLOGIE OPERATORI
                '
                AddParameter(cmd, "@code", ParameterDirection.Input, _artTipologiaoperatore.codice, SqlDbType.NChar, 0)

                ' The affected-row count is discarded. A code that no longer exists in the
                ' database still leads to the form being cleared as if the delete had succeeded.
                .ExecuteNonQuery()
            End With

            ' Svuoto maschera e predispongo per inserimento.
            '
            Clear(_txtDenominazione, True)
            ' The permission list is reset only after a successful execute. If the procedure
            ' throws, the catch below runs and the loaded type stays on screen.
            AzzeraListaPermessi()
            ' These keys differ from the pair the property uses, so the button captions reveal
            ' whether the form is showing a loaded type or is ready for a new one.
            ' `_artTipologiaoperatore` is not reset here.
            _bnInserisce.Text = Localizzazione._DG("00670511")
            _bnAnnulla.Text = Localizzazione._DG("00670512")
        Catch ex As Exception
            ' Connection, open and execute errors all land here and are shown rather than
            ' rethrown. The form keeps whatever state it had before the failure.
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _
                                                 Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            ' Runs on success and on failure alike, so the connection is handed to `KillConn`
            ' whenever the `Try` was entered.
            GestioneDB.KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the checklist from scratch. Each item's text is a permission name, and its checked
    ''' state is the matching Boolean field of the given type, using the two-argument `Add(item,
    ''' isChecked)` overload. Item order is the order of the calls, so each permission's index
    ''' depends on every line above it.
    ''' </summary>
    Private Sub AggiornaListaPermessi(ByVal tipologia As Operatore._tipologiaOperatore)
        Try
            ' Cleared first so that loading a second type does not append a second copy of every
            ' permission.
            Me._ChkLstPermessiAbilitati.Items.Clear()
            ' The items from here through `SAFEPAY_VENDITA_VISUALIZZA_TOTALE` are unconditional
            ' and take indices 0 to 132. For example, `MAIN_ANAGRAFICHE` is always index 0 and
            ' `MAIN_VENDITA` is always index 1.
            Me._ChkLstPermessiAbilitati.Items.Add("MAIN_ANAGRAFICHE", tipologia.MAIN_ANAGRAFICHE)
            Me._ChkLstPermessiAbilitati.Items.Add("MAIN_VENDITA", tipologia.MAIN_VENDITA)
            Me._ChkLstPermessiAbilitati.Items.Add("MAIN_DOCUMENTI", tipologia.MAIN_DOCUMENTI)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_REGISTRATORI", tipologia.TASTO_REGISTRATORI)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_ARTICOLI", tipologia.TASTO_ARTICOLI)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_CODICEABARRE", tipologia.TASTO_CODICEABARRE)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_CONFEZIONI", tipologia.TASTO_CONFEZIONI)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_GIACENZE", tipologia.TASTO_GIACENZE)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_MARCHE", tipologia.TASTO_MARCHE)
            Me._ChkLstPermessiAbilitati.Items.Add("VENDITA_MODIFICA_PREZZO", tipologia.VENDITA_MODIFICA_PREZZO)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_MULTILISTINI", tipologia.TASTO_MULTILISTINI)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_BANCHE", tipologia.TASTO_BANCHE)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_CATEGORIE", tipologia.TASTO_CATEGORIE)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_VALUTE", tipologia.TASTO_VALUTE)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_GRUPPI", tipologia.TASTO_GRUPPI)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_GRUPPITOUCH", tipologia.TASTO_GRUPPITOUCH)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_TIPIDIPAGAMENTO", tipologia.TASTO_TIPIDIPAGAMENTO)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_SETTORI", tipologia.TASTO_SETTORI)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_ORDINI", tipologia.TASTO_ORDINI)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_FORNITORI", tipologia.TASTO_FORNITORI)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_CLIENTI", tipologia.TASTO_CLIENTI)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_TIPOLOGIECLIENTI", tipologia.TASTO_TIPOLOGIECLIENTI)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_OPERATORI", tipologia.TASTO_OPERATORI)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_TIPOLOGIEOPERATORI", tipologia.TASTO_TIPOLOGIEOPERATORI)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_VETTORI", tipologia.TASTO_VETTORI)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_EMITTENTIBUONIPASTO", tipologia.TASTO_EMITTENTIBUONIPASTO)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_DISTRIBUTORIEDICOLA", tipologia.TASTO_DISTRIBUTORIEDICOLA)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_CARDS", tipologia.TASTO_CARDS)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_TURNI", tipologia.TASTO_TURNI)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_ARTICOLIFORNITORI", tipologia.TASTO_ARTICOLIFORNITORI)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_SITUAZIONEARTICOLI", tipologia.TASTO_SITUAZIONEARTICOLI)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_DOCUMENTIFISCALI", tipologia.TASTO_DOCUMENTIFISCALI)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_BARCODES", tipologia.TASTO_BARCODES)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_ORDINI_RICEVUTI", tipologia.TASTO_ORDINI_RICEVUTI)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_FATTUREDIFFERITE", tipologia.TASTO_FATTUREDIFFERITE)
            Me._ChkLstPermessiAbilitati.Items.Add("VENDITA_CAMBIOTURNO", tipologia.VENDITA_CAMBIOTURNO)
            Me._ChkLstPermessiAbilitati.Items.Add("VENDITA_SCONTO", tipologia.VENDITA_SCONTO)
            Me._ChkLstPermessiAbilitati.Items.Add("VENDITA_VENDITAACLIENTI", tipologia.VENDITA_VENDITAACLIENTI)
            Me._ChkLstPermessiAbilitati.Items.Add("VENDITA_OPERATORIINVENDITA", tipologia.VENDITA_OPERATORIINVENDITA)
            Me._ChkLstPermessiAbilitati.Items.Add("VENDITA_RESTO", tipologia.VENDITA_RESTO)
            ' The text and the source field always share the same spelling. Renaming one without
            ' the other makes the label and its checked state describe different permissions.
            Me._ChkLstPermessiAbilitati.Items.Add("AUTOCONSUMO", tipologia.AUTOCONSUMO)
            Me._ChkLstPermessiAbilitati.Items.Add("ARTICOLI_PREZZOACQUISTO", tipologia.ARTICOLI_PREZZOACQUISTO)
            Me._ChkLstPermessiAbilitati.Items.Add("ARTICOLI_PREZZOVENDITA", tipologia.ARTICOLI_PREZZOVENDITA)
            Me._ChkLstPermessiAbilitati.Items.Add("ARTICOLI_UNITAMISURE", tipologia.ARTICOLI_UNITAMISURE)
            Me._ChkLstPermessiAbilitati.Items.Add("ARTICOLI_PARAMETRIRIORDINO", tipologia.ARTICOLI_PARAMETRIRIORDINO)
            Me._ChkLstPermessiAbilitati.Items.Add("ARTICOLI_QTAARTICOLO", tipologia.ARTICOLI_QTAARTICOLO)
            Me._ChkLstPermessiAbilitati.Items.Add("ARTICOLI_INSERISCI", tipologia.ARTICOLI_INSERISCI)
            Me._ChkLstPermessiAbilitati.Items.Add("ARTICOLI_ELIMINA", tipologia.ARTICOLI_ELIMINA)
            Me._ChkLstPermessiAbilitati.Items.Add("ORDINI_TABCOMPILAZIONE", tipologia.ORDINI_TABCOMPILAZIONE)
            Me._ChkLstPermessiAbilitati.Items.Add("ORDINI_TABRICEZIONE", tipologia.ORDINI_TABRICEZIONE)
            Me._ChkLstPermessiAbilitati.Items.Add("ORDINI_TABEVASI", tipologia.ORDINI_TABEVASI)
            Me._ChkLstPermessiAbilitati.Items.Add("ORDINI_TABDASALDARE", tipologia.ORDINI_TABDASALDARE)
            Me._ChkLstPermessiAbilitati.Items.Add("ORDINI_TABCOMPILAZIONE_INSERIMENTOARTICOLI", tipologia.ORDINI_TABCOMPILAZIONE_INSERIMENTOARTICOLI)
            Me._ChkLstPermessiAbilitati.Items.Add("ORDINI_TABRICEZIONE_INSERIMENTOARTICOLI", tipologia.ORDINI_TABRICEZIONE_INSERIMENTOARTICOLI)
            Me._ChkLstPermessiAbilitati.Items.Add("ORDINI_TABEVASI_INSERIMENTOARTICOLI", tipologia.ORDINI_TABEVASI_INSERIMENTOARTICOLI)
            Me._ChkLstPermessiAbilitati.Items.Add("ORDINI_TABDASALDARE_INSERIMENTOARTICOLI", tipologia.ORDINI_TABDASALDARE_INSERIMENTOARTICOLI)
            Me._ChkLstPermessiAbilitati.Items.Add("VENDITA_BLOCCATOUCH", tipologia.VENDITA_BLOCCATOUCH)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_EDICOLA", tipologia.TASTO_EDICOLA)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_PHOTOEURO3", tipologia.TASTO_PHOTOEURO3)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_BACKUP", tipologia.TASTO_BACKUP)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_ESPORTAZIONESIGLA", tipologia.TASTO_ESPORTAZIONESIGLA)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_STATISTICHE", tipologia.TASTO_STATISTICHE)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_STAMPE", tipologia.TASTO_STAMPE)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_FATTURAZIONEBUONIPASTO", tipologia.TASTO_FATTURAZIONEBUONIPASTO)
            Me._ChkLstPermessiAbilitati.Items.Add("TASTO_ORDINIINTERNI", tipologia.TASTO_ORDINIINTERNI)
            ' The statistics filter flags are not grouped together: `STATISTICHE_FILTRO_OPERATORI`
            ' is added much further down. Position follows the order of these lines, not the name
            ' prefix.
            Me._ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_FATTURE_EMESSE", tipologia.STATISTICHE_FILTRO_FATTURE_EMESSE)
            Me._ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_FIDELITY", tipologia.STATISTICHE_FILTRO_FIDELITY)
            Me._ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_GIACENZE", tipologia.STATISTICHE_FILTRO_GIACENZE)
            Me._ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_LETTORE_BIOMETRICO", tipologia.STATISTICHE_FILTRO_LETTORE_BIOMETRICO)
            Me._ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_MARGINI", tipologia.STATISTICHE_FILTRO_MARGINI)
            Me._ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_MOVIMENTI", tipologia.STATISTICHE_FILTRO_MOVIMENTI)
            Me._ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_ORDINI_FRN_ESTERNO", tipologia.STATISTICHE_FILTRO_ORDINI_FRN_ESTERNO)
            Me._ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_ORDINI_FRN_INTERNO", tipologia.STATISTICHE_FILTRO_ORDINI_FRN_INTERNO)
            Me._ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_RESI", tipologia.STATISTICHE_FILTRO_RESI)
            Me._ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_VENDITE", tipologia.STATISTICHE_FILTRO_VENDITE)
            Me._ChkLstPermessiAbilitati.Items.Add("VENDITA_VENDITA_LIBERA", tipologia.VENDITA_VENDITA_LIBERA)
            Me._ChkLstPermessiAbilitati.Items.Add("VENDITA_VENDITA_VALORE", tipologia.VENDITA_VENDITA_VALORE)
            Me._ChkLstPermessiAbilitati.Items.Add("FORM_CHIUSURE_FISCALI", tipologia.FORM_CHIUSURE_FISCALI)
            Me._ChkLstPermessiAbilitati.Items.Add("SAFEPAY_FORM_FUNZIONI", tipologia.SAFEPAY_FORM_FUNZIONI)
            Me._ChkLstPermessiAbilitati.Items.Add("SAFEPAY_FORM_FUNZIONI_TASTO_PRELIEVO", tipologia.SAFEPAY_FORM_FUNZIONI_TASTO_PRELIEVO)
            Me._ChkLstPermessiAbilitati.Items.Add("SAFEPAY_FORM_FUNZIONI_TASTO_CARICO", tipologia.SAFEPAY_FORM_FUNZIONI_TASTO_CARICO)
            Me._ChkLstPermessiAbilitati.Items.Add("SAFEPAY_FORM_FUNZIONI_TASTO_CASSETTO", tipologia.SAFEPAY_FORM_FUNZIONI_TASTO_CASSETTO)
            Me._ChkLstPermessiAbilitati.Items.Add("PRINCIPALE_CONSENTI_MINIMIZZA", tipologia.PRINCIPALE_CONSENTI_MINIMIZZA)
            Me._ChkLstPermessiAbilitati.Items.Add("PRINCIPALE_CONSENTI_CHIUDI", tipologia.PRINCIPALE_CONSENTI_CHIUDI)
            Me._ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_OPERATORI", tipologia.STATISTICHE_FILTRO_OPERATORI)
            Me._ChkLstPermessiAbilitati.Items.Add("GLORYCASH_POWER", tipologia.GLORYCASH_POWER)
            Me._ChkLstPermessiAbilitati.Items.Add("SCONTRINO_RESOSUSINGOLO", tipologia.SCONTRINO_RESOSUSINGOLO)
            Me._ChkLstPermessiAbilitati.Items.Add("RISTO_ELIMINA_TAVOLO", tipologia.RISTO_ELIMINA_TAVOLO)
            Me._ChkLstPermessiAbilitati.Items.Add("FIDELITY_TASTO_CARICA_CARD", tipologia.FIDELITY_TASTO_CARICA_CARD)
            ' The payment-device entries come in several prefixed blocks, each added in the fixed
            ' order shown. A new flag added inside a block shifts the index of every item after
            ' it.
            Me._ChkLstPermessiAbilitati.Items.Add("CASHLOGY_FUNZIONI", tipologia.CASHLOGY_FUNZIONI)
            Me._ChkLstPermessiAbilitati.Items.Add("ORDINI_NEW_RIPRISTINA_ORDINI", tipologia.ORDINI_NEW_RIPRISTINA_ORDINI)
            Me._ChkLstPermessiAbilitati.Items.Add("SCONTRINO_ELIMINARIGACONTO", tipologia.SCONTRINO_ELIMINARIGACONTO)
            Me._ChkLstPermessiAbilitati.Items.Add("CASHLOGY_ABILITA_STATUS", tipologia.CASHLOGY_ABILITA_STATUS)
            Me._ChkLstPermessiAbilitati.Items.Add("CASHLOGY_ABILITA_ADDCHANGE", tipologia.CASHLOGY_ABILITA_ADDCHANGE)
            Me._ChkLstPermessiAbilitati.Items.Add("CASHLOGY_ABILITA_ADDCHANGEONECENT", tipologia.CASHLOGY_ABILITA_ADDCHANGEONECENT)
            Me._ChkLstPermessiAbilitati.Items.Add("CASHLOGY_ABILITA_REMOVECASH", tipologia.CASHLOGY_ABILITA_REMOVECASH)
            Me._ChkLstPermessiAbilitati.Items.Add("CASHLOGY_ABILITA_REMOVESTACKER", tipologia.CASHLOGY_ABILITA_REMOVESTACKER)
            Me._ChkLstPermessiAbilitati.Items.Add("CASHLOGY_ABILITA_COMPLETEEMPTY", tipologia.CASHLOGY_ABILITA_COMPLETEEMPTY)
            Me._ChkLstPermessiAbilitati.Items.Add("CASHLOGY_ABILITA_GIVECHANGE", tipologia.CASHLOGY_ABILITA_GIVECHANGE)
            Me._ChkLstPermessiAbilitati.Items.Add("CASHLOGY_ABILITA_CLOSETILLFLOAT", tipologia.CASHLOGY_ABILITA_CLOSETILLFLOAT)
            Me._ChkLstPermessiAbilitati.Items.Add("CASHLOGY_ABILITA_SEELOG", tipologia.CASHLOGY_ABILITA_SEELOG)
            Me._ChkLstPermessiAbilitati.Items.Add("CASHLOGY_ABILITA_SETTHECOINTOZERO", tipologia.CASHLOGY_ABILITA_SETTHECOINTOZERO)
            Me._ChkLstPermessiAbilitati.Items.Add("CASHLOGY_ABILITA_STATISTICS", tipologia.CASHLOGY_ABILITA_STATISTICS)
            Me._ChkLstPermessiAbilitati.Items.Add("CASHLOGY_ABILITA_SCREENONTOP", tipologia.CASHLOGY_ABILITA_SCREENONTOP)
            Me._ChkLstPermessiAbilitati.Items.Add("CASHLOGY_ABILITA_MAINTENANCE", tipologia.CASHLOGY_ABILITA_MAINTENANCE)
            Me._ChkLstPermessiAbilitati.Items.Add("CASHLOGY_CAMBIO_ABILITAEMISSIONE", tipologia.CASHLOGY_CAMBIO_ABILITAEMISSIONE)
            Me._ChkLstPermessiAbilitati.Items.Add("CASHLOGY_CAMBIO_SEESECONDSCREEN", tipologia.CASHLOGY_CAMBIO_SEESECONDSCREEN)
            Me._ChkLstPermessiAbilitati.Items.Add("CASHLOGY_CAMBIO_ACCEPTBUTTON", tipologia.CASHLOGY_CAMBIO_ACCEPTBUTTON)
            Me._ChkLstPermessiAbilitati.Items.Add("CASHLOGY_CAMBIO_PARTIALCHARGING", tipologia.CASHLOGY_CAMBIO_PARTIALCHARGING)
            Me._ChkLstPermessiAbilitati.Items.Add("CASHLOGY_CAMBIO_INTRODUCECENTSMANUALLY", tipologia.CASHLOGY_CAMBIO_INTRODUCECENTSMANUALLY)
            Me._ChkLstPermessiAbilitati.Items.Add("CASHLOGY_CAMBIO_MANUALDEPOSITBUTTON", tipologia.CASHLOGY_CAMBIO_MANUALDEPOSITBUTTON)
            ' A type whose flags are all `False` still gets every unconditional item, each shown
            ' unchecked. The flags change only check marks, never which items appear.
            Me._ChkLstPermessiAbilitati.Items.Add("CASHKEEPER_FUNZIONI", tipologia.CASHKEEPER_FUNZIONI)
            Me._ChkLstPermessiAbilitati.Items.Add("CASHKEEPER_EMISSIONE", tipologia.CASHKEEPER_EMISSIONE)
            Me._ChkLstPermessiAbilitati.Items.Add("CASHKEEPER_RESET", tipologia.CASHKEEPER_RESET)
            Me._ChkLstPermessiAbilitati.Items.Add("CASHKEEPER_CONFIGURAZIONI", tipologia.CASHKEEPER_CONFIGURAZIONI)
            Me._ChkLstPermessiAbilitati.Items.Add("CASHKEEPER_RESET1C", tipologia.CASHKEEPER_RESET1C)
            Me._ChkLstPermessiAbilitati.Items.Add("CASHKEEPER_TRASFERIMENTO", tipologia.CASHKEEPER_TRASFERIMENTO)
            Me._ChkLstPermessiAbilitati.Items.Add("CASHKEEPER_CASSETTO", tipologia.CASHKEEPER_CASSETTO)
            Me._ChkLstPermessiAbilitati.Items.Add("CASHKEEPER_VEDICONTENUTO", tipologia.CASHKEEPER_VEDICONTENUTO)
            Me._ChkLstPermessiAbilitati.Items.Add("GLORYCASHEVO_FUNZIONI", tipologia.GLORYCASHEVO_FUNZIONI)
            Me._ChkLstPermessiAbilitati.Items.Add("GLORYCASHEVO_INVENTARIO", tipologia.GLORYCASHEVO_INVENTARIO)
            Me._ChkLstPermessiAbilitati.Items.Add("GLORYCASHEVO_PRELIEVO", tipologia.GLORYCASHEVO_PRELIEVO)
            Me._ChkLstPermessiAbilitati.Items.Add("GLORYCASHEVO_DEPOSITO", tipologia.GLORYCASHEVO_DEPOSITO)
            Me._ChkLstPermessiAbilitati.Items.Add("GLORYCASHEVO_CAMBIO", tipologia.GLORYCASHEVO_CAMBIO)
            Me._ChkLstPermessiAbilitati.Items.Add("GLORYCASHEVO_MANUTENZIONE", tipologia.GLORYCASHEVO_MANUTENZIONE)
            Me._ChkLstPermessiAbilitati.Items.Add("GLORYCASHEVO_ARCHIVIAZIONE", tipologia.GLORYCASHEVO_ARCHIVIAZIONE)
            Me._ChkLstPermessiAbilitati.Items.Add("GLORYCASHEVO_VENDITA_INVENTARIO", tipologia.GLORYCASHEVO_VENDITA_INVENTARIO)
            Me._ChkLstPermessiAbilitati.Items.Add("GLORYCASHEVO_VENDITA_EMISSIONE", tipologia.GLORYCASHEVO_VENDITA_EMISSIONE)
            ' These entries are still unconditional. Their indices stay the same regardless of the
            ' setting tested below.
            Me._ChkLstPermessiAbilitati.Items.Add("CHIUSURE_FLAG_TIPO_CHIUSURE", tipologia.CHIUSURE_FLAG_TIPO_CHIUSURE)
            Me._ChkLstPermessiAbilitati.Items.Add("SCONTRINO_IMPOSTA_OPERATORE_CONTO", tipologia.SCONTRINO_IMPOSTA_OPERATORE_CONTO)
            Me._ChkLstPermessiAbilitati.Items.Add("CHIUSURE_CUSTOMIZED", tipologia.CHIUSURE_CUSTOMIZED)
            Me._ChkLstPermessiAbilitati.Items.Add("SAFEPAY_FORM_FUNZIONI_TASTO_USCITA_CONTANTE", tipologia.SAFEPAY_FORM_FUNZIONI_TASTO_USCITA_CONTANTE)
            Me._ChkLstPermessiAbilitati.Items.Add("SAFEPAY_VENDITA_VISUALIZZA_TOTALE", tipologia.SAFEPAY_VENDITA_VISUALIZZA_TOTALE)
            ' This is the only item that depends on a global setting rather than on the type, so
            ' the list length varies between 133 and 134 items from one workstation setting to
            ' another.
            If Libreria_Impostazioni._VG_SCONTRINO_Postazione_abilitata_PermessoChiusuraConto Then
                ' When added, this item takes index 133.
                Me._ChkLstPermessiAbilitati.Items.Add("VENDITA_CHIUSURA_CONTO", tipologia.VENDITA_CHIUSURA_CONTO)
            End If
            ' Index 134 when `VENDITA_CHIUSURA_CONTO` is present and 133 when it is not. The same
            ' one-step shift applies to every later item.
            Me._ChkLstPermessiAbilitati.Items.Add("SCONTRINO_ELIMINA_DOPO_COMANDA", tipologia.SCONTRINO_ELIMINA_DOPO_COMANDA)
            Me._ChkLstPermessiAbilitati.Items.Add("SCONTRINO_IMPOSTA_QTA", tipologia.SCONTRINO_IMPOSTA_QTA)
            Me._ChkLstPermessiAbilitati.Items.Add("SCONTRINO_IMPOSTA_QTA_DOPO_COMANDA", tipologia.SCONTRINO_IMPOSTA_QTA_DOPO_COMANDA)
            Me._ChkLstPermessiAbilitati.Items.Add("SETTAGGI_IMPOSTAZIONI", tipologia.SETTAGGI_IMPOSTAZIONI)
            Me._ChkLstPermessiAbilitati.Items.Add("VENDITA_RESO_VALORE_NEGATIVO", tipologia.VENDITA_RESO_VALORE_NEGATIVO)
            Me._ChkLstPermessiAbilitati.Items.Add("DOCUMENTI_ELIMINAZIONE", tipologia.DOCUMENTI_ELIMINAZIONE)
            Me._ChkLstPermessiAbilitati.Items.Add("CHIUSURE_RAPPORTO_X", tipologia.CHIUSURE_RAPPORTO_X)
            Me._ChkLstPermessiAbilitati.Items.Add("CASSETTI_OPERATORI_CHIUSURA_IMMEDIATA", tipologia.CASSETTI_OPERATORI_CHIUSURA_IMMEDIATA)
            ' The last item sits at index 140 or 139, depending on the setting tested above.
            Me._ChkLstPermessiAbilitati.Items.Add("VENDITA_CAMBIO_LISTINO", tipologia.VENDITA_CAMBIO_LISTINO)
        Catch ex As Exception
            ' A failure part-way through leaves the list holding only the items added before the
            ' failing call. The error is shown and not rethrown, so the caller carries on with a
            ' partial list.
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _
                                                 Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

End Class
