' Each handler here runs when one of the statistic-type radio buttons changes, and rebuilds the
' whole filter area of the reports form for that type. It shows or hides the type panel, relabels,
' shows and enables the seven option radios, and picks which filter trios (radio, text box, browse
' button) the user may use. It also clears and disables the extra checkboxes. Every handler writes
' every control outright, so the layout never depends on which type was chosen before. The
' handlers do not test the sender's Checked value, so they also run when their button is
' unchecked, and the last one to run decides the final layout. A new control added to the form
' must be set in every handler, or it will keep whatever state the previous type left.
Partial Public Class A091_StampeStatistiche
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Layout for composite items: no option radios, no filters and no subdivision choices are
    ''' offered, so the report runs unfiltered.
    ''' </summary>
    Private Sub _rb_composti_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rb_composti.CheckedChanged
        ' Only the sales-by-band handler shows this panel; all the others hide it.
        _panTipoStatistica.Visible = False

        ' Option 1 is selected before the seven options are hidden, so the group keeps a definite
        ' value even though the user cannot see it.
        _rbOpzione01.Checked = True

        ' Labels are blanked as well as hidden, so any handler that shows the options again must
        ' set their texts itself; the takeaway and sales-by-band handlers do.
        _rbOpzione01.Visible = False
        _rbOpzione01.Text = ""

        _rbOpzione02.Visible = False
        _rbOpzione02.Text = ""

        _rbOpzione03.Visible = False
        _rbOpzione03.Text = ""

        _rbOpzione04.Visible = False
        _rbOpzione04.Text = ""

        _rbOpzione05.Visible = False
        _rbOpzione05.Text = ""

        _rbOpzione06.Visible = False
        _rbOpzione06.Text = ""

        _rbOpzione07.Visible = False
        _rbOpzione07.Text = ""

        ' The options stay enabled though invisible; visibility alone keeps them out of reach
        ' here.
        _rbOpzione01.Enabled = True
        _rbOpzione02.Enabled = True
        _rbOpzione03.Enabled = True
        _rbOpzione04.Enabled = True
        _rbOpzione05.Enabled = True
        _rbOpzione06.Enabled = True
        _rbOpzione07.Enabled = True

        ' Checking and then unchecking the sector radio clears whichever filter radio was
        ' selected, as long as the filter radios share a container and keep AutoCheck on. Checking
        ' one radio unchecks its siblings, and unchecking it leaves none selected. Both
        ' assignments also raise the sector radio's own CheckedChanged.
        _rbSettore.Checked = True
        _rbSettore.Checked = False
        ' From here on each filter is disabled as a trio (radio, text box, button), so no filter
        ' value can be typed or browsed for this type.
        _rbSettore.Enabled = False
        _txtSettore.Enabled = False
        _bnSettore.Enabled = False

        _rbGruppo.Enabled = False
        _txtGruppo.Enabled = False
        _bnGruppo.Enabled = False

        _rbCategoria.Enabled = False
        _txtCategoria.Enabled = False
        _bnCategoria.Enabled = False

        _rbProdotti.Enabled = False
        _txtProdotti.Enabled = False
        _bnProdotti.Enabled = False

        _rbScontrini.Enabled = False
        _txtScontrini.Enabled = False
        _bnScontrini.Enabled = False

        _rbPostazione.Enabled = False
        _txtPostazione.Enabled = False
        _bnPostazione.Enabled = False

        _rbPagamenti.Enabled = False
        _txtPagamenti.Enabled = False
        _bnPagamenti.Enabled = False

        _rbTurno.Enabled = False
        _txtTurno.Enabled = False
        _bnTurno.Enabled = False

        _rbCliente.Enabled = False
        _txtCliente.Enabled = False
        _bnCliente.Enabled = False

        _rbFornitore.Enabled = False
        _txtFornitore.Enabled = False
        _bnFornitore.Enabled = False

        _rbOperatore.Enabled = False
        _txtOperatore.Enabled = False
        _bnOperatore.Enabled = False

        _rbReparti.Enabled = False
        _txtReparti.Enabled = False
        _bnReparti.Enabled = False

        _rbAliquoteIva.Enabled = False
        _txtAliquoteIva.Enabled = False
        _bnAliquoteIva.Enabled = False

        ' The subdivision choices (none, daily, periodic) are all disabled without changing which
        ' one is checked, so the previous choice carries over unseen.
        _rdbNessunaSuddivisione.Enabled = False
        _rb_giornaliero.Enabled = False
        _rb_periodico.Enabled = False

        ' The stock-sign choices (positive, negative, null and their combinations) are locked as
        ' they stand, with their checked state kept.
        _rb_mag_pos.Enabled = False
        _rb_mag_NegNulle.Enabled = False
        _rb_mag_tutte.Enabled = False
        _rb_mag_nulle.Enabled = False
        _rb_mag_PosNeg.Enabled = False
        _rb_mag_neg.Enabled = False

        _rbTipoCliente.Enabled = False
        _txtTipoCliente.Enabled = False
        _bnTipoCliente.Enabled = False

        ' Each checkbox is unchecked before it is disabled. A disabled checkbox keeps its Checked
        ' value, so a tick left from the previous type would otherwise still reach the report
        ' without the user being able to remove it.
        _chk_residui.Checked = False
        _chk_ricariche.Checked = False
        _chk_residui.Enabled = False
        _chk_ricariche.Enabled = False

        _chk_passaggi.Enabled = False
        _chk_passaggi.Checked = False

        ' These lines use lowercase "enabled"; VB is case-insensitive, so they set the same
        ' Enabled property.
        _rbMarca.enabled = False
        _txtMarca.enabled = False
        _bnMarca.enabled = False

        ' The no-returns and no-winnings boxes are disabled but not unchecked, so their last value
        ' is kept; no handler in this class enables them.
        _chk_noResi.Enabled = False
        _chk_noVincite.Enabled = False

        ' These two piece-only boxes are enabled only by the sales/stock handler; every other type
        ' locks them with their current tick.
        _chk_GiacenzeSoloPezzi.Enabled = False
        _chk_VenditeSoloPezzi.Enabled = False

        _chk_precisioneMov.Enabled = False
        _chk_precisioneMov.Checked = False

        _chk_MaxQtaVenduta.Checked = False
        _chk_MaxQtaVenduta.Enabled = False
        ' The detailed stock-card box is only unchecked, never disabled here, so its Enabled state
        ' comes from elsewhere.
        _chk_scMagDettagliata.Checked = False

        _chkOrdiniEstSoloTotali.Checked = False
        _chkOrdiniEstSoloTotali.Enabled = False

        ' The receipts radio caption is reset in every handler, so it reads the same whatever type
        ' was active before.
        _rbScontrini.Text = "SCONTRINI"

    End Sub
    ''' <summary>
    ''' Layout for takeaway sales: the type panel stays hidden, all seven options are shown with
    ''' localized captions and stay selectable, and the category, product, customer and (by
    ''' permission) operator filters are offered.
    ''' </summary>
    Private Sub _rbAsporto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rb_asporto.CheckedChanged
        _panTipoStatistica.Visible = False

        ' Option 7 becomes the default before the captions are set. Setting Checked does not
        ' depend on visibility or text.
        _rbOpzione07.Checked = True

        _rbOpzione01.Visible = True
        ' Each caption is looked up by key through Localizzazione._DG. The same keys appear in the
        ' sales-by-band handler, so both types show identical option labels.
        _rbOpzione01.Text = Localizzazione._DG("00640502")

        _rbOpzione02.Visible = True
        _rbOpzione02.Text = Localizzazione._DG("00640503")

        _rbOpzione03.Visible = True
        _rbOpzione03.Text = Localizzazione._DG("00640504")

        _rbOpzione04.Visible = True
        _rbOpzione04.Text = Localizzazione._DG("00640505")

        _rbOpzione05.Visible = True
        _rbOpzione05.Text = Localizzazione._DG("00640506")

        _rbOpzione06.Visible = True
        _rbOpzione06.Text = Localizzazione._DG("00640527")

        _rbOpzione07.Visible = True
        _rbOpzione07.Text = Localizzazione._DG("00640507")

        _rbOpzione01.Enabled = True
        _rbOpzione02.Enabled = True
        _rbOpzione03.Enabled = True
        _rbOpzione04.Enabled = True
        _rbOpzione05.Enabled = True
        _rbOpzione06.Enabled = True
        _rbOpzione07.Enabled = True

        ' Category is made the default filter before its trio is enabled below; Checked can be set
        ' on a disabled radio, so the order does not matter.
        _rbCategoria.Checked = True
        _rbSettore.Enabled = False
        _txtSettore.Enabled = False
        _bnSettore.Enabled = False

        _rbGruppo.Enabled = False
        _txtGruppo.Enabled = False
        _bnGruppo.Enabled = False

        ' Category and products are the item-level filters for this type; sector and group stay
        ' off.
        _rbCategoria.Enabled = True
        _txtCategoria.Enabled = True
        _bnCategoria.Enabled = True

        _rbProdotti.Enabled = True
        _txtProdotti.Enabled = True
        _bnProdotti.Enabled = True

        _rbScontrini.Enabled = False
        _txtScontrini.Enabled = False
        _bnScontrini.Enabled = False

        _rbPostazione.Enabled = False
        _txtPostazione.Enabled = False
        _bnPostazione.Enabled = False

        _rbPagamenti.Enabled = False
        _txtPagamenti.Enabled = False
        _bnPagamenti.Enabled = False

        _rbTurno.Enabled = False
        _txtTurno.Enabled = False
        _bnTurno.Enabled = False

        ' The customer filter is offered for takeaway, unlike the other types in this class.
        _rbCliente.Enabled = True
        _txtCliente.Enabled = True
        _bnCliente.Enabled = True

        _rbFornitore.Enabled = False
        _txtFornitore.Enabled = False
        _bnFornitore.Enabled = False

        ' When the user lacks this permission, all three operator controls stay disabled, but any
        ' earlier operator selection is not cleared here.
        _rbOperatore.Enabled = Operatore._permessi.STATISTICHE_FILTRO_OPERATORI
        _txtOperatore.Enabled = Operatore._permessi.STATISTICHE_FILTRO_OPERATORI
        _bnOperatore.Enabled = Operatore._permessi.STATISTICHE_FILTRO_OPERATORI

        _rbReparti.Enabled = False
        _txtReparti.Enabled = False
        _bnReparti.Enabled = False

        _rbAliquoteIva.Enabled = False
        _txtAliquoteIva.Enabled = False
        _bnAliquoteIva.Enabled = False

        _rdbNessunaSuddivisione.Enabled = False
        _rb_giornaliero.Enabled = False
        _rb_periodico.Enabled = False
        ' As in the other handlers, subdivision and stock-sign choices are locked and keep their
        ' checked state.
        _rb_mag_pos.Enabled = False
        _rb_mag_NegNulle.Enabled = False
        _rb_mag_tutte.Enabled = False
        _rb_mag_nulle.Enabled = False
        _rb_mag_PosNeg.Enabled = False
        _rb_mag_neg.Enabled = False
        _rbTipoCliente.Enabled = False
        _txtTipoCliente.Enabled = False
        _bnTipoCliente.Enabled = False
        _chk_residui.Checked = False
        _chk_ricariche.Checked = False
        _chk_residui.Enabled = False
        _chk_ricariche.Enabled = False
        _chk_passaggi.Checked = False
        _chk_passaggi.Enabled = False

        _rbMarca.enabled = False
        _txtMarca.enabled = False
        _bnMarca.enabled = False

        ' Only the checkboxes that are unchecked here are reset; noResi, noVincite and the
        ' piece-only boxes keep their values.
        _chk_noResi.Enabled = False
        _chk_noVincite.Enabled = False
        _chk_GiacenzeSoloPezzi.Enabled = False
        _chk_VenditeSoloPezzi.Enabled = False
        _chk_precisioneMov.Enabled = False
        _chk_precisioneMov.Checked = False

        _chk_MaxQtaVenduta.Checked = False
        _chk_MaxQtaVenduta.Enabled = False
        _chk_scMagDettagliata.Checked = False

        _chkOrdiniEstSoloTotali.Checked = False
        _chkOrdiniEstSoloTotali.Enabled = False

        _rbScontrini.Text = "SCONTRINI"
    End Sub
    ''' <summary>
    ''' Layout for cash balancing: options hidden, and the workstation filter is the one fixed
    ''' filter, plus operator when permitted.
    ''' </summary>
    Private Sub _rb_quadraturaCassa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rb_quadraturaCassa.CheckedChanged
        _panTipoStatistica.Visible = False

        ' Same hidden-option default as the composites layout: option 1 selected while nothing is
        ' shown.
        _rbOpzione01.Checked = True

        _rbOpzione01.Visible = False
        _rbOpzione01.Text = ""

        _rbOpzione02.Visible = False
        _rbOpzione02.Text = ""

        _rbOpzione03.Visible = False
        _rbOpzione03.Text = ""

        _rbOpzione04.Visible = False
        _rbOpzione04.Text = ""

        _rbOpzione05.Visible = False
        _rbOpzione05.Text = ""

        _rbOpzione06.Visible = False
        _rbOpzione06.Text = ""

        _rbOpzione07.Visible = False
        _rbOpzione07.Text = ""

        ' As with composites, the hidden options remain enabled.
        _rbOpzione01.Enabled = True
        _rbOpzione02.Enabled = True
        _rbOpzione03.Enabled = True
        _rbOpzione04.Enabled = True
        _rbOpzione05.Enabled = True
        _rbOpzione06.Enabled = True
        _rbOpzione07.Enabled = True

        _rbProdotti.Checked = True

        _rbSettore.Enabled = False
        _txtSettore.Enabled = False
        _bnSettore.Enabled = False

        _rbGruppo.Enabled = False
        _txtGruppo.Enabled = False
        _bnGruppo.Enabled = False

        _rbCategoria.Enabled = False
        _txtCategoria.Enabled = False
        _bnCategoria.Enabled = False

        _rbProdotti.Enabled = False
        _txtProdotti.Enabled = False
        _bnProdotti.Enabled = False

        _rbScontrini.Enabled = False
        _txtScontrini.Enabled = False
        _bnScontrini.Enabled = False

        ' The workstation trio is the only filter group enabled unconditionally for this type.
        _rbPostazione.Enabled = True
        _txtPostazione.Enabled = True
        _bnPostazione.Enabled = True

        ' The workstation is checked after its trio is enabled, so the selected filter is always
        ' one the user can edit. With shared-container AutoCheck, this also unchecks products.
        _rbPostazione.Checked = True


        _rbPagamenti.Enabled = False
        _txtPagamenti.Enabled = False
        _bnPagamenti.Enabled = False

        _rbTurno.Enabled = False
        _txtTurno.Enabled = False
        _bnTurno.Enabled = False

        _rbCliente.Enabled = False
        _txtCliente.Enabled = False
        _bnCliente.Enabled = False

        _rbFornitore.Enabled = False
        _txtFornitore.Enabled = False
        _bnFornitore.Enabled = False

        ' Operator follows the user's STATISTICHE_FILTRO_OPERATORI permission.
        _rbOperatore.Enabled = Operatore._permessi.STATISTICHE_FILTRO_OPERATORI
        _txtOperatore.Enabled = Operatore._permessi.STATISTICHE_FILTRO_OPERATORI
        _bnOperatore.Enabled = Operatore._permessi.STATISTICHE_FILTRO_OPERATORI

        _rbReparti.Enabled = False
        _txtReparti.Enabled = False
        _bnReparti.Enabled = False

        _rbAliquoteIva.Enabled = False
        _txtAliquoteIva.Enabled = False
        _bnAliquoteIva.Enabled = False

        ' Subdivision is locked to whatever was selected before, because this handler does not set
        ' a default the way the sales/stock handler does.
        _rdbNessunaSuddivisione.Enabled = False

        _rb_giornaliero.Enabled = False
        _rb_periodico.Enabled = False

        _rb_mag_pos.Enabled = False
        _rb_mag_NegNulle.Enabled = False
        _rb_mag_tutte.Enabled = False
        _rb_mag_nulle.Enabled = False
        _rb_mag_PosNeg.Enabled = False
        _rb_mag_neg.Enabled = False

        _rbTipoCliente.Enabled = False
        _txtTipoCliente.Enabled = False
        _bnTipoCliente.Enabled = False

        _chk_residui.Checked = False
        _chk_ricariche.Checked = False
        _chk_residui.Enabled = False
        _chk_ricariche.Enabled = False

        _chk_passaggi.Enabled = False
        _chk_passaggi.Checked = False

        _rbMarca.enabled = False
        _txtMarca.enabled = False
        _bnMarca.enabled = False

        _chk_noResi.Enabled = False
        _chk_noVincite.Enabled = False
        _chk_GiacenzeSoloPezzi.Enabled = False
        _chk_VenditeSoloPezzi.Enabled = False
        _chk_precisioneMov.Enabled = False
        _chk_precisioneMov.Checked = False

        _chk_MaxQtaVenduta.Checked = False
        _chk_MaxQtaVenduta.Enabled = False
        _chk_scMagDettagliata.Checked = False

        _chkOrdiniEstSoloTotali.Checked = False
        _chkOrdiniEstSoloTotali.Enabled = False

        ' Caption reset shared by all handlers.
        _rbScontrini.Text = "SCONTRINI"
    End Sub
    ''' <summary>
    ''' Layout for sales against stock: options hidden and disabled, no subdivision, and category as
    ''' the only filter, with the two piece-only checkboxes made available.
    ''' </summary>
    Private Sub _rb_vendGiac_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rb_vendGiac.CheckedChanged
        _panTipoStatistica.Visible = False

        ' Even with option 1 checked, the options are disabled below as well as hidden, unlike
        ' composites and cash balancing, where hidden options stay enabled.
        _rbOpzione01.Checked = True

        _rbOpzione01.Visible = False
        _rbOpzione01.Text = ""

        _rbOpzione02.Visible = False
        _rbOpzione02.Text = ""

        _rbOpzione03.Visible = False
        _rbOpzione03.Text = ""

        _rbOpzione04.Visible = False
        _rbOpzione04.Text = ""

        _rbOpzione05.Visible = False
        _rbOpzione05.Text = ""

        _rbOpzione06.Visible = False
        _rbOpzione06.Text = ""

        _rbOpzione07.Visible = False
        _rbOpzione07.Text = ""

        _rbOpzione01.Enabled = False
        _rbOpzione02.Enabled = False
        _rbOpzione03.Enabled = False
        _rbOpzione04.Enabled = False
        _rbOpzione05.Enabled = False
        _rbOpzione06.Enabled = False
        _rbOpzione07.Enabled = False

        _rdbNessunaSuddivisione.Checked = True

        ' Sector is cleared directly instead of by the check-then-uncheck toggle used for
        ' composites, because category is about to be selected.
        _rbSettore.Checked = False
        _rbSettore.Enabled = False
        _txtSettore.Enabled = False
        _bnSettore.Enabled = False

        _rbGruppo.Enabled = False
        _txtGruppo.Enabled = False
        _bnGruppo.Enabled = False

        ' Category is enabled and then checked, making it both the only filter and the default
        ' one.
        _rbCategoria.Enabled = True
        _txtCategoria.Enabled = True
        _bnCategoria.Enabled = True
        _rbCategoria.Checked = True

        _rbProdotti.Enabled = False
        _txtProdotti.Enabled = False
        _bnProdotti.Enabled = False

        _rbScontrini.Enabled = False
        _txtScontrini.Enabled = False
        _bnScontrini.Enabled = False

        _rbPostazione.Enabled = False
        _txtPostazione.Enabled = False
        _bnPostazione.Enabled = False

        _rbPagamenti.Enabled = False
        _txtPagamenti.Enabled = False
        _bnPagamenti.Enabled = False

        _rbTurno.Enabled = False
        _txtTurno.Enabled = False
        _bnTurno.Enabled = False

        _rbCliente.Enabled = False
        _txtCliente.Enabled = False
        _bnCliente.Enabled = False

        _rbFornitore.Enabled = False
        _txtFornitore.Enabled = False
        _bnFornitore.Enabled = False

        _rbOperatore.Enabled = False
        _txtOperatore.Enabled = False
        _bnOperatore.Enabled = False

        _rbReparti.Enabled = False
        _txtReparti.Enabled = False
        _bnReparti.Enabled = False

        _rbAliquoteIva.Enabled = False
        _txtAliquoteIva.Enabled = False
        _bnAliquoteIva.Enabled = False

        _rdbNessunaSuddivisione.Enabled = False

        _rb_giornaliero.Enabled = False
        _rb_periodico.Enabled = False

        _rb_mag_pos.Enabled = False
        _rb_mag_NegNulle.Enabled = False
        _rb_mag_tutte.Enabled = False
        _rb_mag_nulle.Enabled = False
        _rb_mag_PosNeg.Enabled = False
        _rb_mag_neg.Enabled = False
        _rbTipoCliente.Enabled = False
        _txtTipoCliente.Enabled = False
        _bnTipoCliente.Enabled = False

        _chk_residui.Checked = False
        _chk_ricariche.Checked = False
        _chk_residui.Enabled = False
        _chk_ricariche.Enabled = False

        _chk_passaggi.Checked = False
        _chk_passaggi.Enabled = False
        _rbCliente.Enabled = False
        _txtCliente.Enabled = False

        _rbMarca.enabled = False
        _txtMarca.enabled = False
        _bnMarca.enabled = False

        _chk_noResi.Enabled = False
        _chk_noVincite.Enabled = False
        ' This is the only handler in this class that enables the piece-only boxes. Their checked
        ' state is not reset, so the user's last choice is kept.
        _chk_GiacenzeSoloPezzi.Enabled = True
        _chk_VenditeSoloPezzi.Enabled = True
        _chk_precisioneMov.Enabled = False
        _chk_precisioneMov.Checked = False

        _chk_MaxQtaVenduta.Checked = False
        _chk_MaxQtaVenduta.Enabled = False
        _chk_scMagDettagliata.Checked = False

        _chkOrdiniEstSoloTotali.Checked = False
        _chkOrdiniEstSoloTotali.Enabled = False

        _rbScontrini.Text = "SCONTRINI"
    End Sub
    ''' <summary>
    ''' Layout for the BP type: options hidden and disabled, no subdivision, and supplier as the
    ''' single filter, selected by default.
    ''' </summary>
    Private Sub _rb_BP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rb_BP.CheckedChanged
        _panTipoStatistica.Visible = False

        _rbOpzione01.Checked = True

        _rbOpzione01.Visible = False
        _rbOpzione01.Text = ""

        _rbOpzione02.Visible = False
        _rbOpzione02.Text = ""

        _rbOpzione03.Visible = False
        _rbOpzione03.Text = ""

        _rbOpzione04.Visible = False
        _rbOpzione04.Text = ""

        _rbOpzione05.Visible = False
        _rbOpzione05.Text = ""

        _rbOpzione06.Visible = False
        _rbOpzione06.Text = ""

        _rbOpzione07.Visible = False
        _rbOpzione07.Text = ""

        _rbOpzione01.Enabled = False
        _rbOpzione02.Enabled = False
        _rbOpzione03.Enabled = False
        _rbOpzione04.Enabled = False
        _rbOpzione05.Enabled = False
        _rbOpzione06.Enabled = False
        _rbOpzione07.Enabled = False

        _rdbNessunaSuddivisione.Checked = True

        _rbSettore.Checked = False
        _rbSettore.Enabled = False
        _txtSettore.Enabled = False
        _bnSettore.Enabled = False

        _rbGruppo.Enabled = False
        _txtGruppo.Enabled = False
        _bnGruppo.Enabled = False

        _rbCategoria.Enabled = False
        _txtCategoria.Enabled = False
        _bnCategoria.Enabled = False
        ' Category is explicitly unchecked, because the sales/stock layout may have left it
        ' selected and it is disabled here.
        _rbCategoria.Checked = False
        _rbProdotti.Enabled = False
        _txtProdotti.Enabled = False
        _bnProdotti.Enabled = False

        _rbScontrini.Enabled = False
        _txtScontrini.Enabled = False
        _bnScontrini.Enabled = False

        _rbPostazione.Enabled = False
        _txtPostazione.Enabled = False
        _bnPostazione.Enabled = False

        _rbPagamenti.Enabled = False
        _txtPagamenti.Enabled = False
        _bnPagamenti.Enabled = False

        _rbTurno.Enabled = False
        _txtTurno.Enabled = False
        _bnTurno.Enabled = False

        _rbCliente.Enabled = False
        _txtCliente.Enabled = False
        _bnCliente.Enabled = False

        ' Supplier is enabled only in this handler within this class.
        _rbFornitore.Enabled = True
        _txtFornitore.Enabled = True
        _bnFornitore.Enabled = True

        _rbOperatore.Enabled = False
        _txtOperatore.Enabled = False
        _bnOperatore.Enabled = False

        _rbReparti.Enabled = False
        _txtReparti.Enabled = False
        _bnReparti.Enabled = False

        _rbAliquoteIva.Enabled = False
        _txtAliquoteIva.Enabled = False
        _bnAliquoteIva.Enabled = False

        _rdbNessunaSuddivisione.Enabled = False

        _rb_giornaliero.Enabled = False
        _rb_periodico.Enabled = False

        _rb_mag_pos.Enabled = False
        _rb_mag_NegNulle.Enabled = False
        _rb_mag_tutte.Enabled = False
        _rb_mag_nulle.Enabled = False
        _rb_mag_PosNeg.Enabled = False
        _rb_mag_neg.Enabled = False
        _rbTipoCliente.Enabled = False
        _txtTipoCliente.Enabled = False
        _bnTipoCliente.Enabled = False

        _chk_residui.Checked = False
        _chk_ricariche.Checked = False
        _chk_residui.Enabled = False
        _chk_ricariche.Enabled = False

        _chk_passaggi.Checked = False
        _chk_passaggi.Enabled = False
        _rbCliente.Enabled = False
        _txtCliente.Enabled = False

        _rbMarca.enabled = False
        _txtMarca.enabled = False
        _bnMarca.enabled = False

        _chk_noResi.Enabled = False
        _chk_noVincite.Enabled = False
        _chk_GiacenzeSoloPezzi.Enabled = False
        _chk_VenditeSoloPezzi.Enabled = False

        ' Supplier is selected after every other filter has been disabled, so the one checked
        ' filter is the one enabled filter.
        _rbFornitore.Checked = True
        _chk_precisioneMov.Enabled = False
        _chk_precisioneMov.Checked = False

        _chk_MaxQtaVenduta.Checked = False
        _chk_MaxQtaVenduta.Enabled = False
        _chk_scMagDettagliata.Checked = False

        _chkOrdiniEstSoloTotali.Checked = False
        _chkOrdiniEstSoloTotali.Enabled = False

        _rbScontrini.Text = "SCONTRINI"
    End Sub
    ''' <summary>
    ''' Layout for sales by band: the only handler that shows the type panel. It shows all seven
    ''' options but allows only option 7, and offers only the operator filter when permitted.
    ''' </summary>
    Private Sub _rbVenditeXfascia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbVenditeXfascia.CheckedChanged
        _panTipoStatistica.Visible = True

        ' Option 7 is forced as the choice; options 1 to 6 are shown but disabled below, so the
        ' user sees the list but cannot leave option 7.
        _rbOpzione07.Checked = True

        _rbOpzione01.Visible = True
        _rbOpzione01.Text = Localizzazione._DG("00640502")

        _rbOpzione02.Visible = True
        _rbOpzione02.Text = Localizzazione._DG("00640503")

        _rbOpzione03.Visible = True
        _rbOpzione03.Text = Localizzazione._DG("00640504")

        _rbOpzione04.Visible = True
        _rbOpzione04.Text = Localizzazione._DG("00640505")

        _rbOpzione05.Visible = True
        _rbOpzione05.Text = Localizzazione._DG("00640506")

        _rbOpzione06.Visible = True
        _rbOpzione06.Text = Localizzazione._DG("00640527")

        _rbOpzione07.Visible = True
        _rbOpzione07.Text = Localizzazione._DG("00640507")

        ' Keeping only option 7 enabled is what fixes the option for this type; removing these
        ' lines would let users pick bands that this layout does not expect.
        _rbOpzione01.Enabled = False
        _rbOpzione02.Enabled = False
        _rbOpzione03.Enabled = False
        _rbOpzione04.Enabled = False
        _rbOpzione05.Enabled = False
        _rbOpzione06.Enabled = False
        _rbOpzione07.Enabled = True

        _rdbNessunaSuddivisione.Checked = True

        _rbSettore.Checked = False
        _rbSettore.Enabled = False
        _txtSettore.Enabled = False
        _bnSettore.Enabled = False

        _rbGruppo.Enabled = False
        _txtGruppo.Enabled = False
        _bnGruppo.Enabled = False

        _rbCategoria.Enabled = False
        _txtCategoria.Enabled = False
        _bnCategoria.Enabled = False
        ' Category is cleared because the takeaway or sales/stock layouts may have checked it and
        ' it is disabled here.
        _rbCategoria.Checked = False
        _rbProdotti.Enabled = False
        _txtProdotti.Enabled = False
        _bnProdotti.Enabled = False

        _rbScontrini.Enabled = False
        _txtScontrini.Enabled = False
        _bnScontrini.Enabled = False

        _rbPostazione.Enabled = False
        _txtPostazione.Enabled = False
        _bnPostazione.Enabled = False

        _rbPagamenti.Enabled = False
        _txtPagamenti.Enabled = False
        _bnPagamenti.Enabled = False

        _rbTurno.Enabled = False
        _txtTurno.Enabled = False
        _bnTurno.Enabled = False

        _rbCliente.Enabled = False
        _txtCliente.Enabled = False
        _bnCliente.Enabled = False

        _rbFornitore.Enabled = False
        _txtFornitore.Enabled = False
        _bnFornitore.Enabled = False

        ' Operator follows the user's STATISTICHE_FILTRO_OPERATORI permission, and it is the only filter offered.
        _rbOperatore.Enabled = Operatore._permessi.STATISTICHE_FILTRO_OPERATORI
        _txtOperatore.Enabled = Operatore._permessi.STATISTICHE_FILTRO_OPERATORI
        _bnOperatore.Enabled = Operatore._permessi.STATISTICHE_FILTRO_OPERATORI
        ' The only enabled filter is also made the default selection when permitted.
        _rbOperatore.Checked = Operatore._permessi.STATISTICHE_FILTRO_OPERATORI


        ' Every filter group below the operator one is turned off, so the operator trio is the
        ' only editable filter.
        _rbReparti.Enabled = False
        _txtReparti.Enabled = False
        _bnReparti.Enabled = False

        _rbAliquoteIva.Enabled = False
        _txtAliquoteIva.Enabled = False
        _bnAliquoteIva.Enabled = False

        _rdbNessunaSuddivisione.Enabled = False

        _rb_giornaliero.Enabled = False
        _rb_periodico.Enabled = False

        _rb_mag_pos.Enabled = False
        _rb_mag_NegNulle.Enabled = False
        _rb_mag_tutte.Enabled = False
        _rb_mag_nulle.Enabled = False
        _rb_mag_PosNeg.Enabled = False
        _rb_mag_neg.Enabled = False

        _rbTipoCliente.Enabled = False
        _txtTipoCliente.Enabled = False
        _bnTipoCliente.Enabled = False

        ' Residual, top-up and pass checkboxes are cleared before being locked, as in every
        ' handler.
        _chk_residui.Checked = False
        _chk_ricariche.Checked = False
        _chk_residui.Enabled = False
        _chk_ricariche.Enabled = False

        _chk_passaggi.Checked = False
        _chk_passaggi.Enabled = False

        _rbCliente.Enabled = False
        _txtCliente.Enabled = False

        _rbMarca.enabled = False
        _txtMarca.enabled = False
        _bnMarca.enabled = False

        _chk_noResi.Enabled = False
        _chk_noVincite.Enabled = False
        _chk_GiacenzeSoloPezzi.Enabled = False
        _chk_VenditeSoloPezzi.Enabled = False
        _chk_precisioneMov.Enabled = False
        _chk_precisioneMov.Checked = False

        _chk_MaxQtaVenduta.Checked = False
        _chk_MaxQtaVenduta.Enabled = False
        _chk_scMagDettagliata.Checked = False

        _chkOrdiniEstSoloTotali.Checked = False
        _chkOrdiniEstSoloTotali.Enabled = False

        ' Caption reset shared by all handlers, closing the layout for this type.
        _rbScontrini.Text = "SCONTRINI"
    End Sub
End Class
