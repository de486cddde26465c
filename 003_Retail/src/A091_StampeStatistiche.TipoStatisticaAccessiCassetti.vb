' Reconfigures the form's filter controls whenever _rb_riepilogoCassa, _rbAccessi,
' _rbVenditeWithAgio or _rbCassetti changes, turns the checked report button and option into an
' integer report code, and runs the report on demand. The four CheckedChanged handlers follow one
' pattern. Each hides _panTipoStatistica, resets the seven option buttons, enables only the
' grouping filters its report accepts, and clears and disables the unrelated check boxes and
' stock-sign buttons. getCodiceStatisticaRichiesta reads the same radio buttons the handlers set
' and checks the result against the form field _tipoArchivioSelezionato. The Esegui click calls
' gestioneStatiArchivi, then GeneraReport, then sets the archive combo back to
' ItemsListaArchivi.P.
Partial Public Class A091_StampeStatistiche
    Inherits System.Windows.Forms.Form


#Region " Declarations "

#End Region

#Region " Methods "
    ''' <summary>
    ''' Runs on every Checked change of _rb_riepilogoCassa, when it is unchecked as well as when it
    ''' is checked, because the sender's state is never tested. Each run leaves the filters in the
    ''' layout for report code 210, where Postazione is the only grouping filter enabled.
    ''' </summary>
    Private Sub _rb_riepilogoCassa_CheckedChanged(sender As Object, e As EventArgs) Handles _rb_riepilogoCassa.CheckedChanged

        With Me
            ._panTipoStatistica.Visible = False

            ' Opzione01 is checked even though it is hidden, so a report that later shows the
            ' options starts from the first one. getCodiceStatisticaRichiesta reads no option for
            ' code 210, so this choice has no effect on this report.
            ._rbOpzione01.Checked = True
            ._rbOpzione01.Visible = False
            ' Captions are blanked so that no text from the previous report type stays on the
            ' hidden buttons.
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

            ' All seven options are enabled again although they are hidden, so a report type that
            ' makes them visible does not inherit a disabled state from here.
            ._rbOpzione01.Enabled = True
            ._rbOpzione02.Enabled = True
            ._rbOpzione03.Enabled = True
            ._rbOpzione04.Enabled = True
            ._rbOpzione05.Enabled = True
            ._rbOpzione06.Enabled = True
            ._rbOpzione07.Enabled = True

            ' Prodotti is checked here and then disabled further down. Postazione is checked at
            ' the end of the POSTAZIONE block, so if the two share a container, Postazione ends up
            ' as the selected grouping.
            ._rbProdotti.Checked = True

            'SETTORE
            ._rbSettore.Enabled = False
            ' Each grouping filter is switched off as a set of radio button, text box and search
            ' button, so its text cannot be edited or browsed while its radio button is disabled.
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            'GRUPPO
            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            'CATEGORIA
            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            'PRODOTTI
            ._rbProdotti.Enabled = False
            ._txtProdotti.Enabled = False
            ._bnProdotti.Enabled = False

            'SCONTRINI
            ._rbScontrini.Enabled = False
            ._txtScontrini.Enabled = False
            ._bnScontrini.Enabled = False

            'POSTAZIONE
            ._rbPostazione.Enabled = True
            ' Postazione is the only grouping filter left usable for this report.
            ._txtPostazione.Enabled = True
            ._bnPostazione.Enabled = True
            ' Checking Postazione after Prodotti makes it the active grouping filter for code 210.
            ._rbPostazione.Checked = True

            'PAGAMENTI
            ._rbPagamenti.Enabled = False
            ._txtPagamenti.Enabled = False
            ._bnPagamenti.Enabled = False

            'TURNO
            ._rbTurno.Enabled = False
            ._txtTurno.Enabled = False
            ._bnTurno.Enabled = False

            'CLIENTE
            ._rbCliente.Enabled = False
            ._txtCliente.Enabled = False
            ._bnCliente.Enabled = False

            'FORNITORE
            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            'OPERATORE
            ._rbOperatore.Enabled = False
            ._txtOperatore.Enabled = False
            ._bnOperatore.Enabled = False

            'REPARTI
            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            'ALIQUOTE IVA
            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            'NESSUNA SUDDIVISIONE
            ._rdbNessunaSuddivisione.Enabled = False

            ' RADIOBUTTON 
            ._rb_giornaliero.Enabled = False
            ' The _rb_giornaliero/_rb_periodico choice and the six _rb_mag_ buttons do not apply
            ' here, so all are disabled without changing which of them is checked.
            ._rb_periodico.Enabled = False
            ._rb_mag_pos.Enabled = False
            ._rb_mag_NegNulle.Enabled = False
            ._rb_mag_tutte.Enabled = False
            ._rb_mag_nulle.Enabled = False
            ._rb_mag_PosNeg.Enabled = False
            ._rb_mag_neg.Enabled = False

            'TIPO CLIENTE
            ._rbTipoCliente.Enabled = False
            ._txtTipoCliente.Enabled = False
            ._bnTipoCliente.Enabled = False

            'chk_residui
            ._chk_residui.Checked = False
            ' Residui and ricariche are unchecked before being disabled below, so a disabled box
            ' cannot carry a stale tick into the report.
            ._chk_ricariche.Checked = False

            'chk_residui
            ._chk_residui.Enabled = False
            ._chk_ricariche.Enabled = False
            ._chk_passaggi.Enabled = False
            ' _chk_passaggi is disabled and unchecked, so it ends in the same state as residui and
            ' ricariche.
            ._chk_passaggi.Checked = False

            'MARCA 
            ._rbMarca.Enabled = False
            ._txtMarca.Enabled = False
            ._bnMarca.Enabled = False

            'groupBox 
            ._chk_noResi.Enabled = False
            ' The boxes in this group are only disabled. Apart from _chk_precisioneMov, which is
            ' unchecked just below, they keep whatever tick they had.
            ._chk_noVincite.Enabled = False
            ._chk_GiacenzeSoloPezzi.Enabled = False
            ._chk_VenditeSoloPezzi.Enabled = False
            ._chk_precisioneMov.Enabled = False

            'chk_precisioneMov
            ._chk_precisioneMov.Checked = False


            'chk_MaxQtaVenduta
            ._chk_MaxQtaVenduta.Checked = False
            ._chk_MaxQtaVenduta.Enabled = False

            ' _chk_scMagDettagliata is unchecked, but its Enabled state is left as it was.
            ._chk_scMagDettagliata.Checked = False

            'ORDINI ESTERNI SOLO TOTALI
            ._chkOrdiniEstSoloTotali.Checked = False
            ._chkOrdiniEstSoloTotali.Enabled = False

            ' Restores the caption of _rbScontrini; all four handlers here set it to SCONTRINI.
            ._rbScontrini.Text = "SCONTRINI"

        End With

    End Sub

    ''' <summary>
    ''' Performs the same reset as the _rb_riepilogoCassa handler, with two differences: Operatore
    ''' is enabled alongside Postazione, and _chkMaxVenduto is unchecked and disabled. It also runs
    ''' on uncheck, and the matching report code is 240.
    ''' </summary>
    Private Sub _rbAccessi_CheckedChanged(sender As Object, e As EventArgs) Handles _rbAccessi.CheckedChanged
        With Me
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

            ._rbProdotti.Checked = True

            'SETTORE
            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            'GRUPPO
            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            'CATEGORIA
            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            'PRODOTTI
            ._rbProdotti.Enabled = False
            ._txtProdotti.Enabled = False
            ._bnProdotti.Enabled = False

            'SCONTRINI
            ._rbScontrini.Enabled = False
            ._txtScontrini.Enabled = False
            ._bnScontrini.Enabled = False

            'POSTAZIONE
            ._rbPostazione.Enabled = True
            ._txtPostazione.Enabled = True
            ._bnPostazione.Enabled = True
            ' Postazione is checked while Operatore is only enabled, so Postazione is the starting
            ' grouping and the user can switch to Operatore.
            ._rbPostazione.Checked = True

            'PAGAMENTI
            ._rbPagamenti.Enabled = False
            ._txtPagamenti.Enabled = False
            ._bnPagamenti.Enabled = False

            'TURNO
            ._rbTurno.Enabled = False
            ._txtTurno.Enabled = False
            ._bnTurno.Enabled = False

            'CLIENTE
            ._rbCliente.Enabled = False
            ._txtCliente.Enabled = False
            ._bnCliente.Enabled = False

            'FORNITORE
            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            'OPERATORE
            ._rbOperatore.Enabled = True
            ' Unlike the _rb_riepilogoCassa layout, the Operatore filter stays usable for this
            ' report.
            ._txtOperatore.Enabled = True
            ._bnOperatore.Enabled = True

            'REPARTI
            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            'ALIQUOTE IVA
            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            'NESSUNA SUDDIVISIONE
            ._rdbNessunaSuddivisione.Enabled = False

            ' RADIOBUTTON 
            ._rb_giornaliero.Enabled = False
            ._rb_periodico.Enabled = False
            ._rb_mag_pos.Enabled = False
            ._rb_mag_NegNulle.Enabled = False
            ._rb_mag_tutte.Enabled = False
            ._rb_mag_nulle.Enabled = False
            ._rb_mag_PosNeg.Enabled = False
            ._rb_mag_neg.Enabled = False

            'TIPO CLIENTE
            ._rbTipoCliente.Enabled = False
            ._txtTipoCliente.Enabled = False
            ._bnTipoCliente.Enabled = False

            'chk_residui
            ._chk_residui.Checked = False
            ._chk_ricariche.Checked = False

            'chk_residui
            ._chk_residui.Enabled = False
            ._chk_ricariche.Enabled = False
            ._chk_passaggi.Enabled = False
            ._chk_passaggi.Checked = False

            'MARCA 
            ._rbMarca.Enabled = False
            ._txtMarca.Enabled = False
            ._bnMarca.Enabled = False

            'groupBox 
            ._chk_noResi.Enabled = False
            ._chk_noVincite.Enabled = False
            ._chk_GiacenzeSoloPezzi.Enabled = False
            ._chk_VenditeSoloPezzi.Enabled = False
            ._chk_precisioneMov.Enabled = False

            'chk_precisioneMov
            ._chk_precisioneMov.Checked = False

            'chk_MaxQtaVenduta
            ._chk_MaxQtaVenduta.Checked = False
            ._chk_MaxQtaVenduta.Enabled = False

            'chkMaxVenduto
            ._chkMaxVenduto.Checked = False
            ' _chkMaxVenduto is changed only here and in the _rbCassetti handler. The
            ' _rb_riepilogoCassa and _rbVenditeWithAgio handlers leave it untouched.
            ._chkMaxVenduto.Enabled = False

            ._chk_scMagDettagliata.Checked = False

            'ORDINI ESTERNI SOLO TOTALI
            ._chkOrdiniEstSoloTotali.Checked = False
            ._chkOrdiniEstSoloTotali.Enabled = False

            ._rbScontrini.Text = "SCONTRINI"

        End With
    End Sub

    ''' <summary>
    ''' Unlike the other three handlers, this one shows the first two option buttons, with captions
    ''' taken from Localizzazione._DG, and makes Cliente the only grouping filter. Its report code
    ''' is 250, which getCodiceStatisticaRichiesta returns whichever of the two options is checked.
    ''' </summary>
    Private Sub _rbVenditeWithAgio_CheckedChanged(sender As Object, e As EventArgs) Handles _rbVenditeWithAgio.CheckedChanged
        With Me
            ._panTipoStatistica.Visible = False

            ' Opzione01 is both checked and shown, so the report starts on the first of the two
            ' visible choices.
            ._rbOpzione01.Checked = True
            ._rbOpzione01.Visible = True
            ._rbOpzione01.Text = Localizzazione._DG("00640518")

            ._rbOpzione02.Visible = True
            ._rbOpzione02.Text = Localizzazione._DG("00640519")

            ' Options 03 to 07 are hidden and blanked, which leaves exactly two choices on screen.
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

            ' Cliente is checked before the filters are set. It is the one grouping filter this
            ' handler enables, in the CLIENTE block below.
            ._rbCliente.Checked = True

            'SETTORE
            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            'GRUPPO
            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            'CATEGORIA
            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            ._rbProdotti.Enabled = False
            ._txtProdotti.Enabled = False
            ._bnProdotti.Enabled = False

            ._rbScontrini.Enabled = False
            ._txtScontrini.Enabled = False
            ._bnScontrini.Enabled = False

            ' Postazione is disabled here, unlike in the other three handlers, where it is the
            ' checked grouping.
            ._rbPostazione.Enabled = False
            ._txtPostazione.Enabled = False
            ._bnPostazione.Enabled = False

            'PAGAMENTI
            ._rbPagamenti.Enabled = False
            ._txtPagamenti.Enabled = False
            ._bnPagamenti.Enabled = False

            'TURNO
            ._rbTurno.Enabled = False
            ._txtTurno.Enabled = False
            ._bnTurno.Enabled = False

            'CLIENTE
            ._rbCliente.Enabled = True
            ' The Cliente text box and search button are enabled together with their radio button,
            ' so the filter can be filled in.
            ._txtCliente.Enabled = True
            ._bnCliente.Enabled = True

            'TIPO CLIENTE
            ._rbTipoCliente.Enabled = False
            ._txtTipoCliente.Enabled = False
            ._bnTipoCliente.Enabled = False

            'FORNITORE
            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            'OPERATORE
            ._rbOperatore.Enabled = False
            ._txtOperatore.Enabled = False
            ._bnOperatore.Enabled = False

            'REPARTI
            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            'ALIQUOTE IVA
            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            'NESSUNA SUDDIVISIONE
            ._rdbNessunaSuddivisione.Enabled = False

            ' RADIOBUTTON 
            ._rb_giornaliero.Enabled = False
            ._rb_periodico.Enabled = False
            ._rb_mag_pos.Enabled = False
            ._rb_mag_NegNulle.Enabled = False
            ._rb_mag_tutte.Enabled = False
            ._rb_mag_nulle.Enabled = False
            ._rb_mag_PosNeg.Enabled = False
            ._rb_mag_neg.Enabled = False


            'chk_residui
            ._chk_residui.Checked = False
            ' Residui and ricariche are unchecked and disabled in separate pairs here, with the
            ' same end state as in the other handlers.
            ._chk_residui.Enabled = False


            'chk_ricariche 
            ._chk_ricariche.Checked = False
            ._chk_ricariche.Enabled = False

            ._bnTipoCliente.Enabled = False

            'chk_passaggi
            ._chk_passaggi.Enabled = False
            ._chk_passaggi.Checked = False

            'MARCA 
            ._rbMarca.Enabled = False
            ._txtMarca.Enabled = False
            ._bnMarca.Enabled = False

            'groupBox 
            ._chk_noResi.Enabled = False
            ._chk_noVincite.Enabled = False
            ._chk_GiacenzeSoloPezzi.Enabled = False
            ._chk_VenditeSoloPezzi.Enabled = False
            ._chk_precisioneMov.Enabled = False

            'chk_precisioneMov
            ._chk_precisioneMov.Checked = False

            'chk_MaxQtaVenduta
            ._chk_MaxQtaVenduta.Checked = False
            ._chk_MaxQtaVenduta.Enabled = False

            ._chk_scMagDettagliata.Checked = False

            'ORDINI ESTERNI SOLO TOTALI
            ._chkOrdiniEstSoloTotali.Checked = False
            ._chkOrdiniEstSoloTotali.Enabled = False

            ._rbScontrini.Text = "SCONTRINI"

        End With
    End Sub

    ''' <summary>
    ''' Matches the _rbAccessi layout, with Postazione checked and Operatore enabled, except that
    ''' _chkMaxVenduto is hidden instead of disabled. It runs on both check and uncheck, and the
    ''' report code is 270.
    ''' </summary>
    Private Sub _rbCassetti_CheckedChanged(sender As Object, e As EventArgs) Handles _rbCassetti.CheckedChanged
        With Me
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

            ._rbProdotti.Checked = True

            'SETTORE
            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            'GRUPPO
            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            'CATEGORIA
            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            'PRODOTTI
            ._rbProdotti.Enabled = False
            ._txtProdotti.Enabled = False
            ._bnProdotti.Enabled = False

            'SCONTRINI
            ._rbScontrini.Enabled = False
            ._txtScontrini.Enabled = False
            ._bnScontrini.Enabled = False

            'POSTAZIONE
            ._rbPostazione.Enabled = True
            ._txtPostazione.Enabled = True
            ._bnPostazione.Enabled = True
            ' As in the _rb_riepilogoCassa and _rbAccessi handlers, checking Postazione last
            ' overrides the Prodotti check made earlier.
            ._rbPostazione.Checked = True

            'PAGAMENTI
            ._rbPagamenti.Enabled = False
            ._txtPagamenti.Enabled = False
            ._bnPagamenti.Enabled = False

            'TURNO
            ._rbTurno.Enabled = False
            ._txtTurno.Enabled = False
            ._bnTurno.Enabled = False

            'CLIENTE
            ._rbCliente.Enabled = False
            ._txtCliente.Enabled = False
            ._bnCliente.Enabled = False

            'FORNITORE
            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            'OPERATORE
            ._rbOperatore.Enabled = True
            ' Operatore stays enabled, as in the _rbAccessi layout.
            ._txtOperatore.Enabled = True
            ._bnOperatore.Enabled = True

            'REPARTI
            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            'ALIQUOTE IVA
            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            'NESSUNA SUDDIVISIONE
            ._rdbNessunaSuddivisione.Enabled = False

            ' RADIOBUTTON 
            ._rb_giornaliero.Enabled = False
            ._rb_periodico.Enabled = False
            ._rb_mag_pos.Enabled = False
            ._rb_mag_NegNulle.Enabled = False
            ._rb_mag_tutte.Enabled = False
            ._rb_mag_nulle.Enabled = False
            ._rb_mag_PosNeg.Enabled = False
            ._rb_mag_neg.Enabled = False

            'TIPO CLIENTE
            ._rbTipoCliente.Enabled = False
            ._txtTipoCliente.Enabled = False
            ._bnTipoCliente.Enabled = False

            'chk_residui
            ._chk_residui.Checked = False
            ._chk_ricariche.Checked = False

            'chk_residui
            ._chk_residui.Enabled = False
            ._chk_ricariche.Enabled = False
            ._chk_passaggi.Enabled = False
            ._chk_passaggi.Checked = False

            'MARCA 
            ._rbMarca.Enabled = False
            ._txtMarca.Enabled = False
            ._bnMarca.Enabled = False

            'groupBox 
            ._chk_noResi.Enabled = False
            ._chk_noVincite.Enabled = False
            ._chk_GiacenzeSoloPezzi.Enabled = False
            ._chk_VenditeSoloPezzi.Enabled = False
            ._chk_precisioneMov.Enabled = False

            'chk_precisioneMov
            ._chk_precisioneMov.Checked = False

            'chk_MaxQtaVenduta
            ._chk_MaxQtaVenduta.Checked = False
            ._chk_MaxQtaVenduta.Enabled = False

            ._chk_scMagDettagliata.Checked = False

            'ORDINI ESTERNI SOLO TOTALI
            ._chkOrdiniEstSoloTotali.Checked = False
            ._chkOrdiniEstSoloTotali.Enabled = False

            ._rbScontrini.Text = "SCONTRINI"

            ' _chkMaxVenduto is hidden as well as unchecked, so it neither shows on screen nor
            ' carries a tick into this report.
            ._chkMaxVenduto.Visible = False
            ._chkMaxVenduto.Checked = False

        End With

    End Sub

    ''' <summary>
    ''' Maps the checked report button, and for some reports the checked option, to an integer code.
    ''' It also shows a notice when a non-zero archive is selected but the report is not flagged for
    ''' other archives. The ElseIf chain is tested in order, so the first checked button listed
    ''' wins; if none matches, the result is 0.
    ''' </summary>
    Private Function getCodiceStatisticaRichiesta() As Integer

        ' A result of 0 also comes back when a report that reads options has none of its listed
        ' options checked, for example _rbGiacenze with only Opzione04 checked.
        Dim codiceSelezionato As Integer = 0
        ' Set True only for codes whose reports are flagged as working with archives other than
        ' the main one. For the rest it stays False, which triggers the notice at the end.
        Dim otherArchivio As Boolean = False

        With Me

            If ._rbVendite.Checked Then 'Vendite

                ' Vendite always gives 10, whatever option is checked.
                codiceSelezionato = 10
                otherArchivio = True

            ElseIf ._rbGiacenze.Checked Then 'Giacenze

                ' Giacenze, ordini esterni and ordini interni each read options 01 to 03 and add
                ' 0, 1 or 2 to a base of 20, 30 or 40. For example, Opzione02 under
                ' _rbOrdiniEsterni gives 31.
                If ._rbOpzione01.Checked Then
                    codiceSelezionato = 20
                ElseIf ._rbOpzione02.Checked Then
                    codiceSelezionato = 21
                ElseIf ._rbOpzione03.Checked Then
                    codiceSelezionato = 22
                End If

            ElseIf ._rbOrdiniEsterni.Checked Then 'Ordini esterni

                If ._rbOpzione01.Checked Then
                    codiceSelezionato = 30
                ElseIf ._rbOpzione02.Checked Then
                    codiceSelezionato = 31
                ElseIf ._rbOpzione03.Checked Then
                    codiceSelezionato = 32
                End If
            ElseIf ._rbOrdiniInterni.Checked Then 'Ordini interni

                If ._rbOpzione01.Checked Then
                    codiceSelezionato = 40
                ElseIf ._rbOpzione02.Checked Then
                    codiceSelezionato = 41
                ElseIf ._rbOpzione03.Checked Then
                    codiceSelezionato = 42
                End If

            ElseIf _rbOperatoriLettBiometrico.Checked Then 'Accessi al sistema tramite dispositivo biometrico

                codiceSelezionato = 45

            ElseIf _rbMovimenti.Checked Then 'Movimenti di magazzino

                codiceSelezionato = 50

            ElseIf _rbFidelity.Checked Then 'Card Fidelity

                ' Fidelity reads only two options, giving 60 or 61.
                If ._rbOpzione01.Checked Then
                    codiceSelezionato = 60
                ElseIf ._rbOpzione02.Checked Then
                    codiceSelezionato = 61
                End If

            ElseIf _rbResi.Checked Then 'Resi

                codiceSelezionato = 100

            ElseIf _rbFattureEmesse.Checked Then 'Fatture Emesse

                codiceSelezionato = 110

            ElseIf _rb_margini.Checked Then 'Margini

                codiceSelezionato = 120
                otherArchivio = True

            ElseIf _rb_docEmessi.Checked Then

                codiceSelezionato = 130

            ElseIf _rb_composti.Checked Then

                codiceSelezionato = 140
                otherArchivio = True

            ElseIf _rb_asporto.Checked Then

                codiceSelezionato = 160
                otherArchivio = True

            ElseIf _rb_quadraturaCassa.Checked Then

                codiceSelezionato = 170
                otherArchivio = True

            ElseIf _rb_vendGiac.Checked Then

                codiceSelezionato = 180
                otherArchivio = True

            ElseIf _rb_BP.Checked Then

                codiceSelezionato = 190

            ElseIf _rbVenditeXfascia.Checked Then

                codiceSelezionato = 200
                otherArchivio = True

            ElseIf _rb_riepilogoCassa.Checked Then

                ' Code 210 is the report that the _rb_riepilogoCassa handler prepares, and it is
                ' flagged for other archives.
                codiceSelezionato = 210
                otherArchivio = True

            ElseIf _rbScontiMAG.Checked Then

                codiceSelezionato = 220
                otherArchivio = True

            ElseIf _rbNonMovimentati.Checked Then

                codiceSelezionato = 230
                otherArchivio = True

            ElseIf _rbAccessi.Checked Then

                ' Code 240 for _rbAccessi leaves otherArchivio False, so a non-zero
                ' _tipoArchivioSelezionato produces the notice.
                codiceSelezionato = 240

            ElseIf _rbVenditeWithAgio.Checked Then

                ' Code 250 does not depend on the two options that the _rbVenditeWithAgio handler
                ' shows.
                codiceSelezionato = 250
                otherArchivio = True

            ElseIf _rbSpostamentiMerce.Checked Then

                codiceSelezionato = 260
                otherArchivio = True
            ElseIf _rbCassetti.Checked Then

                    ' Code 270 for _rbCassetti also leaves otherArchivio False.
                    codiceSelezionato = 270

            End If

        End With

        ' For example, with _tipoArchivioSelezionato = 1 and _rbCassetti checked, the code is 270
        ' and otherArchivio is False, so the message is shown and 270 is still returned. The
        ' message never changes the code, and a result of 0 with a non-zero archive shows it too.
        If _tipoArchivioSelezionato <> 0 And otherArchivio = False Then
            Msg.Info("Per il report selezionato verranno visualizzati solo i dati presenti nell'archivio Principale.", True, 0)
        End If

        Return codiceSelezionato

    End Function

    ''' <summary>
    ''' Calls gestioneStatiArchivi before GeneraReport, then resets the archive combo. An exception
    ''' from any of the three steps is traced through GestioneErrori.TraceErr with _VG_errRoot and
    ''' _VG_errMode and passed to Msg.Err instead of propagating.
    ''' </summary>
    Private Sub _bnEsegui_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnEsegui.Click
        Try
            gestioneStatiArchivi()

            GeneraReport(e)

            ' Reached only when GeneraReport returns without throwing, so after a failure the
            ' combo keeps the archive that was selected.
            _cmbTipoArchivio.SelectedValue = ItemsListaArchivi.P
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region


End Class
