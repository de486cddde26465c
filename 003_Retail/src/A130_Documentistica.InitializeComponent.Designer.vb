Partial Class A130_Documentistica
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._txt_note = New System.Windows.Forms.TextBox()
        Me._bnEsci = New System.Windows.Forms.Button()
        Me._bnRicerca = New System.Windows.Forms.Button()
        Me._bnAnnulla = New System.Windows.Forms.Button()
        Me._bnRegistra = New System.Windows.Forms.Button()
        Me._cmbDenVettori = New System.Windows.Forms.ComboBox()
        Me._txtTariffaVettore = New System.Windows.Forms.TextBox()
        Me._lblTariffaVettore = New System.Windows.Forms.Label()
        Me._txtCodVettore = New System.Windows.Forms.TextBox()
        Me._txtBanca = New System.Windows.Forms.TextBox()
        Me._txtIBan = New System.Windows.Forms.TextBox()
        Me._lblIban = New System.Windows.Forms.Label()
        Me._cmbDenPagamento = New System.Windows.Forms.ComboBox()
        Me._lblBanca = New System.Windows.Forms.Label()
        Me._lblDenominazionePagamento = New System.Windows.Forms.Label()
        Me._txtCodPagamento = New System.Windows.Forms.TextBox()
        Me._txtComune = New System.Windows.Forms.TextBox()
        Me._txtVariazione = New System.Windows.Forms.TextBox()
        Me._lblVariazione = New System.Windows.Forms.Label()
        Me._txtCap = New System.Windows.Forms.TextBox()
        Me._lblCap = New System.Windows.Forms.Label()
        Me._txtProvincia = New System.Windows.Forms.TextBox()
        Me._lblProvincia = New System.Windows.Forms.Label()
        Me._txtCodFiscale = New System.Windows.Forms.TextBox()
        Me._lblCodFiscale = New System.Windows.Forms.Label()
        Me._txtIva = New System.Windows.Forms.TextBox()
        Me._lblIva = New System.Windows.Forms.Label()
        Me._lblComune = New System.Windows.Forms.Label()
        Me._txtVia = New System.Windows.Forms.TextBox()
        Me._lblVia = New System.Windows.Forms.Label()
        Me._txtDenominazione = New System.Windows.Forms.TextBox()
        Me._txtCodCliente = New System.Windows.Forms.TextBox()
        Me._rbRica42 = New System.Windows.Forms.RadioButton()
        Me._rbFattA42 = New System.Windows.Forms.RadioButton()
        Me._rbAttestatoVendita = New System.Windows.Forms.RadioButton()
        Me._rbFattImmediata = New System.Windows.Forms.RadioButton()
        Me._rbNonRiscosso = New System.Windows.Forms.RadioButton()
        Me._rbCarteValori = New System.Windows.Forms.RadioButton()
        Me._rbPatentino = New System.Windows.Forms.RadioButton()
        Me._rbRicevuta = New System.Windows.Forms.RadioButton()
        Me._rbFattura = New System.Windows.Forms.RadioButton()
        Me._rbDDT = New System.Windows.Forms.RadioButton()
        Me._txt_destinazione = New System.Windows.Forms.TextBox()
        Me._lbl_destinazione = New System.Windows.Forms.Label()
        Me._lblDataDoc = New System.Windows.Forms.Label()
        Me._lblNumeroDoc = New System.Windows.Forms.Label()
        Me._lblTitolo = New System.Windows.Forms.Label()
        Me._panPagamento = New System.Windows.Forms.Panel()
        Me._dtp_DataScadenzaPagamento = New System.Windows.Forms.DateTimePicker()
        Me._chkAbilitaDataScadenza = New System.Windows.Forms.CheckBox()
        Me._panPagamentoTITLE = New System.Windows.Forms.Label()
        Me._Lbl_DataScadenzaPagamento = New System.Windows.Forms.Label()
        Me._panDocumento = New System.Windows.Forms.Panel()
        Me._txtSezionale = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._txtNumeroDoc = New System.Windows.Forms.TextBox()
        Me._dtp_DataDoc = New System.Windows.Forms.DateTimePicker()
        Me._cmbCausali = New System.Windows.Forms.ComboBox()
        Me._lblCausale = New System.Windows.Forms.Label()
        Me._panDocumentoTITLE = New System.Windows.Forms.Label()
        Me._panVettore = New System.Windows.Forms.Panel()
        Me._panVettoreTITLE = New System.Windows.Forms.Label()
        Me._panClienti = New System.Windows.Forms.Panel()
        Me._txtIdOrdAcquisto = New System.Windows.Forms.TextBox()
        Me._lblIdAcq = New System.Windows.Forms.Label()
        Me._txtCIG = New System.Windows.Forms.TextBox()
        Me._txtCUP = New System.Windows.Forms.TextBox()
        Me._lblCIG = New System.Windows.Forms.Label()
        Me._lblCUP = New System.Windows.Forms.Label()
        Me._txtCodiceDestinatario = New System.Windows.Forms.TextBox()
        Me._txtPEC = New System.Windows.Forms.TextBox()
        Me._lblCodiceDestinatario = New System.Windows.Forms.Label()
        Me._lblPEC = New System.Windows.Forms.Label()
        Me._panClientiTITLE = New System.Windows.Forms.Label()
        Me._panNote = New System.Windows.Forms.Panel()
        Me._lblAliquota = New System.Windows.Forms.Label()
        Me._cmbAliquota = New System.Windows.Forms.ComboBox()
        Me._panNoteTITLE = New System.Windows.Forms.Label()
        Me._rbDocInt = New System.Windows.Forms.RadioButton()
        Me._rbAttestatoVenditaImmediato = New System.Windows.Forms.RadioButton()
        Me._cmbListaEsercenti = New System.Windows.Forms.ComboBox()
        Me._cmbListaEsigibilitaIVA = New System.Windows.Forms.ComboBox()
        Me._rbFatturaACCONTO = New System.Windows.Forms.RadioButton()
        Me._panPagamento.SuspendLayout()
        Me._panDocumento.SuspendLayout()
        Me._panVettore.SuspendLayout()
        Me._panClienti.SuspendLayout()
        Me._panNote.SuspendLayout()
        Me.SuspendLayout()
        '
        '_txt_note
        '
        Me._txt_note.BackColor = System.Drawing.Color.White
        Me._txt_note.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_note.Location = New System.Drawing.Point(7, 27)
        Me._txt_note.Multiline = True
        Me._txt_note.Name = "_txt_note"
        Me._txt_note.Size = New System.Drawing.Size(402, 84)
        Me._txt_note.TabIndex = 1
        '
        '_bnEsci
        '
        Me._bnEsci.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnEsci.Enabled = False
        Me._bnEsci.ForeColor = System.Drawing.Color.Blue
        Me._bnEsci.Location = New System.Drawing.Point(776, 579)
        Me._bnEsci.Name = "_bnEsci"
        Me._bnEsci.Size = New System.Drawing.Size(80, 40)
        Me._bnEsci.TabIndex = 22
        Me._bnEsci.Text = "ANNULLA"
        Me._bnEsci.UseVisualStyleBackColor = False
        '
        '_bnRicerca
        '
        Me._bnRicerca.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnRicerca.Enabled = False
        Me._bnRicerca.ForeColor = System.Drawing.Color.Blue
        Me._bnRicerca.Location = New System.Drawing.Point(98, 579)
        Me._bnRicerca.Name = "_bnRicerca"
        Me._bnRicerca.Size = New System.Drawing.Size(80, 40)
        Me._bnRicerca.TabIndex = 20
        Me._bnRicerca.Text = "RICERCA"
        Me._bnRicerca.UseVisualStyleBackColor = False
        Me._bnRicerca.Visible = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnAnnulla.Enabled = False
        Me._bnAnnulla.ForeColor = System.Drawing.Color.Blue
        Me._bnAnnulla.Location = New System.Drawing.Point(736, 579)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(120, 40)
        Me._bnAnnulla.TabIndex = 21
        Me._bnAnnulla.Text = "TORNA IN VENDITA"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnRegistra
        '
        Me._bnRegistra.BackColor = System.Drawing.Color.Red
        Me._bnRegistra.Enabled = False
        Me._bnRegistra.ForeColor = System.Drawing.Color.White
        Me._bnRegistra.Location = New System.Drawing.Point(12, 579)
        Me._bnRegistra.Name = "_bnRegistra"
        Me._bnRegistra.Size = New System.Drawing.Size(80, 40)
        Me._bnRegistra.TabIndex = 19
        Me._bnRegistra.Text = "REGISTRA"
        Me._bnRegistra.UseVisualStyleBackColor = False
        '
        '_cmbDenVettori
        '
        Me._cmbDenVettori.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbDenVettori.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbDenVettori.FormattingEnabled = True
        Me._cmbDenVettori.Location = New System.Drawing.Point(44, 37)
        Me._cmbDenVettori.Name = "_cmbDenVettori"
        Me._cmbDenVettori.Size = New System.Drawing.Size(231, 21)
        Me._cmbDenVettori.TabIndex = 2
        '
        '_txtTariffaVettore
        '
        Me._txtTariffaVettore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTariffaVettore.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtTariffaVettore.Location = New System.Drawing.Point(44, 68)
        Me._txtTariffaVettore.Name = "_txtTariffaVettore"
        Me._txtTariffaVettore.Size = New System.Drawing.Size(84, 20)
        Me._txtTariffaVettore.TabIndex = 4
        Me._txtTariffaVettore.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_lblTariffaVettore
        '
        Me._lblTariffaVettore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTariffaVettore.Location = New System.Drawing.Point(6, 71)
        Me._lblTariffaVettore.Name = "_lblTariffaVettore"
        Me._lblTariffaVettore.Size = New System.Drawing.Size(97, 20)
        Me._lblTariffaVettore.TabIndex = 3
        Me._lblTariffaVettore.Text = "Tariffa"
        '
        '_txtCodVettore
        '
        Me._txtCodVettore.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtCodVettore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCodVettore.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodVettore.Location = New System.Drawing.Point(173, 3)
        Me._txtCodVettore.Name = "_txtCodVettore"
        Me._txtCodVettore.ReadOnly = True
        Me._txtCodVettore.Size = New System.Drawing.Size(107, 20)
        Me._txtCodVettore.TabIndex = 1
        Me._txtCodVettore.Visible = False
        '
        '_txtBanca
        '
        Me._txtBanca.BackColor = System.Drawing.Color.White
        Me._txtBanca.ForeColor = System.Drawing.Color.Black
        Me._txtBanca.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._txtBanca.Location = New System.Drawing.Point(50, 87)
        Me._txtBanca.MaxLength = 400
        Me._txtBanca.Multiline = True
        Me._txtBanca.Name = "_txtBanca"
        Me._txtBanca.Size = New System.Drawing.Size(359, 64)
        Me._txtBanca.TabIndex = 7
        '
        '_txtIBan
        '
        Me._txtIBan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtIBan.ForeColor = System.Drawing.Color.Black
        Me._txtIBan.Location = New System.Drawing.Point(50, 61)
        Me._txtIBan.MaxLength = 34
        Me._txtIBan.Name = "_txtIBan"
        Me._txtIBan.Size = New System.Drawing.Size(359, 20)
        Me._txtIBan.TabIndex = 5
        '
        '_lblIban
        '
        Me._lblIban.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIban.ForeColor = System.Drawing.Color.Black
        Me._lblIban.Location = New System.Drawing.Point(7, 64)
        Me._lblIban.Name = "_lblIban"
        Me._lblIban.Size = New System.Drawing.Size(100, 20)
        Me._lblIban.TabIndex = 4
        Me._lblIban.Text = "IBAN"
        '
        '_cmbDenPagamento
        '
        Me._cmbDenPagamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbDenPagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbDenPagamento.ForeColor = System.Drawing.Color.Black
        Me._cmbDenPagamento.FormattingEnabled = True
        Me._cmbDenPagamento.Location = New System.Drawing.Point(50, 34)
        Me._cmbDenPagamento.Name = "_cmbDenPagamento"
        Me._cmbDenPagamento.Size = New System.Drawing.Size(253, 21)
        Me._cmbDenPagamento.TabIndex = 3
        '
        '_lblBanca
        '
        Me._lblBanca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBanca.ForeColor = System.Drawing.Color.Black
        Me._lblBanca.Location = New System.Drawing.Point(7, 87)
        Me._lblBanca.Name = "_lblBanca"
        Me._lblBanca.Size = New System.Drawing.Size(100, 20)
        Me._lblBanca.TabIndex = 6
        Me._lblBanca.Text = "Banca"
        '
        '_lblDenominazionePagamento
        '
        Me._lblDenominazionePagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDenominazionePagamento.ForeColor = System.Drawing.Color.Black
        Me._lblDenominazionePagamento.Location = New System.Drawing.Point(7, 37)
        Me._lblDenominazionePagamento.Name = "_lblDenominazionePagamento"
        Me._lblDenominazionePagamento.Size = New System.Drawing.Size(141, 20)
        Me._lblDenominazionePagamento.TabIndex = 2
        Me._lblDenominazionePagamento.Text = "Forma"
        '
        '_txtCodPagamento
        '
        Me._txtCodPagamento.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtCodPagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCodPagamento.ForeColor = System.Drawing.Color.Black
        Me._txtCodPagamento.Location = New System.Drawing.Point(6, 114)
        Me._txtCodPagamento.Name = "_txtCodPagamento"
        Me._txtCodPagamento.ReadOnly = True
        Me._txtCodPagamento.Size = New System.Drawing.Size(107, 20)
        Me._txtCodPagamento.TabIndex = 1
        Me._txtCodPagamento.Visible = False
        '
        '_txtComune
        '
        Me._txtComune.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtComune.Location = New System.Drawing.Point(113, 102)
        Me._txtComune.Name = "_txtComune"
        Me._txtComune.Size = New System.Drawing.Size(146, 20)
        Me._txtComune.TabIndex = 8
        Me._txtComune.Text = "Abbadia San Salvatore"
        '
        '_txtVariazione
        '
        Me._txtVariazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtVariazione.ForeColor = System.Drawing.Color.Black
        Me._txtVariazione.Location = New System.Drawing.Point(395, 99)
        Me._txtVariazione.MaxLength = 16
        Me._txtVariazione.Name = "_txtVariazione"
        Me._txtVariazione.Size = New System.Drawing.Size(91, 20)
        Me._txtVariazione.TabIndex = 16
        Me._txtVariazione.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_lblVariazione
        '
        Me._lblVariazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblVariazione.ForeColor = System.Drawing.Color.Black
        Me._lblVariazione.Location = New System.Drawing.Point(320, 102)
        Me._lblVariazione.Name = "_lblVariazione"
        Me._lblVariazione.Size = New System.Drawing.Size(110, 20)
        Me._lblVariazione.TabIndex = 15
        Me._lblVariazione.Text = "Variazione"
        '
        '_txtCap
        '
        Me._txtCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCap.Location = New System.Drawing.Point(51, 102)
        Me._txtCap.Name = "_txtCap"
        Me._txtCap.Size = New System.Drawing.Size(56, 20)
        Me._txtCap.TabIndex = 6
        Me._txtCap.Text = "06069"
        Me._txtCap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_lblCap
        '
        Me._lblCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCap.ForeColor = System.Drawing.Color.Black
        Me._lblCap.Location = New System.Drawing.Point(51, 87)
        Me._lblCap.Name = "_lblCap"
        Me._lblCap.Size = New System.Drawing.Size(56, 13)
        Me._lblCap.TabIndex = 5
        Me._lblCap.Text = "CAP"
        Me._lblCap.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_txtProvincia
        '
        Me._txtProvincia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtProvincia.Location = New System.Drawing.Point(265, 102)
        Me._txtProvincia.Name = "_txtProvincia"
        Me._txtProvincia.Size = New System.Drawing.Size(39, 20)
        Me._txtProvincia.TabIndex = 10
        Me._txtProvincia.Text = "PG"
        Me._txtProvincia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_lblProvincia
        '
        Me._lblProvincia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblProvincia.ForeColor = System.Drawing.Color.Black
        Me._lblProvincia.Location = New System.Drawing.Point(255, 87)
        Me._lblProvincia.Name = "_lblProvincia"
        Me._lblProvincia.Size = New System.Drawing.Size(59, 13)
        Me._lblProvincia.TabIndex = 9
        Me._lblProvincia.Text = "Provincia"
        Me._lblProvincia.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_txtCodFiscale
        '
        Me._txtCodFiscale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCodFiscale.ForeColor = System.Drawing.Color.Black
        Me._txtCodFiscale.Location = New System.Drawing.Point(395, 60)
        Me._txtCodFiscale.MaxLength = 16
        Me._txtCodFiscale.Name = "_txtCodFiscale"
        Me._txtCodFiscale.Size = New System.Drawing.Size(117, 20)
        Me._txtCodFiscale.TabIndex = 14
        Me._txtCodFiscale.Text = "1234567890ABCDEF"
        '
        '_lblCodFiscale
        '
        Me._lblCodFiscale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodFiscale.ForeColor = System.Drawing.Color.Black
        Me._lblCodFiscale.Location = New System.Drawing.Point(320, 63)
        Me._lblCodFiscale.Name = "_lblCodFiscale"
        Me._lblCodFiscale.Size = New System.Drawing.Size(100, 20)
        Me._lblCodFiscale.TabIndex = 13
        Me._lblCodFiscale.Text = "Codice fiscale"
        '
        '_txtIva
        '
        Me._txtIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtIva.ForeColor = System.Drawing.Color.Black
        Me._txtIva.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._txtIva.Location = New System.Drawing.Point(395, 34)
        Me._txtIva.MaxLength = 11
        Me._txtIva.Name = "_txtIva"
        Me._txtIva.Size = New System.Drawing.Size(117, 20)
        Me._txtIva.TabIndex = 12
        Me._txtIva.Text = "12345678901"
        '
        '_lblIva
        '
        Me._lblIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIva.ForeColor = System.Drawing.Color.Black
        Me._lblIva.Location = New System.Drawing.Point(320, 37)
        Me._lblIva.Name = "_lblIva"
        Me._lblIva.Size = New System.Drawing.Size(100, 20)
        Me._lblIva.TabIndex = 11
        Me._lblIva.Text = "Partita IVA"
        '
        '_lblComune
        '
        Me._lblComune.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblComune.ForeColor = System.Drawing.Color.Black
        Me._lblComune.Location = New System.Drawing.Point(113, 87)
        Me._lblComune.Name = "_lblComune"
        Me._lblComune.Size = New System.Drawing.Size(146, 20)
        Me._lblComune.TabIndex = 7
        Me._lblComune.Text = "Comune"
        Me._lblComune.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_txtVia
        '
        Me._txtVia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtVia.ForeColor = System.Drawing.Color.Black
        Me._txtVia.Location = New System.Drawing.Point(51, 63)
        Me._txtVia.MaxLength = 50
        Me._txtVia.Name = "_txtVia"
        Me._txtVia.Size = New System.Drawing.Size(253, 20)
        Me._txtVia.TabIndex = 4
        Me._txtVia.Text = "Via Esempio 1"
        '
        '_lblVia
        '
        Me._lblVia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblVia.ForeColor = System.Drawing.Color.Black
        Me._lblVia.Location = New System.Drawing.Point(4, 66)
        Me._lblVia.Name = "_lblVia"
        Me._lblVia.Size = New System.Drawing.Size(60, 20)
        Me._lblVia.TabIndex = 3
        Me._lblVia.Text = "Indirizzo"
        '
        '_txtDenominazione
        '
        Me._txtDenominazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDenominazione.Location = New System.Drawing.Point(51, 37)
        Me._txtDenominazione.MaxLength = 100
        Me._txtDenominazione.Name = "_txtDenominazione"
        Me._txtDenominazione.Size = New System.Drawing.Size(253, 20)
        Me._txtDenominazione.TabIndex = 2
        Me._txtDenominazione.Text = "Mario Esempio"
        '
        '_txtCodCliente
        '
        Me._txtCodCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtCodCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCodCliente.Location = New System.Drawing.Point(197, 3)
        Me._txtCodCliente.Name = "_txtCodCliente"
        Me._txtCodCliente.ReadOnly = True
        Me._txtCodCliente.Size = New System.Drawing.Size(107, 20)
        Me._txtCodCliente.TabIndex = 1
        Me._txtCodCliente.Visible = False
        '
        '_rbRica42
        '
        Me._rbRica42.Appearance = System.Windows.Forms.Appearance.Button
        Me._rbRica42.BackColor = System.Drawing.Color.LightSteelBlue
        Me._rbRica42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rbRica42.ForeColor = System.Drawing.Color.Blue
        Me._rbRica42.Location = New System.Drawing.Point(696, 147)
        Me._rbRica42.Name = "_rbRica42"
        Me._rbRica42.Size = New System.Drawing.Size(160, 49)
        Me._rbRica42.TabIndex = 14
        Me._rbRica42.Text = "RICEVUTA A4 DOPPIA"
        Me._rbRica42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rbRica42.UseVisualStyleBackColor = False

        '
        '_rbFattA42
        '
        Me._rbFattA42.Appearance = System.Windows.Forms.Appearance.Button
        Me._rbFattA42.BackColor = System.Drawing.Color.LightSteelBlue
        Me._rbFattA42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rbFattA42.ForeColor = System.Drawing.Color.Blue
        Me._rbFattA42.Location = New System.Drawing.Point(696, 95)
        Me._rbFattA42.Name = "_rbFattA42"
        Me._rbFattA42.Size = New System.Drawing.Size(160, 49)
        Me._rbFattA42.TabIndex = 7
        Me._rbFattA42.Text = "FATTURA A4 DOPPIA"
        Me._rbFattA42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rbFattA42.UseVisualStyleBackColor = False
        '
        '_rbAttestatoVendita
        '
        Me._rbAttestatoVendita.Appearance = System.Windows.Forms.Appearance.Button
        Me._rbAttestatoVendita.BackColor = System.Drawing.Color.LightSteelBlue
        Me._rbAttestatoVendita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rbAttestatoVendita.ForeColor = System.Drawing.Color.Blue
        Me._rbAttestatoVendita.Location = New System.Drawing.Point(525, 148)
        Me._rbAttestatoVendita.Name = "_rbAttestatoVendita"
        Me._rbAttestatoVendita.Size = New System.Drawing.Size(80, 48)
        Me._rbAttestatoVendita.TabIndex = 12
        Me._rbAttestatoVendita.Text = "ATT. VENDITA PARZIALE"
        Me._rbAttestatoVendita.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rbAttestatoVendita.UseVisualStyleBackColor = False
        '
        '_rbFattImmediata
        '
        Me._rbFattImmediata.Appearance = System.Windows.Forms.Appearance.Button
        Me._rbFattImmediata.BackColor = System.Drawing.Color.LightSteelBlue
        Me._rbFattImmediata.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rbFattImmediata.ForeColor = System.Drawing.Color.Blue
        Me._rbFattImmediata.Location = New System.Drawing.Point(525, 95)
        Me._rbFattImmediata.Name = "_rbFattImmediata"
        Me._rbFattImmediata.Size = New System.Drawing.Size(160, 49)
        Me._rbFattImmediata.TabIndex = 6
        Me._rbFattImmediata.Text = "FATTURA IMMEDIATA"
        Me._rbFattImmediata.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rbFattImmediata.UseVisualStyleBackColor = False
        '
        '_rbNonRiscosso
        '
        Me._rbNonRiscosso.Appearance = System.Windows.Forms.Appearance.Button
        Me._rbNonRiscosso.BackColor = System.Drawing.Color.LightSteelBlue
        Me._rbNonRiscosso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rbNonRiscosso.ForeColor = System.Drawing.Color.Blue
        Me._rbNonRiscosso.Location = New System.Drawing.Point(354, 148)
        Me._rbNonRiscosso.Name = "_rbNonRiscosso"
        Me._rbNonRiscosso.Size = New System.Drawing.Size(160, 49)
        Me._rbNonRiscosso.TabIndex = 11
        Me._rbNonRiscosso.Text = "C.N.R."
        Me._rbNonRiscosso.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rbNonRiscosso.UseVisualStyleBackColor = False
        '
        '_rbCarteValori
        '
        Me._rbCarteValori.Appearance = System.Windows.Forms.Appearance.Button
        Me._rbCarteValori.BackColor = System.Drawing.Color.LightSteelBlue
        Me._rbCarteValori.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rbCarteValori.ForeColor = System.Drawing.Color.Blue
        Me._rbCarteValori.Location = New System.Drawing.Point(183, 148)
        Me._rbCarteValori.Name = "_rbCarteValori"
        Me._rbCarteValori.Size = New System.Drawing.Size(80, 48)
        Me._rbCarteValori.TabIndex = 10
        Me._rbCarteValori.Text = "VENDITA CARTE VALORI"
        Me._rbCarteValori.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rbCarteValori.UseVisualStyleBackColor = False
        '
        '_rbPatentino
        '
        Me._rbPatentino.Appearance = System.Windows.Forms.Appearance.Button
        Me._rbPatentino.BackColor = System.Drawing.Color.LightSteelBlue
        Me._rbPatentino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rbPatentino.ForeColor = System.Drawing.Color.Blue
        Me._rbPatentino.Location = New System.Drawing.Point(93, 148)
        Me._rbPatentino.Name = "_rbPatentino"
        Me._rbPatentino.Size = New System.Drawing.Size(79, 48)
        Me._rbPatentino.TabIndex = 9
        Me._rbPatentino.Text = "U88/PAT"
        Me._rbPatentino.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rbPatentino.UseVisualStyleBackColor = False
        '
        '_rbRicevuta
        '
        Me._rbRicevuta.Appearance = System.Windows.Forms.Appearance.Button
        Me._rbRicevuta.BackColor = System.Drawing.Color.Yellow
        Me._rbRicevuta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rbRicevuta.ForeColor = System.Drawing.Color.Black
        Me._rbRicevuta.Location = New System.Drawing.Point(354, 96)
        Me._rbRicevuta.Name = "_rbRicevuta"
        Me._rbRicevuta.Size = New System.Drawing.Size(160, 49)
        Me._rbRicevuta.TabIndex = 5
        Me._rbRicevuta.Text = "RICEVUTA"
        Me._rbRicevuta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rbRicevuta.UseVisualStyleBackColor = False
        '
        '_rbFattura
        '
        Me._rbFattura.Appearance = System.Windows.Forms.Appearance.Button
        Me._rbFattura.BackColor = System.Drawing.Color.LightSteelBlue
        Me._rbFattura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rbFattura.ForeColor = System.Drawing.Color.Blue
        Me._rbFattura.Location = New System.Drawing.Point(183, 95)
        Me._rbFattura.Name = "_rbFattura"
        Me._rbFattura.Size = New System.Drawing.Size(160, 49)
        Me._rbFattura.TabIndex = 4
        Me._rbFattura.Text = "FATTURA"
        Me._rbFattura.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rbFattura.UseVisualStyleBackColor = False
        '
        '_rbDDT
        '
        Me._rbDDT.Appearance = System.Windows.Forms.Appearance.Button
        Me._rbDDT.BackColor = System.Drawing.Color.LightSteelBlue
        Me._rbDDT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rbDDT.ForeColor = System.Drawing.Color.Blue
        Me._rbDDT.Location = New System.Drawing.Point(12, 95)
        Me._rbDDT.Name = "_rbDDT"
        Me._rbDDT.Size = New System.Drawing.Size(160, 49)
        Me._rbDDT.TabIndex = 3
        Me._rbDDT.Text = "D.D.T."
        Me._rbDDT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rbDDT.UseVisualStyleBackColor = False
        '
        '_txt_destinazione
        '
        Me._txt_destinazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_destinazione.Location = New System.Drawing.Point(515, 33)
        Me._txt_destinazione.Name = "_txt_destinazione"
        Me._txt_destinazione.Size = New System.Drawing.Size(321, 20)
        Me._txt_destinazione.TabIndex = 8
        '
        '_lbl_destinazione
        '
        Me._lbl_destinazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._lbl_destinazione.ForeColor = System.Drawing.Color.Black
        Me._lbl_destinazione.Location = New System.Drawing.Point(405, 36)
        Me._lbl_destinazione.Name = "_lbl_destinazione"
        Me._lbl_destinazione.Size = New System.Drawing.Size(173, 13)
        Me._lbl_destinazione.TabIndex = 7
        Me._lbl_destinazione.Text = "Destinazione diversa"
        '
        '_lblDataDoc
        '
        Me._lblDataDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDataDoc.ForeColor = System.Drawing.Color.Black
        Me._lblDataDoc.Location = New System.Drawing.Point(193, 35)
        Me._lblDataDoc.Name = "_lblDataDoc"
        Me._lblDataDoc.Size = New System.Drawing.Size(46, 20)
        Me._lblDataDoc.TabIndex = 3
        Me._lblDataDoc.Text = "Data"
        '
        '_lblNumeroDoc
        '
        Me._lblNumeroDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNumeroDoc.ForeColor = System.Drawing.Color.Black
        Me._lblNumeroDoc.Location = New System.Drawing.Point(5, 36)
        Me._lblNumeroDoc.Name = "_lblNumeroDoc"
        Me._lblNumeroDoc.Size = New System.Drawing.Size(60, 20)
        Me._lblNumeroDoc.TabIndex = 1
        Me._lblNumeroDoc.Text = "Num."
        '
        '_lblTitolo
        '
        Me._lblTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblTitolo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblTitolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTitolo.ForeColor = System.Drawing.Color.Black
        Me._lblTitolo.Location = New System.Drawing.Point(12, 9)
        Me._lblTitolo.Name = "_lblTitolo"
        Me._lblTitolo.Size = New System.Drawing.Size(844, 38)
        Me._lblTitolo.TabIndex = 0
        Me._lblTitolo.Text = "REGISTRAZIONE DOCUMENTO FISCALE"
        Me._lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_panPagamento
        '
        Me._panPagamento.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._panPagamento.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._panPagamento.Controls.Add(Me._dtp_DataScadenzaPagamento)
        Me._panPagamento.Controls.Add(Me._chkAbilitaDataScadenza)
        Me._panPagamento.Controls.Add(Me._panPagamentoTITLE)
        Me._panPagamento.Controls.Add(Me._Lbl_DataScadenzaPagamento)
        Me._panPagamento.Controls.Add(Me._cmbDenPagamento)
        Me._panPagamento.Controls.Add(Me._txtBanca)
        Me._panPagamento.Controls.Add(Me._lblDenominazionePagamento)
        Me._panPagamento.Controls.Add(Me._txtIBan)
        Me._panPagamento.Controls.Add(Me._txtCodPagamento)
        Me._panPagamento.Controls.Add(Me._lblIban)
        Me._panPagamento.Controls.Add(Me._lblBanca)
        Me._panPagamento.Location = New System.Drawing.Point(13, 413)
        Me._panPagamento.Name = "_panPagamento"
        Me._panPagamento.Size = New System.Drawing.Size(416, 158)
        Me._panPagamento.TabIndex = 17
        '
        '_dtp_DataScadenzaPagamento
        '
        Me._dtp_DataScadenzaPagamento.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_DataScadenzaPagamento.Enabled = False
        Me._dtp_DataScadenzaPagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._dtp_DataScadenzaPagamento.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._dtp_DataScadenzaPagamento.Location = New System.Drawing.Point(309, 34)
        Me._dtp_DataScadenzaPagamento.Name = "_dtp_DataScadenzaPagamento"
        Me._dtp_DataScadenzaPagamento.Size = New System.Drawing.Size(100, 22)
        Me._dtp_DataScadenzaPagamento.TabIndex = 230
        '
        '_chkAbilitaDataScadenza
        '
        Me._chkAbilitaDataScadenza.AutoSize = True
        Me._chkAbilitaDataScadenza.Location = New System.Drawing.Point(309, 17)
        Me._chkAbilitaDataScadenza.Name = "_chkAbilitaDataScadenza"
        Me._chkAbilitaDataScadenza.Size = New System.Drawing.Size(15, 14)
        Me._chkAbilitaDataScadenza.TabIndex = 9
        Me._chkAbilitaDataScadenza.UseVisualStyleBackColor = True
        '
        '_panPagamentoTITLE
        '
        Me._panPagamentoTITLE.AutoSize = True
        Me._panPagamentoTITLE.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._panPagamentoTITLE.Location = New System.Drawing.Point(4, 5)
        Me._panPagamentoTITLE.Name = "_panPagamentoTITLE"
        Me._panPagamentoTITLE.Size = New System.Drawing.Size(110, 20)
        Me._panPagamentoTITLE.TabIndex = 0
        Me._panPagamentoTITLE.Text = "PAGAMENTO"
        '
        '_Lbl_DataScadenzaPagamento
        '
        Me._Lbl_DataScadenzaPagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Lbl_DataScadenzaPagamento.ForeColor = System.Drawing.Color.Black
        Me._Lbl_DataScadenzaPagamento.Location = New System.Drawing.Point(327, 16)
        Me._Lbl_DataScadenzaPagamento.Name = "_Lbl_DataScadenzaPagamento"
        Me._Lbl_DataScadenzaPagamento.Size = New System.Drawing.Size(82, 20)
        Me._Lbl_DataScadenzaPagamento.TabIndex = 8
        Me._Lbl_DataScadenzaPagamento.Text = "Data Scadenza"
        '
        '_panDocumento
        '
        Me._panDocumento.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._panDocumento.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._panDocumento.Controls.Add(Me._txtSezionale)
        Me._panDocumento.Controls.Add(Me.Label1)
        Me._panDocumento.Controls.Add(Me._txtNumeroDoc)
        Me._panDocumento.Controls.Add(Me._dtp_DataDoc)
        Me._panDocumento.Controls.Add(Me._cmbCausali)
        Me._panDocumento.Controls.Add(Me._lblCausale)
        Me._panDocumento.Controls.Add(Me._txt_destinazione)
        Me._panDocumento.Controls.Add(Me._panDocumentoTITLE)
        Me._panDocumento.Controls.Add(Me._lblNumeroDoc)
        Me._panDocumento.Controls.Add(Me._lbl_destinazione)
        Me._panDocumento.Controls.Add(Me._lblDataDoc)
        Me._panDocumento.Location = New System.Drawing.Point(13, 206)
        Me._panDocumento.Name = "_panDocumento"
        Me._panDocumento.Size = New System.Drawing.Size(843, 63)
        Me._panDocumento.TabIndex = 15
        '
        '_txtSezionale
        '
        Me._txtSezionale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSezionale.Location = New System.Drawing.Point(130, 33)
        Me._txtSezionale.MaxLength = 8
        Me._txtSezionale.Name = "_txtSezionale"
        Me._txtSezionale.Size = New System.Drawing.Size(56, 20)
        Me._txtSezionale.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(103, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 20)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Sez."
        '
        '_txtNumeroDoc
        '
        Me._txtNumeroDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNumeroDoc.Location = New System.Drawing.Point(41, 33)
        Me._txtNumeroDoc.Name = "_txtNumeroDoc"
        Me._txtNumeroDoc.Size = New System.Drawing.Size(56, 20)
        Me._txtNumeroDoc.TabIndex = 2
        '
        '_dtp_DataDoc
        '
        Me._dtp_DataDoc.Location = New System.Drawing.Point(235, 33)
        Me._dtp_DataDoc.Name = "_dtp_DataDoc"
        Me._dtp_DataDoc.Size = New System.Drawing.Size(164, 20)
        Me._dtp_DataDoc.TabIndex = 4
        '
        '_cmbCausali
        '
        Me._cmbCausali.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbCausali.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbCausali.FormattingEnabled = True
        Me._cmbCausali.Location = New System.Drawing.Point(515, 6)
        Me._cmbCausali.Name = "_cmbCausali"
        Me._cmbCausali.Size = New System.Drawing.Size(321, 21)
        Me._cmbCausali.TabIndex = 6
        '
        '_lblCausale
        '
        Me._lblCausale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCausale.Location = New System.Drawing.Point(406, 14)
        Me._lblCausale.Name = "_lblCausale"
        Me._lblCausale.Size = New System.Drawing.Size(97, 20)
        Me._lblCausale.TabIndex = 5
        Me._lblCausale.Text = "Causale"
        '
        '_panDocumentoTITLE
        '
        Me._panDocumentoTITLE.AutoSize = True
        Me._panDocumentoTITLE.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._panDocumentoTITLE.Location = New System.Drawing.Point(6, 4)
        Me._panDocumentoTITLE.Name = "_panDocumentoTITLE"
        Me._panDocumentoTITLE.Size = New System.Drawing.Size(112, 20)
        Me._panDocumentoTITLE.TabIndex = 0
        Me._panDocumentoTITLE.Text = "DOCUMENTO"
        '
        '_panVettore
        '
        Me._panVettore.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._panVettore.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._panVettore.Controls.Add(Me._panVettoreTITLE)
        Me._panVettore.Controls.Add(Me._txtCodVettore)
        Me._panVettore.Controls.Add(Me._cmbDenVettori)
        Me._panVettore.Controls.Add(Me._txtTariffaVettore)
        Me._panVettore.Controls.Add(Me._lblTariffaVettore)
        Me._panVettore.Location = New System.Drawing.Point(569, 276)
        Me._panVettore.Name = "_panVettore"
        Me._panVettore.Size = New System.Drawing.Size(287, 109)
        Me._panVettore.TabIndex = 13
        Me._panVettore.Visible = False
        '
        '_panVettoreTITLE
        '
        Me._panVettoreTITLE.AutoSize = True
        Me._panVettoreTITLE.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._panVettoreTITLE.Location = New System.Drawing.Point(6, 8)
        Me._panVettoreTITLE.Name = "_panVettoreTITLE"
        Me._panVettoreTITLE.Size = New System.Drawing.Size(84, 20)
        Me._panVettoreTITLE.TabIndex = 0
        Me._panVettoreTITLE.Text = "VETTORE"
        '
        '_panClienti
        '
        Me._panClienti.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._panClienti.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._panClienti.Controls.Add(Me._txtIdOrdAcquisto)
        Me._panClienti.Controls.Add(Me._lblIdAcq)
        Me._panClienti.Controls.Add(Me._txtCIG)
        Me._panClienti.Controls.Add(Me._txtCUP)
        Me._panClienti.Controls.Add(Me._lblCIG)
        Me._panClienti.Controls.Add(Me._lblCUP)
        Me._panClienti.Controls.Add(Me._txtCodiceDestinatario)
        Me._panClienti.Controls.Add(Me._txtPEC)
        Me._panClienti.Controls.Add(Me._lblCodiceDestinatario)
        Me._panClienti.Controls.Add(Me._lblPEC)
        Me._panClienti.Controls.Add(Me._txtVia)
        Me._panClienti.Controls.Add(Me._txtIva)
        Me._panClienti.Controls.Add(Me._txtDenominazione)
        Me._panClienti.Controls.Add(Me._txtComune)
        Me._panClienti.Controls.Add(Me._panClientiTITLE)
        Me._panClienti.Controls.Add(Me._txtVariazione)
        Me._panClienti.Controls.Add(Me._lblVariazione)
        Me._panClienti.Controls.Add(Me._txtCodCliente)
        Me._panClienti.Controls.Add(Me._txtCap)
        Me._panClienti.Controls.Add(Me._lblCap)
        Me._panClienti.Controls.Add(Me._lblVia)
        Me._panClienti.Controls.Add(Me._txtProvincia)
        Me._panClienti.Controls.Add(Me._lblProvincia)
        Me._panClienti.Controls.Add(Me._lblComune)
        Me._panClienti.Controls.Add(Me._txtCodFiscale)
        Me._panClienti.Controls.Add(Me._lblIva)
        Me._panClienti.Controls.Add(Me._lblCodFiscale)
        Me._panClienti.Location = New System.Drawing.Point(12, 276)
        Me._panClienti.Name = "_panClienti"
        Me._panClienti.Size = New System.Drawing.Size(844, 131)
        Me._panClienti.TabIndex = 16
        '
        '_txtIdOrdAcquisto
        '
        Me._txtIdOrdAcquisto.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._txtIdOrdAcquisto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtIdOrdAcquisto.ForeColor = System.Drawing.Color.Black
        Me._txtIdOrdAcquisto.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._txtIdOrdAcquisto.Location = New System.Drawing.Point(663, 6)
        Me._txtIdOrdAcquisto.MaxLength = 20
        Me._txtIdOrdAcquisto.Name = "_txtIdOrdAcquisto"
        Me._txtIdOrdAcquisto.Size = New System.Drawing.Size(174, 20)
        Me._txtIdOrdAcquisto.TabIndex = 26
        '
        '_lblIdAcq
        '
        Me._lblIdAcq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIdAcq.ForeColor = System.Drawing.Color.Black
        Me._lblIdAcq.Location = New System.Drawing.Point(547, 9)
        Me._lblIdAcq.Name = "_lblIdAcq"
        Me._lblIdAcq.Size = New System.Drawing.Size(110, 20)
        Me._lblIdAcq.TabIndex = 25
        Me._lblIdAcq.Text = "Num. Ord. Acq."
        '
        '_txtCIG
        '
        Me._txtCIG.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._txtCIG.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCIG.ForeColor = System.Drawing.Color.Black
        Me._txtCIG.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._txtCIG.Location = New System.Drawing.Point(663, 27)
        Me._txtCIG.MaxLength = 15
        Me._txtCIG.Name = "_txtCIG"
        Me._txtCIG.Size = New System.Drawing.Size(109, 20)
        Me._txtCIG.TabIndex = 22
        '
        '_txtCUP
        '
        Me._txtCUP.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._txtCUP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCUP.ForeColor = System.Drawing.Color.Black
        Me._txtCUP.Location = New System.Drawing.Point(663, 48)
        Me._txtCUP.MaxLength = 15
        Me._txtCUP.Name = "_txtCUP"
        Me._txtCUP.Size = New System.Drawing.Size(109, 20)
        Me._txtCUP.TabIndex = 24
        '
        '_lblCIG
        '
        Me._lblCIG.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCIG.ForeColor = System.Drawing.Color.Black
        Me._lblCIG.Location = New System.Drawing.Point(547, 30)
        Me._lblCIG.Name = "_lblCIG"
        Me._lblCIG.Size = New System.Drawing.Size(49, 20)
        Me._lblCIG.TabIndex = 21
        Me._lblCIG.Text = "CIG"
        '
        '_lblCUP
        '
        Me._lblCUP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCUP.ForeColor = System.Drawing.Color.Black
        Me._lblCUP.Location = New System.Drawing.Point(547, 53)
        Me._lblCUP.Name = "_lblCUP"
        Me._lblCUP.Size = New System.Drawing.Size(39, 20)
        Me._lblCUP.TabIndex = 23
        Me._lblCUP.Text = "CUP"
        '
        '_txtCodiceDestinatario
        '
        Me._txtCodiceDestinatario.BackColor = System.Drawing.Color.Yellow
        Me._txtCodiceDestinatario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCodiceDestinatario.ForeColor = System.Drawing.Color.Black
        Me._txtCodiceDestinatario.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._txtCodiceDestinatario.Location = New System.Drawing.Point(663, 73)
        Me._txtCodiceDestinatario.MaxLength = 11
        Me._txtCodiceDestinatario.Name = "_txtCodiceDestinatario"
        Me._txtCodiceDestinatario.ReadOnly = True
        Me._txtCodiceDestinatario.Size = New System.Drawing.Size(174, 20)
        Me._txtCodiceDestinatario.TabIndex = 18
        Me._txtCodiceDestinatario.Text = "12345678901"
        '
        '_txtPEC
        '
        Me._txtPEC.BackColor = System.Drawing.Color.Yellow
        Me._txtPEC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPEC.ForeColor = System.Drawing.Color.Black
        Me._txtPEC.Location = New System.Drawing.Point(663, 99)
        Me._txtPEC.MaxLength = 16
        Me._txtPEC.Name = "_txtPEC"
        Me._txtPEC.ReadOnly = True
        Me._txtPEC.Size = New System.Drawing.Size(174, 20)
        Me._txtPEC.TabIndex = 20
        Me._txtPEC.Text = "1234567890ABCDEF"
        '
        '_lblCodiceDestinatario
        '
        Me._lblCodiceDestinatario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodiceDestinatario.ForeColor = System.Drawing.Color.Black
        Me._lblCodiceDestinatario.Location = New System.Drawing.Point(547, 76)
        Me._lblCodiceDestinatario.Name = "_lblCodiceDestinatario"
        Me._lblCodiceDestinatario.Size = New System.Drawing.Size(148, 20)
        Me._lblCodiceDestinatario.TabIndex = 17
        Me._lblCodiceDestinatario.Text = "Cod. Destinatario"
        '
        '_lblPEC
        '
        Me._lblPEC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPEC.ForeColor = System.Drawing.Color.Black
        Me._lblPEC.Location = New System.Drawing.Point(547, 102)
        Me._lblPEC.Name = "_lblPEC"
        Me._lblPEC.Size = New System.Drawing.Size(165, 20)
        Me._lblPEC.TabIndex = 19
        Me._lblPEC.Text = "PEC"
        '
        '_panClientiTITLE
        '
        Me._panClientiTITLE.AutoSize = True
        Me._panClientiTITLE.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._panClientiTITLE.Location = New System.Drawing.Point(7, 8)
        Me._panClientiTITLE.Name = "_panClientiTITLE"
        Me._panClientiTITLE.Size = New System.Drawing.Size(76, 20)
        Me._panClientiTITLE.TabIndex = 0
        Me._panClientiTITLE.Text = "CLIENTE"
        '
        '_panNote
        '
        Me._panNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._panNote.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._panNote.Controls.Add(Me._lblAliquota)
        Me._panNote.Controls.Add(Me._cmbAliquota)
        Me._panNote.Controls.Add(Me._panNoteTITLE)
        Me._panNote.Controls.Add(Me._txt_note)
        Me._panNote.Location = New System.Drawing.Point(440, 413)
        Me._panNote.Name = "_panNote"
        Me._panNote.Size = New System.Drawing.Size(416, 158)
        Me._panNote.TabIndex = 18
        '
        '_lblAliquota
        '
        Me._lblAliquota.Location = New System.Drawing.Point(4, 114)
        Me._lblAliquota.Name = "_lblAliquota"
        Me._lblAliquota.Size = New System.Drawing.Size(155, 13)
        Me._lblAliquota.TabIndex = 8
        Me._lblAliquota.Text = "Rif. normativo per le fatture Estere"
        Me._lblAliquota.TextAlign = System.Drawing.ContentAlignment.MiddleLeft

        '
        '_cmbAliquota
        '
        Me._cmbAliquota.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbAliquota.Enabled = False
        Me._cmbAliquota.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbAliquota.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbAliquota.Location = New System.Drawing.Point(7, 130)
        Me._cmbAliquota.MaxLength = 32767
        Me._cmbAliquota.Name = "_cmbAliquota"
        Me._cmbAliquota.Size = New System.Drawing.Size(402, 20)
        Me._cmbAliquota.TabIndex = 9
        '
        '_panNoteTITLE
        '
        Me._panNoteTITLE.AutoSize = True
        Me._panNoteTITLE.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._panNoteTITLE.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._panNoteTITLE.Location = New System.Drawing.Point(7, 4)
        Me._panNoteTITLE.Name = "_panNoteTITLE"
        Me._panNoteTITLE.Size = New System.Drawing.Size(52, 20)
        Me._panNoteTITLE.TabIndex = 0
        Me._panNoteTITLE.Text = "NOTE"
        '
        '_rbDocInt
        '
        Me._rbDocInt.Appearance = System.Windows.Forms.Appearance.Button
        Me._rbDocInt.BackColor = System.Drawing.Color.LightSteelBlue
        Me._rbDocInt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rbDocInt.ForeColor = System.Drawing.Color.Blue
        Me._rbDocInt.Location = New System.Drawing.Point(12, 148)
        Me._rbDocInt.Name = "_rbDocInt"
        Me._rbDocInt.Size = New System.Drawing.Size(80, 48)
        Me._rbDocInt.TabIndex = 8
        Me._rbDocInt.Text = "DOC. INTERNO"
        Me._rbDocInt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rbDocInt.UseVisualStyleBackColor = False
        '
        '_rbAttestatoVenditaImmediato
        '
        Me._rbAttestatoVenditaImmediato.Appearance = System.Windows.Forms.Appearance.Button
        Me._rbAttestatoVenditaImmediato.BackColor = System.Drawing.Color.LightSteelBlue
        Me._rbAttestatoVenditaImmediato.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rbAttestatoVenditaImmediato.ForeColor = System.Drawing.Color.Blue
        Me._rbAttestatoVenditaImmediato.Location = New System.Drawing.Point(605, 148)
        Me._rbAttestatoVenditaImmediato.Name = "_rbAttestatoVenditaImmediato"
        Me._rbAttestatoVenditaImmediato.Size = New System.Drawing.Size(80, 48)
        Me._rbAttestatoVenditaImmediato.TabIndex = 13
        Me._rbAttestatoVenditaImmediato.Text = "ATT. VENDITA IMMEDIATO"
        Me._rbAttestatoVenditaImmediato.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rbAttestatoVenditaImmediato.UseVisualStyleBackColor = False
        '
        '_cmbListaEsercenti
        '
        Me._cmbListaEsercenti.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._cmbListaEsercenti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbListaEsercenti.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbListaEsercenti.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._cmbListaEsercenti.Location = New System.Drawing.Point(12, 50)
        Me._cmbListaEsercenti.Name = "_cmbListaEsercenti"
        Me._cmbListaEsercenti.Size = New System.Drawing.Size(551, 39)
        Me._cmbListaEsercenti.TabIndex = 1
        '
        '_cmbListaEsigibilitaIVA
        '
        Me._cmbListaEsigibilitaIVA.BackColor = System.Drawing.Color.LemonChiffon
        Me._cmbListaEsigibilitaIVA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbListaEsigibilitaIVA.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!)
        Me._cmbListaEsigibilitaIVA.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._cmbListaEsigibilitaIVA.Location = New System.Drawing.Point(569, 50)
        Me._cmbListaEsigibilitaIVA.Name = "_cmbListaEsigibilitaIVA"
        Me._cmbListaEsigibilitaIVA.Size = New System.Drawing.Size(287, 39)
        Me._cmbListaEsigibilitaIVA.TabIndex = 2
        '
        '_rbFatturaACCONTO
        '
        Me._rbFatturaACCONTO.Appearance = System.Windows.Forms.Appearance.Button
        Me._rbFatturaACCONTO.BackColor = System.Drawing.Color.LightSteelBlue
        Me._rbFatturaACCONTO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rbFatturaACCONTO.ForeColor = System.Drawing.Color.Blue
        Me._rbFatturaACCONTO.Location = New System.Drawing.Point(263, 148)
        Me._rbFatturaACCONTO.Name = "_rbFatturaACCONTO"
        Me._rbFatturaACCONTO.Size = New System.Drawing.Size(80, 48)
        Me._rbFatturaACCONTO.TabIndex = 23
        Me._rbFatturaACCONTO.Text = "ACCONTO SU FATTURA"
        Me._rbFatturaACCONTO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rbFatturaACCONTO.UseVisualStyleBackColor = False
        '
        'A130_Documentistica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(868, 628)
        Me.Controls.Add(Me._rbFatturaACCONTO)
        Me.Controls.Add(Me._cmbListaEsigibilitaIVA)
        Me.Controls.Add(Me._cmbListaEsercenti)
        Me.Controls.Add(Me._rbAttestatoVenditaImmediato)
        Me.Controls.Add(Me._rbDocInt)
        Me.Controls.Add(Me._panNote)
        Me.Controls.Add(Me._panClienti)
        Me.Controls.Add(Me._panVettore)
        Me.Controls.Add(Me._panDocumento)
        Me.Controls.Add(Me._panPagamento)
        Me.Controls.Add(Me._rbRica42)
        Me.Controls.Add(Me._rbFattA42)
        Me.Controls.Add(Me._lblTitolo)
        Me.Controls.Add(Me._rbPatentino)
        Me.Controls.Add(Me._rbAttestatoVendita)
        Me.Controls.Add(Me._rbFattImmediata)
        Me.Controls.Add(Me._rbNonRiscosso)
        Me.Controls.Add(Me._rbCarteValori)
        Me.Controls.Add(Me._bnEsci)
        Me.Controls.Add(Me._bnRicerca)
        Me.Controls.Add(Me._rbRicevuta)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._rbFattura)
        Me.Controls.Add(Me._bnRegistra)
        Me.Controls.Add(Me._rbDDT)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._panPagamento.ResumeLayout(False)
        Me._panPagamento.PerformLayout()
        Me._panDocumento.ResumeLayout(False)
        Me._panDocumento.PerformLayout()
        Me._panVettore.ResumeLayout(False)
        Me._panVettore.PerformLayout()
        Me._panClienti.ResumeLayout(False)
        Me._panClienti.PerformLayout()
        Me._panNote.ResumeLayout(False)
        Me._panNote.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
