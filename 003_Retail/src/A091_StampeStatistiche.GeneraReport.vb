' Builds and opens the statistics report chosen on the form. GeneraReport reads the requested
' statistic code and the all-companies checkbox, then checks the operator's permission for that
' statistic. It then either hands off to a dedicated print routine and returns, or sets up the
' shared frmViewer field and falls through to a common tail. That tail resolves the company code,
' builds the date range, copies every selected filter onto the viewer and shows it.
' GetCodAziendaByDenominazione turns the company name in the combo into its code, and
' getSuddivisore maps the breakdown radio buttons to a key word. The two event handlers keep the
' receipt-value text box in step with its checkbox and call ResetFilters when either changes.
Imports System.Data
Imports System.Data.SqlClient
Imports FuncAlign

Partial Public Class A091_StampeStatistiche
    Inherits System.Windows.Forms.Form

#Region " Generazione Report "

    ''' <summary>
    ''' Entry point for producing a report. The parameter e is used only to call the sales radio
    ''' handler directly. Cases that set up frmViewer end their Select without Exit Sub, so control
    ''' reaches the common tail after the End If. Cases that call a Stampa or similar routine always
    ''' Exit Sub, whether or not the permission was granted, so the tail never runs for them. Any
    ''' exception, including a failed lookup or a bad number in a text box, ends up in the single
    ''' Catch at the bottom and is shown through Msg.Err.
    ''' </summary>
    Private Sub GeneraReport(ByVal e As EventArgs)
        Try

            ' Two near-identical Select blocks follow. The first serves the all-companies request:
            ' it picks the ALLAZIENDE report ids for codes 10 and 20, sets no AziendaNome and no
            ' max-quantity ordering, and answers several codes only with a not-available message.
            If _chkAllAziende.Checked = True Then
                ' The statistic code is the only selector. A code with no matching Case simply
                ' leaves the Select and continues to the common tail.
                Select Case getCodiceStatisticaRichiesta()

                    'VENDITE
                    Case 10
                        ' A missing sales permission ends the method silently, with no message to
                        ' the operator.
                        If Operatore._permessi.STATISTICHE_FILTRO_VENDITE Then
                            ' The breakdown by operator needs its own permission on top of the
                            ' sales one. And is not short-circuiting here, but both operands are
                            ' plain Boolean reads, so evaluating both has no side effect.
                            If (_rbOperatore.Checked = True And Not Operatore._permessi.STATISTICHE_FILTRO_OPERATORI) Then
                                Msg.Info("FUNZIONE NON ABILITATA", True)
                                ' The sales radio's CheckedChanged handler is called directly,
                                ' with that radio as sender, as though the user had changed it,
                                ' before leaving.
                                _rbVendite_CheckedChanged(_rbVendite, e)
                                Exit Sub
                            ElseIf _rdbNessunaSuddivisione.Checked Then
                                frmViewer = New ReportViewer(_Enumerazioni.Report.LISTAARTICOLICONFEZIONIINDATAALLAZIENDE)
                                frmViewer.suddividivendite = _rb_giornaliero.Checked
                                frmViewer.codListino = getListino()
                                frmViewer._escludivenditeWsMachines_ = escludiVenditeVendingMachineWithWs()
                            Else
                                ' Any breakdown other than none needs a version above Standard.
                                ' The message joins three localized lines with line breaks and
                                ' nothing is opened.
                                If Guardian._Versione = Guardian.Versioni.Standard Then
                                    Msg.Info(Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & Localizzazione._DG("88880604"), True)
                                    Exit Sub
                                Else
                                    ' The dynamic report receives the breakdown key from
                                    ' getSuddivisore, for example GRUPPO when _rbGruppo is
                                    ' checked.
                                    frmViewer = New ReportViewer(_Enumerazioni.Report.STATISTICA_VENDITE_SUDDIVISE_DINAMICAMENTE)
                                    frmViewer.codListino = getListino()
                                    frmViewer.suddivisePer = getSuddivisore()
                                    frmViewer.cambiaOrdineStampa = _chkMaxVenduto.Checked
                                    frmViewer._escludivenditeWsMachines_ = escludiVenditeVendingMachineWithWs()
                                    frmViewer.abilitaScontrinoValoreFiltro = _chkMaggioreDi.Checked
                                    ' CDec reads the threshold text even when _chkMaggioreDi is
                                    ' off. Its handler resets the box to "0" in that case, so the
                                    ' usual unchecked value is 0. Text that cannot be converted
                                    ' raises an exception, which lands in the Catch below.
                                    frmViewer.scontrinoValoreFiltro = CDec(_txtScontrinoFiltroValore.Text)
                                End If
                            End If
                        Else
                            Exit Sub
                        End If

                        'GIACENZA
                    Case 20
                        If Operatore._permessi.STATISTICHE_FILTRO_GIACENZE Then
                            frmViewer = New ReportViewer(_Enumerazioni.Report.LISTAGIACENZEINDATAALLAZIENDE)
                            frmViewer.giacenzeTipoCalcolo = _modalitaGiacenza
                            ' Stock is split by source only when the vending-machine list is not
                            ' empty and the split box is checked. Both load routines run before
                            ' the viewer is flagged, and well before it is shown at the end.
                            If Not (Libreria_Impostazioni._VG_VENDING_MACHINES_LISTA._isEmpty) Then
                                If (_chkDividiGiacenze.Checked = True) Then
                                    loadGiacenzeLV()
                                    loadGiacenzeEVX()
                                    frmViewer.dividiSorgenteGiacenze = _chkDividiGiacenze.Checked
                                End If
                            End If
                            ' The first checked stock-filter radio sets a code from 1 to 6,
                            ' checked in this order: positive 1, negative-or-zero 2, zero 3, all
                            ' 4, positive-or-negative 5, negative 6. With none checked the
                            ' property is left as the viewer set it.
                            If _rb_mag_pos.Checked Then
                                frmViewer.filtraGiacenze = 1
                            ElseIf _rb_mag_NegNulle.Checked Then
                                frmViewer.filtraGiacenze = 2
                            ElseIf _rb_mag_nulle.Checked Then
                                frmViewer.filtraGiacenze = 3
                            ElseIf _rb_mag_tutte.Checked Then
                                frmViewer.filtraGiacenze = 4
                            ElseIf _rb_mag_PosNeg.Checked Then
                                frmViewer.filtraGiacenze = 5
                            ElseIf _rb_mag_neg.Checked Then
                                frmViewer.filtraGiacenze = 6
                            End If
                        Else
                            Exit Sub
                        End If
                    ' Code 22 also lists stock, but it adds two gates before any loading. A split
                    ' request without the vending interface module is refused. Then the
                    ' _HandycapProgramma flag refuses the report outright.
                    Case 22
                        If Operatore._permessi.STATISTICHE_FILTRO_GIACENZE Then
                            frmViewer = New ReportViewer(_Enumerazioni.Report.LISTAGIACENZEINDATA)
                            frmViewer.giacenzeTipoCalcolo = _modalitaGiacenza
                            ' Splitting stock by source is allowed only when
                            ' Guardian._Mod_InterfVending is set. Otherwise the same three-line
                            ' localized message as the version check is shown and the method
                            ' leaves.
                            If Not (Guardian._Mod_InterfVending) Then
                                If (_chkDividiGiacenze.Checked = True) Then
                                    Msg.Info(Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & Localizzazione._DG("88880604"), True)
                                    Exit Sub
                                End If
                            End If
                            ' This check runs whether or not a split was requested, so the flag
                            ' blocks code 22 entirely.
                            If Guardian._HandycapProgramma Then
                                Msg.Info("Servizi scaduti per la comunicazione con le Vending Machines, Contattare Belneza.", True)
                                Exit Sub
                            End If
                            If Not (Libreria_Impostazioni._VG_VENDING_MACHINES_LISTA._isEmpty) Then
                                If (_chkDividiGiacenze.Checked = True) Then
                                    loadGiacenzeLV()
                                    loadGiacenzeEVX()
                                    frmViewer.dividiSorgenteGiacenze = _chkDividiGiacenze.Checked
                                End If
                            End If
                            If _rb_mag_pos.Checked Then
                                frmViewer.filtraGiacenze = 1
                            ElseIf _rb_mag_NegNulle.Checked Then
                                frmViewer.filtraGiacenze = 2
                            ElseIf _rb_mag_nulle.Checked Then
                                frmViewer.filtraGiacenze = 3
                            ElseIf _rb_mag_tutte.Checked Then
                                frmViewer.filtraGiacenze = 4
                            ElseIf _rb_mag_PosNeg.Checked Then
                                frmViewer.filtraGiacenze = 5
                            ElseIf _rb_mag_neg.Checked Then
                                frmViewer.filtraGiacenze = 6
                            End If
                        Else
                            Exit Sub
                        End If
                    ' The three supplier-order variants share one routine. The code is read again
                    ' and passed through so the routine can tell 30, 31 and 32 apart.
                    Case 30, 31, 32 'ORDINI AI FORNITORI
                        If Operatore._permessi.STATISTICHE_FILTRO_ORDINI_FRN_ESTERNO Then
                            StampaNewOrdini(getCodiceStatisticaRichiesta())
                        End If
                        Exit Sub

                        'ORDINI INTERNI
                    Case 40, 41 'ORDINI Interni
                    ' Code 42 needs the internal-orders permission. The literal 42 is passed, and
                    ' the method then exits whatever the permission.
                    Case 42 'ORDINI INTERNI ALL'AZIENDA
                        If Operatore._permessi.STATISTICHE_FILTRO_ORDINI_FRN_INTERNO Then
                            StampaNewOrdiniInterni(42)
                        End If
                        Exit Sub


                    ' The biometric reader report needs no extra settings here. It gets only the
                    ' common tail's company, dates and filters.
                    Case 45
                        If Operatore._permessi.STATISTICHE_FILTRO_LETTORE_BIOMETRICO Then
                            frmViewer = New ReportViewer(_Enumerazioni.Report.STATISTICA_LETTORE_IMPRONTE_BIOMETRICHE)
                        Else
                            Exit Sub
                        End If


                        'MOVIMENTAZIONI
                    Case 50 'NON ABILITATA AL MOMENTO PER TUTTE LE AZIENDE.
                        ' Movements across all companies are refused with a localized message, and
                        ' no permission is checked first.
                        Msg.Info(Localizzazione._DG("88880590"), True)
                        Exit Sub

                        'FIDELITY
                    Case 60
                        If Operatore._permessi.STATISTICHE_FILTRO_FIDELITY Then
                            frmViewer = New ReportViewer(_Enumerazioni.Report.STATISTICA_VENDITE_FIDELITY)
                            ' _rbTipoCliente only sets istipoCliente to True. When it is unchecked
                            ' the viewer keeps its own default.
                            If _rbTipoCliente.Checked Then
                                frmViewer.istipoCliente = True
                            End If
                            ' The first checked option wins, in the order residui, ricariche,
                            ' passaggi. TUTTI is used when none of the three is checked.
                            If _chk_residui.Checked Then
                                frmViewer.filtroCliente = ReportViewer.FiltroClienteFid.RESIDUI
                            ElseIf _chk_ricariche.Checked = True Then
                                frmViewer.filtroCliente = ReportViewer.FiltroClienteFid.RICARICHE
                            ElseIf _chk_passaggi.Checked = True Then
                                frmViewer.filtroCliente = ReportViewer.FiltroClienteFid.PASSAGGI
                            Else
                                frmViewer.filtroCliente = ReportViewer.FiltroClienteFid.TUTTI
                            End If

                        Else
                            Exit Sub
                        End If

                    Case 61
                        If Operatore._permessi.STATISTICHE_FILTRO_FIDELITY Then
                            ' Fidelity movements need a selected customer. An empty _codCliente
                            ' shows a localized prompt and opens nothing.
                            If _codCliente = "" Then
                                Msg.Info(Localizzazione._DG("88880592"), True)
                                Exit Sub
                            Else
                                frmViewer = New ReportViewer(_Enumerazioni.Report.STATISTICA_MOVIMENTI_FIDELITY)
                            End If
                        Else
                            Exit Sub
                        End If


                    Case 100 'RESI  ---------x ora non dispononibile----------
                        ' Across all companies, returns give only a not-available message, and
                        ' only when the operator holds the returns permission. Without it the
                        ' method exits silently.
                        If Operatore._permessi.STATISTICHE_FILTRO_RESI Then
                            Msg.Info(Localizzazione._DG("88880590"), True)
                        End If
                        Exit Sub

                    Case 110 'FATTURE EMESSE
                        If Operatore._permessi.STATISTICHE_FILTRO_FATTURE_EMESSE Then
                            StampaReportFattureEmesse()
                        End If
                        Exit Sub

                    Case 120 'MARGINI
                        If Operatore._permessi.STATISTICHE_FILTRO_MARGINI Then
                            StampaReportMargini()
                        End If
                        Exit Sub

                    Case 130 'DOCUMENTI EMESSI
                        ' Issued documents are gated by the margins permission, not by a
                        ' permission of their own.
                        If Operatore._permessi.STATISTICHE_FILTRO_MARGINI Then
                            StampaDocEmessi()
                        End If
                        Exit Sub

                    Case 140 'STAMPA COMPOSTIONI
                        ' Compositions, takeaway and codes 200 to 250 all use the sales permission
                        ' and delegate to their own routine.
                        If Operatore._permessi.STATISTICHE_FILTRO_VENDITE Then
                            StampaComposti()
                        End If
                        Exit Sub

                    Case 150 'STAMPA ACQUISTI DA FORNITORI
                        If Operatore._permessi.STATISTICHE_FILTRO_ORDINI_FRN_ESTERNO Then
                            StampaAcquisti()
                        End If
                        Exit Sub

                    Case 160
                        If Operatore._permessi.STATISTICHE_FILTRO_VENDITE Then
                            StampaAsporto()
                        End If
                        Exit Sub

                    Case 170
                        ' Codes 170, 180, 190, 260 and 270 are not offered across all companies.
                        ' Each shows the same localized message, with no permission check.
                        Msg.Info(Localizzazione._DG("88880590"), True)
                        Exit Sub

                    Case 180
                        Msg.Info(Localizzazione._DG("88880590"), True)
                        Exit Sub

                    Case 190
                        Msg.Info(Localizzazione._DG("88880590"), True)
                        Exit Sub


                    Case 200
                        If Operatore._permessi.STATISTICHE_FILTRO_VENDITE Then
                            StampaVenditeXfascia()
                        End If
                        Exit Sub

                    Case 210
                        If Operatore._permessi.STATISTICHE_FILTRO_VENDITE Then
                            RiepilogoCassa()
                        End If
                        Exit Sub

                    Case 220
                        If Operatore._permessi.STATISTICHE_FILTRO_VENDITE Then
                            ResiMaggiorazioni()
                        End If
                        Exit Sub

                    Case 230
                        If Operatore._permessi.STATISTICHE_FILTRO_VENDITE Then
                            ProdottiNONMovimentati()
                        End If
                        Exit Sub
                    Case 240
                        If Operatore._permessi.STATISTICHE_FILTRO_VENDITE Then
                            AccessiOperatori()
                        End If
                        Exit Sub
                    Case 250
                        If Operatore._permessi.STATISTICHE_FILTRO_VENDITE Then
                            VenditeXagio()
                        End If
                        Exit Sub
                    Case 260
                        Msg.Info(Localizzazione._DG("88880590"), True)
                        Exit Sub
                    Case 270
                        Msg.Info(Localizzazione._DG("88880590"), True)
                        Exit Sub


                End Select
            Else
                ' The single-company block. Compared with the first, it names the company through
                ' AziendaNome and adds the max-quantity ordering. It also enables movements,
                ' returns, cash reconciliation, sales-with-stock, code 190, goods transfers and
                ' operator drawers.
                Select Case getCodiceStatisticaRichiesta()

                    'VENDITE
                    Case 10
                        If Operatore._permessi.STATISTICHE_FILTRO_VENDITE Then
                            ' Same operator-permission gate as the all-companies branch: the sales
                            ' radio handler is invoked and nothing is opened.
                            If (_rbOperatore.Checked = True And Not Operatore._permessi.STATISTICHE_FILTRO_OPERATORI) Then
                                Msg.Info("FUNZIONE NON ABILITATA", True)
                                _rbVendite_CheckedChanged(_rbVendite, e)
                                Exit Sub
                            ElseIf _rdbNessunaSuddivisione.Checked Then
                                frmViewer = New ReportViewer(_Enumerazioni.Report.LISTAARTICOLICONFEZIONIINDATA)
                                frmViewer.suddividivendite = _rb_giornaliero.Checked
                                frmViewer.codListino = getListino()
                                ' Max-quantity ordering and the trimmed company name are passed
                                ' only in this single-company branch.
                                frmViewer.ordinaVenditePerMaxQtaVenduta = _chk_MaxQtaVenduta.Checked
                                frmViewer.AziendaNome = _cmbAziende.Text.Trim()
                                frmViewer._escludivenditeWsMachines_ = escludiVenditeVendingMachineWithWs()
                            Else
                                ' The Standard version cannot use a dynamic breakdown here either.
                                ' The message and early exit match the first branch.
                                If Guardian._Versione = Guardian.Versioni.Standard Then
                                    Msg.Info(Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & Localizzazione._DG("88880604"), True)
                                    Exit Sub
                                Else
                                    frmViewer = New ReportViewer(_Enumerazioni.Report.STATISTICA_VENDITE_SUDDIVISE_DINAMICAMENTE)
                                    frmViewer.codListino = getListino()
                                    frmViewer.suddivisePer = getSuddivisore()
                                    frmViewer.cambiaOrdineStampa = _chkMaxVenduto.Checked
                                    frmViewer.ordinaVenditePerMaxQtaVenduta = _chk_MaxQtaVenduta.Checked
                                    frmViewer.AziendaNome = _cmbAziende.Text.Trim()
                                    frmViewer._escludivenditeWsMachines_ = escludiVenditeVendingMachineWithWs()
                                    frmViewer.abilitaScontrinoValoreFiltro = _chkMaggioreDi.Checked
                                    ' As at the all-companies equivalent, the threshold text must
                                    ' convert to Decimal, and it is "0" whenever the checkbox was
                                    ' last cleared.
                                    frmViewer.scontrinoValoreFiltro = CDec(_txtScontrinoFiltroValore.Text)
                                End If
                            End If
                        Else
                            Exit Sub
                        End If

                        'GIACENZA
                    Case 20
                        If Operatore._permessi.STATISTICHE_FILTRO_GIACENZE Then
                            ' Single-company stock uses LISTAGIACENZEINDATA and, unlike the first
                            ' branch, also sets AziendaNome.
                            frmViewer = New ReportViewer(_Enumerazioni.Report.LISTAGIACENZEINDATA)
                            frmViewer.giacenzeTipoCalcolo = _modalitaGiacenza

                            If Not (Libreria_Impostazioni._VG_VENDING_MACHINES_LISTA._isEmpty) Then
                                If (_chkDividiGiacenze.Checked = True) Then
                                    loadGiacenzeLV()
                                    loadGiacenzeEVX()
                                    frmViewer.dividiSorgenteGiacenze = _chkDividiGiacenze.Checked
                                End If
                            End If
                            If _rb_mag_pos.Checked Then
                                frmViewer.filtraGiacenze = 1
                            ElseIf _rb_mag_NegNulle.Checked Then
                                frmViewer.filtraGiacenze = 2
                            ElseIf _rb_mag_nulle.Checked Then
                                frmViewer.filtraGiacenze = 3
                            ElseIf _rb_mag_tutte.Checked Then
                                frmViewer.filtraGiacenze = 4
                            ElseIf _rb_mag_PosNeg.Checked Then
                                frmViewer.filtraGiacenze = 5
                            ElseIf _rb_mag_neg.Checked Then
                                frmViewer.filtraGiacenze = 6
                            End If
                            ' The trimmed combo text is passed as the company name shown by the
                            ' viewer. The code used for filtering comes separately from the lookup
                            ' in the tail.
                            frmViewer.AziendaNome = _cmbAziende.Text.Trim()
                        Else
                            Exit Sub
                        End If
                    Case 22
                        If Operatore._permessi.STATISTICHE_FILTRO_GIACENZE Then
                            frmViewer = New ReportViewer(_Enumerazioni.Report.LISTAGIACENZEINDATA)
                            frmViewer.giacenzeTipoCalcolo = _modalitaGiacenza
                            ' Same two gates as the all-companies code 22: a split is refused
                            ' without the vending interface module, and the _HandycapProgramma
                            ' flag then refuses the report in every case.
                            If Not (Guardian._Mod_InterfVending) Then
                                If (_chkDividiGiacenze.Checked = True) Then
                                    Msg.Info(Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & Localizzazione._DG("88880604"), True)
                                    Exit Sub
                                End If
                            End If
                            If Guardian._HandycapProgramma Then
                                Msg.Info("Servizi scaduti per la comunicazione con le Vending Machines, Contattare Belneza.", True)
                                Exit Sub
                            End If
                            If Not (Libreria_Impostazioni._VG_VENDING_MACHINES_LISTA._isEmpty) Then
                                If (_chkDividiGiacenze.Checked = True) Then
                                    loadGiacenzeLV()
                                    loadGiacenzeEVX()
                                    frmViewer.dividiSorgenteGiacenze = _chkDividiGiacenze.Checked
                                End If
                            End If
                            ' Same mapping from radio button to stock-filter code 1 to 6 as above,
                            ' and it is left untouched when no radio is checked.
                            If _rb_mag_pos.Checked Then
                                frmViewer.filtraGiacenze = 1
                            ElseIf _rb_mag_NegNulle.Checked Then
                                frmViewer.filtraGiacenze = 2
                            ElseIf _rb_mag_nulle.Checked Then
                                frmViewer.filtraGiacenze = 3
                            ElseIf _rb_mag_tutte.Checked Then
                                frmViewer.filtraGiacenze = 4
                            ElseIf _rb_mag_PosNeg.Checked Then
                                frmViewer.filtraGiacenze = 5
                            ElseIf _rb_mag_neg.Checked Then
                                frmViewer.filtraGiacenze = 6
                            End If
                            frmViewer.AziendaNome = _cmbAziende.Text.Trim()
                        Else
                            Exit Sub
                        End If
                    ' The requested code is passed through so that one routine serves all three
                    ' supplier-order variants.
                    Case 30, 31, 32 'ORDINI AI FORNITORI
                        If Operatore._permessi.STATISTICHE_FILTRO_ORDINI_FRN_ESTERNO Then
                            StampaNewOrdini(getCodiceStatisticaRichiesta())
                        End If
                        Exit Sub

                        'ORDINI INTERNI
                    Case 40, 41 'ORDINI Interni
                    ' As above, 40 and 41 do nothing here. In this branch code 42 is gated by the
                    ' internal-orders permission.
                    Case 42 'ORDINI INTERNI ALL'AZIENDA
                        If Operatore._permessi.STATISTICHE_FILTRO_ORDINI_FRN_INTERNO Then
                            StampaNewOrdiniInterni(42)
                        End If
                        Exit Sub

                    Case 45
                        If Operatore._permessi.STATISTICHE_FILTRO_LETTORE_BIOMETRICO Then
                            frmViewer = New ReportViewer(_Enumerazioni.Report.STATISTICA_LETTORE_IMPRONTE_BIOMETRICHE)
                        Else
                            Exit Sub
                        End If

                        'MOVIMENTAZIONI
                    Case 50
                        ' Movements are available only for a single company. They need a selected
                        ' product, and an empty _codProdotto brings a localized prompt instead.
                        If Operatore._permessi.STATISTICHE_FILTRO_MOVIMENTI Then
                            If _codProdotto = "" Then
                                Msg.Info(Localizzazione._DG("88880591"), True)
                                Exit Sub
                            Else
                                frmViewer = New ReportViewer(_Enumerazioni.Report.STATISTICA_MOVIMENTI)
                                ' _chk_precisioneMov controls whether the movements report keeps
                                ' decimals.
                                frmViewer.decimaliOnMovimenti = _chk_precisioneMov.Checked
                            End If
                        Else
                            Exit Sub
                        End If

                        'FIDELITY
                    Case 60
                        If Operatore._permessi.STATISTICHE_FILTRO_FIDELITY Then
                            frmViewer = New ReportViewer(_Enumerazioni.Report.STATISTICA_VENDITE_FIDELITY)
                            If _rbTipoCliente.Checked Then
                                frmViewer.istipoCliente = True
                            End If
                            ' The first checked option wins, in the order residui, ricariche,
                            ' passaggi. With none checked the filter falls to TUTTI.
                            If _chk_residui.Checked Then
                                frmViewer.filtroCliente = ReportViewer.FiltroClienteFid.RESIDUI
                            ElseIf _chk_ricariche.Checked = True Then
                                frmViewer.filtroCliente = ReportViewer.FiltroClienteFid.RICARICHE
                            ElseIf _chk_passaggi.Checked = True Then
                                frmViewer.filtroCliente = ReportViewer.FiltroClienteFid.PASSAGGI
                            Else
                                frmViewer.filtroCliente = ReportViewer.FiltroClienteFid.TUTTI
                            End If
                        Else
                            Exit Sub
                        End If

                    Case 61
                        If Operatore._permessi.STATISTICHE_FILTRO_FIDELITY Then
                            ' A customer must be chosen before fidelity movements can be opened.
                            If _codCliente = "" Then
                                Msg.Info(Localizzazione._DG("88880592"), True)
                                Exit Sub
                            Else
                                frmViewer = New ReportViewer(_Enumerazioni.Report.STATISTICA_MOVIMENTI_FIDELITY)
                            End If
                        Else
                            Exit Sub
                        End If

                    ' In this branch, returns delegate to StampaReportResi instead of showing the
                    ' not-available message.
                    Case 100 'RESI
                        If Operatore._permessi.STATISTICHE_FILTRO_RESI Then
                            StampaReportResi()
                        End If
                        Exit Sub

                    Case 110 'FATTURE EMESSE
                        If Operatore._permessi.STATISTICHE_FILTRO_FATTURE_EMESSE Then
                            StampaReportFattureEmesse()
                        End If
                        Exit Sub

                    Case 120 'MARGINI
                        If Operatore._permessi.STATISTICHE_FILTRO_MARGINI Then
                            StampaReportMargini()
                        End If
                        Exit Sub

                    Case 130 'DOCUMENTI EMESSI
                        If Operatore._permessi.STATISTICHE_FILTRO_MARGINI Then
                            StampaDocEmessi()
                        End If
                        Exit Sub

                    Case 140 'STAMPA COMPOSTIONI
                        If Operatore._permessi.STATISTICHE_FILTRO_VENDITE Then
                            StampaComposti()
                        End If
                        Exit Sub

                    Case 150 'STAMPA ACQUISTI DA FORNITORI
                        If Operatore._permessi.STATISTICHE_FILTRO_ORDINI_FRN_ESTERNO Then
                            StampaAcquisti()
                        End If
                        Exit Sub

                    Case 160
                        If Operatore._permessi.STATISTICHE_FILTRO_VENDITE Then
                            StampaAsporto()
                        End If
                        Exit Sub

                    Case 170
                        If Operatore._permessi.STATISTICHE_FILTRO_VENDITE Then
                            quadraturaCassa()
                        End If
                        Exit Sub

                    Case 180
                        ' Sales-with-stock needs both the sales and the stock permission.
                        If Operatore._permessi.STATISTICHE_FILTRO_VENDITE And Operatore._permessi.STATISTICHE_FILTRO_GIACENZE Then
                            StampaVendGiac()
                        End If
                        Exit Sub

                    Case 190
                        If Operatore._permessi.STATISTICHE_FILTRO_VENDITE Then
                            StampaBP()
                        End If
                        Exit Sub

                    Case 200
                        If Operatore._permessi.STATISTICHE_FILTRO_VENDITE Then
                            StampaVenditeXfascia()
                        End If
                        Exit Sub

                    Case 210
                        If Operatore._permessi.STATISTICHE_FILTRO_VENDITE Then
                            RiepilogoCassa()
                        End If
                        Exit Sub

                    Case 220
                        If Operatore._permessi.STATISTICHE_FILTRO_VENDITE Then
                            ResiMaggiorazioni()
                        End If
                        Exit Sub

                    Case 230
                        If Operatore._permessi.STATISTICHE_FILTRO_VENDITE Then
                            ProdottiNONMovimentati()
                        End If
                        Exit Sub
                    Case 240
                        If Operatore._permessi.STATISTICHE_FILTRO_VENDITE Then
                            AccessiOperatori()
                        End If
                        Exit Sub
                    Case 250
                        If Operatore._permessi.STATISTICHE_FILTRO_VENDITE Then
                            VenditeXagio()
                        End If
                        Exit Sub
                    Case 260
                        ' Goods transfers and operator drawers exist only in this branch, both
                        ' gated by the sales permission.
                        If Operatore._permessi.STATISTICHE_FILTRO_VENDITE Then
                            SpostamentiMerce()
                        End If
                        Exit Sub
                    Case 270
                        If Operatore._permessi.STATISTICHE_FILTRO_VENDITE Then
                            CassettiOperatori()
                        End If
                        Exit Sub
                End Select
            End If

            ' The company code is looked up from the combo text on every run. A database failure
            ' here rethrows into this method's Catch, and the viewer is then not shown.
            frmViewer.Azienda = GetCodAziendaByDenominazione()

            ' The start is the picker's calendar day combined with the hour and minute text boxes,
            ' with seconds always 0. For example, hour "08" and minute "30" give 08:30:00 on that
            ' day. Non-numeric text makes Int32.Parse throw, and an hour above 23 or a minute
            ' above 59 makes the DateTime constructor throw; both go to the Catch.
            frmViewer.DataInizioVendita = New DateTime(Year(Me._dtpDalladata.Value), Month(Me._dtpDalladata.Value), DateAndTime.Day(Me._dtpDalladata.Value), Int32.Parse(Me._txtBoxOraIn.Text), Int32.Parse(Me._txtBoxMinIn.Text), 0)
            ' The end is built the same way from the second picker and the end-time boxes, so the
            ' two instants can fall on different days.
            frmViewer.DataFineVendita = New DateTime(Year(Me._dtpAlladata.Value), Month(Me._dtpAlladata.Value), DateAndTime.Day(Me._dtpAlladata.Value), Int32.Parse(Me._txtBoxOraFi.Text), Int32.Parse(Me._txtBoxMinFi.Text), 0)

            'passo i dati filtrati al viewer
            frmViewer.codSettore = _codSettore
            ' The filter codes are form fields filled elsewhere on the form. They are copied as
            ' they stand, so an empty code reaches the viewer unchanged.
            frmViewer.codGruppo = _codGruppo
            frmViewer.codCategoria = _codCategoria
            frmViewer.codProdotto = _codProdotto
            frmViewer.codPostazione = _codPostazione
            frmViewer.codCliente = _codCliente
            frmViewer.codFornitore = _codFornitore
            frmViewer.codOperatore = _codOperatore
            frmViewer.codAliquotaiva = _codAliquotaIva
            frmViewer.codReparto = _codReparto
            frmViewer.codTurno = _codTurno
            frmViewer.codScontrino = _codScontrino
            frmViewer.codtipoCliente = _codtipoCliente
            ' The product description is the visible text box content, not a code.
            frmViewer.descProdotto = _txtProdotti.Text
            frmViewer.codMarca = _codMarca
            frmViewer.codtipoCliente = _codtipoCliente
            frmViewer.codtipoPagamento = _codPagamento
            ' The selected archive type is the last value set before the viewer is shown.
            frmViewer.tipoArchivioSelezionato = _tipoArchivioSelezionato



            ' Setting Visible shows the viewer modelessly. Its first-show Load work runs before
            ' control returns, so the wait cursor and status label cover that work only.
            Cursor.Current = Cursors.WaitCursor
            _lblOutOperazione.Visible = True
            frmViewer.Visible = True
            _lblOutOperazione.Visible = False
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            ' Errors are traced with the form's error root and mode, and the resulting text is
            ' displayed.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub



    ''' <summary>
    ''' Returns the code of the company whose name is in the combo box, or an empty string when the
    ''' procedure leaves the output as DBNull. The input is the trimmed combo text as VarChar(100).
    ''' The output is NChar(3), so a code shorter than three characters may come back padded. Errors
    ''' are traced and then rethrown to the caller, and the connection is released in Finally in
    ''' every case.
    ''' </summary>
    Private Function GetCodAziendaByDenominazione() As String

        Dim _CONN As SqlConnection = Nothing
        Dim _CMD As SqlCommand = Nothing
        Dim codAzienda As String = ""

        Try

            If (IsNothing(_CONN)) Then
                _CONN = New SqlConnection()
            End If

            ' The connection string is read from GestioneDB.CNS on each call, and a new connection
            ' is opened for this single lookup.
            _CONN.ConnectionString = GestioneDB.CNS
            _CONN.Open()


            _CMD = _CONN.CreateCommand
            With _CMD
                .CommandText = "SP_GET_CODAZIENDA_BY_DENOMINAZIONE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(_CMD, "@denominazione", ParameterDirection.Input, Trim(_cmbAziende.Text), SqlDbType.VarChar, 100)
                ' The output parameter is kept so its value can be read after ExecuteNonQuery
                ' returns.
                Dim param As SqlParameter = AddParameter(_CMD, "@codazienda", ParameterDirection.Output, "", SqlDbType.NChar, 3)
                .ExecuteNonQuery()

                If Not IsDBNull(param.Value) Then
                    codAzienda = param.Value.ToString
                End If

            End With
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Throw ex
        Finally
            ' KillConn receives the connection on both the success and the failure path.
            KillConn(_CONN)
        End Try

        Return codAzienda
    End Function

    ''' <summary>
    ''' Maps the breakdown radio buttons to the key word the dynamic sales report expects. The first
    ''' checked button in this fixed order wins. With none checked it returns an empty string.
    ''' </summary>
    Private Function getSuddivisore() As String
        Dim suddivisore As String = ""
        If _rbSettore.Checked Then
            suddivisore = "SETTORE"
        ElseIf _rbGruppo.Checked Then
            suddivisore = "GRUPPO"
        ElseIf _rbCategoria.Checked Then
            suddivisore = "CATEGORIA"
        ElseIf _rbProdotti.Checked Then
            suddivisore = "PRODOTTO"
        ElseIf _rbScontrini.Checked Then
            suddivisore = "SCONTRINO"
        ElseIf _rbPostazione.Checked Then
            suddivisore = "POSTAZIONE"
        ElseIf _rbPagamenti.Checked Then
            suddivisore = "PAGAMENTO"
        ElseIf _rbTurno.Checked Then
            suddivisore = "TURNO"
        ElseIf _rbCliente.Checked Then
            suddivisore = "CLIENTE"
        ElseIf _rbFornitore.Checked Then
            suddivisore = "FORNITORE"
        ElseIf _rbOperatore.Checked Then
            suddivisore = "OPERATORE"
        ElseIf _rbReparti.Checked Then
            suddivisore = "REPARTO"
        ElseIf _rbAliquoteIva.Checked Then
            suddivisore = "ALIQUOTA"
        ElseIf _rbMarca.Checked Then
            suddivisore = "MARCA"
        ElseIf _rbTipoCliente.Checked Then
            suddivisore = "TIPOCLIENTE"
        End If
        Return suddivisore
    End Function

#End Region

#Region " Eventi "

    ''' <summary>
    ''' Enables the threshold text box only while the checkbox is checked. Clearing the box writes
    ''' "0" so the CDec conversion in GeneraReport gets a number. ResetFilters runs on every change,
    ''' in both directions.
    ''' </summary>
    Private Sub _chkMaggioreDi_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chkMaggioreDi.CheckedChanged
        Try
            _txtScontrinoFiltroValore.Enabled = DirectCast(sender, CheckBox).Checked
            If DirectCast(sender, CheckBox).Checked = False Then _txtScontrinoFiltroValore.Text = "0"
            ResetFilters()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Every key release in the threshold box calls ResetFilters, so editing the value resets the
    ''' filters just as toggling the checkbox does.
    ''' </summary>
    Private Sub _txtScontrinoFiltroValore_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtScontrinoFiltroValore.KeyUp
        Try
            ResetFilters()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#End Region

End Class
