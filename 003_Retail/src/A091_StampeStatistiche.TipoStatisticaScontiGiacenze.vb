' Reconfigures the statistics-print form whenever one of six report-type radio buttons changes
' state, with one CheckedChanged handler per report type. Each handler runs the same fixed
' sequence over shared form controls: the options panel and its seven option radios, the radio,
' text box and button triples that pick a filter or grouping, the daily, periodic and stock-sign
' radios, and the extra check boxes. The handlers share no variables and communicate only through
' control state, so any property a handler does not set keeps the value the previous handler left.
' Only one handler changes the _rbScontrini caption, and the other five put it back.
Partial Public Class A091_StampeStatistiche
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every change of _rbScontiMAG, both when it is checked and when it is cleared,
    ''' because sender's Checked state is not tested; the layout left on screen comes from whichever
    ''' handler ran last. This layout hides the options panel and disables every filter, period and
    ''' stock-sign choice.
    ''' </summary>
    Private Sub _rbScontiMAG_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rbScontiMAG.CheckedChanged
        With Me
            ._panTipoStatistica.Visible = False
            ' Option 1 is checked before all seven options are hidden, so a choice made under
            ' another report type, such as FIFO under stock levels, cannot stay selected while
            ' invisible; checking an AutoCheck radio also clears the other options in its
            ' container.
            ._rbOpzione01.Checked = True
            ' Captions are blanked as well as hidden; the two handlers that show the panel write
            ' their own captions back.
            ._rbOpzione01.Visible = False : ._rbOpzione01.Text = "" : ._rbOpzione02.Visible = False : ._rbOpzione02.Text = ""
            ._rbOpzione03.Visible = False : ._rbOpzione03.Text = "" : ._rbOpzione04.Visible = False : ._rbOpzione04.Text = ""
            ._rbOpzione05.Visible = False : ._rbOpzione05.Text = "" : ._rbOpzione06.Visible = False : ._rbOpzione06.Text = ""
            ' Enabled goes back to True on the hidden options; all six handlers set all seven
            ' Enabled flags explicitly, so this does not depend on earlier state.
            ._rbOpzione07.Visible = False : ._rbOpzione07.Text = "" : ._rbOpzione01.Enabled = True : ._rbOpzione02.Enabled = True
            ._rbOpzione03.Enabled = True : ._rbOpzione04.Enabled = True : ._rbOpzione05.Enabled = True : ._rbOpzione06.Enabled = True
            ._rbOpzione07.Enabled = True
            ' Checking _rbSettore unchecks any other AutoCheck radio button in the same container,
            ' and clearing it straight after leaves none of them selected, so no grouping from the
            ' previous report survives; disabling alone would keep the old Checked value.
            ._rbSettore.Checked = True : ._rbSettore.Checked = False : ._rbSettore.Enabled = False : ._txtSettore.Enabled = False : ._bnSettore.Enabled = False
            ._rbGruppo.Enabled = False : ._txtGruppo.Enabled = False : ._bnGruppo.Enabled = False
            ._rbCategoria.Enabled = False : ._txtCategoria.Enabled = False : ._bnCategoria.Enabled = False
            ._rbProdotti.Enabled = False : ._txtProdotti.Enabled = False : ._bnProdotti.Enabled = False
            ._rbScontrini.Enabled = False : ._txtScontrini.Enabled = False : ._bnScontrini.Enabled = False
            ._rbPostazione.Enabled = False : ._txtPostazione.Enabled = False : ._bnPostazione.Enabled = False
            ._rbPagamenti.Enabled = False : ._txtPagamenti.Enabled = False : ._bnPagamenti.Enabled = False
            ._rbTurno.Enabled = False : ._txtTurno.Enabled = False : ._bnTurno.Enabled = False
            ._rbCliente.Enabled = False : ._txtCliente.Enabled = False : ._bnCliente.Enabled = False
            ._rbFornitore.Enabled = False : ._txtFornitore.Enabled = False : ._bnFornitore.Enabled = False
            ._rbOperatore.Enabled = False : ._txtOperatore.Enabled = False : ._bnOperatore.Enabled = False
            ._rbReparti.Enabled = False : ._txtReparti.Enabled = False : ._bnReparti.Enabled = False
            ._rbAliquoteIva.Enabled = False : ._txtAliquoteIva.Enabled = False : ._bnAliquoteIva.Enabled = False
            ._rdbNessunaSuddivisione.Enabled = False
            ._rb_giornaliero.Enabled = False
            ' _rb_mag_nulle is disabled here too, so no stock-sign filter keeps the enabled state
            ' left by the previous report type.
            ._rb_periodico.Enabled = False : ._rb_mag_pos.Enabled = False : ._rb_mag_NegNulle.Enabled = False : ._rb_mag_tutte.Enabled = False : ._rb_mag_nulle.Enabled = False : ._rb_mag_PosNeg.Enabled = False
            ._rb_mag_neg.Enabled = False
            ._rbTipoCliente.Enabled = False : ._txtTipoCliente.Enabled = False : ._bnTipoCliente.Enabled = False
            ' These boxes are cleared before being disabled, so a disabled box does not keep a
            ' tick from the previous report.
            ._chk_residui.Checked = False : ._chk_ricariche.Checked = False
            ._chk_residui.Enabled = False : ._chk_ricariche.Enabled = False
            ._chk_passaggi.Checked = False : ._chk_passaggi.Enabled = False
            ._rbMarca.Enabled = False : ._txtMarca.Enabled = False : ._bnMarca.Enabled = False
            ' _chk_noResi, _chk_noVincite, _chk_GiacenzeSoloPezzi and _chk_VenditeSoloPezzi are
            ' only disabled, not cleared, so their Checked state carries over between report
            ' types.
            ._chk_noResi.Enabled = False
            ._chk_noVincite.Enabled = False
            ._chk_GiacenzeSoloPezzi.Enabled = False
            ._chk_VenditeSoloPezzi.Enabled = False
            ._chk_precisioneMov.Enabled = False : ._chk_precisioneMov.Checked = False
            ._chk_MaxQtaVenduta.Checked = False : ._chk_MaxQtaVenduta.Enabled = False
            ' _chk_scMagDettagliata is cleared, but none of the six handlers touches its Enabled
            ' flag.
            ._chk_scMagDettagliata.Checked = False
            ._chkOrdiniEstSoloTotali.Checked = False : ._chkOrdiniEstSoloTotali.Enabled = False
            ' Puts back the caption that _rbOrdiniEsterni_CheckedChanged replaces with "ORDINI".
            ._rbScontrini.Text = "SCONTRINI"
        End With
    End Sub

    ''' <summary>
    ''' Produces exactly the same control state as _rbScontiMAG_CheckedChanged, and like it, also
    ''' runs when _rbNonMovimentati is cleared.
    ''' </summary>
    Private Sub _rbNonMovimentati_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rbNonMovimentati.CheckedChanged
        With Me
            ._panTipoStatistica.Visible = False
            ._rbOpzione01.Checked = True
            ._rbOpzione01.Visible = False : ._rbOpzione01.Text = "" : ._rbOpzione02.Visible = False : ._rbOpzione02.Text = ""
            ._rbOpzione03.Visible = False : ._rbOpzione03.Text = "" : ._rbOpzione04.Visible = False : ._rbOpzione04.Text = ""
            ._rbOpzione05.Visible = False : ._rbOpzione05.Text = "" : ._rbOpzione06.Visible = False : ._rbOpzione06.Text = ""
            ._rbOpzione07.Visible = False : ._rbOpzione07.Text = "" : ._rbOpzione01.Enabled = True : ._rbOpzione02.Enabled = True
            ._rbOpzione03.Enabled = True : ._rbOpzione04.Enabled = True : ._rbOpzione05.Enabled = True : ._rbOpzione06.Enabled = True
            ._rbOpzione07.Enabled = True
            ' Same check-then-clear of _rbSettore as in the stock-discount handler; a change to
            ' one of the three hidden-panel layouts must be copied to the other two to keep them
            ' identical.
            ._rbSettore.Checked = True : ._rbSettore.Checked = False : ._rbSettore.Enabled = False : ._txtSettore.Enabled = False : ._bnSettore.Enabled = False
            ._rbGruppo.Enabled = False : ._txtGruppo.Enabled = False : ._bnGruppo.Enabled = False
            ._rbCategoria.Enabled = False : ._txtCategoria.Enabled = False : ._bnCategoria.Enabled = False
            ._rbProdotti.Enabled = False : ._txtProdotti.Enabled = False : ._bnProdotti.Enabled = False
            ._rbScontrini.Enabled = False : ._txtScontrini.Enabled = False : ._bnScontrini.Enabled = False
            ._rbPostazione.Enabled = False : ._txtPostazione.Enabled = False : ._bnPostazione.Enabled = False
            ._rbPagamenti.Enabled = False : ._txtPagamenti.Enabled = False : ._bnPagamenti.Enabled = False
            ._rbTurno.Enabled = False : ._txtTurno.Enabled = False : ._bnTurno.Enabled = False
            ._rbCliente.Enabled = False : ._txtCliente.Enabled = False : ._bnCliente.Enabled = False
            ._rbFornitore.Enabled = False : ._txtFornitore.Enabled = False : ._bnFornitore.Enabled = False
            ._rbOperatore.Enabled = False : ._txtOperatore.Enabled = False : ._bnOperatore.Enabled = False
            ._rbReparti.Enabled = False : ._txtReparti.Enabled = False : ._bnReparti.Enabled = False
            ._rbAliquoteIva.Enabled = False : ._txtAliquoteIva.Enabled = False : ._bnAliquoteIva.Enabled = False
            ._rdbNessunaSuddivisione.Enabled = False
            ._rb_giornaliero.Enabled = False
            ' _rb_mag_nulle is disabled here too, so no stock-sign filter keeps the enabled state
            ' left by the previous report type.
            ._rb_periodico.Enabled = False : ._rb_mag_pos.Enabled = False : ._rb_mag_NegNulle.Enabled = False : ._rb_mag_tutte.Enabled = False : ._rb_mag_nulle.Enabled = False : ._rb_mag_PosNeg.Enabled = False
            ._rb_mag_neg.Enabled = False
            ._rbTipoCliente.Enabled = False : ._txtTipoCliente.Enabled = False : ._bnTipoCliente.Enabled = False
            ._chk_residui.Checked = False : ._chk_ricariche.Checked = False
            ._chk_residui.Enabled = False : ._chk_ricariche.Enabled = False
            ._chk_passaggi.Checked = False : ._chk_passaggi.Enabled = False
            ._rbMarca.Enabled = False : ._txtMarca.Enabled = False : ._bnMarca.Enabled = False
            ._chk_noResi.Enabled = False
            ._chk_noVincite.Enabled = False
            ._chk_GiacenzeSoloPezzi.Enabled = False
            ._chk_VenditeSoloPezzi.Enabled = False
            ._chk_precisioneMov.Enabled = False : ._chk_precisioneMov.Checked = False
            ._chk_MaxQtaVenduta.Checked = False : ._chk_MaxQtaVenduta.Enabled = False
            ._chk_scMagDettagliata.Checked = False
            ._chkOrdiniEstSoloTotali.Checked = False : ._chkOrdiniEstSoloTotali.Enabled = False
            ' If the user moves straight from external orders to this report, this line restores
            ' the "SCONTRINI" caption.
            ._rbScontrini.Text = "SCONTRINI"
        End With
    End Sub

    ''' <summary>
    ''' Margin report: keeps the options panel hidden and also disables the seven option radios,
    ''' then enables the Settore, Gruppo, Categoria and Prodotti filters, the Cliente radio and text
    ''' box, _rdbNessunaSuddivisione, _chk_noResi and _chk_noVincite.
    ''' </summary>
    Private Sub _rb_margini_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rb_margini.CheckedChanged
        With Me
            ._panTipoStatistica.Visible = False
            ._rbOpzione01.Checked = True
            ._rbOpzione01.Visible = False : ._rbOpzione01.Text = "" : ._rbOpzione02.Visible = False : ._rbOpzione02.Text = ""
            ._rbOpzione03.Visible = False : ._rbOpzione03.Text = "" : ._rbOpzione04.Visible = False : ._rbOpzione04.Text = ""
            ._rbOpzione05.Visible = False : ._rbOpzione05.Text = "" : ._rbOpzione06.Visible = False : ._rbOpzione06.Text = ""
            ' The options are disabled here, while the other hidden-panel handlers leave them
            ' enabled.
            ._rbOpzione07.Visible = False : ._rbOpzione07.Text = "" : ._rbOpzione01.Enabled = False : ._rbOpzione02.Enabled = False
            ._rbOpzione03.Enabled = False : ._rbOpzione04.Enabled = False : ._rbOpzione05.Enabled = False : ._rbOpzione06.Enabled = False
            ._rbOpzione07.Enabled = False
            ' _rdbNessunaSuddivisione may still be disabled at this point; a programmatic Checked
            ' change does not need Enabled, and this makes no subdivision the default for this
            ' report. It is enabled further down.
            ._rdbNessunaSuddivisione.Checked = True
            ' Unlike the other handlers, _rbSettore is only cleared and not checked first, because
            ' checking it would clear _rdbNessunaSuddivisione if they share a container and undo
            ' the line above.
            ._rbSettore.Checked = False : ._rbSettore.Enabled = True : ._txtSettore.Enabled = True : ._bnSettore.Enabled = True
            ._rbGruppo.Enabled = True : ._txtGruppo.Enabled = True : ._bnGruppo.Enabled = True
            ._rbCategoria.Enabled = True : ._txtCategoria.Enabled = True : ._bnCategoria.Enabled = True
            ._rbProdotti.Enabled = True : ._txtProdotti.Enabled = True : ._bnProdotti.Enabled = True
            ._rbScontrini.Enabled = False : ._txtScontrini.Enabled = False : ._bnScontrini.Enabled = False
            ._rbPostazione.Enabled = False : ._txtPostazione.Enabled = False : ._bnPostazione.Enabled = False
            ._rbPagamenti.Enabled = False : ._txtPagamenti.Enabled = False : ._bnPagamenti.Enabled = False
            ._rbTurno.Enabled = False : ._txtTurno.Enabled = False : ._bnTurno.Enabled = False
            ._rbCliente.Enabled = False : ._txtCliente.Enabled = False : ._bnCliente.Enabled = False
            ._rbFornitore.Enabled = False : ._txtFornitore.Enabled = False : ._bnFornitore.Enabled = False
            ._rbOperatore.Enabled = False : ._txtOperatore.Enabled = False : ._bnOperatore.Enabled = False
            ._rbReparti.Enabled = False : ._txtReparti.Enabled = False : ._bnReparti.Enabled = False
            ._rbAliquoteIva.Enabled = False : ._txtAliquoteIva.Enabled = False : ._bnAliquoteIva.Enabled = False
            ._rdbNessunaSuddivisione.Enabled = True
            ._rb_giornaliero.Enabled = False
            ' All stock-sign radios stay disabled for this report.
            ._rb_periodico.Enabled = False : ._rb_mag_pos.Enabled = False : ._rb_mag_NegNulle.Enabled = False : ._rb_mag_tutte.Enabled = False : ._rb_mag_nulle.Enabled = False : ._rb_mag_PosNeg.Enabled = False
            ._rb_mag_neg.Enabled = False
            ._rbTipoCliente.Enabled = False : ._txtTipoCliente.Enabled = False : ._bnTipoCliente.Enabled = False
            ._chk_residui.Checked = False : ._chk_ricariche.Checked = False
            ._chk_residui.Enabled = False : ._chk_ricariche.Enabled = False
            ._chk_passaggi.Checked = False : ._chk_passaggi.Enabled = False
            ' Re-enables the Cliente radio and text box after the blanket disable a few lines
            ' above; the net state comes from this later line. _bnCliente stays disabled, so a
            ' value can be typed but the button beside it cannot be used.
            ._rbCliente.Enabled = True : ._txtCliente.Enabled = True
            ._rbMarca.Enabled = False : ._txtMarca.Enabled = False : ._bnMarca.Enabled = False
            ' Among the six handlers, only this one enables _chk_noResi and _chk_noVincite; their
            ' ticks are not cleared, so earlier choices carry over.
            ._chk_noResi.Enabled = True
            ._chk_noVincite.Enabled = True
            ._chk_GiacenzeSoloPezzi.Enabled = False
            ._chk_VenditeSoloPezzi.Enabled = False
            ._chk_precisioneMov.Enabled = False : ._chk_precisioneMov.Checked = False
            ._chk_MaxQtaVenduta.Checked = False : ._chk_MaxQtaVenduta.Enabled = False
            ._chk_scMagDettagliata.Checked = False
            ._chkOrdiniEstSoloTotali.Checked = False : ._chkOrdiniEstSoloTotali.Enabled = False
            ._rbScontrini.Text = "SCONTRINI"
        End With
    End Sub

    ''' <summary>
    ''' Sets the screen for the issued-invoices report. It matches the stock-discount layout.
    ''' </summary>
    Private Sub _rbFattureEmesse_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rbFattureEmesse.CheckedChanged
        ' Statement order differs slightly from the stock-discount handler, with the stock-sign
        ' line split in two and _chk_passaggi disabled before it is cleared, but the resulting
        ' control state is the same.
        With Me
            ._panTipoStatistica.Visible = False
            ._rbOpzione01.Checked = True
            ._rbOpzione01.Visible = False : ._rbOpzione01.Text = "" : ._rbOpzione02.Visible = False : ._rbOpzione02.Text = ""
            ._rbOpzione03.Visible = False : ._rbOpzione03.Text = "" : ._rbOpzione04.Visible = False : ._rbOpzione04.Text = ""
            ._rbOpzione05.Visible = False : ._rbOpzione05.Text = "" : ._rbOpzione06.Visible = False : ._rbOpzione06.Text = ""
            ._rbOpzione07.Visible = False : ._rbOpzione07.Text = "" : ._rbOpzione01.Enabled = True : ._rbOpzione02.Enabled = True
            ._rbOpzione03.Enabled = True : ._rbOpzione04.Enabled = True : ._rbOpzione05.Enabled = True : ._rbOpzione06.Enabled = True
            ._rbOpzione07.Enabled = True
            ._rbSettore.Checked = True : ._rbSettore.Checked = False : ._rbSettore.Enabled = False : ._txtSettore.Enabled = False : ._bnSettore.Enabled = False
            ._rbGruppo.Enabled = False : ._txtGruppo.Enabled = False : ._bnGruppo.Enabled = False
            ._rbCategoria.Enabled = False : ._txtCategoria.Enabled = False : ._bnCategoria.Enabled = False
            ._rbProdotti.Enabled = False : ._txtProdotti.Enabled = False : ._bnProdotti.Enabled = False
            ._rbScontrini.Enabled = False : ._txtScontrini.Enabled = False : ._bnScontrini.Enabled = False
            ._rbPostazione.Enabled = False : ._txtPostazione.Enabled = False : ._bnPostazione.Enabled = False
            ._rbPagamenti.Enabled = False : ._txtPagamenti.Enabled = False : ._bnPagamenti.Enabled = False
            ._rbTurno.Enabled = False : ._txtTurno.Enabled = False : ._bnTurno.Enabled = False
            ._rbCliente.Enabled = False : ._txtCliente.Enabled = False : ._bnCliente.Enabled = False
            ._rbFornitore.Enabled = False : ._txtFornitore.Enabled = False : ._bnFornitore.Enabled = False
            ._rbOperatore.Enabled = False : ._txtOperatore.Enabled = False : ._bnOperatore.Enabled = False
            ._rbReparti.Enabled = False : ._txtReparti.Enabled = False : ._bnReparti.Enabled = False
            ._rbAliquoteIva.Enabled = False : ._txtAliquoteIva.Enabled = False : ._bnAliquoteIva.Enabled = False
            ._rdbNessunaSuddivisione.Enabled = False
            ._rb_giornaliero.Enabled = False
            ._rb_periodico.Enabled = False : ._rb_mag_pos.Enabled = False : ._rb_mag_NegNulle.Enabled = False
            ._rb_mag_tutte.Enabled = False : ._rb_mag_nulle.Enabled = False : ._rb_mag_PosNeg.Enabled = False
            ._rb_mag_neg.Enabled = False
            ._rbTipoCliente.Enabled = False : ._txtTipoCliente.Enabled = False : ._bnTipoCliente.Enabled = False
            ._chk_residui.Checked = False : ._chk_ricariche.Checked = False
            ._chk_residui.Enabled = False : ._chk_ricariche.Enabled = False
            ' Clearing after disabling still works, because a programmatic Checked change does not
            ' need the box to be enabled.
            ._chk_passaggi.Enabled = False : ._chk_passaggi.Checked = False
            ._rbMarca.Enabled = False : ._txtMarca.Enabled = False : ._bnMarca.Enabled = False
            ._chk_noResi.Enabled = False
            ._chk_noVincite.Enabled = False
            ._chk_GiacenzeSoloPezzi.Enabled = False
            ._chk_VenditeSoloPezzi.Enabled = False
            ._chk_precisioneMov.Enabled = False : ._chk_precisioneMov.Checked = False
            ._chk_MaxQtaVenduta.Checked = False : ._chk_MaxQtaVenduta.Enabled = False
            ._chk_scMagDettagliata.Checked = False
            ._chkOrdiniEstSoloTotali.Checked = False : ._chkOrdiniEstSoloTotali.Enabled = False
            ' Restores the caption in case the external-orders layout changed it.
            ._rbScontrini.Text = "SCONTRINI"
        End With
    End Sub

    ''' <summary>
    ''' Stock-level report: shows the options panel with three options labelled LIFO, FIFO and a
    ''' third caption, and enables the Settore, Gruppo, Categoria, Prodotti, Fornitore, Reparti,
    ''' AliquoteIva and Marca filters and six stock-sign radios; _rb_giornaliero, _rb_periodico and
    ''' _rdbNessunaSuddivisione stay disabled.
    ''' </summary>
    Private Sub _rbGiacenze_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rbGiacenze.CheckedChanged
        With Me
            ._panTipoStatistica.Visible = True
            ' Option 1 is checked before its caption becomes LIFO; options 2 and 3 are disabled
            ' below, so LIFO is the only choice the user can make while this layout is active.
            ._rbOpzione01.Checked = True
            ._rbOpzione01.Visible = True : ._rbOpzione01.Text = "LIFO" : ._rbOpzione02.Visible = True : ._rbOpzione02.Text = "FIFO"
            ' LIFO and FIFO are fixed strings; the third caption is read from
            ' Retail.Localizzazione._DG.
            ._rbOpzione03.Visible = True : ._rbOpzione03.Text = Retail.Localizzazione._DG("00640508") : ._rbOpzione04.Visible = False : ._rbOpzione04.Text = ""
            ._rbOpzione05.Visible = False : ._rbOpzione05.Text = "" : ._rbOpzione06.Visible = False : ._rbOpzione06.Text = ""
            ' Options 4 to 7 are hidden but left enabled; only options 2 and 3 are disabled, which
            ' locks the visible choice to option 1.
            ._rbOpzione07.Visible = False : ._rbOpzione07.Text = "" : ._rbOpzione01.Enabled = True : ._rbOpzione02.Enabled = False
            ._rbOpzione03.Enabled = False : ._rbOpzione04.Enabled = True : ._rbOpzione05.Enabled = True : ._rbOpzione06.Enabled = True
            ._rbOpzione07.Enabled = True
            ' Here _rbSettore is checked and left checked, so Settore is the default selection;
            ' this also clears any other AutoCheck radio in its container, such as
            ' _rdbNessunaSuddivisione if they share one.
            ._rbSettore.Checked = True : ._rbSettore.Enabled = True : ._txtSettore.Enabled = True : ._bnSettore.Enabled = True
            ._rbGruppo.Enabled = True : ._txtGruppo.Enabled = True : ._bnGruppo.Enabled = True
            ._rbCategoria.Enabled = True : ._txtCategoria.Enabled = True : ._bnCategoria.Enabled = True
            ._rbProdotti.Enabled = True : ._txtProdotti.Enabled = True : ._bnProdotti.Enabled = True
            ._rbScontrini.Enabled = False : ._txtScontrini.Enabled = False : ._bnScontrini.Enabled = False
            ._rbPostazione.Enabled = False : ._txtPostazione.Enabled = False : ._bnPostazione.Enabled = False
            ._rbPagamenti.Enabled = False : ._txtPagamenti.Enabled = False : ._bnPagamenti.Enabled = False
            ._rbTurno.Enabled = False : ._txtTurno.Enabled = False : ._bnTurno.Enabled = False
            ._rbCliente.Enabled = False : ._txtCliente.Enabled = False : ._bnCliente.Enabled = False
            ._rbFornitore.Enabled = True : ._txtFornitore.Enabled = True : ._bnFornitore.Enabled = True
            ._rbOperatore.Enabled = False : ._txtOperatore.Enabled = False : ._bnOperatore.Enabled = False
            ._rbReparti.Enabled = True : ._txtReparti.Enabled = True : ._bnReparti.Enabled = True
            ._rbAliquoteIva.Enabled = True : ._txtAliquoteIva.Enabled = True : ._bnAliquoteIva.Enabled = True
            ._rdbNessunaSuddivisione.Enabled = False
            ._rb_giornaliero.Enabled = False
            ' The six stock-sign radios are enabled but none is checked; none of the six handlers
            ' sets their Checked state, so whichever was selected before stays selected.
            ._rb_periodico.Enabled = False : ._rb_mag_pos.Enabled = True : ._rb_mag_NegNulle.Enabled = True : ._rb_mag_tutte.Enabled = True
            ._rb_mag_nulle.Enabled = True : ._rb_mag_PosNeg.Enabled = True
            ._rb_mag_neg.Enabled = True
            ._rbTipoCliente.Enabled = False : ._txtTipoCliente.Enabled = False : ._bnTipoCliente.Enabled = False
            ._chk_residui.Checked = False : ._chk_ricariche.Checked = False
            ._chk_residui.Enabled = False : ._chk_ricariche.Enabled = False
            ._chk_passaggi.Enabled = False : ._chk_passaggi.Checked = False
            ' Among the six handlers, only this one enables the Marca radio, text box and button.
            ._rbMarca.Enabled = True : ._txtMarca.Enabled = True : ._bnMarca.Enabled = True
            ._chk_noResi.Enabled = False
            ._chk_noVincite.Enabled = False
            ._chk_GiacenzeSoloPezzi.Enabled = False
            ._chk_VenditeSoloPezzi.Enabled = False
            ._chk_precisioneMov.Enabled = False : ._chk_precisioneMov.Checked = False
            ._chk_MaxQtaVenduta.Checked = False : ._chk_MaxQtaVenduta.Enabled = False
            ._chk_scMagDettagliata.Checked = False
            ._chkOrdiniEstSoloTotali.Checked = False : ._chkOrdiniEstSoloTotali.Enabled = False
            ' Restores the caption in case the external-orders layout changed it.
            ._rbScontrini.Text = "SCONTRINI"
        End With
    End Sub

    ''' <summary>
    ''' External-orders report: shows the options panel with three options, all enabled, and enables
    ''' the Categoria, Prodotti and Fornitore filters; it relabels _rbScontrini as "ORDINI" and
    ''' enables _chkOrdiniEstSoloTotali, which no other handler enables.
    ''' </summary>
    Private Sub _rbOrdiniEsterni_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rbOrdiniEsterni.CheckedChanged
        With Me
            ._panTipoStatistica.Visible = True
            ._rbOpzione01.Checked = True
            ' All three captions are read from Retail.Localizzazione._DG, each with its own key.
            ._rbOpzione01.Visible = True : ._rbOpzione01.Text = Retail.Localizzazione._DG("00640509") : ._rbOpzione02.Visible = True : ._rbOpzione02.Text = Retail.Localizzazione._DG("00640510")
            ._rbOpzione03.Visible = True : ._rbOpzione03.Text = Retail.Localizzazione._DG("00640511") : ._rbOpzione04.Visible = False : ._rbOpzione04.Text = ""
            ._rbOpzione05.Visible = False : ._rbOpzione05.Text = "" : ._rbOpzione06.Visible = False : ._rbOpzione06.Text = ""
            ._rbOpzione07.Visible = False : ._rbOpzione07.Text = "" : ._rbOpzione01.Enabled = True : ._rbOpzione02.Enabled = True
            ._rbOpzione03.Enabled = True : ._rbOpzione04.Enabled = True : ._rbOpzione05.Enabled = True : ._rbOpzione06.Enabled = True
            ._rbOpzione07.Enabled = True
            ' Same check-then-clear of _rbSettore as the hidden-panel layouts, which empties the
            ' group before Categoria is checked at the end.
            ._rbSettore.Checked = True : ._rbSettore.Checked = False : ._rbSettore.Enabled = False : ._txtSettore.Enabled = False : ._bnSettore.Enabled = False
            ._rbGruppo.Enabled = False : ._txtGruppo.Enabled = False : ._bnGruppo.Enabled = False
            ._rbCategoria.Enabled = True : ._txtCategoria.Enabled = True : ._bnCategoria.Enabled = True
            ._rbProdotti.Enabled = True : ._txtProdotti.Enabled = True : ._bnProdotti.Enabled = True
            ' The radio becomes selectable under the caption "ORDINI", but its text box and button
            ' stay disabled, so no value can be entered beside it; the other five handlers set the
            ' caption back to "SCONTRINI".
            ._rbScontrini.Enabled = True : ._txtScontrini.Enabled = False : ._bnScontrini.Enabled = False : ._rbScontrini.Text = "ORDINI"
            ._rbPostazione.Enabled = False : ._txtPostazione.Enabled = False : ._bnPostazione.Enabled = False
            ._rbPagamenti.Enabled = False : ._txtPagamenti.Enabled = False : ._bnPagamenti.Enabled = False
            ._rbTurno.Enabled = False : ._txtTurno.Enabled = False : ._bnTurno.Enabled = False
            ._rbCliente.Enabled = False : ._txtCliente.Enabled = False : ._bnCliente.Enabled = False
            ._rbFornitore.Enabled = True : ._txtFornitore.Enabled = True : ._bnFornitore.Enabled = True
            ._rbOperatore.Enabled = False : ._txtOperatore.Enabled = False : ._bnOperatore.Enabled = False
            ._rbReparti.Enabled = False : ._txtReparti.Enabled = False : ._bnReparti.Enabled = False
            ._rbAliquoteIva.Enabled = False : ._txtAliquoteIva.Enabled = False : ._bnAliquoteIva.Enabled = False
            ._rdbNessunaSuddivisione.Enabled = False
            ._rb_giornaliero.Enabled = False
            ._rb_periodico.Enabled = False : ._rb_mag_pos.Enabled = False : ._rb_mag_NegNulle.Enabled = False : ._rb_mag_tutte.Enabled = False
            ._rb_mag_nulle.Enabled = False : ._rb_mag_PosNeg.Enabled = False
            ._rb_mag_neg.Enabled = False
            ._rbTipoCliente.Enabled = False : ._txtTipoCliente.Enabled = False : ._bnTipoCliente.Enabled = False
            ._chk_residui.Checked = False : ._chk_ricariche.Checked = False
            ._chk_residui.Enabled = False : ._chk_ricariche.Enabled = False
            ._chk_passaggi.Enabled = False : ._chk_passaggi.Checked = False
            ._rbMarca.Enabled = False : ._txtMarca.Enabled = False : ._bnMarca.Enabled = False
            ._chk_noResi.Enabled = False
            ._chk_noVincite.Enabled = False
            ._chk_GiacenzeSoloPezzi.Enabled = False
            ._chk_VenditeSoloPezzi.Enabled = False
            ._chk_precisioneMov.Enabled = False : ._chk_precisioneMov.Checked = False
            ._chk_MaxQtaVenduta.Checked = False : ._chk_MaxQtaVenduta.Enabled = False
            ._chk_scMagDettagliata.Checked = False
            ' The box is cleared and then enabled, so it starts unticked each time this handler
            ' runs.
            ._chkOrdiniEstSoloTotali.Checked = False : ._chkOrdiniEstSoloTotali.Enabled = True
            ' Checking _rbCategoria last makes it the default selection; if this line came before
            ' the _rbSettore toggle above, that toggle would clear it again whenever the two
            ' radios share a container.
            ._rbCategoria.Checked = True
        End With
    End Sub

End Class
