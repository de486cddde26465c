Partial Class A091_StampeStatistiche
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me._lblOutOperazione = New System.Windows.Forms.Label
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._bnEsegui = New System.Windows.Forms.Button
        Me._gbFiltri = New System.Windows.Forms.GroupBox
        Me._txtScontrinoFiltroValore = New Retail.textBoxCustomPlus(Me.components)
        Me._txtScontrini = New System.Windows.Forms.TextBox
        Me._chkMaggioreDi = New System.Windows.Forms.CheckBox
        Me._rbPagamenti = New System.Windows.Forms.RadioButton
        Me._bnPagamenti = New System.Windows.Forms.Button
        Me._txtPagamenti = New System.Windows.Forms.TextBox
        Me._chkMaxVenduto = New System.Windows.Forms.CheckBox
        Me._rbMarca = New System.Windows.Forms.RadioButton
        Me._bnMarca = New System.Windows.Forms.Button
        Me._txtMarca = New System.Windows.Forms.TextBox
        Me._chk_passaggi = New System.Windows.Forms.CheckBox
        Me._chk_residui = New System.Windows.Forms.CheckBox
        Me._chk_ricariche = New System.Windows.Forms.CheckBox
        Me._rbTipoCliente = New System.Windows.Forms.RadioButton
        Me._bnTipoCliente = New System.Windows.Forms.Button
        Me._txtTipoCliente = New System.Windows.Forms.TextBox
        Me._rdbNessunaSuddivisione = New System.Windows.Forms.RadioButton
        Me._rbAliquoteIva = New System.Windows.Forms.RadioButton
        Me._bnAliquoteIva = New System.Windows.Forms.Button
        Me._txtAliquoteIva = New System.Windows.Forms.TextBox
        Me._rbReparti = New System.Windows.Forms.RadioButton
        Me._bnReparti = New System.Windows.Forms.Button
        Me._txtReparti = New System.Windows.Forms.TextBox
        Me._rbOperatore = New System.Windows.Forms.RadioButton
        Me._bnOperatore = New System.Windows.Forms.Button
        Me._txtOperatore = New System.Windows.Forms.TextBox
        Me._rbFornitore = New System.Windows.Forms.RadioButton
        Me._bnFornitore = New System.Windows.Forms.Button
        Me._txtFornitore = New System.Windows.Forms.TextBox
        Me._rbCliente = New System.Windows.Forms.RadioButton
        Me._bnCliente = New System.Windows.Forms.Button
        Me._txtCliente = New System.Windows.Forms.TextBox
        Me._rbTurno = New System.Windows.Forms.RadioButton
        Me._bnTurno = New System.Windows.Forms.Button
        Me._txtTurno = New System.Windows.Forms.TextBox
        Me._rbPostazione = New System.Windows.Forms.RadioButton
        Me._bnPostazione = New System.Windows.Forms.Button
        Me._txtPostazione = New System.Windows.Forms.TextBox
        Me._rbScontrini = New System.Windows.Forms.RadioButton
        Me._bnScontrini = New System.Windows.Forms.Button
        Me._rbCategoria = New System.Windows.Forms.RadioButton
        Me._bnCategoria = New System.Windows.Forms.Button
        Me._txtCategoria = New System.Windows.Forms.TextBox
        Me._rbGruppo = New System.Windows.Forms.RadioButton
        Me._bnGruppo = New System.Windows.Forms.Button
        Me._txtGruppo = New System.Windows.Forms.TextBox
        Me._txtProdotti = New System.Windows.Forms.TextBox
        Me._rbProdotti = New System.Windows.Forms.RadioButton
        Me._rbSettore = New System.Windows.Forms.RadioButton
        Me._bnProdotti = New System.Windows.Forms.Button
        Me._bnSettore = New System.Windows.Forms.Button
        Me._txtSettore = New System.Windows.Forms.TextBox
        Me._gbPeriodo = New System.Windows.Forms.GroupBox
        Me._lblBoxMinFi = New System.Windows.Forms.Label
        Me._lblBoxOraFi = New System.Windows.Forms.Label
        Me._lblBoxMinIn = New System.Windows.Forms.Label
        Me._lblBoxOraIn = New System.Windows.Forms.Label
        Me._txtBoxMinFi = New System.Windows.Forms.MaskedTextBox
        Me._txtBoxOraFi = New System.Windows.Forms.MaskedTextBox
        Me._txtBoxMinIn = New System.Windows.Forms.MaskedTextBox
        Me._txtBoxOraIn = New System.Windows.Forms.MaskedTextBox
        Me._dtpAlladata = New System.Windows.Forms.DateTimePicker
        Me._dtpDalladata = New System.Windows.Forms.DateTimePicker
        Me._lblAlla = New System.Windows.Forms.Label
        Me._lblAnalizzaDalla = New System.Windows.Forms.Label
        Me._gbAziende = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me._cmbTipoArchivio = New System.Windows.Forms.ComboBox
        Me._lblAzienda = New System.Windows.Forms.Label
        Me._cmbAziende = New System.Windows.Forms.ComboBox
        Me._chkAllAziende = New System.Windows.Forms.CheckBox
        Me._gbStatistiche = New System.Windows.Forms.GroupBox
        Me._chk_GiacenzeSoloPezzi = New System.Windows.Forms.CheckBox
        Me._rbCassetti = New System.Windows.Forms.RadioButton
        Me._rbSpostamentiMerce = New System.Windows.Forms.RadioButton
        Me._chkDividiGiacenze = New System.Windows.Forms.CheckBox
        Me._chkOrdiniEstSoloTotali = New System.Windows.Forms.CheckBox
        Me._chk_escludiGenerico = New System.Windows.Forms.CheckBox
        Me._rbVenditeWithAgio = New System.Windows.Forms.RadioButton
        Me._chk_scMagDettagliata = New System.Windows.Forms.CheckBox
        Me._gb_stat_rapide = New System.Windows.Forms.GroupBox
        Me._PBpLUS_VENDITE_CATEGORIE = New Retail.PictureBoxPlusCheckedTextTimer
        Me._bn_stampaMaga = New System.Windows.Forms.Button
        Me._bn_docemessi = New System.Windows.Forms.Button
        Me._rbAccessi = New System.Windows.Forms.RadioButton
        Me._rbNonMovimentati = New System.Windows.Forms.RadioButton
        Me._rbOrdiniInterni = New System.Windows.Forms.RadioButton
        Me._rbScontiMAG = New System.Windows.Forms.RadioButton
        Me._rb_riepilogoCassa = New System.Windows.Forms.RadioButton
        Me._chk_MaxQtaVenduta = New System.Windows.Forms.CheckBox
        Me._chk_precisioneMov = New System.Windows.Forms.CheckBox
        Me._rbVenditeXfascia = New System.Windows.Forms.RadioButton
        Me._rb_BP = New System.Windows.Forms.RadioButton
        Me._chk_VenditeSoloPezzi = New System.Windows.Forms.CheckBox
        Me._rb_vendGiac = New System.Windows.Forms.RadioButton
        Me._chk_noResi = New System.Windows.Forms.CheckBox
        Me._chk_noVincite = New System.Windows.Forms.CheckBox
        Me._rb_quadraturaCassa = New System.Windows.Forms.RadioButton
        Me._rb_asporto = New System.Windows.Forms.RadioButton
        Me._rb_composti = New System.Windows.Forms.RadioButton
        Me._rb_docEmessi = New System.Windows.Forms.RadioButton
        Me._gb_tipo_visualizazione_giac = New System.Windows.Forms.GroupBox
        Me._rb_mag_neg = New System.Windows.Forms.RadioButton
        Me._rb_mag_PosNeg = New System.Windows.Forms.RadioButton
        Me._rb_mag_nulle = New System.Windows.Forms.RadioButton
        Me._rb_mag_tutte = New System.Windows.Forms.RadioButton
        Me._rb_mag_NegNulle = New System.Windows.Forms.RadioButton
        Me._rb_mag_pos = New System.Windows.Forms.RadioButton
        Me._gb_tipo_visualizazione = New System.Windows.Forms.GroupBox
        Me._rb_periodico = New System.Windows.Forms.RadioButton
        Me._rb_giornaliero = New System.Windows.Forms.RadioButton
        Me._rbResi = New System.Windows.Forms.RadioButton
        Me._rbFidelity = New System.Windows.Forms.RadioButton
        Me._rbMovimenti = New System.Windows.Forms.RadioButton
        Me._rbOperatoriLettBiometrico = New System.Windows.Forms.RadioButton
        Me._panTipoStatistica = New System.Windows.Forms.Panel
        Me._rbOpzione07 = New System.Windows.Forms.RadioButton
        Me._rbOpzione06 = New System.Windows.Forms.RadioButton
        Me._rbOpzione05 = New System.Windows.Forms.RadioButton
        Me._rbOpzione04 = New System.Windows.Forms.RadioButton
        Me._rbOpzione03 = New System.Windows.Forms.RadioButton
        Me._rbOpzione02 = New System.Windows.Forms.RadioButton
        Me._rbOpzione01 = New System.Windows.Forms.RadioButton
        Me._rbOrdiniEsterni = New System.Windows.Forms.RadioButton
        Me._rbGiacenze = New System.Windows.Forms.RadioButton
        Me._rbVendite = New System.Windows.Forms.RadioButton
        Me._rbFattureEmesse = New System.Windows.Forms.RadioButton
        Me._rb_margini = New System.Windows.Forms.RadioButton
        Me._gbFiltri.SuspendLayout()
        Me._gbPeriodo.SuspendLayout()
        Me._gbAziende.SuspendLayout()
        Me._gbStatistiche.SuspendLayout()
        Me._gb_stat_rapide.SuspendLayout()
        CType(Me._PBpLUS_VENDITE_CATEGORIE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gb_tipo_visualizazione_giac.SuspendLayout()
        Me._gb_tipo_visualizazione.SuspendLayout()
        Me._panTipoStatistica.SuspendLayout()
        Me.SuspendLayout()
        '
        '_lblOutOperazione
        '
        Me._lblOutOperazione.ForeColor = System.Drawing.Color.Blue
        Me._lblOutOperazione.Location = New System.Drawing.Point(317, 603)
        Me._lblOutOperazione.Name = "_lblOutOperazione"
        Me._lblOutOperazione.Size = New System.Drawing.Size(255, 13)
        Me._lblOutOperazione.TabIndex = 27
        Me._lblOutOperazione.Text = "... attività in corso ... non interrompere l'operazione ..."
        Me._lblOutOperazione.Visible = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(794, 593)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 26
        Me._bnAnnulla.Text = "Esci"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnEsegui
        '
        Me._bnEsegui.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsegui.ForeColor = System.Drawing.Color.White
        Me._bnEsegui.Location = New System.Drawing.Point(12, 595)
        Me._bnEsegui.Name = "_bnEsegui"
        Me._bnEsegui.Size = New System.Drawing.Size(162, 32)
        Me._bnEsegui.TabIndex = 25
        Me._bnEsegui.Text = "Esegui Anteprima a Video"
        Me._bnEsegui.UseVisualStyleBackColor = False
        '
        '_gbFiltri
        '
        Me._gbFiltri.Controls.Add(Me._txtScontrinoFiltroValore)
        Me._gbFiltri.Controls.Add(Me._txtScontrini)
        Me._gbFiltri.Controls.Add(Me._chkMaggioreDi)
        Me._gbFiltri.Controls.Add(Me._rbPagamenti)
        Me._gbFiltri.Controls.Add(Me._bnPagamenti)
        Me._gbFiltri.Controls.Add(Me._txtPagamenti)
        Me._gbFiltri.Controls.Add(Me._chkMaxVenduto)
        Me._gbFiltri.Controls.Add(Me._rbMarca)
        Me._gbFiltri.Controls.Add(Me._bnMarca)
        Me._gbFiltri.Controls.Add(Me._txtMarca)
        Me._gbFiltri.Controls.Add(Me._chk_passaggi)
        Me._gbFiltri.Controls.Add(Me._chk_residui)
        Me._gbFiltri.Controls.Add(Me._chk_ricariche)
        Me._gbFiltri.Controls.Add(Me._rbTipoCliente)
        Me._gbFiltri.Controls.Add(Me._bnTipoCliente)
        Me._gbFiltri.Controls.Add(Me._txtTipoCliente)
        Me._gbFiltri.Controls.Add(Me._rdbNessunaSuddivisione)
        Me._gbFiltri.Controls.Add(Me._rbAliquoteIva)
        Me._gbFiltri.Controls.Add(Me._bnAliquoteIva)
        Me._gbFiltri.Controls.Add(Me._txtAliquoteIva)
        Me._gbFiltri.Controls.Add(Me._rbReparti)
        Me._gbFiltri.Controls.Add(Me._bnReparti)
        Me._gbFiltri.Controls.Add(Me._txtReparti)
        Me._gbFiltri.Controls.Add(Me._rbOperatore)
        Me._gbFiltri.Controls.Add(Me._bnOperatore)
        Me._gbFiltri.Controls.Add(Me._txtOperatore)
        Me._gbFiltri.Controls.Add(Me._rbFornitore)
        Me._gbFiltri.Controls.Add(Me._bnFornitore)
        Me._gbFiltri.Controls.Add(Me._txtFornitore)
        Me._gbFiltri.Controls.Add(Me._rbCliente)
        Me._gbFiltri.Controls.Add(Me._bnCliente)
        Me._gbFiltri.Controls.Add(Me._txtCliente)
        Me._gbFiltri.Controls.Add(Me._rbTurno)
        Me._gbFiltri.Controls.Add(Me._bnTurno)
        Me._gbFiltri.Controls.Add(Me._txtTurno)
        Me._gbFiltri.Controls.Add(Me._rbPostazione)
        Me._gbFiltri.Controls.Add(Me._bnPostazione)
        Me._gbFiltri.Controls.Add(Me._txtPostazione)
        Me._gbFiltri.Controls.Add(Me._rbScontrini)
        Me._gbFiltri.Controls.Add(Me._bnScontrini)
        Me._gbFiltri.Controls.Add(Me._rbCategoria)
        Me._gbFiltri.Controls.Add(Me._bnCategoria)
        Me._gbFiltri.Controls.Add(Me._txtCategoria)
        Me._gbFiltri.Controls.Add(Me._rbGruppo)
        Me._gbFiltri.Controls.Add(Me._bnGruppo)
        Me._gbFiltri.Controls.Add(Me._txtGruppo)
        Me._gbFiltri.Controls.Add(Me._txtProdotti)
        Me._gbFiltri.Controls.Add(Me._rbProdotti)
        Me._gbFiltri.Controls.Add(Me._rbSettore)
        Me._gbFiltri.Controls.Add(Me._bnProdotti)
        Me._gbFiltri.Controls.Add(Me._bnSettore)
        Me._gbFiltri.Controls.Add(Me._txtSettore)
        Me._gbFiltri.ForeColor = System.Drawing.Color.White
        Me._gbFiltri.Location = New System.Drawing.Point(12, 381)
        Me._gbFiltri.Name = "_gbFiltri"
        Me._gbFiltri.Size = New System.Drawing.Size(854, 208)
        Me._gbFiltri.TabIndex = 24
        Me._gbFiltri.TabStop = False
        Me._gbFiltri.Text = "Filtri tipologia statistica :"
        '
        '_txtScontrinoFiltroValore
        '
        Me._txtScontrinoFiltroValore.Enabled = False
        Me._txtScontrinoFiltroValore.ForeColor = System.Drawing.Color.Black
        Me._txtScontrinoFiltroValore.Location = New System.Drawing.Point(337, 159)
        Me._txtScontrinoFiltroValore.Name = "_txtScontrinoFiltroValore"
        Me._txtScontrinoFiltroValore.Size = New System.Drawing.Size(53, 20)
        Me._txtScontrinoFiltroValore.TabIndex = 139
        Me._txtScontrinoFiltroValore.Text = "0"
        Me._txtScontrinoFiltroValore.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtScontrinoFiltroValore.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtScontrinoFiltroValore.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(68)
        Me._txtScontrinoFiltroValore.BELNEZA_consentiZeroIniziale = True
        Me._txtScontrinoFiltroValore.BELNEZA_ConvalidaTestoEditato = False
        Me._txtScontrinoFiltroValore.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txtScontrinoFiltroValore.BELNEZA_limiteImmissionePosizioniDecimali = 2
        Me._txtScontrinoFiltroValore.BELNEZA_RossoSeNegativo = True
        Me._txtScontrinoFiltroValore.BELNEZA_Segno = True
        '
        '_txtScontrini
        '
        Me._txtScontrini.BackColor = System.Drawing.Color.White
        Me._txtScontrini.Location = New System.Drawing.Point(121, 159)
        Me._txtScontrini.Name = "_txtScontrini"
        Me._txtScontrini.ReadOnly = True
        Me._txtScontrini.Size = New System.Drawing.Size(96, 20)
        Me._txtScontrini.TabIndex = 51
        '
        '_chkMaggioreDi
        '
        Me._chkMaggioreDi.Enabled = False
        Me._chkMaggioreDi.Location = New System.Drawing.Point(268, 161)
        Me._chkMaggioreDi.Name = "_chkMaggioreDi"
        Me._chkMaggioreDi.Size = New System.Drawing.Size(73, 17)
        Me._chkMaggioreDi.TabIndex = 138
        Me._chkMaggioreDi.Text = "Magg. di"
        Me._chkMaggioreDi.UseVisualStyleBackColor = True
        '
        '_rbPagamenti
        '
        Me._rbPagamenti.AutoSize = True
        Me._rbPagamenti.ForeColor = System.Drawing.Color.White
        Me._rbPagamenti.Location = New System.Drawing.Point(461, 18)
        Me._rbPagamenti.Name = "_rbPagamenti"
        Me._rbPagamenti.Size = New System.Drawing.Size(88, 17)
        Me._rbPagamenti.TabIndex = 135
        Me._rbPagamenti.Text = "PAGAMENTI"
        Me._rbPagamenti.UseVisualStyleBackColor = True
        '
        '_bnPagamenti
        '
        Me._bnPagamenti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnPagamenti.ForeColor = System.Drawing.Color.White
        Me._bnPagamenti.Location = New System.Drawing.Point(791, 15)
        Me._bnPagamenti.Name = "_bnPagamenti"
        Me._bnPagamenti.Size = New System.Drawing.Size(43, 23)
        Me._bnPagamenti.TabIndex = 137
        Me._bnPagamenti.Text = "..."
        '
        '_txtPagamenti
        '
        Me._txtPagamenti.BackColor = System.Drawing.Color.White
        Me._txtPagamenti.Location = New System.Drawing.Point(565, 17)
        Me._txtPagamenti.Name = "_txtPagamenti"
        Me._txtPagamenti.ReadOnly = True
        Me._txtPagamenti.Size = New System.Drawing.Size(220, 20)
        Me._txtPagamenti.TabIndex = 136
        '
        '_chkMaxVenduto
        '
        Me._chkMaxVenduto.Enabled = False
        Me._chkMaxVenduto.Location = New System.Drawing.Point(750, 66)
        Me._chkMaxVenduto.Name = "_chkMaxVenduto"
        Me._chkMaxVenduto.Size = New System.Drawing.Size(95, 17)
        Me._chkMaxVenduto.TabIndex = 134
        Me._chkMaxVenduto.Text = "Per Venduto"
        Me._chkMaxVenduto.UseVisualStyleBackColor = True
        '
        '_rbMarca
        '
        Me._rbMarca.AutoSize = True
        Me._rbMarca.ForeColor = System.Drawing.Color.White
        Me._rbMarca.Location = New System.Drawing.Point(18, 114)
        Me._rbMarca.Name = "_rbMarca"
        Me._rbMarca.Size = New System.Drawing.Size(63, 17)
        Me._rbMarca.TabIndex = 131
        Me._rbMarca.Text = "MARCA"
        Me._rbMarca.UseVisualStyleBackColor = True
        '
        '_bnMarca
        '
        Me._bnMarca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnMarca.ForeColor = System.Drawing.Color.White
        Me._bnMarca.Location = New System.Drawing.Point(347, 111)
        Me._bnMarca.Name = "_bnMarca"
        Me._bnMarca.Size = New System.Drawing.Size(43, 23)
        Me._bnMarca.TabIndex = 133
        Me._bnMarca.Text = "..."
        '
        '_txtMarca
        '
        Me._txtMarca.BackColor = System.Drawing.Color.White
        Me._txtMarca.Location = New System.Drawing.Point(121, 113)
        Me._txtMarca.Name = "_txtMarca"
        Me._txtMarca.ReadOnly = True
        Me._txtMarca.Size = New System.Drawing.Size(220, 20)
        Me._txtMarca.TabIndex = 132
        '
        '_chk_passaggi
        '
        Me._chk_passaggi.Enabled = False
        Me._chk_passaggi.Location = New System.Drawing.Point(750, 189)
        Me._chk_passaggi.Name = "_chk_passaggi"
        Me._chk_passaggi.Size = New System.Drawing.Size(95, 17)
        Me._chk_passaggi.TabIndex = 130
        Me._chk_passaggi.Text = "N° Passaggi"
        Me._chk_passaggi.UseVisualStyleBackColor = True
        '
        '_chk_residui
        '
        Me._chk_residui.Enabled = False
        Me._chk_residui.Location = New System.Drawing.Point(750, 157)
        Me._chk_residui.Name = "_chk_residui"
        Me._chk_residui.Size = New System.Drawing.Size(89, 17)
        Me._chk_residui.TabIndex = 128
        Me._chk_residui.Text = " Residui"
        Me._chk_residui.UseVisualStyleBackColor = True
        '
        '_chk_ricariche
        '
        Me._chk_ricariche.Enabled = False
        Me._chk_ricariche.Location = New System.Drawing.Point(750, 173)
        Me._chk_ricariche.Name = "_chk_ricariche"
        Me._chk_ricariche.Size = New System.Drawing.Size(95, 17)
        Me._chk_ricariche.TabIndex = 129
        Me._chk_ricariche.Text = " Ricariche"
        Me._chk_ricariche.UseVisualStyleBackColor = True
        '
        '_rbTipoCliente
        '
        Me._rbTipoCliente.AutoSize = True
        Me._rbTipoCliente.ForeColor = System.Drawing.Color.White
        Me._rbTipoCliente.Location = New System.Drawing.Point(462, 182)
        Me._rbTipoCliente.Name = "_rbTipoCliente"
        Me._rbTipoCliente.Size = New System.Drawing.Size(98, 17)
        Me._rbTipoCliente.TabIndex = 123
        Me._rbTipoCliente.Text = "TIPO CLIENTE"
        Me._rbTipoCliente.UseVisualStyleBackColor = True
        '
        '_bnTipoCliente
        '
        Me._bnTipoCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnTipoCliente.ForeColor = System.Drawing.Color.White
        Me._bnTipoCliente.Location = New System.Drawing.Point(703, 179)
        Me._bnTipoCliente.Name = "_bnTipoCliente"
        Me._bnTipoCliente.Size = New System.Drawing.Size(43, 24)
        Me._bnTipoCliente.TabIndex = 125
        Me._bnTipoCliente.Text = "..."
        '
        '_txtTipoCliente
        '
        Me._txtTipoCliente.BackColor = System.Drawing.Color.White
        Me._txtTipoCliente.Location = New System.Drawing.Point(565, 181)
        Me._txtTipoCliente.Name = "_txtTipoCliente"
        Me._txtTipoCliente.ReadOnly = True
        Me._txtTipoCliente.Size = New System.Drawing.Size(136, 20)
        Me._txtTipoCliente.TabIndex = 124
        '
        '_rdbNessunaSuddivisione
        '
        Me._rdbNessunaSuddivisione.AutoSize = True
        Me._rdbNessunaSuddivisione.Checked = True
        Me._rdbNessunaSuddivisione.ForeColor = System.Drawing.Color.White
        Me._rdbNessunaSuddivisione.Location = New System.Drawing.Point(18, 19)
        Me._rdbNessunaSuddivisione.Name = "_rdbNessunaSuddivisione"
        Me._rdbNessunaSuddivisione.Size = New System.Drawing.Size(157, 17)
        Me._rdbNessunaSuddivisione.TabIndex = 0
        Me._rdbNessunaSuddivisione.TabStop = True
        Me._rdbNessunaSuddivisione.Text = "NESSUNA SUDDIVISIONE"
        Me._rdbNessunaSuddivisione.UseVisualStyleBackColor = True
        '
        '_rbAliquoteIva
        '
        Me._rbAliquoteIva.AutoSize = True
        Me._rbAliquoteIva.ForeColor = System.Drawing.Color.White
        Me._rbAliquoteIva.Location = New System.Drawing.Point(461, 111)
        Me._rbAliquoteIva.Name = "_rbAliquoteIva"
        Me._rbAliquoteIva.Size = New System.Drawing.Size(99, 17)
        Me._rbAliquoteIva.TabIndex = 100
        Me._rbAliquoteIva.Text = "ALIQUOTE IVA"
        Me._rbAliquoteIva.UseVisualStyleBackColor = True
        '
        '_bnAliquoteIva
        '
        Me._bnAliquoteIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnAliquoteIva.ForeColor = System.Drawing.Color.White
        Me._bnAliquoteIva.Location = New System.Drawing.Point(791, 108)
        Me._bnAliquoteIva.Name = "_bnAliquoteIva"
        Me._bnAliquoteIva.Size = New System.Drawing.Size(43, 23)
        Me._bnAliquoteIva.TabIndex = 102
        Me._bnAliquoteIva.Text = "..."
        '
        '_txtAliquoteIva
        '
        Me._txtAliquoteIva.BackColor = System.Drawing.Color.White
        Me._txtAliquoteIva.Location = New System.Drawing.Point(565, 110)
        Me._txtAliquoteIva.Name = "_txtAliquoteIva"
        Me._txtAliquoteIva.ReadOnly = True
        Me._txtAliquoteIva.Size = New System.Drawing.Size(220, 20)
        Me._txtAliquoteIva.TabIndex = 101
        '
        '_rbReparti
        '
        Me._rbReparti.AutoSize = True
        Me._rbReparti.Enabled = False
        Me._rbReparti.ForeColor = System.Drawing.Color.White
        Me._rbReparti.Location = New System.Drawing.Point(461, 88)
        Me._rbReparti.Name = "_rbReparti"
        Me._rbReparti.Size = New System.Drawing.Size(72, 17)
        Me._rbReparti.TabIndex = 90
        Me._rbReparti.Text = "REPARTI"
        Me._rbReparti.UseVisualStyleBackColor = True
        '
        '_bnReparti
        '
        Me._bnReparti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnReparti.ForeColor = System.Drawing.Color.White
        Me._bnReparti.Location = New System.Drawing.Point(791, 85)
        Me._bnReparti.Name = "_bnReparti"
        Me._bnReparti.Size = New System.Drawing.Size(43, 23)
        Me._bnReparti.TabIndex = 92
        Me._bnReparti.Text = "..."
        '
        '_txtReparti
        '
        Me._txtReparti.BackColor = System.Drawing.Color.White
        Me._txtReparti.Location = New System.Drawing.Point(565, 87)
        Me._txtReparti.Name = "_txtReparti"
        Me._txtReparti.ReadOnly = True
        Me._txtReparti.Size = New System.Drawing.Size(220, 20)
        Me._txtReparti.TabIndex = 91
        '
        '_rbOperatore
        '
        Me._rbOperatore.AutoSize = True
        Me._rbOperatore.ForeColor = System.Drawing.Color.White
        Me._rbOperatore.Location = New System.Drawing.Point(461, 65)
        Me._rbOperatore.Name = "_rbOperatore"
        Me._rbOperatore.Size = New System.Drawing.Size(92, 17)
        Me._rbOperatore.TabIndex = 80
        Me._rbOperatore.Text = "OPERATORE"
        Me._rbOperatore.UseVisualStyleBackColor = True
        '
        '_bnOperatore
        '
        Me._bnOperatore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnOperatore.ForeColor = System.Drawing.Color.White
        Me._bnOperatore.Location = New System.Drawing.Point(703, 62)
        Me._bnOperatore.Name = "_bnOperatore"
        Me._bnOperatore.Size = New System.Drawing.Size(43, 23)
        Me._bnOperatore.TabIndex = 82
        Me._bnOperatore.Text = "..."
        '
        '_txtOperatore
        '
        Me._txtOperatore.BackColor = System.Drawing.Color.White
        Me._txtOperatore.Location = New System.Drawing.Point(565, 64)
        Me._txtOperatore.Name = "_txtOperatore"
        Me._txtOperatore.ReadOnly = True
        Me._txtOperatore.Size = New System.Drawing.Size(136, 20)
        Me._txtOperatore.TabIndex = 81
        '
        '_rbFornitore
        '
        Me._rbFornitore.AutoSize = True
        Me._rbFornitore.ForeColor = System.Drawing.Color.White
        Me._rbFornitore.Location = New System.Drawing.Point(461, 42)
        Me._rbFornitore.Name = "_rbFornitore"
        Me._rbFornitore.Size = New System.Drawing.Size(88, 17)
        Me._rbFornitore.TabIndex = 70
        Me._rbFornitore.Text = "FORNITORE"
        Me._rbFornitore.UseVisualStyleBackColor = True
        '
        '_bnFornitore
        '
        Me._bnFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnFornitore.ForeColor = System.Drawing.Color.White
        Me._bnFornitore.Location = New System.Drawing.Point(791, 39)
        Me._bnFornitore.Name = "_bnFornitore"
        Me._bnFornitore.Size = New System.Drawing.Size(43, 23)
        Me._bnFornitore.TabIndex = 72
        Me._bnFornitore.Text = "..."
        '
        '_txtFornitore
        '
        Me._txtFornitore.BackColor = System.Drawing.Color.White
        Me._txtFornitore.Location = New System.Drawing.Point(565, 41)
        Me._txtFornitore.Name = "_txtFornitore"
        Me._txtFornitore.ReadOnly = True
        Me._txtFornitore.Size = New System.Drawing.Size(220, 20)
        Me._txtFornitore.TabIndex = 71
        '
        '_rbCliente
        '
        Me._rbCliente.AutoSize = True
        Me._rbCliente.ForeColor = System.Drawing.Color.White
        Me._rbCliente.Location = New System.Drawing.Point(462, 156)
        Me._rbCliente.Name = "_rbCliente"
        Me._rbCliente.Size = New System.Drawing.Size(70, 17)
        Me._rbCliente.TabIndex = 120
        Me._rbCliente.Text = "CLIENTE"
        Me._rbCliente.UseVisualStyleBackColor = True
        '
        '_bnCliente
        '
        Me._bnCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnCliente.ForeColor = System.Drawing.Color.White
        Me._bnCliente.Location = New System.Drawing.Point(703, 155)
        Me._bnCliente.Name = "_bnCliente"
        Me._bnCliente.Size = New System.Drawing.Size(43, 24)
        Me._bnCliente.TabIndex = 122
        Me._bnCliente.Text = "..."
        '
        '_txtCliente
        '
        Me._txtCliente.BackColor = System.Drawing.Color.White
        Me._txtCliente.Location = New System.Drawing.Point(565, 157)
        Me._txtCliente.Name = "_txtCliente"
        Me._txtCliente.ReadOnly = True
        Me._txtCliente.Size = New System.Drawing.Size(136, 20)
        Me._txtCliente.TabIndex = 121
        '
        '_rbTurno
        '
        Me._rbTurno.AutoSize = True
        Me._rbTurno.ForeColor = System.Drawing.Color.White
        Me._rbTurno.Location = New System.Drawing.Point(462, 133)
        Me._rbTurno.Name = "_rbTurno"
        Me._rbTurno.Size = New System.Drawing.Size(64, 17)
        Me._rbTurno.TabIndex = 110
        Me._rbTurno.Text = "TURNO"
        Me._rbTurno.UseVisualStyleBackColor = True
        '
        '_bnTurno
        '
        Me._bnTurno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnTurno.ForeColor = System.Drawing.Color.White
        Me._bnTurno.Location = New System.Drawing.Point(791, 130)
        Me._bnTurno.Name = "_bnTurno"
        Me._bnTurno.Size = New System.Drawing.Size(43, 23)
        Me._bnTurno.TabIndex = 112
        Me._bnTurno.Text = "..."
        '
        '_txtTurno
        '
        Me._txtTurno.BackColor = System.Drawing.Color.White
        Me._txtTurno.Location = New System.Drawing.Point(565, 133)
        Me._txtTurno.Name = "_txtTurno"
        Me._txtTurno.ReadOnly = True
        Me._txtTurno.Size = New System.Drawing.Size(220, 20)
        Me._txtTurno.TabIndex = 111
        '
        '_rbPostazione
        '
        Me._rbPostazione.AutoSize = True
        Me._rbPostazione.ForeColor = System.Drawing.Color.White
        Me._rbPostazione.Location = New System.Drawing.Point(18, 183)
        Me._rbPostazione.Name = "_rbPostazione"
        Me._rbPostazione.Size = New System.Drawing.Size(94, 17)
        Me._rbPostazione.TabIndex = 60
        Me._rbPostazione.Text = "POSTAZIONE"
        Me._rbPostazione.UseVisualStyleBackColor = True
        '
        '_bnPostazione
        '
        Me._bnPostazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnPostazione.ForeColor = System.Drawing.Color.White
        Me._bnPostazione.Location = New System.Drawing.Point(347, 180)
        Me._bnPostazione.Name = "_bnPostazione"
        Me._bnPostazione.Size = New System.Drawing.Size(43, 23)
        Me._bnPostazione.TabIndex = 62
        Me._bnPostazione.Text = "..."
        '
        '_txtPostazione
        '
        Me._txtPostazione.BackColor = System.Drawing.Color.White
        Me._txtPostazione.Location = New System.Drawing.Point(121, 182)
        Me._txtPostazione.Name = "_txtPostazione"
        Me._txtPostazione.ReadOnly = True
        Me._txtPostazione.Size = New System.Drawing.Size(220, 20)
        Me._txtPostazione.TabIndex = 61
        '
        '_rbScontrini
        '
        Me._rbScontrini.AutoSize = True
        Me._rbScontrini.ForeColor = System.Drawing.Color.White
        Me._rbScontrini.Location = New System.Drawing.Point(18, 160)
        Me._rbScontrini.Name = "_rbScontrini"
        Me._rbScontrini.Size = New System.Drawing.Size(84, 17)
        Me._rbScontrini.TabIndex = 50
        Me._rbScontrini.Text = "SCONTRINI"
        Me._rbScontrini.UseVisualStyleBackColor = True
        '
        '_bnScontrini
        '
        Me._bnScontrini.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnScontrini.ForeColor = System.Drawing.Color.White
        Me._bnScontrini.Location = New System.Drawing.Point(219, 157)
        Me._bnScontrini.Name = "_bnScontrini"
        Me._bnScontrini.Size = New System.Drawing.Size(43, 23)
        Me._bnScontrini.TabIndex = 52
        Me._bnScontrini.Text = "..."
        '
        '_rbCategoria
        '
        Me._rbCategoria.AutoSize = True
        Me._rbCategoria.ForeColor = System.Drawing.Color.White
        Me._rbCategoria.Location = New System.Drawing.Point(18, 91)
        Me._rbCategoria.Name = "_rbCategoria"
        Me._rbCategoria.Size = New System.Drawing.Size(87, 17)
        Me._rbCategoria.TabIndex = 30
        Me._rbCategoria.Text = "CATEGORIA"
        Me._rbCategoria.UseVisualStyleBackColor = True
        '
        '_bnCategoria
        '
        Me._bnCategoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnCategoria.ForeColor = System.Drawing.Color.White
        Me._bnCategoria.Location = New System.Drawing.Point(347, 88)
        Me._bnCategoria.Name = "_bnCategoria"
        Me._bnCategoria.Size = New System.Drawing.Size(43, 23)
        Me._bnCategoria.TabIndex = 32
        Me._bnCategoria.Text = "..."
        '
        '_txtCategoria
        '
        Me._txtCategoria.BackColor = System.Drawing.Color.White
        Me._txtCategoria.Location = New System.Drawing.Point(121, 90)
        Me._txtCategoria.Name = "_txtCategoria"
        Me._txtCategoria.ReadOnly = True
        Me._txtCategoria.Size = New System.Drawing.Size(220, 20)
        Me._txtCategoria.TabIndex = 31
        '
        '_rbGruppo
        '
        Me._rbGruppo.AutoSize = True
        Me._rbGruppo.ForeColor = System.Drawing.Color.White
        Me._rbGruppo.Location = New System.Drawing.Point(18, 68)
        Me._rbGruppo.Name = "_rbGruppo"
        Me._rbGruppo.Size = New System.Drawing.Size(71, 17)
        Me._rbGruppo.TabIndex = 20
        Me._rbGruppo.Text = "GRUPPO"
        Me._rbGruppo.UseVisualStyleBackColor = True
        '
        '_bnGruppo
        '
        Me._bnGruppo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnGruppo.ForeColor = System.Drawing.Color.White
        Me._bnGruppo.Location = New System.Drawing.Point(347, 65)
        Me._bnGruppo.Name = "_bnGruppo"
        Me._bnGruppo.Size = New System.Drawing.Size(43, 23)
        Me._bnGruppo.TabIndex = 22
        Me._bnGruppo.Text = "..."
        '
        '_txtGruppo
        '
        Me._txtGruppo.BackColor = System.Drawing.Color.White
        Me._txtGruppo.Location = New System.Drawing.Point(121, 67)
        Me._txtGruppo.Name = "_txtGruppo"
        Me._txtGruppo.ReadOnly = True
        Me._txtGruppo.Size = New System.Drawing.Size(220, 20)
        Me._txtGruppo.TabIndex = 21
        '
        '_txtProdotti
        '
        Me._txtProdotti.BackColor = System.Drawing.Color.White
        Me._txtProdotti.Location = New System.Drawing.Point(121, 136)
        Me._txtProdotti.Name = "_txtProdotti"
        Me._txtProdotti.ReadOnly = True
        Me._txtProdotti.Size = New System.Drawing.Size(220, 20)
        Me._txtProdotti.TabIndex = 41
        '
        '_rbProdotti
        '
        Me._rbProdotti.AutoSize = True
        Me._rbProdotti.ForeColor = System.Drawing.Color.White
        Me._rbProdotti.Location = New System.Drawing.Point(18, 137)
        Me._rbProdotti.Name = "_rbProdotti"
        Me._rbProdotti.Size = New System.Drawing.Size(81, 17)
        Me._rbProdotti.TabIndex = 40
        Me._rbProdotti.Text = "PRODOTTI"
        Me._rbProdotti.UseVisualStyleBackColor = True
        '
        '_rbSettore
        '
        Me._rbSettore.AutoSize = True
        Me._rbSettore.ForeColor = System.Drawing.Color.White
        Me._rbSettore.Location = New System.Drawing.Point(18, 45)
        Me._rbSettore.Name = "_rbSettore"
        Me._rbSettore.Size = New System.Drawing.Size(76, 17)
        Me._rbSettore.TabIndex = 10
        Me._rbSettore.Text = "SETTORE"
        Me._rbSettore.UseVisualStyleBackColor = True
        '
        '_bnProdotti
        '
        Me._bnProdotti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnProdotti.ForeColor = System.Drawing.Color.White
        Me._bnProdotti.Location = New System.Drawing.Point(347, 134)
        Me._bnProdotti.Name = "_bnProdotti"
        Me._bnProdotti.Size = New System.Drawing.Size(43, 23)
        Me._bnProdotti.TabIndex = 42
        Me._bnProdotti.Text = "..."
        '
        '_bnSettore
        '
        Me._bnSettore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnSettore.ForeColor = System.Drawing.Color.White
        Me._bnSettore.Location = New System.Drawing.Point(347, 42)
        Me._bnSettore.Name = "_bnSettore"
        Me._bnSettore.Size = New System.Drawing.Size(43, 23)
        Me._bnSettore.TabIndex = 12
        Me._bnSettore.Text = "..."
        '
        '_txtSettore
        '
        Me._txtSettore.BackColor = System.Drawing.Color.White
        Me._txtSettore.Location = New System.Drawing.Point(121, 44)
        Me._txtSettore.Name = "_txtSettore"
        Me._txtSettore.ReadOnly = True
        Me._txtSettore.Size = New System.Drawing.Size(220, 20)
        Me._txtSettore.TabIndex = 11
        '
        '_gbPeriodo
        '
        Me._gbPeriodo.Controls.Add(Me._lblBoxMinFi)
        Me._gbPeriodo.Controls.Add(Me._lblBoxOraFi)
        Me._gbPeriodo.Controls.Add(Me._lblBoxMinIn)
        Me._gbPeriodo.Controls.Add(Me._lblBoxOraIn)
        Me._gbPeriodo.Controls.Add(Me._txtBoxMinFi)
        Me._gbPeriodo.Controls.Add(Me._txtBoxOraFi)
        Me._gbPeriodo.Controls.Add(Me._txtBoxMinIn)
        Me._gbPeriodo.Controls.Add(Me._txtBoxOraIn)
        Me._gbPeriodo.Controls.Add(Me._dtpAlladata)
        Me._gbPeriodo.Controls.Add(Me._dtpDalladata)
        Me._gbPeriodo.Controls.Add(Me._lblAlla)
        Me._gbPeriodo.Controls.Add(Me._lblAnalizzaDalla)
        Me._gbPeriodo.ForeColor = System.Drawing.Color.White
        Me._gbPeriodo.Location = New System.Drawing.Point(349, 299)
        Me._gbPeriodo.Name = "_gbPeriodo"
        Me._gbPeriodo.Size = New System.Drawing.Size(517, 80)
        Me._gbPeriodo.TabIndex = 23
        Me._gbPeriodo.TabStop = False
        Me._gbPeriodo.Text = "Periodo considerato :"
        '
        '_lblBoxMinFi
        '
        Me._lblBoxMinFi.AutoSize = True
        Me._lblBoxMinFi.Location = New System.Drawing.Point(423, 56)
        Me._lblBoxMinFi.Name = "_lblBoxMinFi"
        Me._lblBoxMinFi.Size = New System.Drawing.Size(23, 13)
        Me._lblBoxMinFi.TabIndex = 10
        Me._lblBoxMinFi.Text = "min"
        '
        '_lblBoxOraFi
        '
        Me._lblBoxOraFi.AutoSize = True
        Me._lblBoxOraFi.Location = New System.Drawing.Point(343, 56)
        Me._lblBoxOraFi.Name = "_lblBoxOraFi"
        Me._lblBoxOraFi.Size = New System.Drawing.Size(22, 13)
        Me._lblBoxOraFi.TabIndex = 8
        Me._lblBoxOraFi.Text = "ora"
        '
        '_lblBoxMinIn
        '
        Me._lblBoxMinIn.AutoSize = True
        Me._lblBoxMinIn.Location = New System.Drawing.Point(423, 25)
        Me._lblBoxMinIn.Name = "_lblBoxMinIn"
        Me._lblBoxMinIn.Size = New System.Drawing.Size(23, 13)
        Me._lblBoxMinIn.TabIndex = 4
        Me._lblBoxMinIn.Text = "min"
        '
        '_lblBoxOraIn
        '
        Me._lblBoxOraIn.AutoSize = True
        Me._lblBoxOraIn.Location = New System.Drawing.Point(343, 25)
        Me._lblBoxOraIn.Name = "_lblBoxOraIn"
        Me._lblBoxOraIn.Size = New System.Drawing.Size(22, 13)
        Me._lblBoxOraIn.TabIndex = 2
        Me._lblBoxOraIn.Text = "ora"
        '
        '_txtBoxMinFi
        '
        Me._txtBoxMinFi.Location = New System.Drawing.Point(452, 51)
        Me._txtBoxMinFi.Mask = "99"
        Me._txtBoxMinFi.Name = "_txtBoxMinFi"
        Me._txtBoxMinFi.Size = New System.Drawing.Size(46, 20)
        Me._txtBoxMinFi.TabIndex = 11
        Me._txtBoxMinFi.Text = "59"
        Me._txtBoxMinFi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtBoxOraFi
        '
        Me._txtBoxOraFi.Location = New System.Drawing.Point(371, 52)
        Me._txtBoxOraFi.Mask = "99"
        Me._txtBoxOraFi.Name = "_txtBoxOraFi"
        Me._txtBoxOraFi.Size = New System.Drawing.Size(46, 20)
        Me._txtBoxOraFi.TabIndex = 9
        Me._txtBoxOraFi.Text = "23"
        Me._txtBoxOraFi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtBoxMinIn
        '
        Me._txtBoxMinIn.Location = New System.Drawing.Point(452, 21)
        Me._txtBoxMinIn.Mask = "99"
        Me._txtBoxMinIn.Name = "_txtBoxMinIn"
        Me._txtBoxMinIn.Size = New System.Drawing.Size(46, 20)
        Me._txtBoxMinIn.TabIndex = 5
        Me._txtBoxMinIn.Text = "00"
        Me._txtBoxMinIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtBoxOraIn
        '
        Me._txtBoxOraIn.Location = New System.Drawing.Point(371, 21)
        Me._txtBoxOraIn.Mask = "99"
        Me._txtBoxOraIn.Name = "_txtBoxOraIn"
        Me._txtBoxOraIn.Size = New System.Drawing.Size(46, 20)
        Me._txtBoxOraIn.TabIndex = 3
        Me._txtBoxOraIn.Text = "00"
        Me._txtBoxOraIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_dtpAlladata
        '
        Me._dtpAlladata.Location = New System.Drawing.Point(137, 51)
        Me._dtpAlladata.Name = "_dtpAlladata"
        Me._dtpAlladata.Size = New System.Drawing.Size(200, 20)
        Me._dtpAlladata.TabIndex = 7
        '
        '_dtpDalladata
        '
        Me._dtpDalladata.Location = New System.Drawing.Point(137, 21)
        Me._dtpDalladata.Name = "_dtpDalladata"
        Me._dtpDalladata.Size = New System.Drawing.Size(200, 20)
        Me._dtpDalladata.TabIndex = 1
        '
        '_lblAlla
        '
        Me._lblAlla.AutoSize = True
        Me._lblAlla.Location = New System.Drawing.Point(13, 55)
        Me._lblAlla.Name = "_lblAlla"
        Me._lblAlla.Size = New System.Drawing.Size(54, 13)
        Me._lblAlla.TabIndex = 6
        Me._lblAlla.Text = "Alla data :"
        '
        '_lblAnalizzaDalla
        '
        Me._lblAnalizzaDalla.AutoSize = True
        Me._lblAnalizzaDalla.Location = New System.Drawing.Point(13, 25)
        Me._lblAnalizzaDalla.Name = "_lblAnalizzaDalla"
        Me._lblAnalizzaDalla.Size = New System.Drawing.Size(101, 13)
        Me._lblAnalizzaDalla.TabIndex = 0
        Me._lblAnalizzaDalla.Text = "Analizza dalla data :"
        '
        '_gbAziende
        '
        Me._gbAziende.Controls.Add(Me.Label1)
        Me._gbAziende.Controls.Add(Me._cmbTipoArchivio)
        Me._gbAziende.Controls.Add(Me._lblAzienda)
        Me._gbAziende.Controls.Add(Me._cmbAziende)
        Me._gbAziende.Controls.Add(Me._chkAllAziende)
        Me._gbAziende.ForeColor = System.Drawing.Color.White
        Me._gbAziende.Location = New System.Drawing.Point(12, 299)
        Me._gbAziende.Name = "_gbAziende"
        Me._gbAziende.Size = New System.Drawing.Size(326, 80)
        Me._gbAziende.TabIndex = 22
        Me._gbAziende.TabStop = False
        Me._gbAziende.Text = "Aziende interessate :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Archivio :"
        '
        '_cmbTipoArchivio
        '
        Me._cmbTipoArchivio.BackColor = System.Drawing.Color.White
        Me._cmbTipoArchivio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbTipoArchivio.FormattingEnabled = True
        Me._cmbTipoArchivio.Location = New System.Drawing.Point(72, 48)
        Me._cmbTipoArchivio.Name = "_cmbTipoArchivio"
        Me._cmbTipoArchivio.Size = New System.Drawing.Size(190, 21)
        Me._cmbTipoArchivio.TabIndex = 29
        '
        '_lblAzienda
        '
        Me._lblAzienda.AutoSize = True
        Me._lblAzienda.Location = New System.Drawing.Point(15, 22)
        Me._lblAzienda.Name = "_lblAzienda"
        Me._lblAzienda.Size = New System.Drawing.Size(51, 13)
        Me._lblAzienda.TabIndex = 28
        Me._lblAzienda.Text = "Azienda :"
        '
        '_cmbAziende
        '
        Me._cmbAziende.BackColor = System.Drawing.Color.White
        Me._cmbAziende.FormattingEnabled = True
        Me._cmbAziende.Location = New System.Drawing.Point(72, 19)
        Me._cmbAziende.Name = "_cmbAziende"
        Me._cmbAziende.Size = New System.Drawing.Size(190, 21)
        Me._cmbAziende.TabIndex = 4
        '
        '_chkAllAziende
        '
        Me._chkAllAziende.AutoSize = True
        Me._chkAllAziende.Location = New System.Drawing.Point(269, 23)
        Me._chkAllAziende.Name = "_chkAllAziende"
        Me._chkAllAziende.Size = New System.Drawing.Size(51, 17)
        Me._chkAllAziende.TabIndex = 5
        Me._chkAllAziende.Text = "Tutte"
        Me._chkAllAziende.UseVisualStyleBackColor = True
        '
        '_gbStatistiche
        '
        Me._gbStatistiche.Controls.Add(Me._chk_GiacenzeSoloPezzi)
        Me._gbStatistiche.Controls.Add(Me._rbCassetti)
        Me._gbStatistiche.Controls.Add(Me._rbSpostamentiMerce)
        Me._gbStatistiche.Controls.Add(Me._chkDividiGiacenze)
        Me._gbStatistiche.Controls.Add(Me._chkOrdiniEstSoloTotali)
        Me._gbStatistiche.Controls.Add(Me._chk_escludiGenerico)
        Me._gbStatistiche.Controls.Add(Me._rbVenditeWithAgio)
        Me._gbStatistiche.Controls.Add(Me._chk_scMagDettagliata)
        Me._gbStatistiche.Controls.Add(Me._gb_stat_rapide)
        Me._gbStatistiche.Controls.Add(Me._rbAccessi)
        Me._gbStatistiche.Controls.Add(Me._rbNonMovimentati)
        Me._gbStatistiche.Controls.Add(Me._rbOrdiniInterni)
        Me._gbStatistiche.Controls.Add(Me._rbScontiMAG)
        Me._gbStatistiche.Controls.Add(Me._rb_riepilogoCassa)
        Me._gbStatistiche.Controls.Add(Me._chk_MaxQtaVenduta)
        Me._gbStatistiche.Controls.Add(Me._chk_precisioneMov)
        Me._gbStatistiche.Controls.Add(Me._rbVenditeXfascia)
        Me._gbStatistiche.Controls.Add(Me._rb_BP)
        Me._gbStatistiche.Controls.Add(Me._chk_VenditeSoloPezzi)
        Me._gbStatistiche.Controls.Add(Me._rb_vendGiac)
        Me._gbStatistiche.Controls.Add(Me._chk_noResi)
        Me._gbStatistiche.Controls.Add(Me._chk_noVincite)
        Me._gbStatistiche.Controls.Add(Me._rb_quadraturaCassa)
        Me._gbStatistiche.Controls.Add(Me._rb_asporto)
        Me._gbStatistiche.Controls.Add(Me._rb_composti)
        Me._gbStatistiche.Controls.Add(Me._rb_docEmessi)
        Me._gbStatistiche.Controls.Add(Me._gb_tipo_visualizazione_giac)
        Me._gbStatistiche.Controls.Add(Me._gb_tipo_visualizazione)
        Me._gbStatistiche.Controls.Add(Me._rbResi)
        Me._gbStatistiche.Controls.Add(Me._rbFidelity)
        Me._gbStatistiche.Controls.Add(Me._rbMovimenti)
        Me._gbStatistiche.Controls.Add(Me._rbOperatoriLettBiometrico)
        Me._gbStatistiche.Controls.Add(Me._panTipoStatistica)
        Me._gbStatistiche.Controls.Add(Me._rbOrdiniEsterni)
        Me._gbStatistiche.Controls.Add(Me._rbGiacenze)
        Me._gbStatistiche.Controls.Add(Me._rbVendite)
        Me._gbStatistiche.Controls.Add(Me._rbFattureEmesse)
        Me._gbStatistiche.Controls.Add(Me._rb_margini)
        Me._gbStatistiche.ForeColor = System.Drawing.Color.White
        Me._gbStatistiche.Location = New System.Drawing.Point(12, 3)
        Me._gbStatistiche.Name = "_gbStatistiche"
        Me._gbStatistiche.Size = New System.Drawing.Size(854, 292)
        Me._gbStatistiche.TabIndex = 21
        Me._gbStatistiche.TabStop = False
        Me._gbStatistiche.Text = "Statistiche :"
        '
        '_chk_GiacenzeSoloPezzi
        '
        Me._chk_GiacenzeSoloPezzi.Enabled = False
        Me._chk_GiacenzeSoloPezzi.Location = New System.Drawing.Point(143, 255)
        Me._chk_GiacenzeSoloPezzi.Name = "_chk_GiacenzeSoloPezzi"
        Me._chk_GiacenzeSoloPezzi.Size = New System.Drawing.Size(105, 20)
        Me._chk_GiacenzeSoloPezzi.TabIndex = 139
        Me._chk_GiacenzeSoloPezzi.Text = "Giacenze in PZ"
        Me._chk_GiacenzeSoloPezzi.UseVisualStyleBackColor = True
        '
        '_rbCassetti
        '
        Me._rbCassetti.AutoSize = True
        Me._rbCassetti.Location = New System.Drawing.Point(322, 265)
        Me._rbCassetti.Name = "_rbCassetti"
        Me._rbCassetti.Size = New System.Drawing.Size(112, 17)
        Me._rbCassetti.TabIndex = 154
        Me._rbCassetti.TabStop = True
        Me._rbCassetti.Text = "Cassetti Operatore"
        Me._rbCassetti.UseVisualStyleBackColor = True
        '
        '_rbSpostamentiMerce
        '
        Me._rbSpostamentiMerce.AutoSize = True
        Me._rbSpostamentiMerce.Location = New System.Drawing.Point(18, 265)
        Me._rbSpostamentiMerce.Name = "_rbSpostamentiMerce"
        Me._rbSpostamentiMerce.Size = New System.Drawing.Size(116, 17)
        Me._rbSpostamentiMerce.TabIndex = 153
        Me._rbSpostamentiMerce.TabStop = True
        Me._rbSpostamentiMerce.Text = "Spostamenti Merce"
        Me._rbSpostamentiMerce.UseVisualStyleBackColor = True
        '
        '_chkDividiGiacenze
        '
        Me._chkDividiGiacenze.Location = New System.Drawing.Point(95, 62)
        Me._chkDividiGiacenze.Name = "_chkDividiGiacenze"
        Me._chkDividiGiacenze.Size = New System.Drawing.Size(121, 17)
        Me._chkDividiGiacenze.TabIndex = 152
        Me._chkDividiGiacenze.Text = "Dividi per sorgente"
        Me._chkDividiGiacenze.UseVisualStyleBackColor = True
        '
        '_chkOrdiniEstSoloTotali
        '
        Me._chkOrdiniEstSoloTotali.Location = New System.Drawing.Point(164, 81)
        Me._chkOrdiniEstSoloTotali.Name = "_chkOrdiniEstSoloTotali"
        Me._chkOrdiniEstSoloTotali.Size = New System.Drawing.Size(81, 17)
        Me._chkOrdiniEstSoloTotali.TabIndex = 151
        Me._chkOrdiniEstSoloTotali.Text = "Solo Totali"
        Me._chkOrdiniEstSoloTotali.UseVisualStyleBackColor = True
        '
        '_chk_escludiGenerico
        '
        Me._chk_escludiGenerico.Checked = True
        Me._chk_escludiGenerico.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chk_escludiGenerico.Location = New System.Drawing.Point(131, 40)
        Me._chk_escludiGenerico.Name = "_chk_escludiGenerico"
        Me._chk_escludiGenerico.Size = New System.Drawing.Size(110, 17)
        Me._chk_escludiGenerico.TabIndex = 150
        Me._chk_escludiGenerico.Text = "Escludi Generico"
        Me._chk_escludiGenerico.UseVisualStyleBackColor = True
        '
        '_rbVenditeWithAgio
        '
        Me._rbVenditeWithAgio.AutoSize = True
        Me._rbVenditeWithAgio.Location = New System.Drawing.Point(18, 40)
        Me._rbVenditeWithAgio.Name = "_rbVenditeWithAgio"
        Me._rbVenditeWithAgio.Size = New System.Drawing.Size(107, 17)
        Me._rbVenditeWithAgio.TabIndex = 149
        Me._rbVenditeWithAgio.TabStop = True
        Me._rbVenditeWithAgio.Text = "Vendite Con Agio"
        Me._rbVenditeWithAgio.UseVisualStyleBackColor = True
        '
        '_chk_scMagDettagliata
        '
        Me._chk_scMagDettagliata.Location = New System.Drawing.Point(155, 124)
        Me._chk_scMagDettagliata.Name = "_chk_scMagDettagliata"
        Me._chk_scMagDettagliata.Size = New System.Drawing.Size(81, 17)
        Me._chk_scMagDettagliata.TabIndex = 148
        Me._chk_scMagDettagliata.Text = "Dettagliata"
        Me._chk_scMagDettagliata.UseVisualStyleBackColor = True
        '
        '_gb_stat_rapide
        '
        Me._gb_stat_rapide.Controls.Add(Me._PBpLUS_VENDITE_CATEGORIE)
        Me._gb_stat_rapide.Controls.Add(Me._bn_stampaMaga)
        Me._gb_stat_rapide.Controls.Add(Me._bn_docemessi)
        Me._gb_stat_rapide.ForeColor = System.Drawing.Color.White
        Me._gb_stat_rapide.Location = New System.Drawing.Point(644, 186)
        Me._gb_stat_rapide.Name = "_gb_stat_rapide"
        Me._gb_stat_rapide.Size = New System.Drawing.Size(196, 96)
        Me._gb_stat_rapide.TabIndex = 27
        Me._gb_stat_rapide.TabStop = False
        Me._gb_stat_rapide.Text = "Statistiche Rapide"
        '
        '_PBpLUS_VENDITE_CATEGORIE
        '
        Me._PBpLUS_VENDITE_CATEGORIE.A0_BackImage = Nothing
        Me._PBpLUS_VENDITE_CATEGORIE.A1_BackImageCHECKED = Nothing
        Me._PBpLUS_VENDITE_CATEGORIE.A2_MouseHoverImage = Nothing
        Me._PBpLUS_VENDITE_CATEGORIE.A3_MouseHoverImageCHECKED = Nothing
        Me._PBpLUS_VENDITE_CATEGORIE.A4_MouseClickImage = Nothing
        Me._PBpLUS_VENDITE_CATEGORIE.A5_MouseClickImageCHECKED = Nothing
        Me._PBpLUS_VENDITE_CATEGORIE.A6_DisableImage = Nothing
        Me._PBpLUS_VENDITE_CATEGORIE.A7_DisableImageCHECKED = Nothing
        Me._PBpLUS_VENDITE_CATEGORIE.A8_TESTO = "VENDITE CATEGORIA"
        Me._PBpLUS_VENDITE_CATEGORIE.A9_TESTOCHECKED = "VENDITE CATEGORIA"
        Me._PBpLUS_VENDITE_CATEGORIE.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._PBpLUS_VENDITE_CATEGORIE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PBpLUS_VENDITE_CATEGORIE.Checked = False
        Me._PBpLUS_VENDITE_CATEGORIE.CODE = ""
        Me._PBpLUS_VENDITE_CATEGORIE.Location = New System.Drawing.Point(6, 16)
        Me._PBpLUS_VENDITE_CATEGORIE.LONGCLICK = CType(1000, Long)
        Me._PBpLUS_VENDITE_CATEGORIE.Name = "_PBpLUS_VENDITE_CATEGORIE"
        Me._PBpLUS_VENDITE_CATEGORIE.SHIFTMODE = 1
        Me._PBpLUS_VENDITE_CATEGORIE.Size = New System.Drawing.Size(87, 72)
        Me._PBpLUS_VENDITE_CATEGORIE.T1_FONT = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._PBpLUS_VENDITE_CATEGORIE.T2_FONTAUTOSIZE = True
        Me._PBpLUS_VENDITE_CATEGORIE.T3_FONTCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PBpLUS_VENDITE_CATEGORIE.T4_FONTCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._PBpLUS_VENDITE_CATEGORIE.T5_BORDOTESTO = False
        Me._PBpLUS_VENDITE_CATEGORIE.T6_BORDOCOLOR = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PBpLUS_VENDITE_CATEGORIE.T7_BORDOCOLORCHECKED = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._PBpLUS_VENDITE_CATEGORIE.T8_MARK_COLOR = System.Drawing.Color.Empty
        Me._PBpLUS_VENDITE_CATEGORIE.TabIndex = 30
        Me._PBpLUS_VENDITE_CATEGORIE.TabStop = False
        '
        '_bn_stampaMaga
        '
        Me._bn_stampaMaga.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._bn_stampaMaga.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._bn_stampaMaga.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_stampaMaga.ForeColor = System.Drawing.Color.White
        Me._bn_stampaMaga.Location = New System.Drawing.Point(99, 55)
        Me._bn_stampaMaga.Name = "_bn_stampaMaga"
        Me._bn_stampaMaga.Size = New System.Drawing.Size(88, 33)
        Me._bn_stampaMaga.TabIndex = 29
        Me._bn_stampaMaga.Text = "MAGAZZINO"
        Me._bn_stampaMaga.UseVisualStyleBackColor = False
        '
        '_bn_docemessi
        '
        Me._bn_docemessi.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._bn_docemessi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._bn_docemessi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_docemessi.ForeColor = System.Drawing.Color.White
        Me._bn_docemessi.Location = New System.Drawing.Point(99, 16)
        Me._bn_docemessi.Name = "_bn_docemessi"
        Me._bn_docemessi.Size = New System.Drawing.Size(88, 33)
        Me._bn_docemessi.TabIndex = 28
        Me._bn_docemessi.Text = "DOC. EMESSI CLIENTE"
        Me._bn_docemessi.UseVisualStyleBackColor = False
        '
        '_rbAccessi
        '
        Me._rbAccessi.AutoSize = True
        Me._rbAccessi.Location = New System.Drawing.Point(322, 242)
        Me._rbAccessi.Name = "_rbAccessi"
        Me._rbAccessi.Size = New System.Drawing.Size(62, 17)
        Me._rbAccessi.TabIndex = 147
        Me._rbAccessi.TabStop = True
        Me._rbAccessi.Text = "Accessi"
        Me._rbAccessi.UseVisualStyleBackColor = True
        '
        '_rbNonMovimentati
        '
        Me._rbNonMovimentati.AutoSize = True
        Me._rbNonMovimentati.Location = New System.Drawing.Point(322, 197)
        Me._rbNonMovimentati.Name = "_rbNonMovimentati"
        Me._rbNonMovimentati.Size = New System.Drawing.Size(148, 17)
        Me._rbNonMovimentati.TabIndex = 146
        Me._rbNonMovimentati.TabStop = True
        Me._rbNonMovimentati.Text = "Prodotti NON Movimentati"
        Me._rbNonMovimentati.UseVisualStyleBackColor = True
        '
        '_rbOrdiniInterni
        '
        Me._rbOrdiniInterni.AutoSize = True
        Me._rbOrdiniInterni.Location = New System.Drawing.Point(18, 102)
        Me._rbOrdiniInterni.Name = "_rbOrdiniInterni"
        Me._rbOrdiniInterni.Size = New System.Drawing.Size(141, 17)
        Me._rbOrdiniInterni.TabIndex = 3
        Me._rbOrdiniInterni.TabStop = True
        Me._rbOrdiniInterni.Text = "Ordini nel circuito interno"
        Me._rbOrdiniInterni.UseVisualStyleBackColor = True
        '
        '_rbScontiMAG
        '
        Me._rbScontiMAG.AutoSize = True
        Me._rbScontiMAG.Location = New System.Drawing.Point(18, 123)
        Me._rbScontiMAG.Name = "_rbScontiMAG"
        Me._rbScontiMAG.Size = New System.Drawing.Size(131, 17)
        Me._rbScontiMAG.TabIndex = 145
        Me._rbScontiMAG.TabStop = True
        Me._rbScontiMAG.Text = "Sconti / Maggiorazioni"
        Me._rbScontiMAG.UseVisualStyleBackColor = True
        '
        '_rb_riepilogoCassa
        '
        Me._rb_riepilogoCassa.AutoSize = True
        Me._rb_riepilogoCassa.Location = New System.Drawing.Point(322, 131)
        Me._rb_riepilogoCassa.Name = "_rb_riepilogoCassa"
        Me._rb_riepilogoCassa.Size = New System.Drawing.Size(101, 17)
        Me._rb_riepilogoCassa.TabIndex = 144
        Me._rb_riepilogoCassa.TabStop = True
        Me._rb_riepilogoCassa.Text = "Riepilogo Cassa"
        Me._rb_riepilogoCassa.UseVisualStyleBackColor = True
        '
        '_chk_MaxQtaVenduta
        '
        Me._chk_MaxQtaVenduta.Location = New System.Drawing.Point(88, 20)
        Me._chk_MaxQtaVenduta.Name = "_chk_MaxQtaVenduta"
        Me._chk_MaxQtaVenduta.Size = New System.Drawing.Size(148, 17)
        Me._chk_MaxQtaVenduta.TabIndex = 143
        Me._chk_MaxQtaVenduta.Text = "Ordina per Qta Venduta"
        Me._chk_MaxQtaVenduta.UseVisualStyleBackColor = True
        '
        '_chk_precisioneMov
        '
        Me._chk_precisioneMov.Enabled = False
        Me._chk_precisioneMov.Location = New System.Drawing.Point(97, 196)
        Me._chk_precisioneMov.Name = "_chk_precisioneMov"
        Me._chk_precisioneMov.Size = New System.Drawing.Size(125, 20)
        Me._chk_precisioneMov.TabIndex = 142
        Me._chk_precisioneMov.Text = "Precisione a 4 dec."
        Me._chk_precisioneMov.UseVisualStyleBackColor = True
        '
        '_rbVenditeXfascia
        '
        Me._rbVenditeXfascia.AutoSize = True
        Me._rbVenditeXfascia.Location = New System.Drawing.Point(322, 220)
        Me._rbVenditeXfascia.Name = "_rbVenditeXfascia"
        Me._rbVenditeXfascia.Size = New System.Drawing.Size(131, 17)
        Me._rbVenditeXfascia.TabIndex = 141
        Me._rbVenditeXfascia.TabStop = True
        Me._rbVenditeXfascia.Text = "Vendite x fascia Oraria"
        Me._rbVenditeXfascia.UseVisualStyleBackColor = True
        '
        '_rb_BP
        '
        Me._rb_BP.AutoSize = True
        Me._rb_BP.Location = New System.Drawing.Point(18, 174)
        Me._rb_BP.Name = "_rb_BP"
        Me._rb_BP.Size = New System.Drawing.Size(82, 17)
        Me._rb_BP.TabIndex = 140
        Me._rb_BP.TabStop = True
        Me._rb_BP.Text = "Buoni Pasto"
        Me._rb_BP.UseVisualStyleBackColor = True
        '
        '_chk_VenditeSoloPezzi
        '
        Me._chk_VenditeSoloPezzi.Enabled = False
        Me._chk_VenditeSoloPezzi.Location = New System.Drawing.Point(143, 234)
        Me._chk_VenditeSoloPezzi.Name = "_chk_VenditeSoloPezzi"
        Me._chk_VenditeSoloPezzi.Size = New System.Drawing.Size(94, 23)
        Me._chk_VenditeSoloPezzi.TabIndex = 138
        Me._chk_VenditeSoloPezzi.Text = "Vendite In PZ"
        Me._chk_VenditeSoloPezzi.UseVisualStyleBackColor = True
        '
        '_rb_vendGiac
        '
        Me._rb_vendGiac.AutoSize = True
        Me._rb_vendGiac.Location = New System.Drawing.Point(18, 243)
        Me._rb_vendGiac.Name = "_rb_vendGiac"
        Me._rb_vendGiac.Size = New System.Drawing.Size(118, 17)
        Me._rb_vendGiac.TabIndex = 137
        Me._rb_vendGiac.TabStop = True
        Me._rb_vendGiac.Text = "Vendite + Giacenze"
        Me._rb_vendGiac.UseVisualStyleBackColor = True
        '
        '_chk_noResi
        '
        Me._chk_noResi.Enabled = False
        Me._chk_noResi.Location = New System.Drawing.Point(123, 141)
        Me._chk_noResi.Name = "_chk_noResi"
        Me._chk_noResi.Size = New System.Drawing.Size(94, 23)
        Me._chk_noResi.TabIndex = 136
        Me._chk_noResi.Text = "Escludi Resi"
        Me._chk_noResi.UseVisualStyleBackColor = True
        '
        '_chk_noVincite
        '
        Me._chk_noVincite.Enabled = False
        Me._chk_noVincite.Location = New System.Drawing.Point(123, 162)
        Me._chk_noVincite.Name = "_chk_noVincite"
        Me._chk_noVincite.Size = New System.Drawing.Size(131, 20)
        Me._chk_noVincite.TabIndex = 135
        Me._chk_noVincite.Text = "Escludi Importi Neg."
        Me._chk_noVincite.UseVisualStyleBackColor = True
        '
        '_rb_quadraturaCassa
        '
        Me._rb_quadraturaCassa.AutoSize = True
        Me._rb_quadraturaCassa.Location = New System.Drawing.Point(322, 153)
        Me._rb_quadraturaCassa.Name = "_rb_quadraturaCassa"
        Me._rb_quadraturaCassa.Size = New System.Drawing.Size(110, 17)
        Me._rb_quadraturaCassa.TabIndex = 32
        Me._rb_quadraturaCassa.TabStop = True
        Me._rb_quadraturaCassa.Text = "Quadratura Cassa"
        Me._rb_quadraturaCassa.UseVisualStyleBackColor = True
        '
        '_rb_asporto
        '
        Me._rb_asporto.AutoSize = True
        Me._rb_asporto.Location = New System.Drawing.Point(322, 107)
        Me._rb_asporto.Name = "_rb_asporto"
        Me._rb_asporto.Size = New System.Drawing.Size(61, 17)
        Me._rb_asporto.TabIndex = 30
        Me._rb_asporto.TabStop = True
        Me._rb_asporto.Text = "Asporto"
        Me._rb_asporto.UseVisualStyleBackColor = True
        '
        '_rb_composti
        '
        Me._rb_composti.AutoSize = True
        Me._rb_composti.Location = New System.Drawing.Point(322, 83)
        Me._rb_composti.Name = "_rb_composti"
        Me._rb_composti.Size = New System.Drawing.Size(115, 17)
        Me._rb_composti.TabIndex = 28
        Me._rb_composti.TabStop = True
        Me._rb_composti.Text = "Consumo Composti"
        Me._rb_composti.UseVisualStyleBackColor = True
        '
        '_rb_docEmessi
        '
        Me._rb_docEmessi.AutoSize = True
        Me._rb_docEmessi.Location = New System.Drawing.Point(322, 60)
        Me._rb_docEmessi.Name = "_rb_docEmessi"
        Me._rb_docEmessi.Size = New System.Drawing.Size(84, 17)
        Me._rb_docEmessi.TabIndex = 26
        Me._rb_docEmessi.TabStop = True
        Me._rb_docEmessi.Text = "Doc. Emessi"
        Me._rb_docEmessi.UseVisualStyleBackColor = True
        '
        '_gb_tipo_visualizazione_giac
        '
        Me._gb_tipo_visualizazione_giac.Controls.Add(Me._rb_mag_neg)
        Me._gb_tipo_visualizazione_giac.Controls.Add(Me._rb_mag_PosNeg)
        Me._gb_tipo_visualizazione_giac.Controls.Add(Me._rb_mag_nulle)
        Me._gb_tipo_visualizazione_giac.Controls.Add(Me._rb_mag_tutte)
        Me._gb_tipo_visualizazione_giac.Controls.Add(Me._rb_mag_NegNulle)
        Me._gb_tipo_visualizazione_giac.Controls.Add(Me._rb_mag_pos)
        Me._gb_tipo_visualizazione_giac.ForeColor = System.Drawing.Color.White
        Me._gb_tipo_visualizazione_giac.Location = New System.Drawing.Point(644, 95)
        Me._gb_tipo_visualizazione_giac.Name = "_gb_tipo_visualizazione_giac"
        Me._gb_tipo_visualizazione_giac.Size = New System.Drawing.Size(196, 91)
        Me._gb_tipo_visualizazione_giac.TabIndex = 24
        Me._gb_tipo_visualizazione_giac.TabStop = False
        Me._gb_tipo_visualizazione_giac.Text = "Tipo Visualizzazione Giacenze"
        '
        '_rb_mag_neg
        '
        Me._rb_mag_neg.AutoSize = True
        Me._rb_mag_neg.Location = New System.Drawing.Point(6, 62)
        Me._rb_mag_neg.Name = "_rb_mag_neg"
        Me._rb_mag_neg.Size = New System.Drawing.Size(68, 17)
        Me._rb_mag_neg.TabIndex = 5
        Me._rb_mag_neg.TabStop = True
        Me._rb_mag_neg.Text = "Negative"
        Me._rb_mag_neg.UseVisualStyleBackColor = True
        '
        '_rb_mag_PosNeg
        '
        Me._rb_mag_PosNeg.AutoSize = True
        Me._rb_mag_PosNeg.Location = New System.Drawing.Point(78, 21)
        Me._rb_mag_PosNeg.Name = "_rb_mag_PosNeg"
        Me._rb_mag_PosNeg.Size = New System.Drawing.Size(110, 17)
        Me._rb_mag_PosNeg.TabIndex = 4
        Me._rb_mag_PosNeg.TabStop = True
        Me._rb_mag_PosNeg.Text = "Positive/Negative"
        Me._rb_mag_PosNeg.UseVisualStyleBackColor = True
        '
        '_rb_mag_nulle
        '
        Me._rb_mag_nulle.AutoSize = True
        Me._rb_mag_nulle.Location = New System.Drawing.Point(78, 44)
        Me._rb_mag_nulle.Name = "_rb_mag_nulle"
        Me._rb_mag_nulle.Size = New System.Drawing.Size(49, 17)
        Me._rb_mag_nulle.TabIndex = 3
        Me._rb_mag_nulle.TabStop = True
        Me._rb_mag_nulle.Text = "Nulle"
        Me._rb_mag_nulle.UseVisualStyleBackColor = True
        '
        '_rb_mag_tutte
        '
        Me._rb_mag_tutte.AutoSize = True
        Me._rb_mag_tutte.Checked = True
        Me._rb_mag_tutte.Location = New System.Drawing.Point(6, 21)
        Me._rb_mag_tutte.Name = "_rb_mag_tutte"
        Me._rb_mag_tutte.Size = New System.Drawing.Size(50, 17)
        Me._rb_mag_tutte.TabIndex = 2
        Me._rb_mag_tutte.TabStop = True
        Me._rb_mag_tutte.Text = "Tutte"
        Me._rb_mag_tutte.UseVisualStyleBackColor = True
        '
        '_rb_mag_NegNulle
        '
        Me._rb_mag_NegNulle.AutoSize = True
        Me._rb_mag_NegNulle.Location = New System.Drawing.Point(78, 64)
        Me._rb_mag_NegNulle.Name = "_rb_mag_NegNulle"
        Me._rb_mag_NegNulle.Size = New System.Drawing.Size(92, 17)
        Me._rb_mag_NegNulle.TabIndex = 1
        Me._rb_mag_NegNulle.TabStop = True
        Me._rb_mag_NegNulle.Text = "NegativeNulle"
        Me._rb_mag_NegNulle.UseVisualStyleBackColor = True
        '
        '_rb_mag_pos
        '
        Me._rb_mag_pos.AutoSize = True
        Me._rb_mag_pos.Location = New System.Drawing.Point(6, 41)
        Me._rb_mag_pos.Name = "_rb_mag_pos"
        Me._rb_mag_pos.Size = New System.Drawing.Size(62, 17)
        Me._rb_mag_pos.TabIndex = 0
        Me._rb_mag_pos.TabStop = True
        Me._rb_mag_pos.Text = "Positive"
        Me._rb_mag_pos.UseVisualStyleBackColor = True
        '
        '_gb_tipo_visualizazione
        '
        Me._gb_tipo_visualizazione.Controls.Add(Me._rb_periodico)
        Me._gb_tipo_visualizazione.Controls.Add(Me._rb_giornaliero)
        Me._gb_tipo_visualizazione.ForeColor = System.Drawing.Color.White
        Me._gb_tipo_visualizazione.Location = New System.Drawing.Point(644, 13)
        Me._gb_tipo_visualizazione.Name = "_gb_tipo_visualizazione"
        Me._gb_tipo_visualizazione.Size = New System.Drawing.Size(196, 76)
        Me._gb_tipo_visualizazione.TabIndex = 23
        Me._gb_tipo_visualizazione.TabStop = False
        Me._gb_tipo_visualizazione.Text = "Tipo Visualizzazione Vendite"
        '
        '_rb_periodico
        '
        Me._rb_periodico.AutoSize = True
        Me._rb_periodico.Location = New System.Drawing.Point(6, 43)
        Me._rb_periodico.Name = "_rb_periodico"
        Me._rb_periodico.Size = New System.Drawing.Size(97, 17)
        Me._rb_periodico.TabIndex = 1
        Me._rb_periodico.TabStop = True
        Me._rb_periodico.Text = "Diviso per totali"
        Me._rb_periodico.UseVisualStyleBackColor = True
        '
        '_rb_giornaliero
        '
        Me._rb_giornaliero.AutoSize = True
        Me._rb_giornaliero.Checked = True
        Me._rb_giornaliero.Location = New System.Drawing.Point(6, 20)
        Me._rb_giornaliero.Name = "_rb_giornaliero"
        Me._rb_giornaliero.Size = New System.Drawing.Size(100, 17)
        Me._rb_giornaliero.TabIndex = 0
        Me._rb_giornaliero.TabStop = True
        Me._rb_giornaliero.Text = "Diviso per giorni"
        Me._rb_giornaliero.UseVisualStyleBackColor = True
        '
        '_rbResi
        '
        Me._rbResi.AutoSize = True
        Me._rbResi.Location = New System.Drawing.Point(322, 18)
        Me._rbResi.Name = "_rbResi"
        Me._rbResi.Size = New System.Drawing.Size(46, 17)
        Me._rbResi.TabIndex = 21
        Me._rbResi.TabStop = True
        Me._rbResi.Text = "Resi"
        Me._rbResi.UseVisualStyleBackColor = True
        '
        '_rbFidelity
        '
        Me._rbFidelity.AutoSize = True
        Me._rbFidelity.Location = New System.Drawing.Point(322, 176)
        Me._rbFidelity.Name = "_rbFidelity"
        Me._rbFidelity.Size = New System.Drawing.Size(86, 17)
        Me._rbFidelity.TabIndex = 6
        Me._rbFidelity.TabStop = True
        Me._rbFidelity.Text = "Fidelity cards"
        Me._rbFidelity.UseVisualStyleBackColor = True
        '
        '_rbMovimenti
        '
        Me._rbMovimenti.AutoSize = True
        Me._rbMovimenti.Location = New System.Drawing.Point(18, 197)
        Me._rbMovimenti.Name = "_rbMovimenti"
        Me._rbMovimenti.Size = New System.Drawing.Size(73, 17)
        Me._rbMovimenti.TabIndex = 5
        Me._rbMovimenti.TabStop = True
        Me._rbMovimenti.Text = "Movimenti"
        Me._rbMovimenti.UseVisualStyleBackColor = True
        '
        '_rbOperatoriLettBiometrico
        '
        Me._rbOperatoriLettBiometrico.AutoSize = True
        Me._rbOperatoriLettBiometrico.Location = New System.Drawing.Point(18, 218)
        Me._rbOperatoriLettBiometrico.Name = "_rbOperatoriLettBiometrico"
        Me._rbOperatoriLettBiometrico.Size = New System.Drawing.Size(151, 17)
        Me._rbOperatoriLettBiometrico.TabIndex = 4
        Me._rbOperatoriLettBiometrico.TabStop = True
        Me._rbOperatoriLettBiometrico.Text = "Operatori lettore biometrico"
        Me._rbOperatoriLettBiometrico.UseVisualStyleBackColor = True
        '
        '_panTipoStatistica
        '
        Me._panTipoStatistica.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._panTipoStatistica.Controls.Add(Me._rbOpzione07)
        Me._panTipoStatistica.Controls.Add(Me._rbOpzione06)
        Me._panTipoStatistica.Controls.Add(Me._rbOpzione05)
        Me._panTipoStatistica.Controls.Add(Me._rbOpzione04)
        Me._panTipoStatistica.Controls.Add(Me._rbOpzione03)
        Me._panTipoStatistica.Controls.Add(Me._rbOpzione02)
        Me._panTipoStatistica.Controls.Add(Me._rbOpzione01)
        Me._panTipoStatistica.Location = New System.Drawing.Point(500, 18)
        Me._panTipoStatistica.Name = "_panTipoStatistica"
        Me._panTipoStatistica.Size = New System.Drawing.Size(138, 167)
        Me._panTipoStatistica.TabIndex = 20
        Me._panTipoStatistica.Visible = False
        '
        '_rbOpzione07
        '
        Me._rbOpzione07.AutoSize = True
        Me._rbOpzione07.Location = New System.Drawing.Point(10, 143)
        Me._rbOpzione07.Name = "_rbOpzione07"
        Me._rbOpzione07.Size = New System.Drawing.Size(14, 13)
        Me._rbOpzione07.TabIndex = 6
        Me._rbOpzione07.TabStop = True
        Me._rbOpzione07.UseVisualStyleBackColor = True
        '
        '_rbOpzione06
        '
        Me._rbOpzione06.AutoSize = True
        Me._rbOpzione06.Location = New System.Drawing.Point(10, 121)
        Me._rbOpzione06.Name = "_rbOpzione06"
        Me._rbOpzione06.Size = New System.Drawing.Size(14, 13)
        Me._rbOpzione06.TabIndex = 5
        Me._rbOpzione06.TabStop = True
        Me._rbOpzione06.UseVisualStyleBackColor = True
        '
        '_rbOpzione05
        '
        Me._rbOpzione05.AutoSize = True
        Me._rbOpzione05.Location = New System.Drawing.Point(10, 97)
        Me._rbOpzione05.Name = "_rbOpzione05"
        Me._rbOpzione05.Size = New System.Drawing.Size(14, 13)
        Me._rbOpzione05.TabIndex = 4
        Me._rbOpzione05.TabStop = True
        Me._rbOpzione05.UseVisualStyleBackColor = True
        '
        '_rbOpzione04
        '
        Me._rbOpzione04.AutoSize = True
        Me._rbOpzione04.Location = New System.Drawing.Point(10, 74)
        Me._rbOpzione04.Name = "_rbOpzione04"
        Me._rbOpzione04.Size = New System.Drawing.Size(14, 13)
        Me._rbOpzione04.TabIndex = 3
        Me._rbOpzione04.TabStop = True
        Me._rbOpzione04.UseVisualStyleBackColor = True
        '
        '_rbOpzione03
        '
        Me._rbOpzione03.AutoSize = True
        Me._rbOpzione03.Location = New System.Drawing.Point(10, 51)
        Me._rbOpzione03.Name = "_rbOpzione03"
        Me._rbOpzione03.Size = New System.Drawing.Size(14, 13)
        Me._rbOpzione03.TabIndex = 2
        Me._rbOpzione03.TabStop = True
        Me._rbOpzione03.UseVisualStyleBackColor = True
        '
        '_rbOpzione02
        '
        Me._rbOpzione02.AutoSize = True
        Me._rbOpzione02.Location = New System.Drawing.Point(10, 28)
        Me._rbOpzione02.Name = "_rbOpzione02"
        Me._rbOpzione02.Size = New System.Drawing.Size(14, 13)
        Me._rbOpzione02.TabIndex = 1
        Me._rbOpzione02.TabStop = True
        Me._rbOpzione02.UseVisualStyleBackColor = True
        '
        '_rbOpzione01
        '
        Me._rbOpzione01.AutoSize = True
        Me._rbOpzione01.Location = New System.Drawing.Point(10, 5)
        Me._rbOpzione01.Name = "_rbOpzione01"
        Me._rbOpzione01.Size = New System.Drawing.Size(14, 13)
        Me._rbOpzione01.TabIndex = 0
        Me._rbOpzione01.TabStop = True
        Me._rbOpzione01.UseVisualStyleBackColor = True
        '
        '_rbOrdiniEsterni
        '
        Me._rbOrdiniEsterni.AutoSize = True
        Me._rbOrdiniEsterni.Location = New System.Drawing.Point(18, 81)
        Me._rbOrdiniEsterni.Name = "_rbOrdiniEsterni"
        Me._rbOrdiniEsterni.Size = New System.Drawing.Size(140, 17)
        Me._rbOrdiniEsterni.TabIndex = 2
        Me._rbOrdiniEsterni.TabStop = True
        Me._rbOrdiniEsterni.Text = "Ordini a fornitore esterno"
        Me._rbOrdiniEsterni.UseVisualStyleBackColor = True
        '
        '_rbGiacenze
        '
        Me._rbGiacenze.AutoSize = True
        Me._rbGiacenze.Location = New System.Drawing.Point(18, 63)
        Me._rbGiacenze.Name = "_rbGiacenze"
        Me._rbGiacenze.Size = New System.Drawing.Size(70, 17)
        Me._rbGiacenze.TabIndex = 1
        Me._rbGiacenze.TabStop = True
        Me._rbGiacenze.Text = "Giacenze"
        Me._rbGiacenze.UseVisualStyleBackColor = True
        '
        '_rbVendite
        '
        Me._rbVendite.AutoSize = True
        Me._rbVendite.Location = New System.Drawing.Point(18, 18)
        Me._rbVendite.Name = "_rbVendite"
        Me._rbVendite.Size = New System.Drawing.Size(61, 17)
        Me._rbVendite.TabIndex = 0
        Me._rbVendite.TabStop = True
        Me._rbVendite.Text = "Vendite"
        Me._rbVendite.UseVisualStyleBackColor = True
        '
        '_rbFattureEmesse
        '
        Me._rbFattureEmesse.AutoSize = True
        Me._rbFattureEmesse.Location = New System.Drawing.Point(322, 39)
        Me._rbFattureEmesse.Name = "_rbFattureEmesse"
        Me._rbFattureEmesse.Size = New System.Drawing.Size(164, 17)
        Me._rbFattureEmesse.TabIndex = 22
        Me._rbFattureEmesse.TabStop = True
        Me._rbFattureEmesse.Text = "Fatture Emesse e Corrispettivi"
        Me._rbFattureEmesse.UseVisualStyleBackColor = True
        '
        '_rb_margini
        '
        Me._rb_margini.AutoSize = True
        Me._rb_margini.Location = New System.Drawing.Point(18, 151)
        Me._rb_margini.Name = "_rb_margini"
        Me._rb_margini.Size = New System.Drawing.Size(98, 17)
        Me._rb_margini.TabIndex = 25
        Me._rb_margini.TabStop = True
        Me._rb_margini.Text = "Margini Vendite"
        Me._rb_margini.UseVisualStyleBackColor = True
        '
        'A091_StampeStatistiche
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(879, 629)
        Me.Controls.Add(Me._lblOutOperazione)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnEsegui)
        Me.Controls.Add(Me._gbFiltri)
        Me.Controls.Add(Me._gbPeriodo)
        Me.Controls.Add(Me._gbAziende)
        Me.Controls.Add(Me._gbStatistiche)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._gbFiltri.ResumeLayout(False)
        Me._gbFiltri.PerformLayout()
        Me._gbPeriodo.ResumeLayout(False)
        Me._gbPeriodo.PerformLayout()
        Me._gbAziende.ResumeLayout(False)
        Me._gbAziende.PerformLayout()
        Me._gbStatistiche.ResumeLayout(False)
        Me._gbStatistiche.PerformLayout()
        Me._gb_stat_rapide.ResumeLayout(False)
        CType(Me._PBpLUS_VENDITE_CATEGORIE, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gb_tipo_visualizazione_giac.ResumeLayout(False)
        Me._gb_tipo_visualizazione_giac.PerformLayout()
        Me._gb_tipo_visualizazione.ResumeLayout(False)
        Me._gb_tipo_visualizazione.PerformLayout()
        Me._panTipoStatistica.ResumeLayout(False)
        Me._panTipoStatistica.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
