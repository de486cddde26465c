' Sets up and resets the customer maintenance form. The constructor formats the grids, places the
' form inside or outside an MDI container, builds the rescaler, loads localized captions and combo
' lists, and finally calls Clear. Clear relies on clearClientiField for the bulk reset and then
' puts back the default combo selections. CheckSomeTextIsNotEmpty is shared by the closing handler
' and the cancel button to decide whether typed data would be lost. When the form closes, the
' rescaler is disposed and a memory clean-up is requested.
Imports System.Windows.Forms
Imports System.ComponentModel
Imports VB = Microsoft.VisualBasic
Imports System.Data
Imports System.Drawing.Color
Imports CLS_Bonus_Ricariche
Imports CLS

Partial Public Class A041_Clienti
    Inherits System.Windows.Forms.Form

    '#Region "Gestione lifeStack di classe"
    ''' <summary>
    ''' Order matters here: the grids are formatted before their data sources are bound, the MDI
    ''' offsets are settled before the rescaler reads them, and Clear runs last, once every combo is
    ''' loaded.
    ''' </summary>
    Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        ' Any exception here skips every later step and is only reported, so the form still exists
        ' but may lack captions, combo contents or the initial Clear.
        Try
            ' chiamata richiesta dalla finestra Designer.
            Me.InitializeComponent()


            Me.formattaGriglia()
            Me.formattagrigliaRicercaComuni(_dgv_ListaComuni)
            Me.formattagrigliaRicercaComuni(_STAORG_dgv_ListaComuni)

            'aggiunte variabili per openChildForm
            _chiamante = chiamante
            ' The caller, container and offsets are kept in fields because the rescaler below and
            ' child-form opening read them after construction.
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY


            ' These 850x655 values match the design size passed as the last two rescaler
            ' arguments.
            Me.Width = 850
            Me.Height = 655
            Me.Font = New System.Drawing.Font(Me.Font.FontFamily, 8.25D, Me.Font.Style)

            ' Inside an MDI container the form sits at the container's origin; as a standalone
            ' window it opens at 125,82.
            If Not (IsNothing(_contenitoreMDI)) Then
                Me.Location = New System.Drawing.Point(0, 0)
            Else
                Me.Location = New System.Drawing.Point(125, 82)
            End If

            If Not (IsNothing(_contenitoreMDI)) Then
                Me.MdiParent = Me._contenitoreMDI
            Else
                ' For a Decimal field, Nothing is zero. For example, with no container _offsetMDIY
                ' becomes 0, so the rescaler's title height argument is just
                ' _VG_SCALING_titoloHeightFTW.
                Me._offsetMDIX = Nothing
                Me._offsetMDIY = Nothing
            End If


            ' 1024x768 is the reference resolution the rescaler scales from; the MDI offsets are
            ' added to the title height and border width, so they must be settled before this
            ' call.
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 850, 655)

            Me.CaricaImmagini()
            Me.CaricaTesti()

            If _VG_errMode = 144 Then
            End If

            ' movimento pagamento x elenco pagamento.
            _ds = New DataSet

            ' Binds the on-screen keypad to the recharge text box, so keypad input lands in that
            ' field.
            _ctrlTastierinoFidelity.Valore = _txtRicaricaFidelity

            ' The fidelity fields are emptied before their type and unit combos are filled from
            ' the code lists kept in the two collections.
            Me.clearFidelityField()
            Me.caricaComboTipologie(_cmbTipologiaFidelity, _codiciTipologieFidelity)
            Me.caricaComboUnita(_cmbUnitaMisuraFidelity, _codiciUnitaFidelity)

            ' The municipality grids are bound only after formatting, so the column setup above
            ' applies to the bound data.
            Me._dgv_ListaComuni.DataSource = Me.TABELLACOMUNI_ANA
            Me._STAORG_dgv_ListaComuni.DataSource = Me.TABELLACOMUNI_STABILE
            ' All four nation combos are loaded with "IT" as the preselected country.
            Me.caricaControlliNazione(Me._NEWADD_cbePaeseAssegnante, "IT")
            Me.caricaControlliNazione(Me._NEWADD_cbeNazione, "IT")
            Me.caricaControlliNazione(Me._STAORG_cbeNazione, "IT")
            Me.caricaControlliNazione(Me._RAPFIS_cbePaeseAssegnante, "IT")
            Me.caricaComboCondizionePagamento("pagamento completo")
            Me.caricaComboModalitaPagamento("contanti")
            Me._lblPromozione.Text = ""
            Me._IDPromozione = ""
            ' Runs last so its default selections are not overwritten by the combo loading above;
            ' focus ends on the denomination box.
            Me.Clear(Me._txtDenominazione)
            ' Passes the form itself, so the lost-focus hooking starts from the form's own control
            ' collection.
            Me.AggancioEventiLostFocus(Me)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub CaricaTesti()
        Try


            With Me
                ' Every caption comes from _DG by numeric key; the window title gets three leading
                ' spaces before the text.
                .Text = "   " & _DG("00150001")
                ._bnRicerca.Text = _DG("00150002")
                ._bnInserisce.Text = _DG("00150003")
                ._bnElimina.Text = _DG("00150004")
                ._bnAnnulla.Text = _DG("00150005")
                ._gbOrdine.Text = _DG("00150006")
                ._chkNonInAutomatico.Text = _DG("00150007")
                ._chkInRiordino.Text = _DG("00150008")
                ._gbPagamenti.Text = _DG("00150009")
                ._gbSconti.Text = _DG("00150023")
                ._lblCodFiscale.Text = _DG("00150029")
                ._lblTelefono.Text = _DG("00150032")
                ._lblVia.Text = _DG("00150033")
                ._lbl_comune.Text = _DG("00150034")
                ._lblCellulare.Text = _DG("00150036")
                ._lblWeb.Text = _DG("00150038")
                ._gbGeneral.Text = _DG("00150039")
                ._lblNomeBreve.Text = _DG("00150041")
                ._lblDenominazione.Text = _DG("00150043")
                ._lblCognome.Text = _DG("00150044")
                ._lblNome.Text = _DG("00150045")
                ._grbPeriodoValiditaFidelity.Text = _DG("00150046")
                ._lblInizioValidita.Text = _DG("00150047")
                ._lblDataScadenzaFidelity.Text = _DG("00150048")
                ._chkValiditaPeriodicaFidelity.Text = _DG("00150049")
                ._bnStampaFidelity.Text = _DG("00150050")
                ._grbPremi.Text = _DG("00150051")
                ._chkBonusRipetitivoFidelity.Text = _DG("00150052")
                ' Some text boxes here also get their starting content from _DG, not just labels
                ' and buttons.
                ._txtBonusApplicatoFidelity.Text = _DG("00150053")
                ._lblBonusApplicato.Text = _DG("00150054")
                ._txtSogliaBonusFidelity.Text = _DG("00150055")
                ._lblSogliaBonus.Text = _DG("00150056")
                ._bnInserisciFidelity.Text = _DG("00150057")
                ._bnAnnullaFidelity.Text = _DG("00150058")
                ._grbCodici.Text = _DG("00150059")

                ._lblImprontaBiometrica.Text = _DG("00150060")
                ._lblarcode2DFidelity.Text = _DG("00150061")
                ._lblBarcodeFidelity.Text = _DG("00150062")
                ._grbFidelity.Text = _DG("00150063")
                ._chkStampaTagliandoFidelity.Text = _DG("00150064")
                ._txtResiduoRossaFidelity.Text = _DG("00150065")
                ._txtFidoFidelity.Text = _DG("00150066")
                ._bnImmagineFidelity.Text = _DG("00150067")
                ._lblImmagineFidelity.Text = _DG("00150068")
                ._txtPuntiFidelity.Text = _DG("00150069")
                ._lblUguale.Text = _DG("00150070")
                ._lblPuntiFidelity.Text = _DG("00150071")
                ._txtImportoCorrenteFidelity.Text = _DG("00150072")
                ._lblImportoCorrenteFidelity.Text = _DG("00150073")
                ._lblTipologiaFidelity.Text = _DG("00150074")
                ._txtEuroFidelity.Text = _DG("00150075")
                ._lblEuroFidelity.Text = _DG("00150076")
                ._lblUnitaMisuraFidelity.Text = _DG("00150077")
                ._lblFidoMassimoFidelity.Text = _DG("00150078")
                ._lblResiduoRossaFidelity.Text = _DG("00150079")
                ._grbMovimenti.Text = _DG("00150080")
                ._txtRicaricaFidelity.Text = _DG("00150081")
                ._bnScarica.Text = _DG("00150082")
                ._bnCarica.Text = _DG("00150083")
                ._lblDataDiNascita.Text = _DG("00150084")
                ._grbNote.Text = _DG("00150086")
                ._bnStampaCronologia.Text = _DG("00150087")
                ._lblCronologiaTrattamenti.Text = _DG("00150088")
                ._bnCancellaTutto.Text = _DG("00150089")
                ._bnOperatore.Text = _DG("00150090")
                ._bnAggiungiSeparatore.Text = _DG("00150091")
                ._bnAggiungiData.Text = _DG("00150092")
                ._lblNoteSensibili.Text = _DG("00150093")
                ._tbpAnnotazioni.Text = _DG("00150094")
                ._tbpFidelity.Text = _DG("00150095")
                ._tbpAnagrafica.Text = _DG("00150096")

                ' These four captions and the three ColumnHeader captions name list columns rather
                ' than controls.
                ._col00.Text = _DG("00150097")
                ._col01.Text = _DG("00150098")
                ._col02.Text = _DG("00150099")
                ._col03.Text = _DG("00150100")

                .ColumnHeader1.Text = _DG("00150101")
                .ColumnHeader2.Text = _DG("00150102")
                .ColumnHeader3.Text = _DG("00150103")
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' gestione chiusura finestra (F_exit)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub A041_Clienti_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            ' The prompt appears only while the insert button shows the caption for key 00150503
            ' and some field holds text. VB's And evaluates both sides, so the text scan runs even
            ' when the caption differs.
            If Me._bnInserisce.Text = _DG("00150503") And CheckSomeTextIsNotEmpty() = True Then
                ' A False answer from the question box sets Cancel, which keeps the form open with
                ' its data.
                If Msg.Question(_DG("88880516") + vbCrLf + _DG("88880517"), True, 0) = False Then
                    e.Cancel = True
                End If
            End If

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub

    ''' <summary>
    ''' gestione pulizia risorse da form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try
            ' The rescaler is released before the field is cleared, so nothing later in the form
            ' can reach a disposed instance.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            'chiamata per svuotare memoria utilizzata dal garbage collector
            If Not F_Application.Clean_GC Then
                ' A failed clean-up is turned into an exception so that it is reported through the
                ' same Msg.Err path as other errors.
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

#Region "gestione events"
    Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            ' With data present and the user confirming, the form is reset and stays open. If
            ' nothing was entered, the form simply closes. Declining the question leaves
            ' everything as it was.
            If Me.CheckSomeTextIsNotEmpty = True Then
                If Msg.Question(_DG("88880514") + vbCrLf + _DG("88880515"), True, 0) = True Then

                    Me.Clear(Me._txtDenominazione)
                    ' Puts the insert and cancel buttons back to their captions for keys 00150504
                    ' and 00150505, and hides the municipality list.
                    Me._bnInserisce.Text = _DG("00150504")
                    Me._bnAnnulla.Text = _DG("00150505")
                    Me._dgv_ListaComuni.Visible = False
                End If
            Else

                Me.Close()
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region "gestione risorse cliente"
    ''' <summary>
    ''' pulisce tutti i campi e ed imposta il focus su startobject
    ''' </summary>
    ''' <param name="startObject"></param>
    ''' <param name="clean"></param>
    ''' <remarks></remarks>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)

        ' With clean set to False, the fields keep their contents, but the billing-cost combo is
        ' still reset and focus still moves.
        If clean = True Then
            Me.clearClientiField()
            Me._txt_comune.Text = ""
            With Me._cmbTipologiaCliente
                If Not IsNothing("TIPOLOGIA CLIENTE INIZIALE") Then
                    ' The literal is added to Items when missing because a ComboBox only takes a
                    ' SelectedItem that is in its list. clearClientiField blanks this combo's
                    ' Text, so the selection has to be set again here.
                    If Not .Items.Contains("TIPOLOGIA CLIENTE INIZIALE") Then .Items.Add("TIPOLOGIA CLIENTE INIZIALE")
                    .SelectedItem = "TIPOLOGIA CLIENTE INIZIALE"
                Else
                    .SelectedItem = ""
                End If
            End With
            With Me._cmbPagamenti
                If Not IsNothing("CONTANTI") Then
                    If Not .Items.Contains("CONTANTI") Then .Items.Add("CONTANTI")
                    .SelectedItem = "CONTANTI"
                Else
                    .SelectedItem = ""
                End If
            End With

        End If

        ' Not wrapped in Try, so an exception here or in the Focus call reaches the caller; the
        ' constructor's handler catches it.
        Me.GestioneComboCostoFatturazione("NOCODE")
        ' startObject is typed Object, so Focus is late-bound and an object without Focus fails at
        ' run time.
        startObject.Focus()
    End Sub


    Private Sub clearClientiField()
        Me._txtCodCliente.Text = ""
        Me._cmbTipologiaCliente.Text = ""
        Me._txtDenominazione.Text = ""
        Me._txtCognome.Text = ""
        Me._txtNome.Text = ""
        Me._txtNomeBreve.Text = ""
        Me._txtVia.Text = ""
        Me._txt_comune.Text = ""
        Me._txtTelefono.Text = ""
        Me._txtFax.Text = ""
        Me._txtCellulare.Text = ""
        Me._txtMail.Text = ""
        Me._txtWeb.Text = ""
        Me._txtBanca.Text = ""
        Me._txtIBan.Text = ""
        ' Unbinding the excluded-categories grid and disabling it together with the category combo
        ' leaves both inactive until later code enables them.
        Me._dgv_categorieEscluse.DataSource = Nothing
        Me._dgv_categorieEscluse.Enabled = False
        Me._cmb_categorie.Text = ""
        Me._cmb_categorie.Enabled = False
        Me._txt_cap.Text = String.Empty
        Me._txt_comune.Text = String.Empty
        Me._txt_prov.Text = String.Empty

        Me._txtIva.Text = ""
        Me._txtCodFiscale.Text = ""
        'aggiunto per default
        With Me._cmbPagamenti
            ' Sets the same CONTANTI default that Clear applies, so calling this method alone
            ' still leaves a payment type selected.
            If Not IsNothing("CONTANTI") Then
                If Not .Items.Contains("CONTANTI") Then .Items.Add("CONTANTI")
                .SelectedItem = "CONTANTI"
            Else
                .SelectedItem = ""
            End If
        End With
        Me._txtSconto.Text = ""
        Me._txtAliqSconto.Text = ""
        Me._txtMaggiorazione.Text = ""
        Me._txtAliqMaggiorazione.Text = ""
        Me._chkInRiordino.Checked = False
        Me._chkNonInAutomatico.Checked = False
        Me._txtNoteSensibili.Text = String.Empty
        ' MaxDate is set to today so a birth date cannot lie in the future; the value then goes
        ' back to today and the age box to "0" by implicit conversion.
        Me._dtpDataDiNascita.MaxDate = System.DateTime.Today
        Me._dtpDataDiNascita.Value = System.DateTime.Today
        Me._txt_eta.Text = 0
        ' Sex defaults to M; both radio buttons are set explicitly.
        Me._rb_M.Checked = True
        Me._rb_F.Checked = False
        Me._cmb_professione.Text = String.Empty
        ' Clears the treatment history list and both promotion fields, then mirrors the empty
        ' description in the promotion label.
        Me._lswCronologiaTrattamenti.Items.Clear()
        _IDPromozione = ""
        _DESCPromozione = ""
        Me._lblPromozione.Text = _DESCPromozione
        With Me
            ._STAORG_txtVia.Text = ""
            ._STAORG_txtN.Text = ""
            ._STAORG_txt_comune.Text = ""
            ._STAORG_txt_cap.Text = ""
            ._STAORG_txt_prov.Text = ""
            ' The registered-office nation goes back to "IT", while the tax-representative country
            ' below is left blank.
            ._STAORG_cbeNazione.Text = "IT"
        End With

        With Me
            ._RAPFIS_txtDenominazione.Text = ""
            ._RAPFIS_txtIdCodice.Text = ""
            ._RAPFIS_cbePaeseAssegnante.Text = ""
            ._RAPFIS_txtCognome.Text = ""
            ._RAPFIS_txtNome.Text = ""
        End With
        ' All four option check boxes end unchecked.
        Me._chkSTAORG.Checked = False
        Me._chkRAPFIS.Checked = False
        Me._chkSoggettoNonObbligato.Checked = False

        Me._chkAssociazione.Checked = False

    End Sub


#End Region

#Region "gestione click su bottoni"


    'clear ctrl cliente
    ''' <summary>
    ''' funzione che verifica la presenza di "testo"all'interno di ogni controllo
    ''' </summary>
    ''' <returns>ritorna true se c'è testo. False se no</returns>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
            ' Only top-level controls and the direct children of GroupBoxes are examined. Controls
            ' nested deeper, such as those on tab pages, are not visited, and type names must
            ' match exactly, so derived classes are not counted.
            For Each ctrl As Control In Me.Controls
                If ctrl.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then

                    For Each ctrlgroup As Control In ctrl.Controls
                        ' Inside a GroupBox, the customer-type and payment combos are skipped
                        ' because Clear always fills them with a default.
                        If (ctrlgroup.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or ctrlgroup.GetType.ToString.Equals("System.Windows.Forms.ComboBox")) AndAlso ctrlgroup.Text <> "" AndAlso (ctrlgroup.Name <> "_cmbTipologiaCliente" And ctrlgroup.Name <> "_cmbPagamenti") Then
                            Return True
                        End If
                    Next
                Else
                    ' For each top-level control that is not a GroupBox, every top-level control
                    ' is scanned again. In this scan, any TextBox or ComboBox with text counts,
                    ' with no names excluded.
                    For Each ctrl2 As Control In Me.Controls

                        If (ctrl2.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or ctrl2.GetType.ToString.Equals("System.Windows.Forms.ComboBox")) AndAlso ctrl2.Text <> "" Then

                            Return True
                        End If
                    Next
                End If

            Next
            ' False is also the result after an exception, since the Catch block ends without a
            ' Return.
            Return False
        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try


    End Function
    ''' <summary>
    ''' Shows a message and returns True when no customer code is loaded. With a code present, or
    ''' after an exception, the function ends without a Return, so VB gives back the Boolean default
    ''' False.
    ''' </summary>
    Private Function CheckIsEmptyForDelete() As Boolean
        Try
            If Me._txtCodCliente.Text.Equals("") Then
                Msg.Info(_DG("00150506") + vbCrLf + _DG("00150507"), True, 0)
                Return True
            End If

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Function


#End Region

End Class
