' Builds and drives a checklist of permission keys on a Windows Forms form. AzzeraListaPermessi
' empties _ChkLstPermessiAbilitati and refills it with every key unchecked, so it must run before
' the other handlers have entries to act on. The two buttons then check or uncheck every entry in
' one pass, and the selection handler turns a single click on an entry into a toggle of its check
' mark. All four members work on that one control, and each reports its own exceptions through
' Msg.Err with a trace from GestioneErrori.TraceErr.
Partial Public Class A024_TipologieOperatori
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the permission list to its default state: the full key set in a fixed order, none
    ''' checked. Calling it after the user has ticked entries discards those ticks, since nothing
    ''' here reads the previous check states before clearing.
    ''' </summary>
    Private Sub AzzeraListaPermessi()
        Try
            ' Clearing first keeps repeated calls from appending a second copy of every key;
            ' without it, each reset would double the length of the list.
            _ChkLstPermessiAbilitati.Items.Clear()
            '-----------------------------------------------
            _ChkLstPermessiAbilitati.Items.Add("MAIN_ANAGRAFICHE", False)
            _ChkLstPermessiAbilitati.Items.Add("MAIN_VENDITA", False)
            _ChkLstPermessiAbilitati.Items.Add("MAIN_DOCUMENTI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_REGISTRATORI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_ARTICOLI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_CODICEABARRE", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_CONFEZIONI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_GIACENZE", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_MARCHE", False)
            _ChkLstPermessiAbilitati.Items.Add("VENDITA_MODIFICA_PREZZO", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_MULTILISTINI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_BANCHE", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_CATEGORIE", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_VALUTE", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_GRUPPI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_GRUPPITOUCH", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_TIPIDIPAGAMENTO", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_SETTORI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_ORDINI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_FORNITORI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_CLIENTI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_TIPOLOGIECLIENTI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_OPERATORI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_TIPOLOGIEOPERATORI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_VETTORI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_EMITTENTIBUONIPASTO", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_DISTRIBUTORIEDICOLA", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_CARDS", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_TURNI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_ARTICOLIFORNITORI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_SITUAZIONEARTICOLI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_DOCUMENTIFISCALI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_BARCODES", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_ORDINI_RICEVUTI", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_FATTUREDIFFERITE", False)
            _ChkLstPermessiAbilitati.Items.Add("VENDITA_CAMBIOTURNO", False)
            _ChkLstPermessiAbilitati.Items.Add("VENDITA_SCONTO", False)
            _ChkLstPermessiAbilitati.Items.Add("VENDITA_VENDITAACLIENTI", False)
            _ChkLstPermessiAbilitati.Items.Add("VENDITA_OPERATORIINVENDITA", False)
            _ChkLstPermessiAbilitati.Items.Add("VENDITA_RESTO", False)
            _ChkLstPermessiAbilitati.Items.Add("AUTOCONSUMO", False)
            _ChkLstPermessiAbilitati.Items.Add("ARTICOLI_PREZZOACQUISTO", False)
            _ChkLstPermessiAbilitati.Items.Add("ARTICOLI_PREZZOVENDITA", False)
            _ChkLstPermessiAbilitati.Items.Add("ARTICOLI_UNITAMISURE", False)
            _ChkLstPermessiAbilitati.Items.Add("ARTICOLI_PARAMETRIRIORDINO", False)
            _ChkLstPermessiAbilitati.Items.Add("ARTICOLI_QTAARTICOLO", False)
            _ChkLstPermessiAbilitati.Items.Add("ARTICOLI_INSERISCI", False)
            _ChkLstPermessiAbilitati.Items.Add("ARTICOLI_ELIMINA", False)
            _ChkLstPermessiAbilitati.Items.Add("ORDINI_TABCOMPILAZIONE", False)
            _ChkLstPermessiAbilitati.Items.Add("ORDINI_TABRICEZIONE", False)
            _ChkLstPermessiAbilitati.Items.Add("ORDINI_TABEVASI", False)
            _ChkLstPermessiAbilitati.Items.Add("ORDINI_TABDASALDARE", False)
            _ChkLstPermessiAbilitati.Items.Add("ORDINI_TABCOMPILAZIONE_INSERIMENTOARTICOLI", False)
            _ChkLstPermessiAbilitati.Items.Add("ORDINI_TABRICEZIONE_INSERIMENTOARTICOLI", False)
            _ChkLstPermessiAbilitati.Items.Add("ORDINI_TABEVASI_INSERIMENTOARTICOLI", False)
            _ChkLstPermessiAbilitati.Items.Add("ORDINI_TABDASALDARE_INSERIMENTOARTICOLI", False)
            _ChkLstPermessiAbilitati.Items.Add("VENDITA_BLOCCATOUCH", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_EDICOLA", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_PHOTOEURO3", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_BACKUP", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_ESPORTAZIONESIGLA", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_STATISTICHE", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_STAMPE", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_FATTURAZIONEBUONIPASTO", False)
            _ChkLstPermessiAbilitati.Items.Add("TASTO_ORDINIINTERNI", False)
            _ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_FATTURE_EMESSE", False)
            _ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_FIDELITY", False)
            _ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_GIACENZE", False)
            _ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_LETTORE_BIOMETRICO", False)
            _ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_MARGINI", False)
            _ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_MOVIMENTI", False)
            _ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_ORDINI_FRN_ESTERNO", False)
            _ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_ORDINI_FRN_INTERNO", False)
            _ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_RESI", False)
            _ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_VENDITE", False)
            _ChkLstPermessiAbilitati.Items.Add("VENDITA_VENDITA_LIBERA", False)
            _ChkLstPermessiAbilitati.Items.Add("VENDITA_VENDITA_VALORE", False)
            _ChkLstPermessiAbilitati.Items.Add("FORM_CHIUSURE_FISCALI", False)
            _ChkLstPermessiAbilitati.Items.Add("SAFEPAY_FORM_FUNZIONI", False)
            _ChkLstPermessiAbilitati.Items.Add("SAFEPAY_FORM_FUNZIONI_TASTO_PRELIEVO", False)
            _ChkLstPermessiAbilitati.Items.Add("SAFEPAY_FORM_FUNZIONI_TASTO_CARICO", False)
            _ChkLstPermessiAbilitati.Items.Add("SAFEPAY_FORM_FUNZIONI_TASTO_CASSETTO", False)
            _ChkLstPermessiAbilitati.Items.Add("PRINCIPALE_CONSENTI_MINIMIZZA", False)
            _ChkLstPermessiAbilitati.Items.Add("PRINCIPALE_CONSENTI_CHIUDI", False)
            _ChkLstPermessiAbilitati.Items.Add("STATISTICHE_FILTRO_OPERATORI", False)
            _ChkLstPermessiAbilitati.Items.Add("GLORYCASH_POWER", False)
            _ChkLstPermessiAbilitati.Items.Add("SCONTRINO_RESOSUSINGOLO", False)
            _ChkLstPermessiAbilitati.Items.Add("RISTO_ELIMINA_TAVOLO", False)
            _ChkLstPermessiAbilitati.Items.Add("FIDELITY_TASTO_CARICA_CARD", False)
            _ChkLstPermessiAbilitati.Items.Add("CASHLOGY_FUNZIONI", False)
            _ChkLstPermessiAbilitati.Items.Add("ORDINI_NEW_RIPRISTINA_ORDINI", False)
            _ChkLstPermessiAbilitati.Items.Add("SCONTRINO_ELIMINARIGACONTO", False)

            '--- cashlogy
            _ChkLstPermessiAbilitati.Items.Add("CASHLOGY_ABILITA_STATUS", False)
            ' The device-specific keys are grouped by prefix only in this code; in the control
            ' they are plain entries in the same flat list, with no nesting or grouping.
            _ChkLstPermessiAbilitati.Items.Add("CASHLOGY_ABILITA_ADDCHANGE", False)
            _ChkLstPermessiAbilitati.Items.Add("CASHLOGY_ABILITA_ADDCHANGEONECENT", False)
            _ChkLstPermessiAbilitati.Items.Add("CASHLOGY_ABILITA_REMOVECASH", False)
            _ChkLstPermessiAbilitati.Items.Add("CASHLOGY_ABILITA_REMOVESTACKER", False)
            _ChkLstPermessiAbilitati.Items.Add("CASHLOGY_ABILITA_COMPLETEEMPTY", False)
            _ChkLstPermessiAbilitati.Items.Add("CASHLOGY_ABILITA_GIVECHANGE", False)
            _ChkLstPermessiAbilitati.Items.Add("CASHLOGY_ABILITA_CLOSETILLFLOAT", False)
            _ChkLstPermessiAbilitati.Items.Add("CASHLOGY_ABILITA_SEELOG", False)
            _ChkLstPermessiAbilitati.Items.Add("CASHLOGY_ABILITA_SETTHECOINTOZERO", False)
            _ChkLstPermessiAbilitati.Items.Add("CASHLOGY_ABILITA_STATISTICS", False)
            _ChkLstPermessiAbilitati.Items.Add("CASHLOGY_ABILITA_SCREENONTOP", False)
            _ChkLstPermessiAbilitati.Items.Add("CASHLOGY_ABILITA_MAINTENANCE", False)

            _ChkLstPermessiAbilitati.Items.Add("CASHLOGY_CAMBIO_ABILITAEMISSIONE", False)
            _ChkLstPermessiAbilitati.Items.Add("CASHLOGY_CAMBIO_SEESECONDSCREEN", False)
            _ChkLstPermessiAbilitati.Items.Add("CASHLOGY_CAMBIO_ACCEPTBUTTON", False)
            _ChkLstPermessiAbilitati.Items.Add("CASHLOGY_CAMBIO_PARTIALCHARGING", False)
            _ChkLstPermessiAbilitati.Items.Add("CASHLOGY_CAMBIO_INTRODUCECENTSMANUALLY", False)
            _ChkLstPermessiAbilitati.Items.Add("CASHLOGY_CAMBIO_MANUALDEPOSITBUTTON", False)

            '--- cashkeeper
            _ChkLstPermessiAbilitati.Items.Add("CASHKEEPER_FUNZIONI", False)
            _ChkLstPermessiAbilitati.Items.Add("CASHKEEPER_EMISSIONE", False)
            _ChkLstPermessiAbilitati.Items.Add("CASHKEEPER_RESET", False)
            _ChkLstPermessiAbilitati.Items.Add("CASHKEEPER_CONFIGURAZIONI", False)
            _ChkLstPermessiAbilitati.Items.Add("CASHKEEPER_RESET1C", False)
            _ChkLstPermessiAbilitati.Items.Add("CASHKEEPER_TRASFERIMENTO", False)
            _ChkLstPermessiAbilitati.Items.Add("CASHKEEPER_CASSETTO", False)
            _ChkLstPermessiAbilitati.Items.Add("CASHKEEPER_VEDICONTENUTO", False)

            '--- gloryCashEvo
            _ChkLstPermessiAbilitati.Items.Add("GLORYCASHEVO_FUNZIONI", False)
            _ChkLstPermessiAbilitati.Items.Add("GLORYCASHEVO_INVENTARIO", False)
            _ChkLstPermessiAbilitati.Items.Add("GLORYCASHEVO_PRELIEVO", False)
            _ChkLstPermessiAbilitati.Items.Add("GLORYCASHEVO_DEPOSITO", False)
            _ChkLstPermessiAbilitati.Items.Add("GLORYCASHEVO_CAMBIO", False)
            _ChkLstPermessiAbilitati.Items.Add("GLORYCASHEVO_MANUTENZIONE", False)
            _ChkLstPermessiAbilitati.Items.Add("GLORYCASHEVO_ARCHIVIAZIONE", False)
            _ChkLstPermessiAbilitati.Items.Add("GLORYCASHEVO_VENDITA_INVENTARIO", False)
            _ChkLstPermessiAbilitati.Items.Add("GLORYCASHEVO_VENDITA_EMISSIONE", False)

            _ChkLstPermessiAbilitati.Items.Add("CHIUSURE_FLAG_TIPO_CHIUSURE", False)
            _ChkLstPermessiAbilitati.Items.Add("SCONTRINO_IMPOSTA_OPERATORE_CONTO", False)
            _ChkLstPermessiAbilitati.Items.Add("CHIUSURE_CUSTOMIZED", False)
            _ChkLstPermessiAbilitati.Items.Add("SAFEPAY_FORM_FUNZIONI_TASTO_USCITA_CONTANTE", False)
            _ChkLstPermessiAbilitati.Items.Add("SAFEPAY_VENDITA_VISUALIZZA_TOTALE", False)
            ' VENDITA_CHIUSURA_CONTO is offered only when this workstation setting is True.
            ' Because it is inserted conditionally in the middle of the list, the position of
            ' every later key depends on the setting: with the flag on,
            ' SCONTRINO_ELIMINA_DOPO_COMANDA sits one index later than with it off. An entry's
            ' index is therefore not a stable way to identify it across workstations.
            If Libreria_Impostazioni._VG_SCONTRINO_Postazione_abilitata_PermessoChiusuraConto = True Then
                _ChkLstPermessiAbilitati.Items.Add("VENDITA_CHIUSURA_CONTO", False)
            End If
            ' From here to the end, indices shift by one with the setting above; only the key text
            ' stays constant.
            _ChkLstPermessiAbilitati.Items.Add("SCONTRINO_ELIMINA_DOPO_COMANDA", False)
            _ChkLstPermessiAbilitati.Items.Add("SCONTRINO_IMPOSTA_QTA", False)
            _ChkLstPermessiAbilitati.Items.Add("SCONTRINO_IMPOSTA_QTA_DOPO_COMANDA", False)
            _ChkLstPermessiAbilitati.Items.Add("SETTAGGI_IMPOSTAZIONI", False)
            _ChkLstPermessiAbilitati.Items.Add("VENDITA_RESO_VALORE_NEGATIVO", False)
            _ChkLstPermessiAbilitati.Items.Add("DOCUMENTI_ELIMINAZIONE", False)
            _ChkLstPermessiAbilitati.Items.Add("CHIUSURE_RAPPORTO_X", False)
            _ChkLstPermessiAbilitati.Items.Add("CASSETTI_OPERATORI_CHIUSURA_IMMEDIATA", False)
            _ChkLstPermessiAbilitati.Items.Add("VENDITA_CAMBIO_LISTINO", False)
        Catch ex As Exception
            ' A failure while filling the list is reported, not rethrown. The list can then be
            ' left partly filled, holding only the keys added before the error.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Checks every entry currently in the list. This includes VENDITA_CHIUSURA_CONTO only when the
    ''' last reset added it.
    ''' </summary>
    Private Sub BtnTutti_Click(sender As Object, e As EventArgs) Handles _bnTutti.Click
        Try
            ' The upper bound is Count - 1. On an empty list it is -1, so the loop body never runs
            ' and nothing is raised.
            For i As Integer = 0 To _ChkLstPermessiAbilitati.Items.Count - 1
                _ChkLstPermessiAbilitati.SetItemChecked(i, True)
            Next
        Catch ex As Exception
            ' An exception stops the loop partway, so entries after the failing index keep their
            ' previous check state.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Works the same way as BtnTutti_Click: the same loop over every index, but it sets the check
    ''' state to False instead of True.
    ''' </summary>
    Private Sub BtnNessuno_Click(sender As Object, e As EventArgs) Handles _bnNessuno.Click
        Try
            For i As Integer = 0 To _ChkLstPermessiAbilitati.Items.Count - 1
                _ChkLstPermessiAbilitati.SetItemChecked(i, False)
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Makes a plain click on an entry toggle its check mark, instead of merely selecting it. It
    ''' does this by reacting to the selection change and then clearing the selection.
    ''' </summary>
    Private Sub ListaPermessiAbilitati_SelectedIndexChanged(sender As Object, e As EventArgs) Handles _ChkLstPermessiAbilitati.SelectedIndexChanged
        Try
            ' The guard matters because resetting SelectedIndex to -1 below raises this same event
            ' again. On that nested call the index is -1, so nothing is toggled.
            If _ChkLstPermessiAbilitati.SelectedIndex > -1 Then
                ' Flips the current state of the selected entry. For example, selecting index 3
                ' while it is unchecked leaves it checked, and selecting it again later leaves it
                ' unchecked.
                _ChkLstPermessiAbilitati.SetItemChecked(_ChkLstPermessiAbilitati.SelectedIndex, Not _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.SelectedIndex))
            End If
            ' Clearing the selection is what lets a second click on the same entry toggle it
            ' again. SelectedIndexChanged fires only when the index changes, so without the reset,
            ' re-clicking an entry that is already selected would raise no event. The nested event
            ' raised here finds -1, skips the toggle and sets -1 again; that is no change, so the
            ' chain ends.
            _ChkLstPermessiAbilitati.SelectedIndex = -1
        Catch ex As Exception
            ' Errors from the toggle or from the reset are reported the same way as in the other
            ' handlers, and the selection may stay set if the failure came before it was cleared.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

End Class
