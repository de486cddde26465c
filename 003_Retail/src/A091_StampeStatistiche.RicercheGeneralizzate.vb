' Event handlers of the statistics form that keep its filter and option controls consistent. Each
' lookup button clears the shared _codiceTrovato and _descrizioneTrovata fields and opens
' Z010_RicercaGeneralizzata modally, passing the form itself and a lookup key. It then copies
' those two fields into a per-filter code field and its text box. Selecting a filter radio locks
' the daily/periodic choice onto periodic, and _rdbNessunaSuddivisione unlocks it again. The hour
' and minute boxes normalise their text to two digits when focus leaves, and the Vendite and Resi
' mode radios rebuild the whole panel, enabling or disabling each filter group.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataVisualization.Charting


Partial Public Class A091_StampeStatistiche
    Inherits System.Windows.Forms.Form

#Region "Ricerche Generalizzate"
    ''' <summary>
    ''' The lookup pattern shared by the buttons below. The two shared result fields are cleared
    ''' first so nothing left from an earlier lookup is read back. The dialog is shown modally, so
    ''' the lines after ShowDialog run only once it has closed. The code and description then held
    ''' in the shared fields become the payment filter.
    ''' </summary>
    Private Sub _bnPagamenti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnPagamenti.Click
        Try
            _codiceTrovato = ""
            _descrizioneTrovata = ""
            Dim ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "PAGAMENTI", _Enumerazioni.ValueCallerToReturned.TipologiePagamenti, _Enumerazioni.ModalityQuery.StatisticheForm, "")
            ricerca.ShowDialog(Me)
            ' The fields were set to an empty string, not Nothing, just above. This test therefore
            ' fails only if they are set to Nothing while the dialog is open; otherwise the block
            ' runs and copies whatever they hold, an empty string included.
            If Not IsNothing(_codiceTrovato) Then
                ' Outside the Vendite mode ResetFilters is called first. The code is assigned
                ' after that call returns, so the filter picked here is what remains set.
                If _rbVendite.Checked = False Then ResetFilters()
                _codPagamento = _codiceTrovato
                _txtPagamenti.Text = _descrizioneTrovata
            End If
        Catch ex As Exception
            ' Any exception from the dialog or the assignments is traced with the form's error
            ' root and mode, then shown through msg.Err instead of leaving the click handler.
            msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _bnTurno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnTurno.Click
        Try
            _codiceTrovato = ""
            _descrizioneTrovata = ""
            ' Lookup key TURNI with the Turno return type; the result goes into _codTurno and the
            ' shift text box.
            Dim ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "TURNI", _Enumerazioni.ValueCallerToReturned.Turno, _Enumerazioni.ModalityQuery.StatisticheForm, "")
            ricerca.ShowDialog(Me)
            If Not IsNothing(_codiceTrovato) Then
                If _rbVendite.Checked = False Then ResetFilters()
                _codTurno = _codiceTrovato
                _txtTurno.Text = _descrizioneTrovata
            End If
        Catch ex As Exception
            msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _bnCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnCliente.Click
        Try
            _codiceTrovato = ""
            _descrizioneTrovata = ""
            ' The key CLIENTI CON GENERICO is passed to the lookup with the Cliente return type.
            Dim ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "CLIENTI CON GENERICO", _Enumerazioni.ValueCallerToReturned.Cliente, _Enumerazioni.ModalityQuery.StatisticheForm, "")
            ricerca.ShowDialog(Me)
            If Not IsNothing(_codiceTrovato) Then
                If _rbVendite.Checked = False Then ResetFilters()
                _codCliente = _codiceTrovato
                _txtCliente.Text = _descrizioneTrovata
            End If

            ' This runs after the If, whatever the dialog left behind. With _codCliente empty, for
            ' example after a lookup that returned an empty code, the exclude-generic box is
            ' ticked; with any code it is cleared.
            _chk_escludiGenerico.Checked = IIf(_codCliente = String.Empty, True, False)
        Catch ex As Exception
            msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _bnTipoCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnTipoCliente.Click
        Try
            _codiceTrovato = ""
            _descrizioneTrovata = ""
            ' The result is stored in _codtipoCliente. _rbCliente_CheckedChanged clears this text
            ' box but does not touch _codtipoCliente.
            Dim ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "TIPOLOGIECLIENTI", _Enumerazioni.ValueCallerToReturned.Tipologiacliente, _Enumerazioni.ModalityQuery.StatisticheForm, "")
            ricerca.ShowDialog(Me)
            If Not IsNothing(_codiceTrovato) Then
                If _rbVendite.Checked = False Then ResetFilters()
                _codtipoCliente = _codiceTrovato
                _txtTipoCliente.Text = _descrizioneTrovata
            End If

        Catch ex As Exception
            msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' The same button serves two lookups: which one depends on _rb_BP at the moment of the click.
    ''' </summary>
    Private Sub _bnFornitore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnFornitore.Click
        Try
            _codiceTrovato = ""
            _descrizioneTrovata = ""
            Dim ricerca As Z010_RicercaGeneralizzata
            Dim queryCallerToUse As String = "FORNITORI"
            Dim valueCallerToReturn As _Enumerazioni.ValueCallerToReturned = _Enumerazioni.ValueCallerToReturned.Fornitore

            ' With _rb_BP selected, the query key is switched from FORNITORI to
            ' EMITTENTIBUONIPASTO and the return type to EmittenteBuoniPasto. The result still
            ' lands in _codFornitore.
            If _rb_BP.Checked = True Then
                queryCallerToUse = "EMITTENTIBUONIPASTO"
            End If

            If _rb_BP.Checked = True Then
                valueCallerToReturn = _Enumerazioni.ValueCallerToReturned.EmittenteBuoniPasto
            End If

            ricerca = New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, queryCallerToUse, valueCallerToReturn, _Enumerazioni.ModalityQuery.StatisticheForm, "")

            ricerca.ShowDialog(Me)
            If Not IsNothing(_codiceTrovato) Then
                ' Here the reset is skipped in both the Vendite and OrdiniEsterni modes, so an
                ' existing filter set survives in either.
                If _rbVendite.Checked = False AndAlso _rbOrdiniEsterni.Checked = False Then ResetFilters()
                _codFornitore = _codiceTrovato
                _txtFornitore.Text = _descrizioneTrovata
            End If
        Catch ex As Exception
            msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _bnOperatore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnOperatore.Click
        Try
            _codiceTrovato = ""
            _descrizioneTrovata = ""
            Dim ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "OPERATORI", _Enumerazioni.ValueCallerToReturned.Operatore, _Enumerazioni.ModalityQuery.StatisticheForm, "")
            ricerca.ShowDialog(Me)
            If Not IsNothing(_codiceTrovato) Then
                ' Three modes keep the existing filters when an operator is picked: Vendite,
                ' Cassetti and SpostamentiMerce. Any other mode calls ResetFilters first.
                If _rbVendite.Checked = False AndAlso _rbCassetti.Checked = False AndAlso
                    _rbSpostamentiMerce.Checked = False Then ResetFilters()
                _codOperatore = _codiceTrovato
                _txtOperatore.Text = _descrizioneTrovata
            End If
        Catch ex As Exception
            msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _bnReparti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnReparti.Click
        Try
            _codiceTrovato = ""
            _descrizioneTrovata = ""
            Dim ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "REPARTI", _Enumerazioni.ValueCallerToReturned.Reparti, _Enumerazioni.ModalityQuery.StatisticheForm, "")
            ricerca.ShowDialog(Me)
            If Not IsNothing(_codiceTrovato) Then
                If _rbVendite.Checked = False Then ResetFilters()
                _codReparto = _codiceTrovato
                _txtReparti.Text = _descrizioneTrovata
            End If
        Catch ex As Exception
            msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _bnAliquoteIva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAliquoteIva.Click
        Try
            _codiceTrovato = ""
            _descrizioneTrovata = ""
            ' Lookup key ALIQUOTE; the chosen rate code is kept in _codAliquotaIva for the report
            ' filters.
            Dim ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "ALIQUOTE", _Enumerazioni.ValueCallerToReturned.AliquotaIva, _Enumerazioni.ModalityQuery.StatisticheForm, "")
            ricerca.ShowDialog(Me)
            If Not IsNothing(_codiceTrovato) Then
                If _rbVendite.Checked = False Then ResetFilters()
                _codAliquotaIva = _codiceTrovato
                _txtAliquoteIva.Text = _descrizioneTrovata
            End If
        Catch ex As Exception
            msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _bnMarca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnMarca.Click
        Try
            _codiceTrovato = ""
            _descrizioneTrovata = ""
            Dim ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "MARCHE", _Enumerazioni.ValueCallerToReturned.Marca, _Enumerazioni.ModalityQuery.StatisticheForm, "")
            ricerca.ShowDialog(Me)
            If Not IsNothing(_codiceTrovato) Then
                If _rbVendite.Checked = False Then ResetFilters()
                _codMarca = _codiceTrovato
                _txtMarca.Text = _descrizioneTrovata
            End If
        Catch ex As Exception
            msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when the radio is selected and when it loses selection, and only
    ''' selection is handled. Selecting it forces _rb_periodico and disables both period radios. The
    ''' period choice stays locked until _rdbNessunaSuddivisione_CheckedChanged enables them again.
    ''' </summary>
    Private Sub _rbSettore_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles _rbSettore.CheckedChanged
        If _rbSettore.Checked Then
            _rb_periodico.Checked = True
            _rb_giornaliero.Enabled = False
            _rb_periodico.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' This one, unlike the other filter radios, does not force _rb_periodico. It only disables
    ''' both period radios, so whichever of daily or periodic was selected stays selected.
    ''' </summary>
    Private Sub _rbGruppo_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles _rbGruppo.CheckedChanged
        If _rbGruppo.Checked Then
            _rb_giornaliero.Enabled = False
            _rb_periodico.Enabled = False
        End If
    End Sub
    Private Sub _rbCategoria_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles _rbCategoria.CheckedChanged
        If _rbCategoria.Checked Then
            _rb_periodico.Checked = True
            _rb_giornaliero.Enabled = False
            _rb_periodico.Enabled = False
        End If
        ' This line runs on every change of _rbCategoria, selection or deselection. In
        ' OrdiniEsterni mode it makes the only-totals box available, whereas _rbProdotti and
        ' _rbFornitore turn that box off and untick it.
        If _rbOrdiniEsterni.Checked Then _chkOrdiniEstSoloTotali.Enabled = True
    End Sub
    Private Sub _rbProdotti_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles _rbProdotti.CheckedChanged
        If _rbProdotti.Checked Then
            _rb_periodico.Checked = True
            _rb_giornaliero.Enabled = False
            _rb_periodico.Enabled = False
        End If
        ' In OrdiniEsterni mode the only-totals option is withdrawn and unticked whenever this
        ' radio changes, in either direction.
        If _rbOrdiniEsterni.Checked Then
            _chkOrdiniEstSoloTotali.Enabled = False
            _chkOrdiniEstSoloTotali.Checked = False
        End If
    End Sub
    Private Sub _rbScontrini_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles _rbScontrini.CheckedChanged
        If _rbScontrini.Checked Then
            _rb_periodico.Checked = True
            _rb_giornaliero.Enabled = False
            _rb_periodico.Enabled = False
            ' The greater-than value filter can be edited only while the Scontrini grouping is
            ' selected.
            _chkMaggioreDi.Enabled = True
            _txtScontrinoFiltroValore.Enabled = True
        Else
            _chkMaggioreDi.Enabled = False
            _txtScontrinoFiltroValore.Enabled = False
            _chkMaggioreDi.Checked = False
            _txtScontrinoFiltroValore.Text = "0"
        End If
        If _rbOrdiniEsterni.Checked Then _chkOrdiniEstSoloTotali.Enabled = True
    End Sub
    Private Sub _rbPostazione_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles _rbPostazione.CheckedChanged
        If _rbPostazione.Checked Then
            _rb_periodico.Checked = True
            _rb_giornaliero.Enabled = False
            _rb_periodico.Enabled = False
        End If
    End Sub
    Private Sub _rbPagamenti_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles _rbPagamenti.CheckedChanged
        If _rbPagamenti.Checked Then
            _rb_periodico.Checked = True
            _rb_giornaliero.Enabled = False
            _rb_periodico.Enabled = False
        End If
    End Sub
    Private Sub _rbTurno_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles _rbTurno.CheckedChanged
        If _rbTurno.Checked Then
            _rb_periodico.Checked = True
            _rb_giornaliero.Enabled = False
            _rb_periodico.Enabled = False
        End If
    End Sub
    Private Sub _rbCliente_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles _rbCliente.CheckedChanged
        If _rbCliente.Checked Then
            _rb_periodico.Checked = True
            _rb_giornaliero.Enabled = False
            _rb_periodico.Enabled = False
            ' Selecting Cliente clears the customer-type text and enables the residui, ricariche
            ' and passaggi boxes, unticked. It also swaps the lookup buttons so that only
            ' _bnCliente can be used.
            _txtTipoCliente.Text = ""
            _chk_residui.Checked = False
            _chk_residui.Enabled = True
            _chk_ricariche.Checked = False
            _chk_ricariche.Enabled = True
            _chk_passaggi.Checked = False
            _chk_passaggi.Enabled = True
            _bnCliente.Enabled = True
            _bnTipoCliente.Enabled = False
        End If
    End Sub
    Private Sub _rbFornitore_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles _rbFornitore.CheckedChanged
        If _rbFornitore.Checked Then
            _rb_periodico.Checked = True
            _rb_giornaliero.Enabled = False
            _rb_periodico.Enabled = False
        End If
        ' Same rule as in _rbProdotti_CheckedChanged: in OrdiniEsterni mode the only-totals box is
        ' disabled and unticked on any change of this radio.
        If _rbOrdiniEsterni.Checked Then
            _chkOrdiniEstSoloTotali.Enabled = False
            _chkOrdiniEstSoloTotali.Checked = False
        End If
    End Sub
    Private Sub _rbOperatore_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles _rbOperatore.CheckedChanged
        If _rbOperatore.Checked Then
            _rb_periodico.Checked = True
            _rb_giornaliero.Enabled = False
            _rb_periodico.Enabled = False
        Else
            ' Deselecting Operatore unticks MaxVenduto, and the next line ties the box's Enabled
            ' state to this radio.
            _chkMaxVenduto.Checked = False
        End If
        _chkMaxVenduto.Enabled = _rbOperatore.Checked
        ' This overrides the previous line. When _rb_quadraturaCassa, _rbVenditeXfascia or
        ' _rbAccessi is selected, the box stays unticked and disabled even with Operatore
        ' selected.
        If _rb_quadraturaCassa.Checked = True _
           Or _rbVenditeXfascia.Checked Or _rbAccessi.Checked Then
            _chkMaxVenduto.Checked = False
            _chkMaxVenduto.Enabled = False
        End If
    End Sub
    Private Sub _rbReparti_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles _rbReparti.CheckedChanged
        If _rbReparti.Checked Then
            _rb_periodico.Checked = True
            _rb_giornaliero.Enabled = False
            _rb_periodico.Enabled = False
        End If
    End Sub
    Private Sub _rbAliquoteIva_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles _rbAliquoteIva.CheckedChanged
        If _rbAliquoteIva.Checked Then
            _rb_periodico.Checked = True
            _rb_giornaliero.Enabled = False
            _rb_periodico.Enabled = False
        End If
    End Sub
    Private Sub _rbMarca_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles _rbMarca.CheckedChanged
        If _rbMarca.Checked Then
            _rb_periodico.Checked = True
            _rb_giornaliero.Enabled = False
            _rb_periodico.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Undoes the lock set by the filter radios. Selecting no subdivision enables both period
    ''' radios again and makes daily the default.
    ''' </summary>
    Private Sub _rdbNessunaSuddivisione_CheckedChanged(sender As Object, e As EventArgs) Handles _rdbNessunaSuddivisione.CheckedChanged
        If _rdbNessunaSuddivisione.Checked = True Then
            _rb_giornaliero.Checked = True
            _rb_giornaliero.Enabled = True
            _rb_periodico.Enabled = True
        End If
    End Sub

