' Reconfigures the statistics print form whenever one of six report-type radio buttons changes
' state, by rewriting the visibility, captions, enabled flags and selections of one shared set of
' controls. Most filters are a triple of a radio button, a text box and a button, which are
' switched on or off together; a panel of seven option radios and a row of check boxes complete
' the set. Each handler writes nearly the same long list of properties, so the screen shows
' whatever the last handler to run left behind. A property that a handler does not write keeps the
' value from the previous layout. The option captions come from Localizzazione._DG with fixed
' keys, and _rbScontrini's caption switches between "ORDINI" and "SCONTRINI".
Partial Class A091_StampeStatistiche
    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "

    ''' <summary>
    ''' Layout for this report type: five captioned options with only the third usable and selected,
    ''' Categoria and Prodotti as the only enabled filters, every check box disabled, and
    ''' _rbScontrini relabelled "ORDINI". CheckedChanged fires when the button is cleared as well as
    ''' when it is set, and the sender's state is never tested, so this handler also runs on
    ''' deselection; the layout that stays is that of whichever handler runs last.
    ''' </summary>
    Private Sub _rbOrdiniInterni_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rbOrdiniInterni.CheckedChanged

        With Me

            ' Made visible here; the biometric-reader, movement and issued-documents handlers hide
            ' it again.
            ._panTipoStatistica.Visible = True

            ' Option 1 is checked first and option 3 is checked further down, so the later check
            ' is the selection that remains; option 1 also ends up disabled.
            ._rbOpzione01.Checked = True

            ._rbOpzione01.Visible = True
            ' Each caption is fetched from Localizzazione._DG with a fixed key; options 1 to 5 use
            ' the same keys as the goods-movement layout.
            ._rbOpzione01.Text = Localizzazione._DG("00640513")

            ._rbOpzione02.Visible = True
            ._rbOpzione02.Text = Localizzazione._DG("00640514")

            ._rbOpzione03.Visible = True
            ._rbOpzione03.Text = Localizzazione._DG("00640515")

            ._rbOpzione04.Visible = True
            ._rbOpzione04.Text = Localizzazione._DG("00640516")

            ._rbOpzione05.Visible = True
            ._rbOpzione05.Text = Localizzazione._DG("00640517")

            ' Options 6 and 7 are hidden and their captions blanked, so no text from the Fidelity
            ' or another layout is left on them.
            ._rbOpzione06.Visible = False
            ._rbOpzione06.Text = ""

            ._rbOpzione07.Visible = False
            ._rbOpzione07.Text = ""

            ' Only option 3 stays enabled and checked, so the user cannot change the sub-option
            ' for this report type; options 1, 2, 4 and 5 remain visible but greyed out.
            ._rbOpzione01.Enabled = False
            ._rbOpzione02.Enabled = False
            ._rbOpzione03.Enabled = True
            ._rbOpzione03.Checked = True
            ._rbOpzione04.Enabled = False
            ._rbOpzione05.Enabled = False
            ._rbOpzione06.Enabled = False
            ._rbOpzione07.Enabled = False

            ' Setting _rbSettore on and then off deselects whichever filter radio the previous
            ' layout left active, because a radio group keeps at most one selection; no filter is
            ' chosen until _rbCategoria is checked at the end of the handler.
            ._rbSettore.Checked = True
            ._rbSettore.Checked = False
            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            ' Categoria and Prodotti are the only filter triples enabled here. Each other triple
            ' is disabled, but the text in its text box is never cleared.
            ._rbCategoria.Enabled = True
            ._txtCategoria.Enabled = True
            ._bnCategoria.Enabled = True

            ._rbProdotti.Enabled = True
            ._txtProdotti.Enabled = True
            ._bnProdotti.Enabled = True

            ._rbScontrini.Enabled = False
            ._txtScontrini.Enabled = False
            ._bnScontrini.Enabled = False

            ._rbPostazione.Enabled = False
            ._txtPostazione.Enabled = False
            ._bnPostazione.Enabled = False

            ._rbPagamenti.Enabled = False
            ._txtPagamenti.Enabled = False
            ._bnPagamenti.Enabled = False

            ._rbTurno.Enabled = False
            ._txtTurno.Enabled = False
            ._bnTurno.Enabled = False

            ._rbCliente.Enabled = False
            ._txtCliente.Enabled = False
            ._bnCliente.Enabled = False

            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            ._rbOperatore.Enabled = False
            ._txtOperatore.Enabled = False
            ._bnOperatore.Enabled = False

            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rdbNessunaSuddivisione.Enabled = False

            ' The period and stock-sign radios are disabled without changing which one is checked,
            ' so their last selection is kept.
            ._rb_giornaliero.Enabled = False
            ._rb_periodico.Enabled = False
            ._rb_mag_pos.Enabled = False
            ._rb_mag_NegNulle.Enabled = False
            ._rb_mag_tutte.Enabled = False
            ._rb_mag_nulle.Enabled = False
            ._rb_mag_PosNeg.Enabled = False
            ._rb_mag_neg.Enabled = False

            ._rbTipoCliente.Enabled = False
            ._txtTipoCliente.Enabled = False
            ._bnTipoCliente.Enabled = False


            ' Residui and ricariche are unticked before being disabled, so a tick set under the
            ' Fidelity layout cannot stay on while greyed out.
            ._chk_residui.Checked = False
            ._chk_ricariche.Checked = False
            ._chk_residui.Enabled = False
            ._chk_ricariche.Enabled = False

            ._chk_passaggi.Enabled = False
            ._chk_passaggi.Checked = False

            ._rbMarca.Enabled = False
            ._txtMarca.Enabled = False
            ._bnMarca.Enabled = False
            ' noResi and noVincite are only disabled and their Checked value is left as it was, so
            ' a tick made under another layout survives here.
            ._chk_noResi.Enabled = False
            ._chk_noVincite.Enabled = False

            ' Disabled the same way, without touching Checked.
            ._chk_GiacenzeSoloPezzi.Enabled = False

            ._chk_VenditeSoloPezzi.Enabled = False

            ._chk_precisioneMov.Enabled = False
            ._chk_precisioneMov.Checked = False

            ._chk_MaxQtaVenduta.Checked = False
            ._chk_MaxQtaVenduta.Enabled = False

            ' Only Checked is reset; none of the six handlers writes this box's Enabled flag, so
            ' it keeps whatever Enabled value it had before.
            ._chk_scMagDettagliata.Checked = False

            ._chkOrdiniEstSoloTotali.Checked = False
            ._chkOrdiniEstSoloTotali.Enabled = False

            ' Relabels the receipts filter radio for this report type, even though that radio is
            ' disabled in this layout; every other handler sets the caption back to "SCONTRINI".
            ._rbScontrini.Text = "ORDINI"

            ' Checked last, after the _rbSettore reset, so Categoria is the active filter when the
            ' handler returns.
            ._rbCategoria.Checked = True

        End With

    End Sub

    ''' <summary>
    ''' Same layout as the internal-orders handler with two differences: the Operatore filter is
    ''' also enabled, and _rbScontrini keeps the "SCONTRINI" caption. Like every handler here, it
    ''' also runs when its button is cleared.
    ''' </summary>
    Private Sub _rbSpostamentiMerce_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rbSpostamentiMerce.CheckedChanged

        With Me

            ._panTipoStatistica.Visible = True

            ._rbOpzione01.Checked = True

            ._rbOpzione01.Visible = True
            ' The captions use the same keys as the internal-orders layout, so options 1 to 5 read
            ' the same in both report types.
            ._rbOpzione01.Text = Localizzazione._DG("00640513")

            ._rbOpzione02.Visible = True
            ._rbOpzione02.Text = Localizzazione._DG("00640514")

            ._rbOpzione03.Visible = True
            ._rbOpzione03.Text = Localizzazione._DG("00640515")

            ._rbOpzione04.Visible = True
            ._rbOpzione04.Text = Localizzazione._DG("00640516")

            ._rbOpzione05.Visible = True
            ._rbOpzione05.Text = Localizzazione._DG("00640517")

            ._rbOpzione06.Visible = False
            ._rbOpzione06.Text = ""

            ._rbOpzione07.Visible = False
            ._rbOpzione07.Text = ""

            ._rbOpzione01.Enabled = False
            ._rbOpzione02.Enabled = False
            ._rbOpzione03.Enabled = True
            ' As in the orders layout, option 3 is the only enabled option and the one that ends
            ' up checked, which overrides the earlier check on option 1.
            ._rbOpzione03.Checked = True
            ._rbOpzione04.Enabled = False
            ._rbOpzione05.Enabled = False
            ._rbOpzione06.Enabled = False
            ._rbOpzione07.Enabled = False

            ' Turning _rbSettore on and then off clears the filter selection left by the previous
            ' layout before _rbCategoria is chosen at the end.
            ._rbSettore.Checked = True
            ._rbSettore.Checked = False
            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            ._rbCategoria.Enabled = True
            ._txtCategoria.Enabled = True
            ._bnCategoria.Enabled = True

            ._rbProdotti.Enabled = True
            ._txtProdotti.Enabled = True
            ._bnProdotti.Enabled = True

            ._rbScontrini.Enabled = False
            ._txtScontrini.Enabled = False
            ._bnScontrini.Enabled = False

            ._rbPostazione.Enabled = False
            ._txtPostazione.Enabled = False
            ._bnPostazione.Enabled = False

            ._rbPagamenti.Enabled = False
            ._txtPagamenti.Enabled = False
            ._bnPagamenti.Enabled = False

            ._rbTurno.Enabled = False
            ._txtTurno.Enabled = False
            ._bnTurno.Enabled = False

            ._rbCliente.Enabled = False
            ._txtCliente.Enabled = False
            ._bnCliente.Enabled = False

            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            ' Operatore is the one filter that this layout enables on top of the orders layout's
            ' Categoria and Prodotti.
            ._rbOperatore.Enabled = True
            ._txtOperatore.Enabled = True
            ._bnOperatore.Enabled = True

            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rdbNessunaSuddivisione.Enabled = False

            ._rb_giornaliero.Enabled = False
            ._rb_periodico.Enabled = False
            ._rb_mag_pos.Enabled = False
            ._rb_mag_NegNulle.Enabled = False
            ._rb_mag_tutte.Enabled = False
            ._rb_mag_nulle.Enabled = False
            ._rb_mag_PosNeg.Enabled = False
            ._rb_mag_neg.Enabled = False

            ._rbTipoCliente.Enabled = False
            ._txtTipoCliente.Enabled = False
            ._bnTipoCliente.Enabled = False


            ._chk_residui.Checked = False
            ._chk_ricariche.Checked = False
            ' Unticked, then disabled, so the fidelity-only check boxes carry no value into this
            ' report.
            ._chk_residui.Enabled = False
            ._chk_ricariche.Enabled = False

            ._chk_passaggi.Enabled = False
            ._chk_passaggi.Checked = False


            ._rbMarca.Enabled = False
            ._txtMarca.Enabled = False
            ._bnMarca.Enabled = False
            ._chk_noResi.Enabled = False
            ._chk_noVincite.Enabled = False

            ._chk_GiacenzeSoloPezzi.Enabled = False

            ._chk_VenditeSoloPezzi.Enabled = False

            ._chk_precisioneMov.Enabled = False
            ._chk_precisioneMov.Checked = False

            ._chk_MaxQtaVenduta.Checked = False
            ._chk_MaxQtaVenduta.Enabled = False

            ._chk_scMagDettagliata.Checked = False

            ._chkOrdiniEstSoloTotali.Checked = False
            ._chkOrdiniEstSoloTotali.Enabled = False

            ' Restores the caption that the internal-orders layout changes to "ORDINI".
            ._rbScontrini.Text = "SCONTRINI"

            ' Categoria becomes the active filter, selected after the reset above so that it is
            ' the one left checked.
            ._rbCategoria.Checked = True

        End With

    End Sub

    ''' <summary>
    ''' Hides the option panel and all seven option radios, blanks their captions, and disables
    ''' every filter triple and the check boxes this handler writes, so the form offers no
    ''' sub-option or filter for this report type.
    ''' </summary>
    Private Sub _rbOperatoriLettBiometrico_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbOperatoriLettBiometrico.CheckedChanged
        With Me

            ._panTipoStatistica.Visible = False

            ' Option 1 stays the checked option even though every option is hidden.
            ._rbOpzione01.Checked = True

            ._rbOpzione01.Visible = False
            ._rbOpzione01.Text = ""

            ._rbOpzione02.Visible = False
            ._rbOpzione02.Text = ""

            ._rbOpzione03.Visible = False
            ._rbOpzione03.Text = ""

            ._rbOpzione04.Visible = False
            ._rbOpzione04.Text = ""

            ._rbOpzione05.Visible = False
            ._rbOpzione05.Text = ""

            ._rbOpzione06.Visible = False
            ._rbOpzione06.Text = ""

            ._rbOpzione07.Visible = False
            ._rbOpzione07.Text = ""

            ' All seven options are left enabled but invisible; the orders and goods-movement
            ' layouts disable all but option 3 again when they show them.
            ._rbOpzione01.Enabled = True
            ._rbOpzione02.Enabled = True
            ._rbOpzione03.Enabled = True
            ._rbOpzione04.Enabled = True
            ._rbOpzione05.Enabled = True
            ._rbOpzione06.Enabled = True
            ._rbOpzione07.Enabled = True

            ' The on/off toggle clears the active filter radio, and no filter is reselected
            ' afterwards, so this layout leaves none checked.
            ._rbSettore.Checked = True
            ._rbSettore.Checked = False
            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            ._rbProdotti.Enabled = False
            ._txtProdotti.Enabled = False
            ._bnProdotti.Enabled = False

            ._rbScontrini.Enabled = False
            ._txtScontrini.Enabled = False
            ._bnScontrini.Enabled = False

            ._rbPostazione.Enabled = False
            ._txtPostazione.Enabled = False
            ._bnPostazione.Enabled = False

            ._rbPagamenti.Enabled = False
            ._txtPagamenti.Enabled = False
            ._bnPagamenti.Enabled = False

            ._rbTurno.Enabled = False
            ._txtTurno.Enabled = False
            ._bnTurno.Enabled = False

            ._rbCliente.Enabled = False
            ._txtCliente.Enabled = False
            ._bnCliente.Enabled = False

            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            ._rbOperatore.Enabled = False
            ._txtOperatore.Enabled = False
            ._bnOperatore.Enabled = False

            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rdbNessunaSuddivisione.Enabled = False

            ._rb_giornaliero.Enabled = False
            ._rb_periodico.Enabled = False
            ._rb_mag_pos.Enabled = False
            ._rb_mag_NegNulle.Enabled = False
            ._rb_mag_tutte.Enabled = False
            ._rb_mag_nulle.Enabled = False
            ._rb_mag_PosNeg.Enabled = False
            ._rb_mag_neg.Enabled = False

            ._rbTipoCliente.Enabled = False
            ._txtTipoCliente.Enabled = False
            ._bnTipoCliente.Enabled = False

            ._chk_residui.Checked = False
            ._chk_ricariche.Checked = False
            ._chk_residui.Enabled = False
            ._chk_ricariche.Enabled = False

            ._chk_passaggi.Enabled = False
            ._chk_passaggi.Checked = False

            ._rbMarca.Enabled = False
            ._txtMarca.Enabled = False
            ._bnMarca.Enabled = False
            ._chk_noResi.Enabled = False
            ._chk_noVincite.Enabled = False

            ._chk_GiacenzeSoloPezzi.Enabled = False

            ._chk_VenditeSoloPezzi.Enabled = False

            ' The movement-precision box is unticked and disabled here; only the movement layout
            ' enables it.
            ._chk_precisioneMov.Enabled = False
            ._chk_precisioneMov.Checked = False

            ._chk_MaxQtaVenduta.Checked = False
            ._chk_MaxQtaVenduta.Enabled = False

            ._chk_scMagDettagliata.Checked = False

            ._chkOrdiniEstSoloTotali.Checked = False
            ._chkOrdiniEstSoloTotali.Enabled = False

            ' Restores the receipts caption in case the orders layout ran before.
            ._rbScontrini.Text = "SCONTRINI"

        End With
    End Sub

    ''' <summary>
    ''' Movement layout: the panel and options are hidden as in the biometric layout, Prodotti is
    ''' the only enabled and selected filter, and this is the only layout that enables the
    ''' movement-precision check box.
    ''' </summary>
    Private Sub _rbMovimenti_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rbMovimenti.CheckedChanged

        With Me

            ' Hidden, together with all seven options below, so no sub-option is offered for
            ' movements.
            ._panTipoStatistica.Visible = False

            ._rbOpzione01.Checked = True

            ._rbOpzione01.Visible = False
            ._rbOpzione01.Text = ""

            ._rbOpzione02.Visible = False
            ._rbOpzione02.Text = ""

            ._rbOpzione03.Visible = False
            ._rbOpzione03.Text = ""

            ._rbOpzione04.Visible = False
            ._rbOpzione04.Text = ""

            ._rbOpzione05.Visible = False
            ._rbOpzione05.Text = ""

            ._rbOpzione06.Visible = False
            ._rbOpzione06.Text = ""

            ._rbOpzione07.Visible = False
            ._rbOpzione07.Text = ""

            ._rbOpzione01.Enabled = True
            ._rbOpzione02.Enabled = True
            ._rbOpzione03.Enabled = True
            ._rbOpzione04.Enabled = True
            ._rbOpzione05.Enabled = True
            ._rbOpzione06.Enabled = True
            ._rbOpzione07.Enabled = True

            ' Checking _rbProdotti directly deselects the previous filter radio, so the _rbSettore
            ' on/off used by other handlers is not needed here. It is set before the Enabled flags
            ' below, and a programmatic Checked assignment takes effect even while the radio is
            ' still disabled from an earlier layout.
            ._rbProdotti.Checked = True
            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            ' Prodotti is the only filter triple enabled in this layout.
            ._rbProdotti.Enabled = True
            ._txtProdotti.Enabled = True
            ._bnProdotti.Enabled = True

            ._rbScontrini.Enabled = False
            ._txtScontrini.Enabled = False
            ._bnScontrini.Enabled = False

            ._rbPostazione.Enabled = False
            ._txtPostazione.Enabled = False
            ._bnPostazione.Enabled = False

            ._rbPagamenti.Enabled = False
            ._txtPagamenti.Enabled = False
            ._bnPagamenti.Enabled = False

            ._rbTurno.Enabled = False
            ._txtTurno.Enabled = False
            ._bnTurno.Enabled = False

            ._rbCliente.Enabled = False
            ._txtCliente.Enabled = False
            ._bnCliente.Enabled = False

            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            ._rbOperatore.Enabled = False
            ._txtOperatore.Enabled = False
            ._bnOperatore.Enabled = False

            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rdbNessunaSuddivisione.Enabled = False

            ._rb_giornaliero.Enabled = False
            ._rb_periodico.Enabled = False
            ._rb_mag_pos.Enabled = False
            ._rb_mag_NegNulle.Enabled = False
            ._rb_mag_tutte.Enabled = False
            ._rb_mag_nulle.Enabled = False
            ._rb_mag_PosNeg.Enabled = False
            ._rb_mag_neg.Enabled = False

            ._rbTipoCliente.Enabled = False
            ._txtTipoCliente.Enabled = False
            ._bnTipoCliente.Enabled = False


            ._chk_residui.Checked = False
            ._chk_ricariche.Checked = False
            ._chk_residui.Enabled = False
            ._chk_ricariche.Enabled = False

            ._chk_passaggi.Enabled = False
            ._chk_passaggi.Checked = False


            ._rbMarca.Enabled = False
            ._txtMarca.Enabled = False
            ._bnMarca.Enabled = False
            ._chk_noResi.Enabled = False
            ._chk_noVincite.Enabled = False

            ._chk_GiacenzeSoloPezzi.Enabled = False

            ._chk_VenditeSoloPezzi.Enabled = False

            ' The only layout that enables the movement-precision box; it starts unticked each
            ' time the layout is applied.
            ._chk_precisioneMov.Enabled = True
            ._chk_precisioneMov.Checked = False

            ._chk_MaxQtaVenduta.Checked = False
            ._chk_MaxQtaVenduta.Enabled = False

            ._chk_scMagDettagliata.Checked = False

            ._chkOrdiniEstSoloTotali.Checked = False
            ._chkOrdiniEstSoloTotali.Enabled = False

            ' Restores the receipts caption after a possible orders layout.
            ._rbScontrini.Text = "SCONTRINI"

        End With

    End Sub

    ''' <summary>
    ''' Fidelity layout: the panel is shown with two options that use their own caption keys, the
    ''' Cliente and TipoCliente filters are enabled with Cliente selected, and the residui,
    ''' ricariche and passaggi boxes are enabled and unticked.
    ''' </summary>
    Private Sub _rbFidelity_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rbFidelity.CheckedChanged

        With Me

            ._panTipoStatistica.Visible = True

            ' Option 1 is checked and remains the selection, since no later line checks another
            ' option.
            ._rbOpzione01.Checked = True

            ._rbOpzione01.Visible = True
            ' These caption keys differ from the five used by the orders and goods-movement
            ' layouts and are shared with the issued-documents layout.
            ._rbOpzione01.Text = Localizzazione._DG("00640518")

            ._rbOpzione02.Visible = True
            ._rbOpzione02.Text = Localizzazione._DG("00640519")

            ._rbOpzione03.Visible = False
            ._rbOpzione03.Text = ""

            ._rbOpzione04.Visible = False
            ._rbOpzione04.Text = ""

            ._rbOpzione05.Visible = False
            ._rbOpzione05.Text = ""

            ._rbOpzione06.Visible = False
            ._rbOpzione06.Text = ""

            ._rbOpzione07.Visible = False
            ._rbOpzione07.Text = ""

            ' All seven options are enabled, though only options 1 and 2 are visible; this undoes
            ' the option-3-only lock left by the orders and goods-movement layouts.
            ._rbOpzione01.Enabled = True
            ._rbOpzione02.Enabled = True
            ._rbOpzione03.Enabled = True
            ._rbOpzione04.Enabled = True
            ._rbOpzione05.Enabled = True
            ._rbOpzione06.Enabled = True
            ._rbOpzione07.Enabled = True

            ' Selecting Cliente directly replaces the previous filter selection before the Enabled
            ' flags are written.
            ._rbCliente.Checked = True

            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            ._rbProdotti.Enabled = False
            ._txtProdotti.Enabled = False
            ._bnProdotti.Enabled = False

            ._rbScontrini.Enabled = False
            ._txtScontrini.Enabled = False
            ._bnScontrini.Enabled = False

            ._rbPostazione.Enabled = False
            ._txtPostazione.Enabled = False
            ._bnPostazione.Enabled = False

            ._rbPagamenti.Enabled = False
            ._txtPagamenti.Enabled = False
            ._bnPagamenti.Enabled = False

            ._rbTurno.Enabled = False
            ._txtTurno.Enabled = False
            ._bnTurno.Enabled = False

            ._rbCliente.Enabled = True
            ._txtCliente.Enabled = True
            ._bnCliente.Enabled = True

            ' TipoCliente is enabled only in this layout among the six; every other handler
            ' disables the triple.
            ._rbTipoCliente.Enabled = True
            ._txtTipoCliente.Enabled = True
            ._bnTipoCliente.Enabled = True

            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            ._rbOperatore.Enabled = False
            ._txtOperatore.Enabled = False
            ._bnOperatore.Enabled = False

            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rdbNessunaSuddivisione.Enabled = False

            ._rb_giornaliero.Enabled = False
            ._rb_periodico.Enabled = False
            ._rb_mag_pos.Enabled = False
            ._rb_mag_NegNulle.Enabled = False
            ._rb_mag_tutte.Enabled = False
            ._rb_mag_nulle.Enabled = False
            ._rb_mag_PosNeg.Enabled = False
            ._rb_mag_neg.Enabled = False


            ' Each of these boxes is unticked as it is enabled, so every fidelity report starts
            ' with residui, ricariche and passaggi off. This is the only layout that enables them.
            ._chk_residui.Checked = False
            ._chk_residui.Enabled = True
            ._chk_ricariche.Checked = False
            ._chk_ricariche.Enabled = True
            ._bnTipoCliente.Enabled = True

            ' Passaggi is enabled only here; every other handler disables and unticks it.
            ._chk_passaggi.Enabled = True
            ._chk_passaggi.Checked = False

            ._rbMarca.Enabled = False
            ._txtMarca.Enabled = False
            ._bnMarca.Enabled = False
            ._chk_noResi.Enabled = False
            ._chk_noVincite.Enabled = False

            ._chk_GiacenzeSoloPezzi.Enabled = False

            ._chk_VenditeSoloPezzi.Enabled = False

            ._chk_precisioneMov.Enabled = False
            ._chk_precisioneMov.Checked = False

            ._chk_MaxQtaVenduta.Checked = False
            ._chk_MaxQtaVenduta.Enabled = False

            ._chk_scMagDettagliata.Checked = False

            ._chkOrdiniEstSoloTotali.Checked = False
            ._chkOrdiniEstSoloTotali.Enabled = False

            ' Restores the receipts caption after a possible orders layout.
            ._rbScontrini.Text = "SCONTRINI"

        End With

    End Sub

    ''' <summary>
    ''' Issued-documents layout: it uses the same option captions and Cliente selection as Fidelity,
    ''' but hides the panel and disables TipoCliente and the three fidelity check boxes, leaving
    ''' Cliente as the only enabled filter.
    ''' </summary>
    Private Sub _docEmessi_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rb_docEmessi.CheckedChanged
        With Me

            ' Differs from the Fidelity layout by hiding the panel; the setup of options 1 and 2
            ' below matches Fidelity's.
            ._panTipoStatistica.Visible = False

            ' Option 1 is checked and no later line checks another option, so it remains the
            ' selection.
            ._rbOpzione01.Checked = True

            ._rbOpzione01.Visible = True
            ._rbOpzione01.Text = Localizzazione._DG("00640518")

            ._rbOpzione02.Visible = True
            ._rbOpzione02.Text = Localizzazione._DG("00640519")

            ._rbOpzione03.Visible = False
            ._rbOpzione03.Text = ""

            ._rbOpzione04.Visible = False
            ._rbOpzione04.Text = ""

            ._rbOpzione05.Visible = False
            ._rbOpzione05.Text = ""

            ._rbOpzione06.Visible = False
            ._rbOpzione06.Text = ""

            ._rbOpzione07.Visible = False
            ._rbOpzione07.Text = ""

            ._rbOpzione01.Enabled = True
            ._rbOpzione02.Enabled = True
            ._rbOpzione03.Enabled = True
            ._rbOpzione04.Enabled = True
            ._rbOpzione05.Enabled = True
            ._rbOpzione06.Enabled = True
            ._rbOpzione07.Enabled = True

            ' Selecting Cliente replaces the previous filter selection, as in the Fidelity layout.
            ._rbCliente.Checked = True

            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            ._rbProdotti.Enabled = False
            ._txtProdotti.Enabled = False
            ._bnProdotti.Enabled = False

            ._rbScontrini.Enabled = False
            ._txtScontrini.Enabled = False
            ._bnScontrini.Enabled = False

            ._rbPostazione.Enabled = False
            ._txtPostazione.Enabled = False
            ._bnPostazione.Enabled = False

            ._rbPagamenti.Enabled = False
            ._txtPagamenti.Enabled = False
            ._bnPagamenti.Enabled = False

            ._rbTurno.Enabled = False
            ._txtTurno.Enabled = False
            ._bnTurno.Enabled = False

            ' Cliente is the only filter triple enabled in this layout.
            ._rbCliente.Enabled = True
            ._txtCliente.Enabled = True
            ._bnCliente.Enabled = True

            ' Unlike Fidelity, TipoCliente is disabled, so only the client itself can be filtered
            ' here.
            ._rbTipoCliente.Enabled = False
            ._txtTipoCliente.Enabled = False
            ._bnTipoCliente.Enabled = False

            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            ._rbOperatore.Enabled = False
            ._txtOperatore.Enabled = False
            ._bnOperatore.Enabled = False

            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rdbNessunaSuddivisione.Enabled = False

            ._rb_giornaliero.Enabled = False
            ._rb_periodico.Enabled = False
            ._rb_mag_pos.Enabled = False
            ._rb_mag_NegNulle.Enabled = False
            ._rb_mag_tutte.Enabled = False
            ._rb_mag_nulle.Enabled = False
            ._rb_mag_PosNeg.Enabled = False
            ._rb_mag_neg.Enabled = False

            ' The Fidelity layout may have left these boxes enabled and ticked, so they are
            ' cleared and disabled here.
            ._chk_residui.Checked = False
            ._chk_residui.Enabled = False
            ._chk_ricariche.Checked = False
            ._chk_ricariche.Enabled = False
            ._bnTipoCliente.Enabled = False

            ._chk_passaggi.Enabled = False
            ._chk_passaggi.Checked = False

            ._rbMarca.Enabled = False
            ._txtMarca.Enabled = False
            ._bnMarca.Enabled = False
            ._chk_noResi.Enabled = False
            ._chk_noVincite.Enabled = False

            ._chk_GiacenzeSoloPezzi.Enabled = False

            ._chk_VenditeSoloPezzi.Enabled = False

            ._chk_precisioneMov.Enabled = False
            ._chk_precisioneMov.Checked = False

            ._chk_MaxQtaVenduta.Checked = False
            ._chk_MaxQtaVenduta.Enabled = False

            ._chk_scMagDettagliata.Checked = False

            ._chkOrdiniEstSoloTotali.Checked = False
            ._chkOrdiniEstSoloTotali.Enabled = False

            ' Restores the receipts caption after a possible orders layout.
            ._rbScontrini.Text = "SCONTRINI"

        End With
    End Sub

#End Region

End Class
