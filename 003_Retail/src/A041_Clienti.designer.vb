Partial Class A041_Clienti
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim dataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._tabClienti = New System.Windows.Forms.TabControl()
        Me._tbpAnagrafica = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me._txtCellulare = New System.Windows.Forms.TextBox()
        Me._txtFax = New System.Windows.Forms.TextBox()
        Me._txtTelefono = New System.Windows.Forms.TextBox()
        Me._lblTelefono = New System.Windows.Forms.Label()
        Me._lblFax = New System.Windows.Forms.Label()
        Me._lblCellulare = New System.Windows.Forms.Label()
        Me._txtMail = New System.Windows.Forms.TextBox()
        Me._lblMail = New System.Windows.Forms.Label()
        Me._gbGeneral = New System.Windows.Forms.GroupBox()
        Me._chkAssociazione = New System.Windows.Forms.CheckBox()
        Me._dgv_ListaComuni = New System.Windows.Forms.DataGridView()
        Me._STAORG_dgv_ListaComuni = New System.Windows.Forms.DataGridView()
        Me._RAPFIS_txtCognome = New System.Windows.Forms.TextBox()
        Me._RAPFIS_txtNome = New System.Windows.Forms.TextBox()
        Me._STAORG_txtN = New System.Windows.Forms.TextBox()
        Me._STAORG_txt_prov = New System.Windows.Forms.TextBox()
        Me._STAORG_txt_cap = New System.Windows.Forms.TextBox()
        Me._STAORG_txtVia = New System.Windows.Forms.TextBox()
        Me._NEWADD_cbePaeseAssegnante = New Retail.V040_CTRL_ComboBoxErs()
        Me._chkRAPFIS = New System.Windows.Forms.CheckBox()
        Me._chkSTAORG = New System.Windows.Forms.CheckBox()
        Me._RAPFIS_lblCognome = New System.Windows.Forms.Label()
        Me._RAPFIS_lblNome = New System.Windows.Forms.Label()
        Me._chkSoggettoNonObbligato = New System.Windows.Forms.CheckBox()
        Me._NEWADD_lblPaeseAssegnante = New System.Windows.Forms.Label()
        Me._STAORG_lblN = New System.Windows.Forms.Label()
        Me._STAORG_lbl_prov = New System.Windows.Forms.Label()
        Me._STAORG_lbl_cap = New System.Windows.Forms.Label()
        Me._STAORG_lblVia = New System.Windows.Forms.Label()
        Me._NEWADD_cbeNazione = New Retail.V040_CTRL_ComboBoxErs()
        Me._txtCodFiscale = New System.Windows.Forms.TextBox()
        Me._lblCodFiscale = New System.Windows.Forms.Label()
        Me._NEWADD_lblNazione = New System.Windows.Forms.Label()
        Me._txtIva = New System.Windows.Forms.TextBox()
        Me._NEWADD_txtN = New System.Windows.Forms.TextBox()
        Me._lblIva = New System.Windows.Forms.Label()
        Me._NEWADD_lblN = New System.Windows.Forms.Label()
        Me._txt_prov = New System.Windows.Forms.TextBox()
        Me._lbl_prov = New System.Windows.Forms.Label()
        Me._txt_comune = New System.Windows.Forms.TextBox()
        Me._txt_cap = New System.Windows.Forms.TextBox()
        Me._lbl_cap = New System.Windows.Forms.Label()
        Me._txtVia = New System.Windows.Forms.TextBox()
        Me._lblVia = New System.Windows.Forms.Label()
        Me._lbl_comune = New System.Windows.Forms.Label()
        Me._NEWADD_txtCodDestinatario = New System.Windows.Forms.TextBox()
        Me._txtCognome = New System.Windows.Forms.TextBox()
        Me._NEWADD_lblCodDestinatario = New System.Windows.Forms.Label()
        Me._txtCodCliente = New System.Windows.Forms.TextBox()
        Me._txtNome = New System.Windows.Forms.TextBox()
        Me._cmbTipologiaCliente = New System.Windows.Forms.ComboBox()
        Me._lblTipologiaCliente = New System.Windows.Forms.Label()
        Me._txtDenominazione = New System.Windows.Forms.TextBox()
        Me._lblDenominazione = New System.Windows.Forms.Label()
        Me._lblCognome = New System.Windows.Forms.Label()
        Me._lblNome = New System.Windows.Forms.Label()
        Me._STAORG_txt_comune = New System.Windows.Forms.TextBox()
        Me._RAPFIS_txtDenominazione = New System.Windows.Forms.TextBox()
        Me._RAPFIS_txtIdCodice = New System.Windows.Forms.TextBox()
        Me._STAORG_cbeNazione = New Retail.V040_CTRL_ComboBoxErs()
        Me._STAORG_lblNazione = New System.Windows.Forms.Label()
        Me._RAPFIS_cbePaeseAssegnante = New Retail.V040_CTRL_ComboBoxErs()
        Me._STAORG_lbl_comune = New System.Windows.Forms.Label()
        Me._RAPFIS_lblPaeseAssegnante = New System.Windows.Forms.Label()
        Me._RAPFIS_lblDenominazione = New System.Windows.Forms.Label()
        Me._RAPFIS_lblIdCodice = New System.Windows.Forms.Label()
        Me._gbPagamenti = New System.Windows.Forms.GroupBox()
        Me._txtIBan = New System.Windows.Forms.TextBox()
        Me._NEWADD_cmbModalita = New System.Windows.Forms.ComboBox()
        Me._lblIBan = New System.Windows.Forms.Label()
        Me._txtBanca = New System.Windows.Forms.TextBox()
        Me._NEWADD_cmbCondizione = New System.Windows.Forms.ComboBox()
        Me._NEWADD_lblCondizione = New System.Windows.Forms.Label()
        Me._lblBanca = New System.Windows.Forms.Label()
        Me._cmbPagamenti = New System.Windows.Forms.ComboBox()
        Me._NEWADD_lblModalita = New System.Windows.Forms.Label()
        Me._tbpAnagrafica2 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me._btnRimuoviCostoFatturazione = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._cmbCostoFatturazione = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me._cmb_professione = New System.Windows.Forms.ComboBox()
        Me._txtNomeBreve = New System.Windows.Forms.TextBox()
        Me._lblNomeBreve = New System.Windows.Forms.Label()
        Me._dtpDataDiNascita = New System.Windows.Forms.DateTimePicker()
        Me._rb_M = New System.Windows.Forms.RadioButton()
        Me._txtWeb = New System.Windows.Forms.TextBox()
        Me._lblDataDiNascita = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._rb_F = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._lblWeb = New System.Windows.Forms.Label()
        Me._txt_eta = New System.Windows.Forms.TextBox()
        Me._gbPromozione = New System.Windows.Forms.GroupBox()
        Me._btnRimuoviPromozione = New System.Windows.Forms.Button()
        Me._lblPromozione = New System.Windows.Forms.Label()
        Me._gbSconti = New System.Windows.Forms.GroupBox()
        Me._txtMaggiorazione = New System.Windows.Forms.TextBox()
        Me._txtSconto = New System.Windows.Forms.TextBox()
        Me._txtAliqMaggiorazione = New System.Windows.Forms.TextBox()
        Me._txtAliqSconto = New System.Windows.Forms.TextBox()
        Me._lblAliqMaggiorazione = New System.Windows.Forms.Label()
        Me._lblAliqSconto = New System.Windows.Forms.Label()
        Me._lblMaggiorazione = New System.Windows.Forms.Label()
        Me._lblSconto = New System.Windows.Forms.Label()
        Me._gbOrdine = New System.Windows.Forms.GroupBox()
        Me._chkNonInAutomatico = New System.Windows.Forms.CheckBox()
        Me._chkInRiordino = New System.Windows.Forms.CheckBox()
        Me._tbpAnnotazioni = New System.Windows.Forms.TabPage()
        Me._grbNote = New System.Windows.Forms.GroupBox()
        Me._cmbStampantiDiSistema = New System.Windows.Forms.ComboBox()
        Me._bnStampaCronologia = New System.Windows.Forms.Button()
        Me._lblCronologiaTrattamenti = New System.Windows.Forms.Label()
        Me._lswCronologiaTrattamenti = New System.Windows.Forms.ListView()
        Me._col00 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._col01 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._col02 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._col03 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._bnCancellaTutto = New System.Windows.Forms.Button()
        Me._bnOperatore = New System.Windows.Forms.Button()
        Me._bnAggiungiSeparatore = New System.Windows.Forms.Button()
        Me._bnAggiungiData = New System.Windows.Forms.Button()
        Me._txtNoteSensibili = New System.Windows.Forms.TextBox()
        Me._lblNoteSensibili = New System.Windows.Forms.Label()
        Me._tbpFidelity = New System.Windows.Forms.TabPage()
        Me._grbPeriodoValiditaFidelity = New System.Windows.Forms.GroupBox()
        Me._txtPassword = New System.Windows.Forms.TextBox()
        Me._dtpDataScadenzaFidelity = New System.Windows.Forms.DateTimePicker()
        Me._lblDataScadenzaFidelity = New System.Windows.Forms.Label()
        Me._lblPassword = New System.Windows.Forms.Label()
        Me._dtpDataInizioValiditaFidelity = New System.Windows.Forms.DateTimePicker()
        Me._lblInizioValidita = New System.Windows.Forms.Label()
        Me._chkValiditaPeriodicaFidelity = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me._cmb_categorie = New System.Windows.Forms.ComboBox()
        Me._dgv_categorieEscluse = New System.Windows.Forms.DataGridView()
        Me._lstFidelity = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._bnStampaFidelity = New System.Windows.Forms.Button()
        Me._grbPremi = New System.Windows.Forms.GroupBox()
        Me._chkBonusRipetitivoFidelity = New System.Windows.Forms.CheckBox()
        Me._txtBonusApplicatoFidelity = New System.Windows.Forms.TextBox()
        Me._lblBonusApplicato = New System.Windows.Forms.Label()
        Me._txtSogliaBonusFidelity = New System.Windows.Forms.TextBox()
        Me._lblSogliaBonus = New System.Windows.Forms.Label()
        Me._bnInserisciFidelity = New System.Windows.Forms.Button()
        Me._bnAnnullaFidelity = New System.Windows.Forms.Button()
        Me._grbCodici = New System.Windows.Forms.GroupBox()
        Me._txtImprontaBiometricaFidelity = New System.Windows.Forms.TextBox()
        Me._lblImprontaBiometrica = New System.Windows.Forms.Label()
        Me._txtBarcode2DFidelity = New System.Windows.Forms.TextBox()
        Me._lblarcode2DFidelity = New System.Windows.Forms.Label()
        Me._txtBarcodeFidelity = New System.Windows.Forms.TextBox()
        Me._lblBarcodeFidelity = New System.Windows.Forms.Label()
        Me._grbFidelity = New System.Windows.Forms.GroupBox()
        Me._pcbLogoCard = New System.Windows.Forms.PictureBox()
        Me._chkStampaTagliandoFidelity = New System.Windows.Forms.CheckBox()
        Me._txtResiduoRossaFidelity = New System.Windows.Forms.TextBox()
        Me._txtFidoFidelity = New System.Windows.Forms.TextBox()
        Me._bnImmagineFidelity = New System.Windows.Forms.Button()
        Me._txtImmagineFidelity = New System.Windows.Forms.TextBox()
        Me._lblImmagineFidelity = New System.Windows.Forms.Label()
        Me._cmbUnitaMisuraFidelity = New System.Windows.Forms.ComboBox()
        Me._txtPuntiFidelity = New System.Windows.Forms.TextBox()
        Me._lblUguale = New System.Windows.Forms.Label()
        Me._lblPuntiFidelity = New System.Windows.Forms.Label()
        Me._txtImportoCorrenteFidelity = New System.Windows.Forms.TextBox()
        Me._lblImportoCorrenteFidelity = New System.Windows.Forms.Label()
        Me._cmbTipologiaFidelity = New System.Windows.Forms.ComboBox()
        Me._lblTipologiaFidelity = New System.Windows.Forms.Label()
        Me._txtEuroFidelity = New System.Windows.Forms.TextBox()
        Me._lblEuroFidelity = New System.Windows.Forms.Label()
        Me._lblUnitaMisuraFidelity = New System.Windows.Forms.Label()
        Me._lblFidoMassimoFidelity = New System.Windows.Forms.Label()
        Me._lblResiduoRossaFidelity = New System.Windows.Forms.Label()
        Me._grbMovimenti = New System.Windows.Forms.GroupBox()
        Me._ctrlTastierinoFidelity = New Retail.V005_CTRL_Keypad()
        Me._txtRicaricaFidelity = New System.Windows.Forms.TextBox()
        Me._bnScarica = New System.Windows.Forms.Button()
        Me._bnCarica = New System.Windows.Forms.Button()
        Me._bnRicerca = New System.Windows.Forms.Button()
        Me._bnInserisce = New System.Windows.Forms.Button()
        Me._bnElimina = New System.Windows.Forms.Button()
        Me._bnAnnulla = New System.Windows.Forms.Button()
        Me._OpenFile = New System.Windows.Forms.OpenFileDialog()
        Me._btnAzzeraFidelity = New System.Windows.Forms.Button()
        Me._btnKeyboard = New System.Windows.Forms.Button()
        Me._tabClienti.SuspendLayout()
        Me._tbpAnagrafica.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me._gbGeneral.SuspendLayout()
        CType(Me._dgv_ListaComuni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._STAORG_dgv_ListaComuni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gbPagamenti.SuspendLayout()
        Me._tbpAnagrafica2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me._gbPromozione.SuspendLayout()
        Me._gbSconti.SuspendLayout()
        Me._gbOrdine.SuspendLayout()
        Me._tbpAnnotazioni.SuspendLayout()
        Me._grbNote.SuspendLayout()
        Me._tbpFidelity.SuspendLayout()
        Me._grbPeriodoValiditaFidelity.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me._dgv_categorieEscluse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._grbPremi.SuspendLayout()
        Me._grbCodici.SuspendLayout()
        Me._grbFidelity.SuspendLayout()
        CType(Me._pcbLogoCard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._grbMovimenti.SuspendLayout()
        Me.SuspendLayout()
        '_tabClienti
        Me._tabClienti.Controls.Add(Me._tbpAnagrafica)
        Me._tabClienti.Controls.Add(Me._tbpAnagrafica2)
        Me._tabClienti.Controls.Add(Me._tbpAnnotazioni)
        Me._tabClienti.Controls.Add(Me._tbpFidelity)
        Me._tabClienti.Location = New System.Drawing.Point(12, 12)
        Me._tabClienti.Name = "_tabClienti"
        Me._tabClienti.Padding = New System.Drawing.Point(60, 3)
        Me._tabClienti.SelectedIndex = 0
        Me._tabClienti.Size = New System.Drawing.Size(820, 569)
        Me._tabClienti.TabIndex = 2
        '_tbpAnagrafica
        Me._tbpAnagrafica.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._tbpAnagrafica.Controls.Add(Me.GroupBox2)
        Me._tbpAnagrafica.Controls.Add(Me._gbGeneral)
        Me._tbpAnagrafica.Controls.Add(Me._gbPagamenti)
        Me._tbpAnagrafica.Location = New System.Drawing.Point(4, 22)
        Me._tbpAnagrafica.Name = "_tbpAnagrafica"
        Me._tbpAnagrafica.Padding = New System.Windows.Forms.Padding(3)
        Me._tbpAnagrafica.Size = New System.Drawing.Size(812, 543)
        Me._tbpAnagrafica.TabIndex = 0
        Me._tbpAnagrafica.Text = "Anagrafica"
        'GroupBox2
        Me.GroupBox2.Controls.Add(Me._txtCellulare)
        Me.GroupBox2.Controls.Add(Me._txtFax)
        Me.GroupBox2.Controls.Add(Me._txtTelefono)
        Me.GroupBox2.Controls.Add(Me._lblTelefono)
        Me.GroupBox2.Controls.Add(Me._lblFax)
        Me.GroupBox2.Controls.Add(Me._lblCellulare)
        Me.GroupBox2.Controls.Add(Me._txtMail)
        Me.GroupBox2.Controls.Add(Me._lblMail)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(523, 362)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(283, 163)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Recapiti"
        '_txtCellulare
        Me._txtCellulare.ForeColor = System.Drawing.Color.Black
        Me._txtCellulare.Location = New System.Drawing.Point(71, 81)
        Me._txtCellulare.MaxLength = 28
        Me._txtCellulare.Name = "_txtCellulare"
        Me._txtCellulare.Size = New System.Drawing.Size(172, 20)
        Me._txtCellulare.TabIndex = 5
        '_txtFax
        Me._txtFax.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._txtFax.ForeColor = System.Drawing.Color.Black
        Me._txtFax.Location = New System.Drawing.Point(71, 122)
        Me._txtFax.MaxLength = 400
        Me._txtFax.Name = "_txtFax"
        Me._txtFax.Size = New System.Drawing.Size(172, 20)
        Me._txtFax.TabIndex = 7
        '_txtTelefono
        Me._txtTelefono.ForeColor = System.Drawing.Color.Black
        Me._txtTelefono.Location = New System.Drawing.Point(71, 29)
        Me._txtTelefono.MaxLength = 28
        Me._txtTelefono.Name = "_txtTelefono"
        Me._txtTelefono.Size = New System.Drawing.Size(172, 20)
        Me._txtTelefono.TabIndex = 1
        '_lblTelefono
        Me._lblTelefono.ForeColor = System.Drawing.Color.White
        Me._lblTelefono.Location = New System.Drawing.Point(15, 32)
        Me._lblTelefono.Name = "_lblTelefono"
        Me._lblTelefono.Size = New System.Drawing.Size(100, 20)
        Me._lblTelefono.TabIndex = 0
        Me._lblTelefono.Text = "Telefono"
        '_lblFax
        Me._lblFax.ForeColor = System.Drawing.Color.White
        Me._lblFax.Location = New System.Drawing.Point(15, 125)
        Me._lblFax.Name = "_lblFax"
        Me._lblFax.Size = New System.Drawing.Size(46, 20)
        Me._lblFax.TabIndex = 6
        Me._lblFax.Text = "PEC"
        '_lblCellulare
        Me._lblCellulare.ForeColor = System.Drawing.Color.White
        Me._lblCellulare.Location = New System.Drawing.Point(15, 84)
        Me._lblCellulare.Name = "_lblCellulare"
        Me._lblCellulare.Size = New System.Drawing.Size(100, 20)
        Me._lblCellulare.TabIndex = 4
        Me._lblCellulare.Text = "Cellulare"
        '_txtMail
        Me._txtMail.BackColor = System.Drawing.Color.White
        Me._txtMail.ForeColor = System.Drawing.Color.Black
        Me._txtMail.Location = New System.Drawing.Point(71, 55)
        Me._txtMail.MaxLength = 256
        Me._txtMail.Name = "_txtMail"
        Me._txtMail.Size = New System.Drawing.Size(172, 20)
        Me._txtMail.TabIndex = 3
        '_lblMail
        Me._lblMail.ForeColor = System.Drawing.Color.White
        Me._lblMail.Location = New System.Drawing.Point(15, 58)
        Me._lblMail.Name = "_lblMail"
        Me._lblMail.Size = New System.Drawing.Size(127, 20)
        Me._lblMail.TabIndex = 2
        Me._lblMail.Text = "EMail"
        '_gbGeneral
        Me._gbGeneral.Controls.Add(Me._chkAssociazione)
        Me._gbGeneral.Controls.Add(Me._dgv_ListaComuni)
        Me._gbGeneral.Controls.Add(Me._STAORG_dgv_ListaComuni)
        Me._gbGeneral.Controls.Add(Me._RAPFIS_txtCognome)
        Me._gbGeneral.Controls.Add(Me._RAPFIS_txtNome)
        Me._gbGeneral.Controls.Add(Me._STAORG_txtN)
        Me._gbGeneral.Controls.Add(Me._STAORG_txt_prov)
        Me._gbGeneral.Controls.Add(Me._STAORG_txt_cap)
        Me._gbGeneral.Controls.Add(Me._STAORG_txtVia)
        Me._gbGeneral.Controls.Add(Me._NEWADD_cbePaeseAssegnante)
        Me._gbGeneral.Controls.Add(Me._chkRAPFIS)
        Me._gbGeneral.Controls.Add(Me._chkSTAORG)
        Me._gbGeneral.Controls.Add(Me._RAPFIS_lblCognome)
        Me._gbGeneral.Controls.Add(Me._RAPFIS_lblNome)
        Me._gbGeneral.Controls.Add(Me._chkSoggettoNonObbligato)
        Me._gbGeneral.Controls.Add(Me._NEWADD_lblPaeseAssegnante)
        Me._gbGeneral.Controls.Add(Me._STAORG_lblN)
        Me._gbGeneral.Controls.Add(Me._STAORG_lbl_prov)
        Me._gbGeneral.Controls.Add(Me._STAORG_lbl_cap)
        Me._gbGeneral.Controls.Add(Me._STAORG_lblVia)
        Me._gbGeneral.Controls.Add(Me._NEWADD_cbeNazione)
        Me._gbGeneral.Controls.Add(Me._txtCodFiscale)
        Me._gbGeneral.Controls.Add(Me._lblCodFiscale)
        Me._gbGeneral.Controls.Add(Me._NEWADD_lblNazione)
        Me._gbGeneral.Controls.Add(Me._txtIva)
        Me._gbGeneral.Controls.Add(Me._NEWADD_txtN)
        Me._gbGeneral.Controls.Add(Me._lblIva)
        Me._gbGeneral.Controls.Add(Me._NEWADD_lblN)
        Me._gbGeneral.Controls.Add(Me._txt_prov)
        Me._gbGeneral.Controls.Add(Me._lbl_prov)
        Me._gbGeneral.Controls.Add(Me._txt_comune)
        Me._gbGeneral.Controls.Add(Me._txt_cap)
        Me._gbGeneral.Controls.Add(Me._lbl_cap)
        Me._gbGeneral.Controls.Add(Me._txtVia)
        Me._gbGeneral.Controls.Add(Me._lblVia)
        Me._gbGeneral.Controls.Add(Me._lbl_comune)
        Me._gbGeneral.Controls.Add(Me._NEWADD_txtCodDestinatario)
        Me._gbGeneral.Controls.Add(Me._txtCognome)
        Me._gbGeneral.Controls.Add(Me._NEWADD_lblCodDestinatario)
        Me._gbGeneral.Controls.Add(Me._txtCodCliente)
        Me._gbGeneral.Controls.Add(Me._txtNome)
        Me._gbGeneral.Controls.Add(Me._cmbTipologiaCliente)
        Me._gbGeneral.Controls.Add(Me._lblTipologiaCliente)
        Me._gbGeneral.Controls.Add(Me._txtDenominazione)
        Me._gbGeneral.Controls.Add(Me._lblDenominazione)
        Me._gbGeneral.Controls.Add(Me._lblCognome)
        Me._gbGeneral.Controls.Add(Me._lblNome)
        Me._gbGeneral.Controls.Add(Me._STAORG_txt_comune)
        Me._gbGeneral.Controls.Add(Me._RAPFIS_txtDenominazione)
        Me._gbGeneral.Controls.Add(Me._RAPFIS_txtIdCodice)
        Me._gbGeneral.Controls.Add(Me._STAORG_cbeNazione)
        Me._gbGeneral.Controls.Add(Me._STAORG_lblNazione)
        Me._gbGeneral.Controls.Add(Me._RAPFIS_cbePaeseAssegnante)
        Me._gbGeneral.Controls.Add(Me._STAORG_lbl_comune)
        Me._gbGeneral.Controls.Add(Me._RAPFIS_lblPaeseAssegnante)
        Me._gbGeneral.Controls.Add(Me._RAPFIS_lblDenominazione)
        Me._gbGeneral.Controls.Add(Me._RAPFIS_lblIdCodice)
        Me._gbGeneral.ForeColor = System.Drawing.Color.White
        Me._gbGeneral.Location = New System.Drawing.Point(6, 6)
        Me._gbGeneral.Name = "_gbGeneral"
        Me._gbGeneral.Size = New System.Drawing.Size(800, 350)
        Me._gbGeneral.TabIndex = 0
        Me._gbGeneral.TabStop = False
        Me._gbGeneral.Text = "Dati Anagrafici"
        '_chkAssociazione
        Me._chkAssociazione.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._chkAssociazione.Location = New System.Drawing.Point(648, 70)
        Me._chkAssociazione.Name = "_chkAssociazione"
        Me._chkAssociazione.Size = New System.Drawing.Size(133, 48)
        Me._chkAssociazione.TabIndex = 56
        Me._chkAssociazione.Text = "Ente non Commerciale"
        Me._chkAssociazione.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chkAssociazione.UseVisualStyleBackColor = False
        '_dgv_ListaComuni
        Me._dgv_ListaComuni.AllowUserToAddRows = False
        Me._dgv_ListaComuni.AllowUserToDeleteRows = False
        Me._dgv_ListaComuni.AllowUserToResizeColumns = False
        Me._dgv_ListaComuni.AllowUserToResizeRows = False
        Me._dgv_ListaComuni.BackgroundColor = System.Drawing.Color.White
        Me._dgv_ListaComuni.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._dgv_ListaComuni.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaComuni.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me._dgv_ListaComuni.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_ListaComuni.ColumnHeadersVisible = False
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_ListaComuni.DefaultCellStyle = DataGridViewCellStyle8
        Me._dgv_ListaComuni.GridColor = System.Drawing.Color.SteelBlue
        Me._dgv_ListaComuni.Location = New System.Drawing.Point(246, 179)
        Me._dgv_ListaComuni.MultiSelect = False
        Me._dgv_ListaComuni.Name = "_dgv_ListaComuni"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaComuni.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgv_ListaComuni.RowHeadersVisible = False
        Me._dgv_ListaComuni.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_ListaComuni.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_ListaComuni.Size = New System.Drawing.Size(187, 83)
        Me._dgv_ListaComuni.TabIndex = 22
        Me._dgv_ListaComuni.Visible = False
        '_STAORG_dgv_ListaComuni
        Me._STAORG_dgv_ListaComuni.AllowUserToAddRows = False
        Me._STAORG_dgv_ListaComuni.AllowUserToDeleteRows = False
        Me._STAORG_dgv_ListaComuni.AllowUserToResizeColumns = False
        Me._STAORG_dgv_ListaComuni.AllowUserToResizeRows = False
        Me._STAORG_dgv_ListaComuni.BackgroundColor = System.Drawing.Color.White
        Me._STAORG_dgv_ListaComuni.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._STAORG_dgv_ListaComuni.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._STAORG_dgv_ListaComuni.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me._STAORG_dgv_ListaComuni.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._STAORG_dgv_ListaComuni.ColumnHeadersVisible = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._STAORG_dgv_ListaComuni.DefaultCellStyle = DataGridViewCellStyle3
        Me._STAORG_dgv_ListaComuni.GridColor = System.Drawing.Color.SteelBlue
        Me._STAORG_dgv_ListaComuni.Location = New System.Drawing.Point(246, 234)
        Me._STAORG_dgv_ListaComuni.MultiSelect = False
        Me._STAORG_dgv_ListaComuni.Name = "_STAORG_dgv_ListaComuni"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._STAORG_dgv_ListaComuni.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me._STAORG_dgv_ListaComuni.RowHeadersVisible = False
        Me._STAORG_dgv_ListaComuni.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._STAORG_dgv_ListaComuni.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._STAORG_dgv_ListaComuni.Size = New System.Drawing.Size(187, 83)
        Me._STAORG_dgv_ListaComuni.TabIndex = 37
        Me._STAORG_dgv_ListaComuni.Visible = False
        '_RAPFIS_txtCognome
        Me._RAPFIS_txtCognome.Location = New System.Drawing.Point(14, 314)
        Me._RAPFIS_txtCognome.MaxLength = 60
        Me._RAPFIS_txtCognome.Name = "_RAPFIS_txtCognome"
        Me._RAPFIS_txtCognome.Size = New System.Drawing.Size(148, 20)
        Me._RAPFIS_txtCognome.TabIndex = 53
        Me._RAPFIS_txtCognome.Visible = False
        '_RAPFIS_txtNome
        Me._RAPFIS_txtNome.AcceptsReturn = True
        Me._RAPFIS_txtNome.Location = New System.Drawing.Point(168, 314)
        Me._RAPFIS_txtNome.MaxLength = 60
        Me._RAPFIS_txtNome.Name = "_RAPFIS_txtNome"
        Me._RAPFIS_txtNome.Size = New System.Drawing.Size(150, 20)
        Me._RAPFIS_txtNome.TabIndex = 55
        Me._RAPFIS_txtNome.Visible = False
        '_STAORG_txtN
        Me._STAORG_txtN.BackColor = System.Drawing.Color.White
        Me._STAORG_txtN.ForeColor = System.Drawing.Color.Black
        Me._STAORG_txtN.Location = New System.Drawing.Point(198, 214)
        Me._STAORG_txtN.MaxLength = 8
        Me._STAORG_txtN.Name = "_STAORG_txtN"
        Me._STAORG_txtN.Size = New System.Drawing.Size(42, 20)
        Me._STAORG_txtN.TabIndex = 34
        Me._STAORG_txtN.Visible = False
        '_STAORG_txt_prov
        Me._STAORG_txt_prov.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._STAORG_txt_prov.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._STAORG_txt_prov.ForeColor = System.Drawing.Color.Black
        Me._STAORG_txt_prov.Location = New System.Drawing.Point(487, 214)
        Me._STAORG_txt_prov.MaxLength = 2
        Me._STAORG_txt_prov.Name = "_STAORG_txt_prov"
        Me._STAORG_txt_prov.Size = New System.Drawing.Size(42, 20)
        Me._STAORG_txt_prov.TabIndex = 41
        Me._STAORG_txt_prov.Visible = False
        '_STAORG_txt_cap
        Me._STAORG_txt_cap.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._STAORG_txt_cap.ForeColor = System.Drawing.Color.Black
        Me._STAORG_txt_cap.Location = New System.Drawing.Point(439, 214)
        Me._STAORG_txt_cap.MaxLength = 5
        Me._STAORG_txt_cap.Name = "_STAORG_txt_cap"
        Me._STAORG_txt_cap.Size = New System.Drawing.Size(42, 20)
        Me._STAORG_txt_cap.TabIndex = 39
        Me._STAORG_txt_cap.Visible = False
        '_STAORG_txtVia
        Me._STAORG_txtVia.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._STAORG_txtVia.ForeColor = System.Drawing.Color.Black
        Me._STAORG_txtVia.Location = New System.Drawing.Point(13, 214)
        Me._STAORG_txtVia.MaxLength = 60
        Me._STAORG_txtVia.Name = "_STAORG_txtVia"
        Me._STAORG_txtVia.Size = New System.Drawing.Size(179, 20)
        Me._STAORG_txtVia.TabIndex = 32
        Me._STAORG_txtVia.Visible = False
        '_NEWADD_cbePaeseAssegnante
        Me._NEWADD_cbePaeseAssegnante.A_CODICE = ""
        Me._NEWADD_cbePaeseAssegnante.A_DESCRIZIONE = ""
        Me._NEWADD_cbePaeseAssegnante.A_DT_Items = Nothing
        Me._NEWADD_cbePaeseAssegnante.A_NElements = 5
        Me._NEWADD_cbePaeseAssegnante.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._NEWADD_cbePaeseAssegnante.ForeColor = System.Drawing.Color.Black
        Me._NEWADD_cbePaeseAssegnante.Location = New System.Drawing.Point(535, 76)
        Me._NEWADD_cbePaeseAssegnante.Name = "_NEWADD_cbePaeseAssegnante"
        Me._NEWADD_cbePaeseAssegnante.Size = New System.Drawing.Size(100, 20)
        Me._NEWADD_cbePaeseAssegnante.TabIndex = 9
        '_chkRAPFIS
        Me._chkRAPFIS.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkRAPFIS.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._chkRAPFIS.Location = New System.Drawing.Point(650, 257)
        Me._chkRAPFIS.Name = "_chkRAPFIS"
        Me._chkRAPFIS.Size = New System.Drawing.Size(133, 51)
        Me._chkRAPFIS.TabIndex = 51
        Me._chkRAPFIS.Text = "RAPPRESENTANTE FISCALE"
        Me._chkRAPFIS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chkRAPFIS.UseVisualStyleBackColor = False
        '_chkSTAORG
        Me._chkSTAORG.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkSTAORG.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._chkSTAORG.Location = New System.Drawing.Point(650, 199)
        Me._chkSTAORG.Name = "_chkSTAORG"
        Me._chkSTAORG.Size = New System.Drawing.Size(133, 51)
        Me._chkSTAORG.TabIndex = 44
        Me._chkSTAORG.Text = "STABILE ORGANIZZAZIONE"
        Me._chkSTAORG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chkSTAORG.UseVisualStyleBackColor = False
        '_RAPFIS_lblCognome
        Me._RAPFIS_lblCognome.ForeColor = System.Drawing.Color.White
        Me._RAPFIS_lblCognome.Location = New System.Drawing.Point(10, 297)
        Me._RAPFIS_lblCognome.Name = "_RAPFIS_lblCognome"
        Me._RAPFIS_lblCognome.Size = New System.Drawing.Size(100, 20)
        Me._RAPFIS_lblCognome.TabIndex = 52
        Me._RAPFIS_lblCognome.Text = "Cognome"
        Me._RAPFIS_lblCognome.Visible = False
        '_RAPFIS_lblNome
        Me._RAPFIS_lblNome.ForeColor = System.Drawing.Color.White
        Me._RAPFIS_lblNome.Location = New System.Drawing.Point(166, 297)
        Me._RAPFIS_lblNome.Name = "_RAPFIS_lblNome"
        Me._RAPFIS_lblNome.Size = New System.Drawing.Size(100, 20)
        Me._RAPFIS_lblNome.TabIndex = 54
        Me._RAPFIS_lblNome.Text = "Nome"
        Me._RAPFIS_lblNome.Visible = False
        '_chkSoggettoNonObbligato
        Me._chkSoggettoNonObbligato.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._chkSoggettoNonObbligato.Location = New System.Drawing.Point(648, 16)
        Me._chkSoggettoNonObbligato.Name = "_chkSoggettoNonObbligato"
        Me._chkSoggettoNonObbligato.Size = New System.Drawing.Size(133, 48)
        Me._chkSoggettoNonObbligato.TabIndex = 3
        Me._chkSoggettoNonObbligato.Text = "CLIENTE NON SOGGETTO A FATT. ELETTRONICA"
        Me._chkSoggettoNonObbligato.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chkSoggettoNonObbligato.UseVisualStyleBackColor = False
        '_NEWADD_lblPaeseAssegnante
        Me._NEWADD_lblPaeseAssegnante.ForeColor = System.Drawing.Color.White
        Me._NEWADD_lblPaeseAssegnante.Location = New System.Drawing.Point(532, 59)
        Me._NEWADD_lblPaeseAssegnante.Name = "_NEWADD_lblPaeseAssegnante"
        Me._NEWADD_lblPaeseAssegnante.Size = New System.Drawing.Size(99, 20)
        Me._NEWADD_lblPaeseAssegnante.TabIndex = 8
        Me._NEWADD_lblPaeseAssegnante.Text = "Paese Assegnante"
        '_STAORG_lblN
        Me._STAORG_lblN.ForeColor = System.Drawing.Color.White
        Me._STAORG_lblN.Location = New System.Drawing.Point(195, 198)
        Me._STAORG_lblN.Name = "_STAORG_lblN"
        Me._STAORG_lblN.Size = New System.Drawing.Size(35, 20)
        Me._STAORG_lblN.TabIndex = 33
        Me._STAORG_lblN.Text = "N"
        Me._STAORG_lblN.Visible = False
        '_STAORG_lbl_prov
        Me._STAORG_lbl_prov.ForeColor = System.Drawing.Color.White
        Me._STAORG_lbl_prov.Location = New System.Drawing.Point(485, 198)
        Me._STAORG_lbl_prov.Name = "_STAORG_lbl_prov"
        Me._STAORG_lbl_prov.Size = New System.Drawing.Size(35, 20)
        Me._STAORG_lbl_prov.TabIndex = 40
        Me._STAORG_lbl_prov.Text = "Prov"
        Me._STAORG_lbl_prov.Visible = False
        '_STAORG_lbl_cap
        Me._STAORG_lbl_cap.ForeColor = System.Drawing.Color.White
        Me._STAORG_lbl_cap.Location = New System.Drawing.Point(439, 198)
        Me._STAORG_lbl_cap.Name = "_STAORG_lbl_cap"
        Me._STAORG_lbl_cap.Size = New System.Drawing.Size(35, 20)
        Me._STAORG_lbl_cap.TabIndex = 38
        Me._STAORG_lbl_cap.Text = "Cap"
        Me._STAORG_lbl_cap.Visible = False
        '_STAORG_lblVia
        Me._STAORG_lblVia.ForeColor = System.Drawing.Color.White
        Me._STAORG_lblVia.Location = New System.Drawing.Point(10, 198)
        Me._STAORG_lblVia.Name = "_STAORG_lblVia"
        Me._STAORG_lblVia.Size = New System.Drawing.Size(100, 20)
        Me._STAORG_lblVia.TabIndex = 31
        Me._STAORG_lblVia.Text = "Via"
        Me._STAORG_lblVia.Visible = False
        '_NEWADD_cbeNazione
        Me._NEWADD_cbeNazione.A_CODICE = ""
        Me._NEWADD_cbeNazione.A_DESCRIZIONE = ""
        Me._NEWADD_cbeNazione.A_DT_Items = Nothing
        Me._NEWADD_cbeNazione.A_NElements = 4
        Me._NEWADD_cbeNazione.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._NEWADD_cbeNazione.ForeColor = System.Drawing.Color.Black
        Me._NEWADD_cbeNazione.Location = New System.Drawing.Point(535, 158)
        Me._NEWADD_cbeNazione.Name = "_NEWADD_cbeNazione"
        Me._NEWADD_cbeNazione.Size = New System.Drawing.Size(100, 20)
        Me._NEWADD_cbeNazione.TabIndex = 28
        '_txtCodFiscale
        Me._txtCodFiscale.BackColor = System.Drawing.Color.White
        Me._txtCodFiscale.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txtCodFiscale.ForeColor = System.Drawing.Color.Black
        Me._txtCodFiscale.Location = New System.Drawing.Point(324, 118)
        Me._txtCodFiscale.MaxLength = 16
        Me._txtCodFiscale.Name = "_txtCodFiscale"
        Me._txtCodFiscale.Size = New System.Drawing.Size(157, 20)
        Me._txtCodFiscale.TabIndex = 15
        '_lblCodFiscale
        Me._lblCodFiscale.ForeColor = System.Drawing.Color.White
        Me._lblCodFiscale.Location = New System.Drawing.Point(322, 101)
        Me._lblCodFiscale.Name = "_lblCodFiscale"
        Me._lblCodFiscale.Size = New System.Drawing.Size(100, 20)
        Me._lblCodFiscale.TabIndex = 14
        Me._lblCodFiscale.Text = "Codice fiscale"
        '_NEWADD_lblNazione
        Me._NEWADD_lblNazione.ForeColor = System.Drawing.Color.White
        Me._NEWADD_lblNazione.Location = New System.Drawing.Point(532, 142)
        Me._NEWADD_lblNazione.Name = "_NEWADD_lblNazione"
        Me._NEWADD_lblNazione.Size = New System.Drawing.Size(46, 20)
        Me._NEWADD_lblNazione.TabIndex = 27
        Me._NEWADD_lblNazione.Text = "Nazione"
        '_txtIva
        Me._txtIva.BackColor = System.Drawing.Color.White
        Me._txtIva.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txtIva.ForeColor = System.Drawing.Color.Black
        Me._txtIva.Location = New System.Drawing.Point(324, 76)
        Me._txtIva.MaxLength = 28
        Me._txtIva.Name = "_txtIva"
        Me._txtIva.Size = New System.Drawing.Size(157, 20)
        Me._txtIva.TabIndex = 7
        '_NEWADD_txtN
        Me._NEWADD_txtN.BackColor = System.Drawing.Color.White
        Me._NEWADD_txtN.ForeColor = System.Drawing.Color.Black
        Me._NEWADD_txtN.Location = New System.Drawing.Point(198, 158)
        Me._NEWADD_txtN.MaxLength = 8
        Me._NEWADD_txtN.Name = "_NEWADD_txtN"
        Me._NEWADD_txtN.Size = New System.Drawing.Size(42, 20)
        Me._NEWADD_txtN.TabIndex = 19
        '_lblIva
        Me._lblIva.ForeColor = System.Drawing.Color.White
        Me._lblIva.Location = New System.Drawing.Point(323, 59)
        Me._lblIva.Name = "_lblIva"
        Me._lblIva.Size = New System.Drawing.Size(146, 20)
        Me._lblIva.TabIndex = 6
        Me._lblIva.Text = "Partita IVA / Id codice"
        '_NEWADD_lblN
        Me._NEWADD_lblN.ForeColor = System.Drawing.Color.White
        Me._NEWADD_lblN.Location = New System.Drawing.Point(198, 142)
        Me._NEWADD_lblN.Name = "_NEWADD_lblN"
        Me._NEWADD_lblN.Size = New System.Drawing.Size(35, 20)
        Me._NEWADD_lblN.TabIndex = 18
        Me._NEWADD_lblN.Text = "N"
        '_txt_prov
        Me._txt_prov.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txt_prov.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txt_prov.ForeColor = System.Drawing.Color.Black
        Me._txt_prov.Location = New System.Drawing.Point(487, 158)
        Me._txt_prov.MaxLength = 2
        Me._txt_prov.Name = "_txt_prov"
        Me._txt_prov.Size = New System.Drawing.Size(42, 20)
        Me._txt_prov.TabIndex = 26
        '_lbl_prov
        Me._lbl_prov.ForeColor = System.Drawing.Color.White
        Me._lbl_prov.Location = New System.Drawing.Point(485, 142)
        Me._lbl_prov.Name = "_lbl_prov"
        Me._lbl_prov.Size = New System.Drawing.Size(35, 20)
        Me._lbl_prov.TabIndex = 25
        Me._lbl_prov.Text = "Prov"
        '_txt_comune
        Me._txt_comune.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txt_comune.ForeColor = System.Drawing.Color.Black
        Me._txt_comune.Location = New System.Drawing.Point(246, 158)
        Me._txt_comune.MaxLength = 60
        Me._txt_comune.Name = "_txt_comune"
        Me._txt_comune.Size = New System.Drawing.Size(187, 20)
        Me._txt_comune.TabIndex = 21
        '_txt_cap
        Me._txt_cap.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txt_cap.ForeColor = System.Drawing.Color.Black
        Me._txt_cap.Location = New System.Drawing.Point(439, 158)
        Me._txt_cap.MaxLength = 5
        Me._txt_cap.Name = "_txt_cap"
        Me._txt_cap.Size = New System.Drawing.Size(42, 20)
        Me._txt_cap.TabIndex = 24
        '_lbl_cap
        Me._lbl_cap.ForeColor = System.Drawing.Color.White
        Me._lbl_cap.Location = New System.Drawing.Point(439, 142)
        Me._lbl_cap.Name = "_lbl_cap"
        Me._lbl_cap.Size = New System.Drawing.Size(35, 20)
        Me._lbl_cap.TabIndex = 23
        Me._lbl_cap.Text = "Cap"
        '_txtVia
        Me._txtVia.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtVia.ForeColor = System.Drawing.Color.Black
        Me._txtVia.Location = New System.Drawing.Point(13, 158)
        Me._txtVia.MaxLength = 60
        Me._txtVia.Name = "_txtVia"
        Me._txtVia.Size = New System.Drawing.Size(179, 20)
        Me._txtVia.TabIndex = 17
        '_lblVia
        Me._lblVia.ForeColor = System.Drawing.Color.White
        Me._lblVia.Location = New System.Drawing.Point(10, 142)
        Me._lblVia.Name = "_lblVia"
        Me._lblVia.Size = New System.Drawing.Size(100, 20)
        Me._lblVia.TabIndex = 16
        Me._lblVia.Text = "Via"
        '_lbl_comune
        Me._lbl_comune.ForeColor = System.Drawing.Color.White
        Me._lbl_comune.Location = New System.Drawing.Point(253, 142)
        Me._lbl_comune.Name = "_lbl_comune"
        Me._lbl_comune.Size = New System.Drawing.Size(63, 23)
        Me._lbl_comune.TabIndex = 20
        Me._lbl_comune.Text = "Comune"
        '_NEWADD_txtCodDestinatario
        Me._NEWADD_txtCodDestinatario.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._NEWADD_txtCodDestinatario.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._NEWADD_txtCodDestinatario.ForeColor = System.Drawing.Color.Black
        Me._NEWADD_txtCodDestinatario.Location = New System.Drawing.Point(641, 158)
        Me._NEWADD_txtCodDestinatario.MaxLength = 7
        Me._NEWADD_txtCodDestinatario.Name = "_NEWADD_txtCodDestinatario"
        Me._NEWADD_txtCodDestinatario.Size = New System.Drawing.Size(109, 20)
        Me._NEWADD_txtCodDestinatario.TabIndex = 30
        Me._NEWADD_txtCodDestinatario.Text = "0000000"
        Me._NEWADD_txtCodDestinatario.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '_txtCognome
        Me._txtCognome.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtCognome.Location = New System.Drawing.Point(13, 118)
        Me._txtCognome.MaxLength = 60
        Me._txtCognome.Name = "_txtCognome"
        Me._txtCognome.Size = New System.Drawing.Size(149, 20)
        Me._txtCognome.TabIndex = 11
        '_NEWADD_lblCodDestinatario
        Me._NEWADD_lblCodDestinatario.ForeColor = System.Drawing.Color.White
        Me._NEWADD_lblCodDestinatario.Location = New System.Drawing.Point(645, 141)
        Me._NEWADD_lblCodDestinatario.Name = "_NEWADD_lblCodDestinatario"
        Me._NEWADD_lblCodDestinatario.Size = New System.Drawing.Size(100, 20)
        Me._NEWADD_lblCodDestinatario.TabIndex = 29
        Me._NEWADD_lblCodDestinatario.Text = "Codice Destinatario"
        '_txtCodCliente
        Me._txtCodCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._txtCodCliente.Enabled = False
        Me._txtCodCliente.Location = New System.Drawing.Point(535, 34)
        Me._txtCodCliente.Name = "_txtCodCliente"
        Me._txtCodCliente.Size = New System.Drawing.Size(100, 20)
        Me._txtCodCliente.TabIndex = 2
        Me._txtCodCliente.Visible = False
        '_txtNome
        Me._txtNome.AcceptsReturn = True
        Me._txtNome.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtNome.Location = New System.Drawing.Point(168, 118)
        Me._txtNome.MaxLength = 60
        Me._txtNome.Name = "_txtNome"
        Me._txtNome.Size = New System.Drawing.Size(150, 20)
        Me._txtNome.TabIndex = 13
        '_cmbTipologiaCliente
        Me._cmbTipologiaCliente.BackColor = System.Drawing.Color.White
        Me._cmbTipologiaCliente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbTipologiaCliente.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._cmbTipologiaCliente.Location = New System.Drawing.Point(13, 34)
        Me._cmbTipologiaCliente.Name = "_cmbTipologiaCliente"
        Me._cmbTipologiaCliente.Size = New System.Drawing.Size(305, 21)
        Me._cmbTipologiaCliente.TabIndex = 1
        '_lblTipologiaCliente
        Me._lblTipologiaCliente.ForeColor = System.Drawing.Color.White
        Me._lblTipologiaCliente.Location = New System.Drawing.Point(10, 17)
        Me._lblTipologiaCliente.Name = "_lblTipologiaCliente"
        Me._lblTipologiaCliente.Size = New System.Drawing.Size(176, 23)
        Me._lblTipologiaCliente.TabIndex = 0
        Me._lblTipologiaCliente.Text = "Tipologia Cliente"
        '_txtDenominazione
        Me._txtDenominazione.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtDenominazione.Location = New System.Drawing.Point(13, 76)
        Me._txtDenominazione.MaxLength = 80
        Me._txtDenominazione.Name = "_txtDenominazione"
        Me._txtDenominazione.Size = New System.Drawing.Size(305, 20)
        Me._txtDenominazione.TabIndex = 5
        '_lblDenominazione
        Me._lblDenominazione.ForeColor = System.Drawing.Color.White
        Me._lblDenominazione.Location = New System.Drawing.Point(10, 59)
        Me._lblDenominazione.Name = "_lblDenominazione"
        Me._lblDenominazione.Size = New System.Drawing.Size(100, 20)
        Me._lblDenominazione.TabIndex = 4
        Me._lblDenominazione.Text = "Denominazione"
        '_lblCognome
        Me._lblCognome.ForeColor = System.Drawing.Color.White
        Me._lblCognome.Location = New System.Drawing.Point(10, 101)
        Me._lblCognome.Name = "_lblCognome"
        Me._lblCognome.Size = New System.Drawing.Size(100, 20)
        Me._lblCognome.TabIndex = 10
        Me._lblCognome.Text = "Cognome"
        '_lblNome
        Me._lblNome.ForeColor = System.Drawing.Color.White
        Me._lblNome.Location = New System.Drawing.Point(166, 101)
        Me._lblNome.Name = "_lblNome"
        Me._lblNome.Size = New System.Drawing.Size(100, 20)
        Me._lblNome.TabIndex = 12
        Me._lblNome.Text = "Nome"
        '_STAORG_txt_comune
        Me._STAORG_txt_comune.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._STAORG_txt_comune.ForeColor = System.Drawing.Color.Black
        Me._STAORG_txt_comune.Location = New System.Drawing.Point(246, 214)
        Me._STAORG_txt_comune.MaxLength = 60
        Me._STAORG_txt_comune.Name = "_STAORG_txt_comune"
        Me._STAORG_txt_comune.Size = New System.Drawing.Size(187, 20)
        Me._STAORG_txt_comune.TabIndex = 36
        Me._STAORG_txt_comune.Visible = False
        '_RAPFIS_txtDenominazione
        Me._RAPFIS_txtDenominazione.BackColor = System.Drawing.Color.White
        Me._RAPFIS_txtDenominazione.Location = New System.Drawing.Point(14, 272)
        Me._RAPFIS_txtDenominazione.MaxLength = 80
        Me._RAPFIS_txtDenominazione.Name = "_RAPFIS_txtDenominazione"
        Me._RAPFIS_txtDenominazione.Size = New System.Drawing.Size(304, 20)
        Me._RAPFIS_txtDenominazione.TabIndex = 46
        Me._RAPFIS_txtDenominazione.Visible = False
        '_RAPFIS_txtIdCodice
        Me._RAPFIS_txtIdCodice.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._RAPFIS_txtIdCodice.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._RAPFIS_txtIdCodice.ForeColor = System.Drawing.Color.Black
        Me._RAPFIS_txtIdCodice.Location = New System.Drawing.Point(324, 272)
        Me._RAPFIS_txtIdCodice.MaxLength = 28
        Me._RAPFIS_txtIdCodice.Name = "_RAPFIS_txtIdCodice"
        Me._RAPFIS_txtIdCodice.Size = New System.Drawing.Size(157, 20)
        Me._RAPFIS_txtIdCodice.TabIndex = 48
        Me._RAPFIS_txtIdCodice.Visible = False
        '_STAORG_cbeNazione
        Me._STAORG_cbeNazione.A_CODICE = ""
        Me._STAORG_cbeNazione.A_DESCRIZIONE = ""
        Me._STAORG_cbeNazione.A_DT_Items = Nothing
        Me._STAORG_cbeNazione.A_NElements = 4
        Me._STAORG_cbeNazione.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._STAORG_cbeNazione.ForeColor = System.Drawing.Color.Black
        Me._STAORG_cbeNazione.Location = New System.Drawing.Point(535, 214)
        Me._STAORG_cbeNazione.Name = "_STAORG_cbeNazione"
        Me._STAORG_cbeNazione.Size = New System.Drawing.Size(100, 20)
        Me._STAORG_cbeNazione.TabIndex = 43
        Me._STAORG_cbeNazione.Visible = False
        '_STAORG_lblNazione
        Me._STAORG_lblNazione.ForeColor = System.Drawing.Color.White
        Me._STAORG_lblNazione.Location = New System.Drawing.Point(532, 198)
        Me._STAORG_lblNazione.Name = "_STAORG_lblNazione"
        Me._STAORG_lblNazione.Size = New System.Drawing.Size(49, 20)
        Me._STAORG_lblNazione.TabIndex = 42
        Me._STAORG_lblNazione.Text = "Nazione"
        Me._STAORG_lblNazione.Visible = False
        '_RAPFIS_cbePaeseAssegnante
        Me._RAPFIS_cbePaeseAssegnante.A_CODICE = ""
        Me._RAPFIS_cbePaeseAssegnante.A_DESCRIZIONE = ""
        Me._RAPFIS_cbePaeseAssegnante.A_DT_Items = Nothing
        Me._RAPFIS_cbePaeseAssegnante.A_NElements = 4
        Me._RAPFIS_cbePaeseAssegnante.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._RAPFIS_cbePaeseAssegnante.ForeColor = System.Drawing.Color.Black
        Me._RAPFIS_cbePaeseAssegnante.Location = New System.Drawing.Point(535, 272)
        Me._RAPFIS_cbePaeseAssegnante.Name = "_RAPFIS_cbePaeseAssegnante"
        Me._RAPFIS_cbePaeseAssegnante.Size = New System.Drawing.Size(100, 20)
        Me._RAPFIS_cbePaeseAssegnante.TabIndex = 50
        Me._RAPFIS_cbePaeseAssegnante.Visible = False
        '_STAORG_lbl_comune
        Me._STAORG_lbl_comune.ForeColor = System.Drawing.Color.White
        Me._STAORG_lbl_comune.Location = New System.Drawing.Point(253, 198)
        Me._STAORG_lbl_comune.Name = "_STAORG_lbl_comune"
        Me._STAORG_lbl_comune.Size = New System.Drawing.Size(63, 23)
        Me._STAORG_lbl_comune.TabIndex = 35
        Me._STAORG_lbl_comune.Text = "Comune"
        Me._STAORG_lbl_comune.Visible = False
        '_RAPFIS_lblPaeseAssegnante
        Me._RAPFIS_lblPaeseAssegnante.ForeColor = System.Drawing.Color.White
        Me._RAPFIS_lblPaeseAssegnante.Location = New System.Drawing.Point(532, 255)
        Me._RAPFIS_lblPaeseAssegnante.Name = "_RAPFIS_lblPaeseAssegnante"
        Me._RAPFIS_lblPaeseAssegnante.Size = New System.Drawing.Size(98, 20)
        Me._RAPFIS_lblPaeseAssegnante.TabIndex = 49
        Me._RAPFIS_lblPaeseAssegnante.Text = "Paese Assegnante"
        Me._RAPFIS_lblPaeseAssegnante.Visible = False
        '_RAPFIS_lblDenominazione
        Me._RAPFIS_lblDenominazione.ForeColor = System.Drawing.Color.White
        Me._RAPFIS_lblDenominazione.Location = New System.Drawing.Point(10, 255)
        Me._RAPFIS_lblDenominazione.Name = "_RAPFIS_lblDenominazione"
        Me._RAPFIS_lblDenominazione.Size = New System.Drawing.Size(100, 20)
        Me._RAPFIS_lblDenominazione.TabIndex = 45
        Me._RAPFIS_lblDenominazione.Text = "Denominazione"
        Me._RAPFIS_lblDenominazione.Visible = False
        '_RAPFIS_lblIdCodice
        Me._RAPFIS_lblIdCodice.ForeColor = System.Drawing.Color.White
        Me._RAPFIS_lblIdCodice.Location = New System.Drawing.Point(321, 255)
        Me._RAPFIS_lblIdCodice.Name = "_RAPFIS_lblIdCodice"
        Me._RAPFIS_lblIdCodice.Size = New System.Drawing.Size(150, 20)
        Me._RAPFIS_lblIdCodice.TabIndex = 47
        Me._RAPFIS_lblIdCodice.Text = "Partita IVA / Id Codice"
        Me._RAPFIS_lblIdCodice.Visible = False
        '_gbPagamenti
        Me._gbPagamenti.Controls.Add(Me._txtIBan)
        Me._gbPagamenti.Controls.Add(Me._NEWADD_cmbModalita)
        Me._gbPagamenti.Controls.Add(Me._lblIBan)
        Me._gbPagamenti.Controls.Add(Me._txtBanca)
        Me._gbPagamenti.Controls.Add(Me._NEWADD_cmbCondizione)
        Me._gbPagamenti.Controls.Add(Me._NEWADD_lblCondizione)
        Me._gbPagamenti.Controls.Add(Me._lblBanca)
        Me._gbPagamenti.Controls.Add(Me._cmbPagamenti)
        Me._gbPagamenti.Controls.Add(Me._NEWADD_lblModalita)
        Me._gbPagamenti.ForeColor = System.Drawing.Color.White
        Me._gbPagamenti.Location = New System.Drawing.Point(8, 362)
        Me._gbPagamenti.Name = "_gbPagamenti"
        Me._gbPagamenti.Size = New System.Drawing.Size(509, 163)
        Me._gbPagamenti.TabIndex = 1
        Me._gbPagamenti.TabStop = False
        Me._gbPagamenti.Text = "Pagamenti"
        '_txtIBan
        Me._txtIBan.ForeColor = System.Drawing.Color.Black
        Me._txtIBan.Location = New System.Drawing.Point(245, 27)
        Me._txtIBan.MaxLength = 34
        Me._txtIBan.Name = "_txtIBan"
        Me._txtIBan.Size = New System.Drawing.Size(228, 20)
        Me._txtIBan.TabIndex = 7
        '_NEWADD_cmbModalita
        Me._NEWADD_cmbModalita.BackColor = System.Drawing.Color.White
        Me._NEWADD_cmbModalita.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._NEWADD_cmbModalita.FormattingEnabled = True
        Me._NEWADD_cmbModalita.Location = New System.Drawing.Point(11, 86)
        Me._NEWADD_cmbModalita.Name = "_NEWADD_cmbModalita"
        Me._NEWADD_cmbModalita.Size = New System.Drawing.Size(166, 21)
        Me._NEWADD_cmbModalita.TabIndex = 5
        '_lblIBan
        Me._lblIBan.ForeColor = System.Drawing.Color.White
        Me._lblIBan.Location = New System.Drawing.Point(193, 30)
        Me._lblIBan.Name = "_lblIBan"
        Me._lblIBan.Size = New System.Drawing.Size(46, 20)
        Me._lblIBan.TabIndex = 6
        Me._lblIBan.Text = "IBan"
        '_txtBanca
        Me._txtBanca.BackColor = System.Drawing.Color.White
        Me._txtBanca.ForeColor = System.Drawing.Color.Black
        Me._txtBanca.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._txtBanca.Location = New System.Drawing.Point(245, 54)
        Me._txtBanca.MaxLength = 400
        Me._txtBanca.Multiline = True
        Me._txtBanca.Name = "_txtBanca"
        Me._txtBanca.Size = New System.Drawing.Size(228, 92)
        Me._txtBanca.TabIndex = 9
        '_NEWADD_cmbCondizione
        Me._NEWADD_cmbCondizione.BackColor = System.Drawing.Color.White
        Me._NEWADD_cmbCondizione.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._NEWADD_cmbCondizione.FormattingEnabled = True
        Me._NEWADD_cmbCondizione.Location = New System.Drawing.Point(10, 47)
        Me._NEWADD_cmbCondizione.Name = "_NEWADD_cmbCondizione"
        Me._NEWADD_cmbCondizione.Size = New System.Drawing.Size(167, 21)
        Me._NEWADD_cmbCondizione.TabIndex = 3
        Me._NEWADD_cmbCondizione.Visible = False
        '_NEWADD_lblCondizione
        Me._NEWADD_lblCondizione.ForeColor = System.Drawing.Color.White
        Me._NEWADD_lblCondizione.Location = New System.Drawing.Point(9, 30)
        Me._NEWADD_lblCondizione.Name = "_NEWADD_lblCondizione"
        Me._NEWADD_lblCondizione.Size = New System.Drawing.Size(100, 20)
        Me._NEWADD_lblCondizione.TabIndex = 2
        Me._NEWADD_lblCondizione.Text = "Condizione"
        Me._NEWADD_lblCondizione.Visible = False
        '_lblBanca
        Me._lblBanca.ForeColor = System.Drawing.Color.White
        Me._lblBanca.Location = New System.Drawing.Point(193, 57)
        Me._lblBanca.Name = "_lblBanca"
        Me._lblBanca.Size = New System.Drawing.Size(46, 20)
        Me._lblBanca.TabIndex = 8
        Me._lblBanca.Text = "Banca"
        '_cmbPagamenti
        Me._cmbPagamenti.BackColor = System.Drawing.Color.White
        Me._cmbPagamenti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbPagamenti.FormattingEnabled = True
        Me._cmbPagamenti.Location = New System.Drawing.Point(11, 91)
        Me._cmbPagamenti.Name = "_cmbPagamenti"
        Me._cmbPagamenti.Size = New System.Drawing.Size(166, 21)
        Me._cmbPagamenti.TabIndex = 1
        Me._cmbPagamenti.Visible = False
        '_NEWADD_lblModalita
        Me._NEWADD_lblModalita.ForeColor = System.Drawing.Color.White
        Me._NEWADD_lblModalita.Location = New System.Drawing.Point(9, 71)
        Me._NEWADD_lblModalita.Name = "_NEWADD_lblModalita"
        Me._NEWADD_lblModalita.Size = New System.Drawing.Size(100, 20)
        Me._NEWADD_lblModalita.TabIndex = 4
        Me._NEWADD_lblModalita.Text = "Modalità"
        '_tbpAnagrafica2
        Me._tbpAnagrafica2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._tbpAnagrafica2.Controls.Add(Me.GroupBox4)
        Me._tbpAnagrafica2.Controls.Add(Me.GroupBox3)
        Me._tbpAnagrafica2.Controls.Add(Me._gbPromozione)
        Me._tbpAnagrafica2.Controls.Add(Me._gbSconti)
        Me._tbpAnagrafica2.Controls.Add(Me._gbOrdine)
        Me._tbpAnagrafica2.ForeColor = System.Drawing.Color.White
        Me._tbpAnagrafica2.Location = New System.Drawing.Point(4, 22)
        Me._tbpAnagrafica2.Name = "_tbpAnagrafica2"
        Me._tbpAnagrafica2.Size = New System.Drawing.Size(812, 543)
        Me._tbpAnagrafica2.TabIndex = 3
        Me._tbpAnagrafica2.Text = "Info Secondarie"
        'GroupBox4
        Me.GroupBox4.Controls.Add(Me._btnRimuoviCostoFatturazione)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me._cmbCostoFatturazione)
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        Me.GroupBox4.Location = New System.Drawing.Point(5, 268)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(573, 72)
        Me.GroupBox4.TabIndex = 70
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Costi Fatturazione"
        '_btnRimuoviCostoFatturazione
        Me._btnRimuoviCostoFatturazione.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnRimuoviCostoFatturazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnRimuoviCostoFatturazione.ForeColor = System.Drawing.Color.Red
        Me._btnRimuoviCostoFatturazione.Location = New System.Drawing.Point(385, 23)
        Me._btnRimuoviCostoFatturazione.Name = "_btnRimuoviCostoFatturazione"
        Me._btnRimuoviCostoFatturazione.Size = New System.Drawing.Size(39, 32)
        Me._btnRimuoviCostoFatturazione.TabIndex = 78
        Me._btnRimuoviCostoFatturazione.Text = "X"
        Me._btnRimuoviCostoFatturazione.UseVisualStyleBackColor = False
        'Label3
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(6, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 29)
        Me.Label3.TabIndex = 67
        Me.Label3.Text = "Prodotto Utilizzato come costo :"
        '_cmbCostoFatturazione
        Me._cmbCostoFatturazione.BackColor = System.Drawing.Color.White
        Me._cmbCostoFatturazione.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbCostoFatturazione.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._cmbCostoFatturazione.Location = New System.Drawing.Point(113, 29)
        Me._cmbCostoFatturazione.Name = "_cmbCostoFatturazione"
        Me._cmbCostoFatturazione.Size = New System.Drawing.Size(257, 21)
        Me._cmbCostoFatturazione.TabIndex = 12
        'GroupBox3
        Me.GroupBox3.Controls.Add(Me._cmb_professione)
        Me.GroupBox3.Controls.Add(Me._txtNomeBreve)
        Me.GroupBox3.Controls.Add(Me._lblNomeBreve)
        Me.GroupBox3.Controls.Add(Me._dtpDataDiNascita)
        Me.GroupBox3.Controls.Add(Me._rb_M)
        Me.GroupBox3.Controls.Add(Me._txtWeb)
        Me.GroupBox3.Controls.Add(Me._lblDataDiNascita)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me._rb_F)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me._lblWeb)
        Me.GroupBox3.Controls.Add(Me._txt_eta)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Location = New System.Drawing.Point(5, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(573, 179)
        Me.GroupBox3.TabIndex = 76
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Varie"
        '_cmb_professione
        Me._cmb_professione.BackColor = System.Drawing.Color.White
        Me._cmb_professione.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmb_professione.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._cmb_professione.Items.AddRange(New Object() {"", "Imprenditore", "Specialista", "Tecnico", "Impiegato", "Commerciante", "Artigiano", "Agricoltore", "Operaio", "Forze armate", "Altro..."})
        Me._cmb_professione.Location = New System.Drawing.Point(229, 40)
        Me._cmb_professione.Name = "_cmb_professione"
        Me._cmb_professione.Size = New System.Drawing.Size(150, 21)
        Me._cmb_professione.TabIndex = 10
        '_txtNomeBreve
        Me._txtNomeBreve.BackColor = System.Drawing.Color.White
        Me._txtNomeBreve.ForeColor = System.Drawing.Color.Black
        Me._txtNomeBreve.Location = New System.Drawing.Point(18, 40)
        Me._txtNomeBreve.Name = "_txtNomeBreve"
        Me._txtNomeBreve.Size = New System.Drawing.Size(196, 20)
        Me._txtNomeBreve.TabIndex = 4
        '_lblNomeBreve
        Me._lblNomeBreve.ForeColor = System.Drawing.Color.White
        Me._lblNomeBreve.Location = New System.Drawing.Point(18, 23)
        Me._lblNomeBreve.Name = "_lblNomeBreve"
        Me._lblNomeBreve.Size = New System.Drawing.Size(100, 20)
        Me._lblNomeBreve.TabIndex = 12
        Me._lblNomeBreve.Text = "Nome breve"
        '_dtpDataDiNascita
        Me._dtpDataDiNascita.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._dtpDataDiNascita.Location = New System.Drawing.Point(18, 82)
        Me._dtpDataDiNascita.MaxDate = New Date(2018, 6, 13, 17, 19, 52, 0)
        Me._dtpDataDiNascita.Name = "_dtpDataDiNascita"
        Me._dtpDataDiNascita.Size = New System.Drawing.Size(100, 20)
        Me._dtpDataDiNascita.TabIndex = 7
        Me._dtpDataDiNascita.Value = New Date(2018, 6, 13, 0, 0, 0, 0)
        '_rb_M
        Me._rb_M.AutoSize = True
        Me._rb_M.Checked = True
        Me._rb_M.Location = New System.Drawing.Point(183, 74)
        Me._rb_M.Name = "_rb_M"
        Me._rb_M.Size = New System.Drawing.Size(34, 17)
        Me._rb_M.TabIndex = 10
        Me._rb_M.TabStop = True
        Me._rb_M.Text = "M"
        Me._rb_M.UseVisualStyleBackColor = True
        '_txtWeb
        Me._txtWeb.ForeColor = System.Drawing.Color.Black
        Me._txtWeb.Location = New System.Drawing.Point(18, 134)
        Me._txtWeb.Name = "_txtWeb"
        Me._txtWeb.Size = New System.Drawing.Size(361, 20)
        Me._txtWeb.TabIndex = 7
        '_lblDataDiNascita
        Me._lblDataDiNascita.ForeColor = System.Drawing.Color.White
        Me._lblDataDiNascita.Location = New System.Drawing.Point(18, 65)
        Me._lblDataDiNascita.Name = "_lblDataDiNascita"
        Me._lblDataDiNascita.Size = New System.Drawing.Size(100, 20)
        Me._lblDataDiNascita.TabIndex = 14
        Me._lblDataDiNascita.Text = "Data di nascita"
        'Label2
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(123, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 20)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Età"
        '_rb_F
        Me._rb_F.AutoSize = True
        Me._rb_F.Location = New System.Drawing.Point(183, 91)
        Me._rb_F.Name = "_rb_F"
        Me._rb_F.Size = New System.Drawing.Size(31, 17)
        Me._rb_F.TabIndex = 11
        Me._rb_F.Text = "F"
        Me._rb_F.UseVisualStyleBackColor = True
        'Label1
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(228, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.TabIndex = 75
        Me.Label1.Text = "Professione"
        '_lblWeb
        Me._lblWeb.ForeColor = System.Drawing.Color.White
        Me._lblWeb.Location = New System.Drawing.Point(18, 111)
        Me._lblWeb.Name = "_lblWeb"
        Me._lblWeb.Size = New System.Drawing.Size(196, 20)
        Me._lblWeb.TabIndex = 27
        Me._lblWeb.Text = "Web"
        '_txt_eta
        Me._txt_eta.BackColor = System.Drawing.Color.White
        Me._txt_eta.ForeColor = System.Drawing.Color.Black
        Me._txt_eta.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._txt_eta.Location = New System.Drawing.Point(124, 82)
        Me._txt_eta.MaxLength = 11
        Me._txt_eta.Name = "_txt_eta"
        Me._txt_eta.ReadOnly = True
        Me._txt_eta.Size = New System.Drawing.Size(53, 20)
        Me._txt_eta.TabIndex = 8
        Me._txt_eta.Text = "0"
        '_gbPromozione
        Me._gbPromozione.Controls.Add(Me._btnRimuoviPromozione)
        Me._gbPromozione.Controls.Add(Me._lblPromozione)
        Me._gbPromozione.ForeColor = System.Drawing.Color.White
        Me._gbPromozione.Location = New System.Drawing.Point(391, 188)
        Me._gbPromozione.Name = "_gbPromozione"
        Me._gbPromozione.Size = New System.Drawing.Size(187, 74)
        Me._gbPromozione.TabIndex = 6
        Me._gbPromozione.TabStop = False
        Me._gbPromozione.Text = "Promozione"
        '_btnRimuoviPromozione
        Me._btnRimuoviPromozione.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnRimuoviPromozione.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnRimuoviPromozione.ForeColor = System.Drawing.Color.Red
        Me._btnRimuoviPromozione.Location = New System.Drawing.Point(135, 27)
        Me._btnRimuoviPromozione.Name = "_btnRimuoviPromozione"
        Me._btnRimuoviPromozione.Size = New System.Drawing.Size(39, 32)
        Me._btnRimuoviPromozione.TabIndex = 77
        Me._btnRimuoviPromozione.Text = "X"
        Me._btnRimuoviPromozione.UseVisualStyleBackColor = False
        '_lblPromozione
        Me._lblPromozione.BackColor = System.Drawing.Color.White
        Me._lblPromozione.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblPromozione.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPromozione.ForeColor = System.Drawing.Color.Black
        Me._lblPromozione.Location = New System.Drawing.Point(6, 32)
        Me._lblPromozione.Name = "_lblPromozione"
        Me._lblPromozione.Size = New System.Drawing.Size(123, 23)
        Me._lblPromozione.TabIndex = 16
        Me._lblPromozione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '_gbSconti
        Me._gbSconti.Controls.Add(Me._txtMaggiorazione)
        Me._gbSconti.Controls.Add(Me._txtSconto)
        Me._gbSconti.Controls.Add(Me._txtAliqMaggiorazione)
        Me._gbSconti.Controls.Add(Me._txtAliqSconto)
        Me._gbSconti.Controls.Add(Me._lblAliqMaggiorazione)
        Me._gbSconti.Controls.Add(Me._lblAliqSconto)
        Me._gbSconti.Controls.Add(Me._lblMaggiorazione)
        Me._gbSconti.Controls.Add(Me._lblSconto)
        Me._gbSconti.ForeColor = System.Drawing.Color.White
        Me._gbSconti.Location = New System.Drawing.Point(198, 188)
        Me._gbSconti.Name = "_gbSconti"
        Me._gbSconti.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._gbSconti.Size = New System.Drawing.Size(187, 74)
        Me._gbSconti.TabIndex = 4
        Me._gbSconti.TabStop = False
        Me._gbSconti.Text = "Scontistica"
        '_txtMaggiorazione
        Me._txtMaggiorazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaggiorazione.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtMaggiorazione.Location = New System.Drawing.Point(52, 35)
        Me._txtMaggiorazione.Name = "_txtMaggiorazione"
        Me._txtMaggiorazione.Size = New System.Drawing.Size(40, 20)
        Me._txtMaggiorazione.TabIndex = 62
        '_txtSconto
        Me._txtSconto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSconto.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtSconto.Location = New System.Drawing.Point(10, 35)
        Me._txtSconto.Name = "_txtSconto"
        Me._txtSconto.Size = New System.Drawing.Size(40, 20)
        Me._txtSconto.TabIndex = 60
        '_txtAliqMaggiorazione
        Me._txtAliqMaggiorazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtAliqMaggiorazione.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtAliqMaggiorazione.Location = New System.Drawing.Point(137, 35)
        Me._txtAliqMaggiorazione.Name = "_txtAliqMaggiorazione"
        Me._txtAliqMaggiorazione.Size = New System.Drawing.Size(40, 20)
        Me._txtAliqMaggiorazione.TabIndex = 66
        '_txtAliqSconto
        Me._txtAliqSconto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtAliqSconto.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtAliqSconto.Location = New System.Drawing.Point(94, 35)
        Me._txtAliqSconto.Name = "_txtAliqSconto"
        Me._txtAliqSconto.Size = New System.Drawing.Size(40, 20)
        Me._txtAliqSconto.TabIndex = 64
        '_lblAliqMaggiorazione
        Me._lblAliqMaggiorazione.ForeColor = System.Drawing.Color.White
        Me._lblAliqMaggiorazione.Location = New System.Drawing.Point(135, 18)
        Me._lblAliqMaggiorazione.Name = "_lblAliqMaggiorazione"
        Me._lblAliqMaggiorazione.Size = New System.Drawing.Size(42, 13)
        Me._lblAliqMaggiorazione.TabIndex = 65
        Me._lblAliqMaggiorazione.Text = "Mag. %"
        '_lblAliqSconto
        Me._lblAliqSconto.ForeColor = System.Drawing.Color.White
        Me._lblAliqSconto.Location = New System.Drawing.Point(91, 18)
        Me._lblAliqSconto.Name = "_lblAliqSconto"
        Me._lblAliqSconto.Size = New System.Drawing.Size(44, 23)
        Me._lblAliqSconto.TabIndex = 63
        Me._lblAliqSconto.Text = "Sc. %"
        '_lblMaggiorazione
        Me._lblMaggiorazione.ForeColor = System.Drawing.Color.White
        Me._lblMaggiorazione.Location = New System.Drawing.Point(51, 18)
        Me._lblMaggiorazione.Name = "_lblMaggiorazione"
        Me._lblMaggiorazione.Size = New System.Drawing.Size(42, 20)
        Me._lblMaggiorazione.TabIndex = 61
        Me._lblMaggiorazione.Text = "Mag. €"
        '_lblSconto
        Me._lblSconto.ForeColor = System.Drawing.Color.White
        Me._lblSconto.Location = New System.Drawing.Point(8, 18)
        Me._lblSconto.Name = "_lblSconto"
        Me._lblSconto.Size = New System.Drawing.Size(42, 20)
        Me._lblSconto.TabIndex = 59
        Me._lblSconto.Text = "Sc. €"
        '_gbOrdine
        Me._gbOrdine.Controls.Add(Me._chkNonInAutomatico)
        Me._gbOrdine.Controls.Add(Me._chkInRiordino)
        Me._gbOrdine.ForeColor = System.Drawing.Color.White
        Me._gbOrdine.Location = New System.Drawing.Point(5, 188)
        Me._gbOrdine.Name = "_gbOrdine"
        Me._gbOrdine.Size = New System.Drawing.Size(187, 74)
        Me._gbOrdine.TabIndex = 0
        Me._gbOrdine.TabStop = False
        Me._gbOrdine.Text = "Ordine"
        '_chkNonInAutomatico
        Me._chkNonInAutomatico.ForeColor = System.Drawing.Color.White
        Me._chkNonInAutomatico.Location = New System.Drawing.Point(11, 44)
        Me._chkNonInAutomatico.Name = "_chkNonInAutomatico"
        Me._chkNonInAutomatico.Size = New System.Drawing.Size(156, 17)
        Me._chkNonInAutomatico.TabIndex = 69
        Me._chkNonInAutomatico.Text = "Non in ordine automatico"
        Me._chkNonInAutomatico.UseVisualStyleBackColor = True
        '_chkInRiordino
        Me._chkInRiordino.ForeColor = System.Drawing.Color.White
        Me._chkInRiordino.Location = New System.Drawing.Point(11, 20)
        Me._chkInRiordino.Name = "_chkInRiordino"
        Me._chkInRiordino.Size = New System.Drawing.Size(156, 17)
        Me._chkInRiordino.TabIndex = 0
        Me._chkInRiordino.Text = "Cliente non generico"
        Me._chkInRiordino.UseVisualStyleBackColor = True
        '_tbpAnnotazioni
        Me._tbpAnnotazioni.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._tbpAnnotazioni.Controls.Add(Me._grbNote)
        Me._tbpAnnotazioni.Location = New System.Drawing.Point(4, 22)
        Me._tbpAnnotazioni.Name = "_tbpAnnotazioni"
        Me._tbpAnnotazioni.Size = New System.Drawing.Size(812, 543)
        Me._tbpAnnotazioni.TabIndex = 2
        Me._tbpAnnotazioni.Text = "Annotazioni"
        '_grbNote
        Me._grbNote.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._grbNote.Controls.Add(Me._cmbStampantiDiSistema)
        Me._grbNote.Controls.Add(Me._bnStampaCronologia)
        Me._grbNote.Controls.Add(Me._lblCronologiaTrattamenti)
        Me._grbNote.Controls.Add(Me._lswCronologiaTrattamenti)
        Me._grbNote.Controls.Add(Me._bnCancellaTutto)
        Me._grbNote.Controls.Add(Me._bnOperatore)
        Me._grbNote.Controls.Add(Me._bnAggiungiSeparatore)
        Me._grbNote.Controls.Add(Me._bnAggiungiData)
        Me._grbNote.Controls.Add(Me._txtNoteSensibili)
        Me._grbNote.Controls.Add(Me._lblNoteSensibili)
        Me._grbNote.ForeColor = System.Drawing.Color.White
        Me._grbNote.Location = New System.Drawing.Point(6, 6)
        Me._grbNote.Name = "_grbNote"
        Me._grbNote.Size = New System.Drawing.Size(786, 518)
        Me._grbNote.TabIndex = 71
        Me._grbNote.TabStop = False
        Me._grbNote.Text = "Annotazioni"
        '_cmbStampantiDiSistema
        Me._cmbStampantiDiSistema.FormattingEnabled = True
        Me._cmbStampantiDiSistema.Location = New System.Drawing.Point(423, 463)
        Me._cmbStampantiDiSistema.Name = "_cmbStampantiDiSistema"
        Me._cmbStampantiDiSistema.Size = New System.Drawing.Size(290, 21)
        Me._cmbStampantiDiSistema.TabIndex = 80
        '_bnStampaCronologia
        Me._bnStampaCronologia.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnStampaCronologia.Location = New System.Drawing.Point(338, 461)
        Me._bnStampaCronologia.Name = "_bnStampaCronologia"
        Me._bnStampaCronologia.Size = New System.Drawing.Size(79, 26)
        Me._bnStampaCronologia.TabIndex = 79
        Me._bnStampaCronologia.Text = "Stampa"
        Me._bnStampaCronologia.UseVisualStyleBackColor = False
        '_lblCronologiaTrattamenti
        Me._lblCronologiaTrattamenti.AutoSize = True
        Me._lblCronologiaTrattamenti.ForeColor = System.Drawing.Color.White
        Me._lblCronologiaTrattamenti.Location = New System.Drawing.Point(338, 36)
        Me._lblCronologiaTrattamenti.Name = "_lblCronologiaTrattamenti"
        Me._lblCronologiaTrattamenti.Size = New System.Drawing.Size(109, 13)
        Me._lblCronologiaTrattamenti.TabIndex = 78
        Me._lblCronologiaTrattamenti.Text = "Cronologia trattamenti"
        '_lswCronologiaTrattamenti
        Me._lswCronologiaTrattamenti.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._col00, Me._col01, Me._col02, Me._col03})
        Me._lswCronologiaTrattamenti.FullRowSelect = True
        Me._lswCronologiaTrattamenti.HideSelection = False
        Me._lswCronologiaTrattamenti.Location = New System.Drawing.Point(338, 59)
        Me._lswCronologiaTrattamenti.MultiSelect = False
        Me._lswCronologiaTrattamenti.Name = "_lswCronologiaTrattamenti"
        Me._lswCronologiaTrattamenti.Size = New System.Drawing.Size(375, 396)
        Me._lswCronologiaTrattamenti.TabIndex = 77
        Me._lswCronologiaTrattamenti.UseCompatibleStateImageBehavior = False
        Me._lswCronologiaTrattamenti.View = System.Windows.Forms.View.Details
        '_col00
        Me._col00.Text = "QTA"
        Me._col00.Width = 40
        '_col01
        Me._col01.Text = "PRODOTTO"
        Me._col01.Width = 90
        '_col02
        Me._col02.Text = "NOTE"
        Me._col02.Width = 130
        '_col03
        Me._col03.Text = "DATA"
        Me._col03.Width = 90
        '_bnCancellaTutto
        Me._bnCancellaTutto.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnCancellaTutto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnCancellaTutto.ForeColor = System.Drawing.Color.Red
        Me._bnCancellaTutto.Location = New System.Drawing.Point(304, 30)
        Me._bnCancellaTutto.Name = "_bnCancellaTutto"
        Me._bnCancellaTutto.Size = New System.Drawing.Size(28, 23)
        Me._bnCancellaTutto.TabIndex = 35
        Me._bnCancellaTutto.Text = "X"
        Me._bnCancellaTutto.UseVisualStyleBackColor = False
        '_bnOperatore
        Me._bnOperatore.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnOperatore.ForeColor = System.Drawing.Color.White
        Me._bnOperatore.Location = New System.Drawing.Point(100, 30)
        Me._bnOperatore.Name = "_bnOperatore"
        Me._bnOperatore.Size = New System.Drawing.Size(79, 23)
        Me._bnOperatore.TabIndex = 34
        Me._bnOperatore.Text = "Operatore"
        Me._bnOperatore.UseVisualStyleBackColor = False
        '_bnAggiungiSeparatore
        Me._bnAggiungiSeparatore.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAggiungiSeparatore.ForeColor = System.Drawing.Color.White
        Me._bnAggiungiSeparatore.Location = New System.Drawing.Point(270, 30)
        Me._bnAggiungiSeparatore.Name = "_bnAggiungiSeparatore"
        Me._bnAggiungiSeparatore.Size = New System.Drawing.Size(28, 23)
        Me._bnAggiungiSeparatore.TabIndex = 33
        Me._bnAggiungiSeparatore.Text = "---"
        Me._bnAggiungiSeparatore.UseVisualStyleBackColor = False
        '_bnAggiungiData
        Me._bnAggiungiData.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAggiungiData.ForeColor = System.Drawing.Color.White
        Me._bnAggiungiData.Location = New System.Drawing.Point(185, 30)
        Me._bnAggiungiData.Name = "_bnAggiungiData"
        Me._bnAggiungiData.Size = New System.Drawing.Size(79, 23)
        Me._bnAggiungiData.TabIndex = 32
        Me._bnAggiungiData.Text = "Data odierna"
        Me._bnAggiungiData.UseVisualStyleBackColor = False
        '_txtNoteSensibili
        Me._txtNoteSensibili.ForeColor = System.Drawing.Color.Black
        Me._txtNoteSensibili.Location = New System.Drawing.Point(6, 59)
        Me._txtNoteSensibili.Multiline = True
        Me._txtNoteSensibili.Name = "_txtNoteSensibili"
        Me._txtNoteSensibili.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._txtNoteSensibili.Size = New System.Drawing.Size(326, 425)
        Me._txtNoteSensibili.TabIndex = 31
        '_lblNoteSensibili
        Me._lblNoteSensibili.ForeColor = System.Drawing.Color.White
        Me._lblNoteSensibili.Location = New System.Drawing.Point(6, 36)
        Me._lblNoteSensibili.Name = "_lblNoteSensibili"
        Me._lblNoteSensibili.Size = New System.Drawing.Size(100, 20)
        Me._lblNoteSensibili.TabIndex = 30
        Me._lblNoteSensibili.Text = "Note sensibili"
        '_tbpFidelity
        Me._tbpFidelity.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._tbpFidelity.Controls.Add(Me._grbPeriodoValiditaFidelity)
        Me._tbpFidelity.Controls.Add(Me.GroupBox1)
        Me._tbpFidelity.Controls.Add(Me._lstFidelity)
        Me._tbpFidelity.Controls.Add(Me._bnStampaFidelity)
        Me._tbpFidelity.Controls.Add(Me._grbPremi)
        Me._tbpFidelity.Controls.Add(Me._bnInserisciFidelity)
        Me._tbpFidelity.Controls.Add(Me._bnAnnullaFidelity)
        Me._tbpFidelity.Controls.Add(Me._grbCodici)
        Me._tbpFidelity.Controls.Add(Me._grbFidelity)
        Me._tbpFidelity.Controls.Add(Me._grbMovimenti)
        Me._tbpFidelity.Location = New System.Drawing.Point(4, 22)
        Me._tbpFidelity.Name = "_tbpFidelity"
        Me._tbpFidelity.Padding = New System.Windows.Forms.Padding(3)
        Me._tbpFidelity.Size = New System.Drawing.Size(812, 543)
        Me._tbpFidelity.TabIndex = 1
        Me._tbpFidelity.Text = "Fidelity"
        '_grbPeriodoValiditaFidelity
        Me._grbPeriodoValiditaFidelity.Controls.Add(Me._txtPassword)
        Me._grbPeriodoValiditaFidelity.Controls.Add(Me._dtpDataScadenzaFidelity)
        Me._grbPeriodoValiditaFidelity.Controls.Add(Me._lblDataScadenzaFidelity)
        Me._grbPeriodoValiditaFidelity.Controls.Add(Me._lblPassword)
        Me._grbPeriodoValiditaFidelity.Controls.Add(Me._dtpDataInizioValiditaFidelity)
        Me._grbPeriodoValiditaFidelity.Controls.Add(Me._lblInizioValidita)
        Me._grbPeriodoValiditaFidelity.Controls.Add(Me._chkValiditaPeriodicaFidelity)
        Me._grbPeriodoValiditaFidelity.ForeColor = System.Drawing.Color.White
        Me._grbPeriodoValiditaFidelity.Location = New System.Drawing.Point(13, 261)
        Me._grbPeriodoValiditaFidelity.Name = "_grbPeriodoValiditaFidelity"
        Me._grbPeriodoValiditaFidelity.Size = New System.Drawing.Size(445, 77)
        Me._grbPeriodoValiditaFidelity.TabIndex = 74
        Me._grbPeriodoValiditaFidelity.TabStop = False
        Me._grbPeriodoValiditaFidelity.Text = "Periodo validità"
        '_txtPassword
        Me._txtPassword.ForeColor = System.Drawing.Color.Black
        Me._txtPassword.Location = New System.Drawing.Point(305, 16)
        Me._txtPassword.MaxLength = 50
        Me._txtPassword.Name = "_txtPassword"
        Me._txtPassword.Size = New System.Drawing.Size(132, 20)
        Me._txtPassword.TabIndex = 80
        '_dtpDataScadenzaFidelity
        Me._dtpDataScadenzaFidelity.Location = New System.Drawing.Point(214, 52)
        Me._dtpDataScadenzaFidelity.Name = "_dtpDataScadenzaFidelity"
        Me._dtpDataScadenzaFidelity.Size = New System.Drawing.Size(181, 20)
        Me._dtpDataScadenzaFidelity.TabIndex = 73
        '_lblDataScadenzaFidelity
        Me._lblDataScadenzaFidelity.ForeColor = System.Drawing.Color.White
        Me._lblDataScadenzaFidelity.Location = New System.Drawing.Point(216, 36)
        Me._lblDataScadenzaFidelity.Name = "_lblDataScadenzaFidelity"
        Me._lblDataScadenzaFidelity.Size = New System.Drawing.Size(94, 20)
        Me._lblDataScadenzaFidelity.TabIndex = 74
        Me._lblDataScadenzaFidelity.Text = "Data scadenza"
        '_lblPassword
        Me._lblPassword.ForeColor = System.Drawing.Color.White
        Me._lblPassword.Location = New System.Drawing.Point(249, 19)
        Me._lblPassword.Name = "_lblPassword"
        Me._lblPassword.Size = New System.Drawing.Size(61, 20)
        Me._lblPassword.TabIndex = 79
        Me._lblPassword.Text = "Password"
        '_dtpDataInizioValiditaFidelity
        Me._dtpDataInizioValiditaFidelity.Location = New System.Drawing.Point(16, 52)
        Me._dtpDataInizioValiditaFidelity.Name = "_dtpDataInizioValiditaFidelity"
        Me._dtpDataInizioValiditaFidelity.Size = New System.Drawing.Size(181, 20)
        Me._dtpDataInizioValiditaFidelity.TabIndex = 75
        '_lblInizioValidita
        Me._lblInizioValidita.ForeColor = System.Drawing.Color.White
        Me._lblInizioValidita.Location = New System.Drawing.Point(13, 36)
        Me._lblInizioValidita.Name = "_lblInizioValidita"
        Me._lblInizioValidita.Size = New System.Drawing.Size(135, 20)
        Me._lblInizioValidita.TabIndex = 76
        Me._lblInizioValidita.Text = "Inizio validità"
        '_chkValiditaPeriodicaFidelity
        Me._chkValiditaPeriodicaFidelity.ForeColor = System.Drawing.Color.White
        Me._chkValiditaPeriodicaFidelity.Location = New System.Drawing.Point(96, 14)
        Me._chkValiditaPeriodicaFidelity.Name = "_chkValiditaPeriodicaFidelity"
        Me._chkValiditaPeriodicaFidelity.Size = New System.Drawing.Size(114, 25)
        Me._chkValiditaPeriodicaFidelity.TabIndex = 78
        Me._chkValiditaPeriodicaFidelity.Text = "Attiva scadenza"
        Me._chkValiditaPeriodicaFidelity.UseVisualStyleBackColor = True
        'GroupBox1
        Me.GroupBox1.Controls.Add(Me._cmb_categorie)
        Me.GroupBox1.Controls.Add(Me._dgv_categorieEscluse)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(13, 341)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(190, 155)
        Me.GroupBox1.TabIndex = 53
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Categorie Escluse"
        '_cmb_categorie
        Me._cmb_categorie.FormattingEnabled = True
        Me._cmb_categorie.Location = New System.Drawing.Point(10, 15)
        Me._cmb_categorie.Name = "_cmb_categorie"
        Me._cmb_categorie.Size = New System.Drawing.Size(173, 21)
        Me._cmb_categorie.TabIndex = 77
        '_dgv_categorieEscluse
        Me._dgv_categorieEscluse.AllowUserToAddRows = False
        Me._dgv_categorieEscluse.AllowUserToDeleteRows = False
        Me._dgv_categorieEscluse.AllowUserToResizeColumns = False
        Me._dgv_categorieEscluse.AllowUserToResizeRows = False
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_categorieEscluse.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me._dgv_categorieEscluse.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_categorieEscluse.ColumnHeadersVisible = False
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_categorieEscluse.DefaultCellStyle = DataGridViewCellStyle5
        Me._dgv_categorieEscluse.Location = New System.Drawing.Point(10, 44)
        Me._dgv_categorieEscluse.Name = "_dgv_categorieEscluse"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_categorieEscluse.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me._dgv_categorieEscluse.RowHeadersVisible = False
        Me._dgv_categorieEscluse.Size = New System.Drawing.Size(173, 105)
        Me._dgv_categorieEscluse.TabIndex = 77
        '_lstFidelity
        Me._lstFidelity.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me._lstFidelity.FullRowSelect = True
        Me._lstFidelity.HideSelection = False
        Me._lstFidelity.Location = New System.Drawing.Point(209, 343)
        Me._lstFidelity.MultiSelect = False
        Me._lstFidelity.Name = "_lstFidelity"
        Me._lstFidelity.Size = New System.Drawing.Size(408, 153)
        Me._lstFidelity.TabIndex = 76
        Me._lstFidelity.UseCompatibleStateImageBehavior = False
        Me._lstFidelity.View = System.Windows.Forms.View.Details
        'ColumnHeader1
        Me.ColumnHeader1.Text = "BARCODE"
        Me.ColumnHeader1.Width = 124
        'ColumnHeader2
        Me.ColumnHeader2.Text = "TIPOLOGIA"
        Me.ColumnHeader2.Width = 146
        'ColumnHeader3
        Me.ColumnHeader3.Text = "VALORE CORRENTE"
        Me.ColumnHeader3.Width = 140
        '_bnStampaFidelity
        Me._bnStampaFidelity.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnStampaFidelity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnStampaFidelity.ForeColor = System.Drawing.Color.White
        Me._bnStampaFidelity.Location = New System.Drawing.Point(623, 384)
        Me._bnStampaFidelity.Name = "_bnStampaFidelity"
        Me._bnStampaFidelity.Size = New System.Drawing.Size(97, 32)
        Me._bnStampaFidelity.TabIndex = 75
        Me._bnStampaFidelity.Text = "Stampa Card"
        Me._bnStampaFidelity.UseVisualStyleBackColor = False
        '_grbPremi
        Me._grbPremi.Controls.Add(Me._chkBonusRipetitivoFidelity)
        Me._grbPremi.Controls.Add(Me._txtBonusApplicatoFidelity)
        Me._grbPremi.Controls.Add(Me._lblBonusApplicato)
        Me._grbPremi.Controls.Add(Me._txtSogliaBonusFidelity)
        Me._grbPremi.Controls.Add(Me._lblSogliaBonus)
        Me._grbPremi.ForeColor = System.Drawing.Color.White
        Me._grbPremi.Location = New System.Drawing.Point(464, 263)
        Me._grbPremi.Name = "_grbPremi"
        Me._grbPremi.Size = New System.Drawing.Size(254, 75)
        Me._grbPremi.TabIndex = 52
        Me._grbPremi.TabStop = False
        Me._grbPremi.Text = "Premi"
        '_chkBonusRipetitivoFidelity
        Me._chkBonusRipetitivoFidelity.AutoSize = True
        Me._chkBonusRipetitivoFidelity.ForeColor = System.Drawing.Color.White
        Me._chkBonusRipetitivoFidelity.Location = New System.Drawing.Point(173, 44)
        Me._chkBonusRipetitivoFidelity.Name = "_chkBonusRipetitivoFidelity"
        Me._chkBonusRipetitivoFidelity.Size = New System.Drawing.Size(70, 17)
        Me._chkBonusRipetitivoFidelity.TabIndex = 49
        Me._chkBonusRipetitivoFidelity.Text = "Ripetitivo"
        Me._chkBonusRipetitivoFidelity.UseVisualStyleBackColor = True
        '_txtBonusApplicatoFidelity
        Me._txtBonusApplicatoFidelity.ForeColor = System.Drawing.Color.Black
        Me._txtBonusApplicatoFidelity.Location = New System.Drawing.Point(8, 42)
        Me._txtBonusApplicatoFidelity.MaxLength = 11
        Me._txtBonusApplicatoFidelity.Name = "_txtBonusApplicatoFidelity"
        Me._txtBonusApplicatoFidelity.Size = New System.Drawing.Size(73, 20)
        Me._txtBonusApplicatoFidelity.TabIndex = 48
        Me._txtBonusApplicatoFidelity.Text = "0"
        '_lblBonusApplicato
        Me._lblBonusApplicato.ForeColor = System.Drawing.Color.White
        Me._lblBonusApplicato.Location = New System.Drawing.Point(5, 24)
        Me._lblBonusApplicato.Name = "_lblBonusApplicato"
        Me._lblBonusApplicato.Size = New System.Drawing.Size(85, 20)
        Me._lblBonusApplicato.TabIndex = 47
        Me._lblBonusApplicato.Text = "Bonus applicato"
        '_txtSogliaBonusFidelity
        Me._txtSogliaBonusFidelity.ForeColor = System.Drawing.Color.Black
        Me._txtSogliaBonusFidelity.Location = New System.Drawing.Point(94, 43)
        Me._txtSogliaBonusFidelity.MaxLength = 11
        Me._txtSogliaBonusFidelity.Name = "_txtSogliaBonusFidelity"
        Me._txtSogliaBonusFidelity.Size = New System.Drawing.Size(73, 20)
        Me._txtSogliaBonusFidelity.TabIndex = 46
        Me._txtSogliaBonusFidelity.Text = "0"
        '_lblSogliaBonus
        Me._lblSogliaBonus.ForeColor = System.Drawing.Color.White
        Me._lblSogliaBonus.Location = New System.Drawing.Point(92, 24)
        Me._lblSogliaBonus.Name = "_lblSogliaBonus"
        Me._lblSogliaBonus.Size = New System.Drawing.Size(106, 20)
        Me._lblSogliaBonus.TabIndex = 45
        Me._lblSogliaBonus.Text = "Soglia bonus"
        '_bnInserisciFidelity
        Me._bnInserisciFidelity.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisciFidelity.ForeColor = System.Drawing.Color.White
        Me._bnInserisciFidelity.Location = New System.Drawing.Point(623, 343)
        Me._bnInserisciFidelity.Name = "_bnInserisciFidelity"
        Me._bnInserisciFidelity.Size = New System.Drawing.Size(97, 32)
        Me._bnInserisciFidelity.TabIndex = 72
        Me._bnInserisciFidelity.Text = "Inserisci Card"
        Me._bnInserisciFidelity.UseVisualStyleBackColor = False
        '_bnAnnullaFidelity
        Me._bnAnnullaFidelity.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnullaFidelity.ForeColor = System.Drawing.Color.White
        Me._bnAnnullaFidelity.Location = New System.Drawing.Point(623, 425)
        Me._bnAnnullaFidelity.Name = "_bnAnnullaFidelity"
        Me._bnAnnullaFidelity.Size = New System.Drawing.Size(97, 32)
        Me._bnAnnullaFidelity.TabIndex = 73
        Me._bnAnnullaFidelity.Text = "Annulla"
        Me._bnAnnullaFidelity.UseVisualStyleBackColor = False
        '_grbCodici
        Me._grbCodici.Controls.Add(Me._txtImprontaBiometricaFidelity)
        Me._grbCodici.Controls.Add(Me._lblImprontaBiometrica)
        Me._grbCodici.Controls.Add(Me._txtBarcode2DFidelity)
        Me._grbCodici.Controls.Add(Me._lblarcode2DFidelity)
        Me._grbCodici.Controls.Add(Me._txtBarcodeFidelity)
        Me._grbCodici.Controls.Add(Me._lblBarcodeFidelity)
        Me._grbCodici.ForeColor = System.Drawing.Color.White
        Me._grbCodici.Location = New System.Drawing.Point(13, 200)
        Me._grbCodici.Name = "_grbCodici"
        Me._grbCodici.Size = New System.Drawing.Size(445, 59)
        Me._grbCodici.TabIndex = 51
        Me._grbCodici.TabStop = False
        Me._grbCodici.Text = "Codici a barre"
        '_txtImprontaBiometricaFidelity
        Me._txtImprontaBiometricaFidelity.ForeColor = System.Drawing.Color.Black
        Me._txtImprontaBiometricaFidelity.Location = New System.Drawing.Point(292, 31)
        Me._txtImprontaBiometricaFidelity.MaxLength = 50
        Me._txtImprontaBiometricaFidelity.Name = "_txtImprontaBiometricaFidelity"
        Me._txtImprontaBiometricaFidelity.Size = New System.Drawing.Size(132, 20)
        Me._txtImprontaBiometricaFidelity.TabIndex = 59
        '_lblImprontaBiometrica
        Me._lblImprontaBiometrica.ForeColor = System.Drawing.Color.White
        Me._lblImprontaBiometrica.Location = New System.Drawing.Point(290, 15)
        Me._lblImprontaBiometrica.Name = "_lblImprontaBiometrica"
        Me._lblImprontaBiometrica.Size = New System.Drawing.Size(121, 20)
        Me._lblImprontaBiometrica.TabIndex = 58
        Me._lblImprontaBiometrica.Text = "Impronta biometrica"
        '_txtBarcode2DFidelity
        Me._txtBarcode2DFidelity.ForeColor = System.Drawing.Color.Black
        Me._txtBarcode2DFidelity.Location = New System.Drawing.Point(154, 31)
        Me._txtBarcode2DFidelity.MaxLength = 11
        Me._txtBarcode2DFidelity.Name = "_txtBarcode2DFidelity"
        Me._txtBarcode2DFidelity.Size = New System.Drawing.Size(132, 20)
        Me._txtBarcode2DFidelity.TabIndex = 57
        '_lblarcode2DFidelity
        Me._lblarcode2DFidelity.ForeColor = System.Drawing.Color.White
        Me._lblarcode2DFidelity.Location = New System.Drawing.Point(152, 16)
        Me._lblarcode2DFidelity.Name = "_lblarcode2DFidelity"
        Me._lblarcode2DFidelity.Size = New System.Drawing.Size(121, 20)
        Me._lblarcode2DFidelity.TabIndex = 56
        Me._lblarcode2DFidelity.Text = "Barcode 2D card"
        '_txtBarcodeFidelity
        Me._txtBarcodeFidelity.ForeColor = System.Drawing.Color.Black
        Me._txtBarcodeFidelity.Location = New System.Drawing.Point(15, 31)
        Me._txtBarcodeFidelity.MaxLength = 11
        Me._txtBarcodeFidelity.Name = "_txtBarcodeFidelity"
        Me._txtBarcodeFidelity.Size = New System.Drawing.Size(132, 20)
        Me._txtBarcodeFidelity.TabIndex = 55
        '_lblBarcodeFidelity
        Me._lblBarcodeFidelity.ForeColor = System.Drawing.Color.White
        Me._lblBarcodeFidelity.Location = New System.Drawing.Point(12, 15)
        Me._lblBarcodeFidelity.Name = "_lblBarcodeFidelity"
        Me._lblBarcodeFidelity.Size = New System.Drawing.Size(121, 20)
        Me._lblBarcodeFidelity.TabIndex = 54
        Me._lblBarcodeFidelity.Text = "Barcode card"
        '_grbFidelity
        Me._grbFidelity.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._grbFidelity.Controls.Add(Me._pcbLogoCard)
        Me._grbFidelity.Controls.Add(Me._chkStampaTagliandoFidelity)
        Me._grbFidelity.Controls.Add(Me._txtResiduoRossaFidelity)
        Me._grbFidelity.Controls.Add(Me._txtFidoFidelity)
        Me._grbFidelity.Controls.Add(Me._bnImmagineFidelity)
        Me._grbFidelity.Controls.Add(Me._txtImmagineFidelity)
        Me._grbFidelity.Controls.Add(Me._lblImmagineFidelity)
        Me._grbFidelity.Controls.Add(Me._cmbUnitaMisuraFidelity)
        Me._grbFidelity.Controls.Add(Me._txtPuntiFidelity)
        Me._grbFidelity.Controls.Add(Me._lblUguale)
        Me._grbFidelity.Controls.Add(Me._lblPuntiFidelity)
        Me._grbFidelity.Controls.Add(Me._txtImportoCorrenteFidelity)
        Me._grbFidelity.Controls.Add(Me._lblImportoCorrenteFidelity)
        Me._grbFidelity.Controls.Add(Me._cmbTipologiaFidelity)
        Me._grbFidelity.Controls.Add(Me._lblTipologiaFidelity)
        Me._grbFidelity.Controls.Add(Me._txtEuroFidelity)
        Me._grbFidelity.Controls.Add(Me._lblEuroFidelity)
        Me._grbFidelity.Controls.Add(Me._lblUnitaMisuraFidelity)
        Me._grbFidelity.Controls.Add(Me._lblFidoMassimoFidelity)
        Me._grbFidelity.Controls.Add(Me._lblResiduoRossaFidelity)
        Me._grbFidelity.ForeColor = System.Drawing.Color.White
        Me._grbFidelity.Location = New System.Drawing.Point(13, 3)
        Me._grbFidelity.Name = "_grbFidelity"
        Me._grbFidelity.Size = New System.Drawing.Size(445, 197)
        Me._grbFidelity.TabIndex = 50
        Me._grbFidelity.TabStop = False
        Me._grbFidelity.Text = "Fidelity"
        '_pcbLogoCard
        Me._pcbLogoCard.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pcbLogoCard.Location = New System.Drawing.Point(235, 64)
        Me._pcbLogoCard.Name = "_pcbLogoCard"
        Me._pcbLogoCard.Size = New System.Drawing.Size(176, 33)
        Me._pcbLogoCard.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._pcbLogoCard.TabIndex = 71
        Me._pcbLogoCard.TabStop = False
        Me._pcbLogoCard.Visible = False
        '_chkStampaTagliandoFidelity
        Me._chkStampaTagliandoFidelity.AutoSize = True
        Me._chkStampaTagliandoFidelity.ForeColor = System.Drawing.Color.White
        Me._chkStampaTagliandoFidelity.Location = New System.Drawing.Point(315, 35)
        Me._chkStampaTagliandoFidelity.Name = "_chkStampaTagliandoFidelity"
        Me._chkStampaTagliandoFidelity.Size = New System.Drawing.Size(108, 17)
        Me._chkStampaTagliandoFidelity.TabIndex = 70
        Me._chkStampaTagliandoFidelity.Text = "Stampa tagliando"
        Me._chkStampaTagliandoFidelity.UseVisualStyleBackColor = True
        '_txtResiduoRossaFidelity
        Me._txtResiduoRossaFidelity.BackColor = System.Drawing.Color.White
        Me._txtResiduoRossaFidelity.ForeColor = System.Drawing.Color.Black
        Me._txtResiduoRossaFidelity.Location = New System.Drawing.Point(324, 114)
        Me._txtResiduoRossaFidelity.MaxLength = 11
        Me._txtResiduoRossaFidelity.Name = "_txtResiduoRossaFidelity"
        Me._txtResiduoRossaFidelity.ReadOnly = True
        Me._txtResiduoRossaFidelity.Size = New System.Drawing.Size(100, 20)
        Me._txtResiduoRossaFidelity.TabIndex = 69
        Me._txtResiduoRossaFidelity.Text = "0"
        Me._txtResiduoRossaFidelity.Visible = False
        '_txtFidoFidelity
        Me._txtFidoFidelity.BackColor = System.Drawing.Color.White
        Me._txtFidoFidelity.ForeColor = System.Drawing.Color.Black
        Me._txtFidoFidelity.Location = New System.Drawing.Point(219, 114)
        Me._txtFidoFidelity.MaxLength = 11
        Me._txtFidoFidelity.Name = "_txtFidoFidelity"
        Me._txtFidoFidelity.Size = New System.Drawing.Size(100, 20)
        Me._txtFidoFidelity.TabIndex = 67
        Me._txtFidoFidelity.Text = "0"
        Me._txtFidoFidelity.Visible = False
        '_bnImmagineFidelity
        Me._bnImmagineFidelity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnImmagineFidelity.ForeColor = System.Drawing.Color.White
        Me._bnImmagineFidelity.Location = New System.Drawing.Point(364, 154)
        Me._bnImmagineFidelity.Name = "_bnImmagineFidelity"
        Me._bnImmagineFidelity.Size = New System.Drawing.Size(43, 24)
        Me._bnImmagineFidelity.TabIndex = 65
        Me._bnImmagineFidelity.Text = "..."
        '_txtImmagineFidelity
        Me._txtImmagineFidelity.ForeColor = System.Drawing.Color.Black
        Me._txtImmagineFidelity.Location = New System.Drawing.Point(14, 157)
        Me._txtImmagineFidelity.MaxLength = 250
        Me._txtImmagineFidelity.Name = "_txtImmagineFidelity"
        Me._txtImmagineFidelity.Size = New System.Drawing.Size(338, 20)
        Me._txtImmagineFidelity.TabIndex = 64
        '_lblImmagineFidelity
        Me._lblImmagineFidelity.ForeColor = System.Drawing.Color.White
        Me._lblImmagineFidelity.Location = New System.Drawing.Point(12, 140)
        Me._lblImmagineFidelity.Name = "_lblImmagineFidelity"
        Me._lblImmagineFidelity.Size = New System.Drawing.Size(135, 20)
        Me._lblImmagineFidelity.TabIndex = 63
        Me._lblImmagineFidelity.Text = "Immagine sfondo"
        '_cmbUnitaMisuraFidelity
        Me._cmbUnitaMisuraFidelity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbUnitaMisuraFidelity.FormattingEnabled = True
        Me._cmbUnitaMisuraFidelity.Location = New System.Drawing.Point(184, 33)
        Me._cmbUnitaMisuraFidelity.Name = "_cmbUnitaMisuraFidelity"
        Me._cmbUnitaMisuraFidelity.Size = New System.Drawing.Size(76, 21)
        Me._cmbUnitaMisuraFidelity.TabIndex = 57
        '_txtPuntiFidelity
        Me._txtPuntiFidelity.ForeColor = System.Drawing.Color.Black
        Me._txtPuntiFidelity.Location = New System.Drawing.Point(115, 77)
        Me._txtPuntiFidelity.MaxLength = 11
        Me._txtPuntiFidelity.Name = "_txtPuntiFidelity"
        Me._txtPuntiFidelity.Size = New System.Drawing.Size(75, 20)
        Me._txtPuntiFidelity.TabIndex = 54
        Me._txtPuntiFidelity.Text = "0"
        '_lblUguale
        Me._lblUguale.ForeColor = System.Drawing.Color.White
        Me._lblUguale.Location = New System.Drawing.Point(94, 80)
        Me._lblUguale.Name = "_lblUguale"
        Me._lblUguale.Size = New System.Drawing.Size(15, 20)
        Me._lblUguale.TabIndex = 56
        Me._lblUguale.Text = "="
        '_lblPuntiFidelity
        Me._lblPuntiFidelity.ForeColor = System.Drawing.Color.White
        Me._lblPuntiFidelity.Location = New System.Drawing.Point(112, 60)
        Me._lblPuntiFidelity.Name = "_lblPuntiFidelity"
        Me._lblPuntiFidelity.Size = New System.Drawing.Size(78, 20)
        Me._lblPuntiFidelity.TabIndex = 55
        Me._lblPuntiFidelity.Text = "Punti"
        '_txtImportoCorrenteFidelity
        Me._txtImportoCorrenteFidelity.BackColor = System.Drawing.Color.White
        Me._txtImportoCorrenteFidelity.ForeColor = System.Drawing.Color.Black
        Me._txtImportoCorrenteFidelity.Location = New System.Drawing.Point(15, 114)
        Me._txtImportoCorrenteFidelity.MaxLength = 11
        Me._txtImportoCorrenteFidelity.Name = "_txtImportoCorrenteFidelity"
        Me._txtImportoCorrenteFidelity.Size = New System.Drawing.Size(200, 20)
        Me._txtImportoCorrenteFidelity.TabIndex = 49
        Me._txtImportoCorrenteFidelity.Text = "0"
        '_lblImportoCorrenteFidelity
        Me._lblImportoCorrenteFidelity.ForeColor = System.Drawing.Color.White
        Me._lblImportoCorrenteFidelity.Location = New System.Drawing.Point(12, 100)
        Me._lblImportoCorrenteFidelity.Name = "_lblImportoCorrenteFidelity"
        Me._lblImportoCorrenteFidelity.Size = New System.Drawing.Size(135, 20)
        Me._lblImportoCorrenteFidelity.TabIndex = 48
        Me._lblImportoCorrenteFidelity.Text = "Importo corrente"
        '_cmbTipologiaFidelity
        Me._cmbTipologiaFidelity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbTipologiaFidelity.FormattingEnabled = True
        Me._cmbTipologiaFidelity.Location = New System.Drawing.Point(14, 34)
        Me._cmbTipologiaFidelity.Name = "_cmbTipologiaFidelity"
        Me._cmbTipologiaFidelity.Size = New System.Drawing.Size(161, 21)
        Me._cmbTipologiaFidelity.TabIndex = 45
        '_lblTipologiaFidelity
        Me._lblTipologiaFidelity.ForeColor = System.Drawing.Color.White
        Me._lblTipologiaFidelity.Location = New System.Drawing.Point(12, 16)
        Me._lblTipologiaFidelity.Name = "_lblTipologiaFidelity"
        Me._lblTipologiaFidelity.Size = New System.Drawing.Size(135, 20)
        Me._lblTipologiaFidelity.TabIndex = 44
        Me._lblTipologiaFidelity.Text = "Tipologia"
        '_txtEuroFidelity
        Me._txtEuroFidelity.ForeColor = System.Drawing.Color.Black
        Me._txtEuroFidelity.Location = New System.Drawing.Point(15, 77)
        Me._txtEuroFidelity.MaxLength = 11
        Me._txtEuroFidelity.Name = "_txtEuroFidelity"
        Me._txtEuroFidelity.Size = New System.Drawing.Size(75, 20)
        Me._txtEuroFidelity.TabIndex = 43
        Me._txtEuroFidelity.Text = "0"
        '_lblEuroFidelity
        Me._lblEuroFidelity.ForeColor = System.Drawing.Color.White
        Me._lblEuroFidelity.Location = New System.Drawing.Point(11, 60)
        Me._lblEuroFidelity.Name = "_lblEuroFidelity"
        Me._lblEuroFidelity.Size = New System.Drawing.Size(95, 20)
        Me._lblEuroFidelity.TabIndex = 42
        Me._lblEuroFidelity.Text = "Euro"
        '_lblUnitaMisuraFidelity
        Me._lblUnitaMisuraFidelity.ForeColor = System.Drawing.Color.White
        Me._lblUnitaMisuraFidelity.Location = New System.Drawing.Point(181, 16)
        Me._lblUnitaMisuraFidelity.Name = "_lblUnitaMisuraFidelity"
        Me._lblUnitaMisuraFidelity.Size = New System.Drawing.Size(83, 20)
        Me._lblUnitaMisuraFidelity.TabIndex = 58
        Me._lblUnitaMisuraFidelity.Text = "Unità di misura"
        '_lblFidoMassimoFidelity
        Me._lblFidoMassimoFidelity.ForeColor = System.Drawing.Color.White
        Me._lblFidoMassimoFidelity.Location = New System.Drawing.Point(219, 100)
        Me._lblFidoMassimoFidelity.Name = "_lblFidoMassimoFidelity"
        Me._lblFidoMassimoFidelity.Size = New System.Drawing.Size(99, 20)
        Me._lblFidoMassimoFidelity.TabIndex = 66
        Me._lblFidoMassimoFidelity.Text = "Fido massimo"
        Me._lblFidoMassimoFidelity.Visible = False
        '_lblResiduoRossaFidelity
        Me._lblResiduoRossaFidelity.ForeColor = System.Drawing.Color.White
        Me._lblResiduoRossaFidelity.Location = New System.Drawing.Point(324, 100)
        Me._lblResiduoRossaFidelity.Name = "_lblResiduoRossaFidelity"
        Me._lblResiduoRossaFidelity.Size = New System.Drawing.Size(99, 20)
        Me._lblResiduoRossaFidelity.TabIndex = 68
        Me._lblResiduoRossaFidelity.Text = "Residuo"
        Me._lblResiduoRossaFidelity.Visible = False
        '_grbMovimenti
        Me._grbMovimenti.Controls.Add(Me._ctrlTastierinoFidelity)
        Me._grbMovimenti.Controls.Add(Me._txtRicaricaFidelity)
        Me._grbMovimenti.Controls.Add(Me._bnScarica)
        Me._grbMovimenti.Controls.Add(Me._bnCarica)
        Me._grbMovimenti.ForeColor = System.Drawing.Color.White
        Me._grbMovimenti.Location = New System.Drawing.Point(464, 3)
        Me._grbMovimenti.Name = "_grbMovimenti"
        Me._grbMovimenti.Size = New System.Drawing.Size(254, 260)
        Me._grbMovimenti.TabIndex = 48
        Me._grbMovimenti.TabStop = False
        Me._grbMovimenti.Text = "Movimenti"
        '_ctrlTastierinoFidelity
        Me._ctrlTastierinoFidelity.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._ctrlTastierinoFidelity.Location = New System.Drawing.Point(23, 48)
        Me._ctrlTastierinoFidelity.Name = "_ctrlTastierinoFidelity"
        Me._ctrlTastierinoFidelity.Size = New System.Drawing.Size(203, 202)
        Me._ctrlTastierinoFidelity.TabIndex = 72
        Me._ctrlTastierinoFidelity.Valore = Nothing
        '_txtRicaricaFidelity
        Me._txtRicaricaFidelity.ForeColor = System.Drawing.Color.Black
        Me._txtRicaricaFidelity.Location = New System.Drawing.Point(25, 19)
        Me._txtRicaricaFidelity.MaxLength = 11
        Me._txtRicaricaFidelity.Name = "_txtRicaricaFidelity"
        Me._txtRicaricaFidelity.Size = New System.Drawing.Size(101, 20)
        Me._txtRicaricaFidelity.TabIndex = 45
        Me._txtRicaricaFidelity.Text = "0"
        '_bnScarica
        Me._bnScarica.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnScarica.ForeColor = System.Drawing.Color.White
        Me._bnScarica.Location = New System.Drawing.Point(132, 17)
        Me._bnScarica.Name = "_bnScarica"
        Me._bnScarica.Size = New System.Drawing.Size(94, 25)
        Me._bnScarica.TabIndex = 71
        Me._bnScarica.Text = "Scarica"
        Me._bnScarica.UseVisualStyleBackColor = False
        Me._bnScarica.Visible = False
        '_bnCarica
        Me._bnCarica.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnCarica.Location = New System.Drawing.Point(132, 17)
        Me._bnCarica.Name = "_bnCarica"
        Me._bnCarica.Size = New System.Drawing.Size(94, 25)
        Me._bnCarica.TabIndex = 46
        Me._bnCarica.Text = "Carica"
        Me._bnCarica.UseVisualStyleBackColor = False
        '_bnRicerca
        Me._bnRicerca.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRicerca.ForeColor = System.Drawing.Color.White
        Me._bnRicerca.Location = New System.Drawing.Point(168, 587)
        Me._bnRicerca.Name = "_bnRicerca"
        Me._bnRicerca.Size = New System.Drawing.Size(72, 32)
        Me._bnRicerca.TabIndex = 75
        Me._bnRicerca.Text = "Ricerca"
        Me._bnRicerca.UseVisualStyleBackColor = False
        '_bnInserisce
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisce.ForeColor = System.Drawing.Color.White
        Me._bnInserisce.Location = New System.Drawing.Point(12, 587)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 74
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '_bnElimina
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(90, 587)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 76
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '_bnAnnulla
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(760, 587)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 77
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '_OpenFile
        Me._OpenFile.RestoreDirectory = True
        Me._OpenFile.Title = "Seleziona"
        '_btnAzzeraFidelity
        Me._btnAzzeraFidelity.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnAzzeraFidelity.ForeColor = System.Drawing.Color.White
        Me._btnAzzeraFidelity.Location = New System.Drawing.Point(246, 587)
        Me._btnAzzeraFidelity.Name = "_btnAzzeraFidelity"
        Me._btnAzzeraFidelity.Size = New System.Drawing.Size(333, 32)
        Me._btnAzzeraFidelity.TabIndex = 79
        Me._btnAzzeraFidelity.Text = "Azzera Fidelity Scalare Plus"
        Me._btnAzzeraFidelity.UseVisualStyleBackColor = False
        '_btnKeyboard
        Me._btnKeyboard.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnKeyboard.ForeColor = System.Drawing.Color.White
        Me._btnKeyboard.Location = New System.Drawing.Point(585, 587)
        Me._btnKeyboard.Name = "_btnKeyboard"
        Me._btnKeyboard.Size = New System.Drawing.Size(72, 32)
        Me._btnKeyboard.TabIndex = 80
        Me._btnKeyboard.Text = "Keyb..."
        Me._btnKeyboard.UseVisualStyleBackColor = False
        'A041_Clienti
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(844, 631)
        Me.Controls.Add(Me._btnKeyboard)
        Me.Controls.Add(Me._btnAzzeraFidelity)
        Me.Controls.Add(Me._tabClienti)
        Me.Controls.Add(Me._bnRicerca)
        Me.Controls.Add(Me._bnInserisce)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnAnnulla)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._tabClienti.ResumeLayout(False)
        Me._tbpAnagrafica.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me._gbGeneral.ResumeLayout(False)
        Me._gbGeneral.PerformLayout()
        CType(Me._dgv_ListaComuni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._STAORG_dgv_ListaComuni, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gbPagamenti.ResumeLayout(False)
        Me._gbPagamenti.PerformLayout()
        Me._tbpAnagrafica2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me._gbPromozione.ResumeLayout(False)
        Me._gbSconti.ResumeLayout(False)
        Me._gbSconti.PerformLayout()
        Me._gbOrdine.ResumeLayout(False)
        Me._tbpAnnotazioni.ResumeLayout(False)
        Me._grbNote.ResumeLayout(False)
        Me._grbNote.PerformLayout()
        Me._tbpFidelity.ResumeLayout(False)
        Me._grbPeriodoValiditaFidelity.ResumeLayout(False)
        Me._grbPeriodoValiditaFidelity.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me._dgv_categorieEscluse, System.ComponentModel.ISupportInitialize).EndInit()
        Me._grbPremi.ResumeLayout(False)
        Me._grbPremi.PerformLayout()
        Me._grbCodici.ResumeLayout(False)
        Me._grbCodici.PerformLayout()
        Me._grbFidelity.ResumeLayout(False)
        Me._grbFidelity.PerformLayout()
        CType(Me._pcbLogoCard, System.ComponentModel.ISupportInitialize).EndInit()
        Me._grbMovimenti.ResumeLayout(False)
        Me._grbMovimenti.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