#End Region

#Region " Corpo della form"
    ''' <summary>
    ''' Selecting all text on click lets a typed value replace the old one instead of being appended
    ''' to it. The three click handlers below do the same.
    ''' </summary>
    Private Sub _txtBoxOraIn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtBoxOraIn.Click
        _txtBoxOraIn.SelectAll()
    End Sub
    Private Sub _txtBoxMinIn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtBoxMinIn.Click
        _txtBoxMinIn.SelectAll()
    End Sub
    Private Sub _txtBoxOraFi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtBoxOraFi.Click
        _txtBoxOraFi.SelectAll()
    End Sub
    Private Sub _lblBoxMinFi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtBoxMinFi.Click
        _txtBoxMinFi.SelectAll()
    End Sub
    ''' <summary>
    ''' Normalises the start hour to two digits in 0–23 when focus leaves. "7" becomes "07", "15"
    ''' stays "15", and "25" becomes "00"; the second test then re-reads that "00", and "0" &amp; 0
    ''' gives "00" again. Non-numeric text becomes "00".
    ''' </summary>
    Private Sub _txtBoxOraIn_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtBoxOraIn.LostFocus
        If IsNumeric(_txtBoxOraIn.Text) Then
            If CInt(_txtBoxOraIn.Text) > 23 Then _txtBoxOraIn.Text = "00"
            If CInt(_txtBoxOraIn.Text) < 10 Then _txtBoxOraIn.Text = "0" & CInt(_txtBoxOraIn.Text)
        Else
            _txtBoxOraIn.Text = "00"
        End If
    End Sub
    ''' <summary>
    ''' Same normalisation for the start minutes, with 59 as the upper bound: "5" gives "05" and
    ''' "60" gives "00".
    ''' </summary>
    Private Sub _txtBoxMinIn_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtBoxMinIn.LostFocus
        If IsNumeric(_txtBoxMinIn.Text) Then
            If CInt(_txtBoxMinIn.Text) > 59 Then _txtBoxMinIn.Text = "00"
            If CInt(_txtBoxMinIn.Text) < 10 Then _txtBoxMinIn.Text = "0" & CInt(_txtBoxMinIn.Text)
        Else
            _txtBoxMinIn.Text = "00"
        End If
    End Sub
    ''' <summary>
    ''' End hour, following the same rules as _txtBoxOraIn_LostFocus.
    ''' </summary>
    Private Sub _txtBoxOraFi_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtBoxOraFi.LostFocus
        If IsNumeric(_txtBoxOraFi.Text) Then
            If CInt(_txtBoxOraFi.Text) > 23 Then _txtBoxOraFi.Text = "00"
            If CInt(_txtBoxOraFi.Text) < 10 Then _txtBoxOraFi.Text = "0" & CInt(_txtBoxOraFi.Text)
        Else
            _txtBoxOraFi.Text = "00"
        End If
    End Sub
    ''' <summary>
    ''' End minutes, following the same rules as _txtBoxMinIn_LostFocus. Despite the lbl in its
    ''' name, this handler is wired to the _txtBoxMinFi text box.
    ''' </summary>
    Private Sub _lblBoxMinFi_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtBoxMinFi.LostFocus
        If IsNumeric(_txtBoxMinFi.Text) Then
            If CInt(_txtBoxMinFi.Text) > 59 Then _txtBoxMinFi.Text = "00"
            If CInt(_txtBoxMinFi.Text) < 10 Then _txtBoxMinFi.Text = "0" & CInt(_txtBoxMinFi.Text)
        Else
            _txtBoxMinFi.Text = "00"
        End If
    End Sub
#Region " Statistiche Vendite "
    ''' <summary>
    ''' Checked is never tested, so this runs on every change of _rbVendite, including when it
    ''' becomes unchecked, and sets the panel up for sales statistics either way. All seven options
    ''' receive captions from Localizzazione._DG and are shown and enabled, with option 07
    ''' preselected. Every filter group is enabled except the operator group, which follows a
    ''' permission. The stock-sign radios and the stock-only boxes are disabled.
    ''' </summary>
    Private Sub _rbVendite_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles _rbVendite.CheckedChanged
        With Me
            ._panTipoStatistica.Visible = True
            ._rbOpzione07.Checked = True
            ._rbOpzione01.Visible = True
            ._rbOpzione01.Text = Localizzazione._DG("00640502")
            ._rbOpzione02.Visible = True
            ._rbOpzione02.Text = Localizzazione._DG("00640503")
            ._rbOpzione03.Visible = True
            ._rbOpzione03.Text = Localizzazione._DG("00640504")
            ._rbOpzione04.Visible = True
            ._rbOpzione04.Text = Localizzazione._DG("00640505")
            ._rbOpzione05.Visible = True
            ._rbOpzione05.Text = Localizzazione._DG("00640506")
            ._rbOpzione06.Visible = True
            ._rbOpzione06.Text = Localizzazione._DG("00640527")
            ._rbOpzione07.Visible = True
            ._rbOpzione07.Text = Localizzazione._DG("00640507")
            ._rbOpzione01.Enabled = True
            ._rbOpzione02.Enabled = True
            ._rbOpzione03.Enabled = True
            ._rbOpzione04.Enabled = True
            ._rbOpzione05.Enabled = True
            ._rbOpzione06.Enabled = True
            ._rbOpzione07.Enabled = True
            ' If no subdivision was already selected, this raises
            ' _rdbNessunaSuddivisione_CheckedChanged, which picks daily. If it already was
            ' selected no event fires, which is why the period radios are enabled explicitly
            ' further down.
            ._rdbNessunaSuddivisione.Checked = True
            ._rbSettore.Enabled = True
            ._txtSettore.Enabled = True
            ._bnSettore.Enabled = True
            ._rbGruppo.Enabled = True
            ._txtGruppo.Enabled = True
            ._bnGruppo.Enabled = True
            ._rbCategoria.Enabled = True
            ._txtCategoria.Enabled = True
            ._bnCategoria.Enabled = True
            ._rbProdotti.Enabled = True
            ._txtProdotti.Enabled = True
            ._bnProdotti.Enabled = True
            ._rbScontrini.Enabled = True
            ._txtScontrini.Enabled = True
            ._bnScontrini.Enabled = True
            ._rbPostazione.Enabled = True
            ._txtPostazione.Enabled = True
            ._bnPostazione.Enabled = True
            ._rbPagamenti.Enabled = True
            ._txtPagamenti.Enabled = True
            ._bnPagamenti.Enabled = True
            ._rbTurno.Enabled = True
            ._txtTurno.Enabled = True
            ._bnTurno.Enabled = True
            ._rbCliente.Enabled = True
            ._txtCliente.Enabled = True
            ._bnCliente.Enabled = True
            ._rbFornitore.Enabled = True
            ._txtFornitore.Enabled = True
            ._bnFornitore.Enabled = True
            ' The operator radio, text box and button are enabled only when the current operator
            ' has the STATISTICHE_FILTRO_OPERATORI permission.
            ._rbOperatore.Enabled = Operatore._permessi.STATISTICHE_FILTRO_OPERATORI
            ._txtOperatore.Enabled = Operatore._permessi.STATISTICHE_FILTRO_OPERATORI
            ._bnOperatore.Enabled = Operatore._permessi.STATISTICHE_FILTRO_OPERATORI
            ._rbReparti.Enabled = True
            ._txtReparti.Enabled = True
            ._bnReparti.Enabled = True
            ._rbAliquoteIva.Enabled = True
            ._txtAliquoteIva.Enabled = True
            ._bnAliquoteIva.Enabled = True
            ._rdbNessunaSuddivisione.Enabled = True
            ._rb_giornaliero.Enabled = True
            ._rb_periodico.Enabled = True
            ._rb_mag_pos.Enabled = False
            ._rb_mag_NegNulle.Enabled = False
            ._rb_mag_tutte.Enabled = False
            ._rb_mag_nulle.Enabled = False
            ._rb_mag_PosNeg.Enabled = False
            ._rb_mag_neg.Enabled = False
            ._rbTipoCliente.Enabled = True
            ._txtTipoCliente.Enabled = True
            ._bnTipoCliente.Enabled = True
            ' The residui, ricariche and passaggi boxes start unticked and disabled; selecting
            ' _rbCliente is what enables them.
            ._chk_residui.Checked = False
            ._chk_ricariche.Checked = False
            ._chk_residui.Enabled = False
            ._chk_ricariche.Enabled = False
            ._chk_passaggi.Checked = False
            ._chk_passaggi.Enabled = False
            ._rbMarca.Enabled = True
            ._txtMarca.Enabled = True
            ._bnMarca.Enabled = True
            ._chk_noResi.Enabled = False
            ._chk_noVincite.Enabled = False
            ._chk_GiacenzeSoloPezzi.Enabled = False
            ._chk_VenditeSoloPezzi.Enabled = False
            ._chk_precisioneMov.Enabled = False
            ._chk_precisioneMov.Checked = False
            ._chk_MaxQtaVenduta.Checked = False
            ' _chk_MaxQtaVenduta is unticked but left enabled in this mode, whereas
            ' _rbResi_CheckedChanged disables it.
            ._chk_MaxQtaVenduta.Enabled = True
            ._chk_scMagDettagliata.Checked = False
            ._chkOrdiniEstSoloTotali.Checked = False
            ._chkOrdiniEstSoloTotali.Enabled = False
            ' The caption is set explicitly, so it reads "SCONTRINI" whenever this mode is
            ' entered.
            ._rbScontrini.Text = "SCONTRINI"
        End With

    End Sub
#End Region


#Region " Statistiche resi "
    ''' <summary>
    ''' Like the Vendite handler, this runs on every change without testing Checked. The option
    ''' panel is hidden and every option caption emptied, though the options stay enabled. Every
    ''' filter group, the period radios and the extra boxes are disabled, and the boxes are
    ''' unticked, so in this mode no filter can be changed from the panel.
    ''' </summary>
    Private Sub _rbResi_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles _rbResi.CheckedChanged
        With Me
            ._panTipoStatistica.Visible = False
            ' Option 01 is selected while hidden, so a known option is selected in this mode
            ' rather than whatever the previous mode left.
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
            ' If _rbSettore was not already selected, setting it to True raises
            ' _rbSettore_CheckedChanged, which selects _rb_periodico and disables the period
            ' radios. WinForms also clears any other auto-check radio in the same container.
            ' Setting it back to False then leaves no radio in that container selected.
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
            ' The period radios are disabled too, so the periodic choice made through _rbSettore
            ' above cannot be changed in this mode.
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
            ._chk_passaggi.Checked = False
            ._chk_passaggi.Enabled = False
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
            ' The same caption as in Vendite mode, set again on entering Resi.
            ._rbScontrini.Text = "SCONTRINI"
        End With
    End Sub
#End Region

#End Region

End Class
