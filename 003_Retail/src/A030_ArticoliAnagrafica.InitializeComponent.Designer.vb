Partial Class A030_ArticoliAnagrafica
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form.
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me._chkGiacenzaImpostabileComposto = New System.Windows.Forms.CheckBox
        Me._gbBarcode = New System.Windows.Forms.GroupBox
        Me._btnCreaBarcode = New System.Windows.Forms.Button
        Me._bnStampaBarcode = New System.Windows.Forms.Button
        Me._txtCodiceABarre = New System.Windows.Forms.TextBox
        Me._chkArticoloComposto = New System.Windows.Forms.CheckBox
        Me._bnCopiaDa = New System.Windows.Forms.Button
        Me._gbConfezioni = New System.Windows.Forms.GroupBox
        Me._txtQta = New System.Windows.Forms.TextBox
        Me._lstConfezione = New System.Windows.Forms.ListBox
        Me._bnConfezione = New System.Windows.Forms.Button
        Me._gbUnita = New System.Windows.Forms.GroupBox
        Me._txtPeso = New System.Windows.Forms.TextBox
        Me._cmbUdmRiordino = New System.Windows.Forms.ComboBox
        Me._cmbUdmAcquisto = New System.Windows.Forms.ComboBox
        Me._cmbUdmVendita = New System.Windows.Forms.ComboBox
        Me._lblUdmVendita = New System.Windows.Forms.Label
        Me._lblUdmAcquisto = New System.Windows.Forms.Label
        Me._lblUdmRiordino = New System.Windows.Forms.Label
        Me._lblPeso = New System.Windows.Forms.Label
        Me._lblDataUltimoAggiornamento = New System.Windows.Forms.Label
        Me._bn_storico = New System.Windows.Forms.Button
        Me._gbGestione = New System.Windows.Forms.GroupBox
        Me._bnAltro = New System.Windows.Forms.Button
        Me._bnScartaConfezioni = New System.Windows.Forms.Button
        Me._bnQta = New System.Windows.Forms.Button
        Me._bnParametriRiordino = New System.Windows.Forms.Button
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._bnRicerca = New System.Windows.Forms.Button
        Me._bnElimina = New System.Windows.Forms.Button
        Me._bnInserisci = New System.Windows.Forms.Button
        Me._gbDetails = New System.Windows.Forms.GroupBox
        Me._txtImmagine = New System.Windows.Forms.TextBox
        Me._txtNotes = New System.Windows.Forms.TextBox
        Me._btnCALLANIA = New System.Windows.Forms.Button
        Me._chkVisualizzazaSuStatistica = New System.Windows.Forms.CheckBox
        Me._lblNotes = New System.Windows.Forms.Label
        Me._lblImmagine = New System.Windows.Forms.Label
        Me._bnImmagine = New System.Windows.Forms.Button
        Me._chkInPromozione = New System.Windows.Forms.CheckBox
        Me._gbParametri = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me._txtAgio = New System.Windows.Forms.TextBox
        Me._txtPrezzoVendita = New System.Windows.Forms.TextBox
        Me._txtPrezzoAcquisto = New System.Windows.Forms.TextBox
        Me._lblAgio = New System.Windows.Forms.Label
        Me._chkVenditaLibera = New System.Windows.Forms.CheckBox
        Me._bnArtFornitore = New System.Windows.Forms.Button
        Me._lblPrzAcquisto = New System.Windows.Forms.Label
        Me._lblPrzVendita = New System.Windows.Forms.Label
        Me._txtCodFornitore = New System.Windows.Forms.TextBox
        Me._lblCodFornitore = New System.Windows.Forms.Label
        Me._gbGeneral = New System.Windows.Forms.GroupBox
        Me._txtDenominazione = New System.Windows.Forms.TextBox
        Me._txtGruppo = New System.Windows.Forms.TextBox
        Me._txtFornitore = New System.Windows.Forms.TextBox
        Me._txtCategoria = New System.Windows.Forms.TextBox
        Me._txtMarca = New System.Windows.Forms.TextBox
        Me._bnMarca = New System.Windows.Forms.Button
        Me._txtDesTouchScreen = New System.Windows.Forms.TextBox
        Me._lblDescrTouch = New System.Windows.Forms.Label
        Me._bnFornitore = New System.Windows.Forms.Button
        Me._lblGruppo = New System.Windows.Forms.Label
        Me._lblCategoria = New System.Windows.Forms.Label
        Me._lblMarca = New System.Windows.Forms.Label
        Me._lblDenominazione = New System.Windows.Forms.Label
        Me._lblFornitore = New System.Windows.Forms.Label
        Me._bnCategoria = New System.Windows.Forms.Button
        Me._bnGruppo = New System.Windows.Forms.Button
        Me._OpenFile = New System.Windows.Forms.OpenFileDialog
        Me._btnEsportaArticoliBilancia = New System.Windows.Forms.Button
        Me._gb_lotti = New System.Windows.Forms.GroupBox
        Me._txt_lotto = New textBoxCustomPlus(Me.components)
        Me._mTb_scadenza = New System.Windows.Forms.MaskedTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me._lblScadenza = New System.Windows.Forms.Label
        Me._gbBarcode.SuspendLayout()
        Me._gbConfezioni.SuspendLayout()
        Me._gbUnita.SuspendLayout()
        Me._gbGestione.SuspendLayout()
        Me._gbDetails.SuspendLayout()
        Me._gbParametri.SuspendLayout()
        Me._gbGeneral.SuspendLayout()
        Me._gb_lotti.SuspendLayout()
        Me.SuspendLayout()
        '
        '_chkGiacenzaImpostabileComposto
        '
        Me._chkGiacenzaImpostabileComposto.AutoSize = True
        Me._chkGiacenzaImpostabileComposto.Enabled = False
        Me._chkGiacenzaImpostabileComposto.Location = New System.Drawing.Point(417, 598)
        Me._chkGiacenzaImpostabileComposto.Name = "_chkGiacenzaImpostabileComposto"
        Me._chkGiacenzaImpostabileComposto.Size = New System.Drawing.Size(157, 17)
        Me._chkGiacenzaImpostabileComposto.TabIndex = 14
        Me._chkGiacenzaImpostabileComposto.Text = "Giac. Impostabile Composto"
        Me._chkGiacenzaImpostabileComposto.UseVisualStyleBackColor = True
        '
        '_gbBarcode
        '
        Me._gbBarcode.Controls.Add(Me._btnCreaBarcode)
        Me._gbBarcode.Controls.Add(Me._bnStampaBarcode)
        Me._gbBarcode.Controls.Add(Me._txtCodiceABarre)
        Me._gbBarcode.ForeColor = System.Drawing.Color.White
        Me._gbBarcode.Location = New System.Drawing.Point(12, 190)
        Me._gbBarcode.Name = "_gbBarcode"
        Me._gbBarcode.Size = New System.Drawing.Size(410, 68)
        Me._gbBarcode.TabIndex = 2
        Me._gbBarcode.TabStop = False
        Me._gbBarcode.Text = "Codici a barre"
        '
        '_btnCreaBarcode
        '
        Me._btnCreaBarcode.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnCreaBarcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnCreaBarcode.ForeColor = System.Drawing.Color.White
        Me._btnCreaBarcode.Location = New System.Drawing.Point(291, 25)
        Me._btnCreaBarcode.Name = "_btnCreaBarcode"
        Me._btnCreaBarcode.Size = New System.Drawing.Size(108, 31)
        Me._btnCreaBarcode.TabIndex = 2
        Me._btnCreaBarcode.Text = "Crea Barcode"
        Me._btnCreaBarcode.UseVisualStyleBackColor = False
        '
        '_bnStampaBarcode
        '
        Me._bnStampaBarcode.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnStampaBarcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnStampaBarcode.ForeColor = System.Drawing.Color.White
        Me._bnStampaBarcode.Location = New System.Drawing.Point(182, 25)
        Me._bnStampaBarcode.Name = "_bnStampaBarcode"
        Me._bnStampaBarcode.Size = New System.Drawing.Size(108, 31)
        Me._bnStampaBarcode.TabIndex = 1
        Me._bnStampaBarcode.Text = "Stampa Barcode"
        Me._bnStampaBarcode.UseVisualStyleBackColor = False
        '
        '_txtCodiceABarre
        '
        Me._txtCodiceABarre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txtCodiceABarre.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodiceABarre.Location = New System.Drawing.Point(12, 27)
        Me._txtCodiceABarre.MaxLength = 20
        Me._txtCodiceABarre.Name = "_txtCodiceABarre"
        Me._txtCodiceABarre.Size = New System.Drawing.Size(164, 26)
        Me._txtCodiceABarre.TabIndex = 0
        '
        '_chkArticoloComposto
        '
        Me._chkArticoloComposto.AutoSize = True
        Me._chkArticoloComposto.Location = New System.Drawing.Point(417, 575)
        Me._chkArticoloComposto.Name = "_chkArticoloComposto"
        Me._chkArticoloComposto.Size = New System.Drawing.Size(111, 17)
        Me._chkArticoloComposto.TabIndex = 13
        Me._chkArticoloComposto.Text = "Articolo Composto"
        Me._chkArticoloComposto.UseVisualStyleBackColor = True
        '
        '_bnCopiaDa
        '
        Me._bnCopiaDa.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnCopiaDa.ForeColor = System.Drawing.Color.White
        Me._bnCopiaDa.Location = New System.Drawing.Point(244, 567)
        Me._bnCopiaDa.Name = "_bnCopiaDa"
        Me._bnCopiaDa.Size = New System.Drawing.Size(72, 52)
        Me._bnCopiaDa.TabIndex = 11
        Me._bnCopiaDa.Text = "COPIA DA..."
        Me._bnCopiaDa.UseVisualStyleBackColor = False
        '
        '_gbConfezioni
        '
        Me._gbConfezioni.Controls.Add(Me._txtQta)
        Me._gbConfezioni.Controls.Add(Me._lstConfezione)
        Me._gbConfezioni.Controls.Add(Me._bnConfezione)
        Me._gbConfezioni.ForeColor = System.Drawing.Color.White
        Me._gbConfezioni.Location = New System.Drawing.Point(12, 264)
        Me._gbConfezioni.Name = "_gbConfezioni"
        Me._gbConfezioni.Size = New System.Drawing.Size(410, 91)
        Me._gbConfezioni.TabIndex = 4
        Me._gbConfezioni.TabStop = False
        Me._gbConfezioni.Text = "Confezioni"
        '
        '_txtQta
        '
        Me._txtQta.BackColor = System.Drawing.Color.White
        Me._txtQta.Enabled = False
        Me._txtQta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txtQta.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtQta.Location = New System.Drawing.Point(344, 57)
        Me._txtQta.Name = "_txtQta"
        Me._txtQta.ReadOnly = True
        Me._txtQta.Size = New System.Drawing.Size(58, 26)
        Me._txtQta.TabIndex = 2
        '
        '_lstConfezione
        '
        Me._lstConfezione.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lstConfezione.FormattingEnabled = True
        Me._lstConfezione.Location = New System.Drawing.Point(13, 15)
        Me._lstConfezione.Name = "_lstConfezione"
        Me._lstConfezione.Size = New System.Drawing.Size(324, 69)
        Me._lstConfezione.TabIndex = 0
        '
        '_bnConfezione
        '
        Me._bnConfezione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnConfezione.ForeColor = System.Drawing.Color.White
        Me._bnConfezione.Location = New System.Drawing.Point(343, 13)
        Me._bnConfezione.Name = "_bnConfezione"
        Me._bnConfezione.Size = New System.Drawing.Size(61, 39)
        Me._bnConfezione.TabIndex = 1
        Me._bnConfezione.Text = "+" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Conf"
        '
        '_gbUnita
        '
        Me._gbUnita.Controls.Add(Me._txtPeso)
        Me._gbUnita.Controls.Add(Me._cmbUdmRiordino)
        Me._gbUnita.Controls.Add(Me._cmbUdmAcquisto)
        Me._gbUnita.Controls.Add(Me._cmbUdmVendita)
        Me._gbUnita.Controls.Add(Me._lblUdmVendita)
        Me._gbUnita.Controls.Add(Me._lblUdmAcquisto)
        Me._gbUnita.Controls.Add(Me._lblUdmRiordino)
        Me._gbUnita.Controls.Add(Me._lblPeso)
        Me._gbUnita.ForeColor = System.Drawing.Color.White
        Me._gbUnita.Location = New System.Drawing.Point(428, 190)
        Me._gbUnita.Name = "_gbUnita"
        Me._gbUnita.Size = New System.Drawing.Size(242, 163)
        Me._gbUnita.TabIndex = 3
        Me._gbUnita.TabStop = False
        Me._gbUnita.Text = "Unità di Misura"
        '
        '_txtPeso
        '
        Me._txtPeso.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtPeso.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txtPeso.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtPeso.Location = New System.Drawing.Point(180, 82)
        Me._txtPeso.Name = "_txtPeso"
        Me._txtPeso.Size = New System.Drawing.Size(50, 26)
        Me._txtPeso.TabIndex = 2
        Me._txtPeso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_cmbUdmRiordino
        '
        Me._cmbUdmRiordino.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._cmbUdmRiordino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbUdmRiordino.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._cmbUdmRiordino.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbUdmRiordino.Location = New System.Drawing.Point(12, 128)
        Me._cmbUdmRiordino.Name = "_cmbUdmRiordino"
        Me._cmbUdmRiordino.Size = New System.Drawing.Size(136, 28)
        Me._cmbUdmRiordino.TabIndex = 3
        '
        '_cmbUdmAcquisto
        '
        Me._cmbUdmAcquisto.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._cmbUdmAcquisto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbUdmAcquisto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._cmbUdmAcquisto.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbUdmAcquisto.Location = New System.Drawing.Point(12, 80)
        Me._cmbUdmAcquisto.Name = "_cmbUdmAcquisto"
        Me._cmbUdmAcquisto.Size = New System.Drawing.Size(136, 28)
        Me._cmbUdmAcquisto.TabIndex = 1
        '
        '_cmbUdmVendita
        '
        Me._cmbUdmVendita.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._cmbUdmVendita.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbUdmVendita.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._cmbUdmVendita.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbUdmVendita.Location = New System.Drawing.Point(12, 32)
        Me._cmbUdmVendita.Name = "_cmbUdmVendita"
        Me._cmbUdmVendita.Size = New System.Drawing.Size(136, 28)
        Me._cmbUdmVendita.TabIndex = 0
        '
        '_lblUdmVendita
        '
        Me._lblUdmVendita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUdmVendita.ForeColor = System.Drawing.Color.White
        Me._lblUdmVendita.Location = New System.Drawing.Point(10, 16)
        Me._lblUdmVendita.Name = "_lblUdmVendita"
        Me._lblUdmVendita.Size = New System.Drawing.Size(111, 20)
        Me._lblUdmVendita.TabIndex = 39
        Me._lblUdmVendita.Text = "Vendita"
        '
        '_lblUdmAcquisto
        '
        Me._lblUdmAcquisto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUdmAcquisto.ForeColor = System.Drawing.Color.White
        Me._lblUdmAcquisto.Location = New System.Drawing.Point(10, 64)
        Me._lblUdmAcquisto.Name = "_lblUdmAcquisto"
        Me._lblUdmAcquisto.Size = New System.Drawing.Size(111, 20)
        Me._lblUdmAcquisto.TabIndex = 41
        Me._lblUdmAcquisto.Text = "Acquisto"
        '
        '_lblUdmRiordino
        '
        Me._lblUdmRiordino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUdmRiordino.ForeColor = System.Drawing.Color.White
        Me._lblUdmRiordino.Location = New System.Drawing.Point(10, 112)
        Me._lblUdmRiordino.Name = "_lblUdmRiordino"
        Me._lblUdmRiordino.Size = New System.Drawing.Size(111, 20)
        Me._lblUdmRiordino.TabIndex = 43
        Me._lblUdmRiordino.Text = "Riordino"
        '
        '_lblPeso
        '
        Me._lblPeso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPeso.ForeColor = System.Drawing.Color.White
        Me._lblPeso.Location = New System.Drawing.Point(178, 65)
        Me._lblPeso.Name = "_lblPeso"
        Me._lblPeso.Size = New System.Drawing.Size(42, 20)
        Me._lblPeso.TabIndex = 45
        Me._lblPeso.Text = "Peso"
        '
        '_lblDataUltimoAggiornamento
        '
        Me._lblDataUltimoAggiornamento.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDataUltimoAggiornamento.ForeColor = System.Drawing.Color.White
        Me._lblDataUltimoAggiornamento.Location = New System.Drawing.Point(97, 145)
        Me._lblDataUltimoAggiornamento.Name = "_lblDataUltimoAggiornamento"
        Me._lblDataUltimoAggiornamento.Size = New System.Drawing.Size(138, 20)
        Me._lblDataUltimoAggiornamento.TabIndex = 3
        Me._lblDataUltimoAggiornamento.Text = "12/10/2009 10:36:49"
        Me._lblDataUltimoAggiornamento.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_bn_storico
        '
        Me._bn_storico.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_storico.ForeColor = System.Drawing.Color.White
        Me._bn_storico.Location = New System.Drawing.Point(93, 66)
        Me._bn_storico.Name = "_bn_storico"
        Me._bn_storico.Size = New System.Drawing.Size(80, 44)
        Me._bn_storico.TabIndex = 16
        Me._bn_storico.Text = "Storico"
        Me._bn_storico.UseVisualStyleBackColor = False
        '
        '_gbGestione
        '
        Me._gbGestione.Controls.Add(Me._bnAltro)
        Me._gbGestione.Controls.Add(Me._bn_storico)
        Me._gbGestione.Controls.Add(Me._bnScartaConfezioni)
        Me._gbGestione.Controls.Add(Me._bnQta)
        Me._gbGestione.Controls.Add(Me._bnParametriRiordino)
        Me._gbGestione.ForeColor = System.Drawing.Color.White
        Me._gbGestione.Location = New System.Drawing.Point(430, 434)
        Me._gbGestione.Name = "_gbGestione"
        Me._gbGestione.Size = New System.Drawing.Size(240, 121)
        Me._gbGestione.TabIndex = 6
        Me._gbGestione.TabStop = False
        Me._gbGestione.Text = "Gestione"
        '
        '_bnAltro
        '
        Me._bnAltro.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAltro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnAltro.ForeColor = System.Drawing.Color.White
        Me._bnAltro.Location = New System.Drawing.Point(175, 19)
        Me._bnAltro.Name = "_bnAltro"
        Me._bnAltro.Size = New System.Drawing.Size(57, 91)
        Me._bnAltro.TabIndex = 17
        Me._bnAltro.Text = "Altro.."
        Me._bnAltro.UseVisualStyleBackColor = False
        '
        '_bnScartaConfezioni
        '
        Me._bnScartaConfezioni.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnScartaConfezioni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnScartaConfezioni.ForeColor = System.Drawing.Color.White
        Me._bnScartaConfezioni.Location = New System.Drawing.Point(11, 66)
        Me._bnScartaConfezioni.Name = "_bnScartaConfezioni"
        Me._bnScartaConfezioni.Size = New System.Drawing.Size(80, 44)
        Me._bnScartaConfezioni.TabIndex = 2
        Me._bnScartaConfezioni.Text = "Scarta Confezioni"
        Me._bnScartaConfezioni.UseVisualStyleBackColor = False
        '
        '_bnQta
        '
        Me._bnQta.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnQta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnQta.ForeColor = System.Drawing.Color.White
        Me._bnQta.Location = New System.Drawing.Point(11, 19)
        Me._bnQta.Name = "_bnQta"
        Me._bnQta.Size = New System.Drawing.Size(80, 44)
        Me._bnQta.TabIndex = 0
        Me._bnQta.Text = "GIACENZA"
        Me._bnQta.UseVisualStyleBackColor = False
        '
        '_bnParametriRiordino
        '
        Me._bnParametriRiordino.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnParametriRiordino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnParametriRiordino.ForeColor = System.Drawing.Color.White
        Me._bnParametriRiordino.Location = New System.Drawing.Point(93, 19)
        Me._bnParametriRiordino.Name = "_bnParametriRiordino"
        Me._bnParametriRiordino.Size = New System.Drawing.Size(80, 44)
        Me._bnParametriRiordino.TabIndex = 1
        Me._bnParametriRiordino.Text = "Parametri Riordino"
        Me._bnParametriRiordino.UseVisualStyleBackColor = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(600, 568)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(70, 52)
        Me._bnAnnulla.TabIndex = 15
        Me._bnAnnulla.Text = "ANNULLA"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnRicerca
        '
        Me._bnRicerca.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRicerca.ForeColor = System.Drawing.Color.White
        Me._bnRicerca.Location = New System.Drawing.Point(166, 567)
        Me._bnRicerca.Name = "_bnRicerca"
        Me._bnRicerca.Size = New System.Drawing.Size(72, 52)
        Me._bnRicerca.TabIndex = 10
        Me._bnRicerca.Text = "RICERCA"
        Me._bnRicerca.UseVisualStyleBackColor = False
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(88, 567)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 52)
        Me._bnElimina.TabIndex = 9
        Me._bnElimina.Text = "ELIMINA"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_bnInserisci
        '
        Me._bnInserisci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisci.ForeColor = System.Drawing.Color.White
        Me._bnInserisci.Location = New System.Drawing.Point(10, 567)
        Me._bnInserisci.Name = "_bnInserisci"
        Me._bnInserisci.Size = New System.Drawing.Size(72, 52)
        Me._bnInserisci.TabIndex = 8
        Me._bnInserisci.Text = "INSERISCE"
        Me._bnInserisci.UseVisualStyleBackColor = False
        '
        '_gbDetails
        '
        Me._gbDetails.Controls.Add(Me._txtImmagine)
        Me._gbDetails.Controls.Add(Me._txtNotes)
        Me._gbDetails.Controls.Add(Me._btnCALLANIA)
        Me._gbDetails.Controls.Add(Me._chkVisualizzazaSuStatistica)
        Me._gbDetails.Controls.Add(Me._lblNotes)
        Me._gbDetails.Controls.Add(Me._lblImmagine)
        Me._gbDetails.Controls.Add(Me._bnImmagine)
        Me._gbDetails.Controls.Add(Me._chkInPromozione)
        Me._gbDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gbDetails.ForeColor = System.Drawing.Color.White
        Me._gbDetails.Location = New System.Drawing.Point(12, 361)
        Me._gbDetails.Name = "_gbDetails"
        Me._gbDetails.Size = New System.Drawing.Size(410, 194)
        Me._gbDetails.TabIndex = 5
        Me._gbDetails.TabStop = False
        Me._gbDetails.Text = "Dettagli"
        '
        '_txtImmagine
        '
        Me._txtImmagine.BackColor = System.Drawing.Color.White
        Me._txtImmagine.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txtImmagine.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtImmagine.Location = New System.Drawing.Point(10, 61)
        Me._txtImmagine.Name = "_txtImmagine"
        Me._txtImmagine.ReadOnly = True
        Me._txtImmagine.Size = New System.Drawing.Size(338, 26)
        Me._txtImmagine.TabIndex = 3
        '
        '_txtNotes
        '
        Me._txtNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNotes.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtNotes.Location = New System.Drawing.Point(10, 108)
        Me._txtNotes.Multiline = True
        Me._txtNotes.Name = "_txtNotes"
        Me._txtNotes.Size = New System.Drawing.Size(384, 69)
        Me._txtNotes.TabIndex = 5
        '
        '_btnCALLANIA
        '
        Me._btnCALLANIA.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnCALLANIA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnCALLANIA.ForeColor = System.Drawing.Color.White
        Me._btnCALLANIA.Location = New System.Drawing.Point(306, 17)
        Me._btnCALLANIA.Name = "_btnCALLANIA"
        Me._btnCALLANIA.Size = New System.Drawing.Size(91, 32)
        Me._btnCALLANIA.TabIndex = 2
        Me._btnCALLANIA.Text = "CALLANIA"
        Me._btnCALLANIA.UseVisualStyleBackColor = False
        '
        '_chkVisualizzazaSuStatistica
        '
        Me._chkVisualizzazaSuStatistica.AutoSize = True
        Me._chkVisualizzazaSuStatistica.Location = New System.Drawing.Point(92, 19)
        Me._chkVisualizzazaSuStatistica.Name = "_chkVisualizzazaSuStatistica"
        Me._chkVisualizzazaSuStatistica.Size = New System.Drawing.Size(136, 17)
        Me._chkVisualizzazaSuStatistica.TabIndex = 1
        Me._chkVisualizzazaSuStatistica.Text = "Visualizza su statistiche"
        Me._chkVisualizzazaSuStatistica.UseVisualStyleBackColor = True
        '
        '_lblNotes
        '
        Me._lblNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNotes.ForeColor = System.Drawing.Color.White
        Me._lblNotes.Location = New System.Drawing.Point(10, 92)
        Me._lblNotes.Name = "_lblNotes"
        Me._lblNotes.Size = New System.Drawing.Size(100, 20)
        Me._lblNotes.TabIndex = 52
        Me._lblNotes.Text = "Note"
        '
        '_lblImmagine
        '
        Me._lblImmagine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblImmagine.ForeColor = System.Drawing.Color.White
        Me._lblImmagine.Location = New System.Drawing.Point(9, 44)
        Me._lblImmagine.Name = "_lblImmagine"
        Me._lblImmagine.Size = New System.Drawing.Size(100, 20)
        Me._lblImmagine.TabIndex = 49
        Me._lblImmagine.Text = "Immagine articolo"
        '
        '_bnImmagine
        '
        Me._bnImmagine.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnImmagine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnImmagine.ForeColor = System.Drawing.Color.White
        Me._bnImmagine.Location = New System.Drawing.Point(354, 58)
        Me._bnImmagine.Name = "_bnImmagine"
        Me._bnImmagine.Size = New System.Drawing.Size(43, 32)
        Me._bnImmagine.TabIndex = 4
        Me._bnImmagine.Text = "..."
        Me._bnImmagine.UseVisualStyleBackColor = False
        '
        '_chkInPromozione
        '
        Me._chkInPromozione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkInPromozione.ForeColor = System.Drawing.Color.White
        Me._chkInPromozione.Location = New System.Drawing.Point(10, 17)
        Me._chkInPromozione.Name = "_chkInPromozione"
        Me._chkInPromozione.Size = New System.Drawing.Size(100, 20)
        Me._chkInPromozione.TabIndex = 0
        Me._chkInPromozione.Text = "Promozione"
        '
        '_gbParametri
        '
        Me._gbParametri.Controls.Add(Me._lblDataUltimoAggiornamento)
        Me._gbParametri.Controls.Add(Me.Label2)
        Me._gbParametri.Controls.Add(Me._txtAgio)
        Me._gbParametri.Controls.Add(Me._txtPrezzoVendita)
        Me._gbParametri.Controls.Add(Me._txtPrezzoAcquisto)
        Me._gbParametri.Controls.Add(Me._lblAgio)
        Me._gbParametri.Controls.Add(Me._chkVenditaLibera)
        Me._gbParametri.Controls.Add(Me._bnArtFornitore)
        Me._gbParametri.Controls.Add(Me._lblPrzAcquisto)
        Me._gbParametri.Controls.Add(Me._lblPrzVendita)
        Me._gbParametri.Controls.Add(Me._txtCodFornitore)
        Me._gbParametri.Controls.Add(Me._lblCodFornitore)
        Me._gbParametri.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gbParametri.ForeColor = System.Drawing.Color.White
        Me._gbParametri.Location = New System.Drawing.Point(428, 12)
        Me._gbParametri.Name = "_gbParametri"
        Me._gbParametri.Size = New System.Drawing.Size(240, 173)
        Me._gbParametri.TabIndex = 1
        Me._gbParametri.TabStop = False
        Me._gbParametri.Text = "Parametri"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(10, 149)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 16)
        Me.Label2.TabIndex = 46
        Me.Label2.Text = "Ult. Modifica"
        '
        '_txtAgio
        '
        Me._txtAgio.BackColor = System.Drawing.Color.White
        Me._txtAgio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txtAgio.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtAgio.Location = New System.Drawing.Point(102, 87)
        Me._txtAgio.Name = "_txtAgio"
        Me._txtAgio.ReadOnly = True
        Me._txtAgio.Size = New System.Drawing.Size(40, 26)
        Me._txtAgio.TabIndex = 4
        Me._txtAgio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtPrezzoVendita
        '
        Me._txtPrezzoVendita.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtPrezzoVendita.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txtPrezzoVendita.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtPrezzoVendita.Location = New System.Drawing.Point(11, 87)
        Me._txtPrezzoVendita.Name = "_txtPrezzoVendita"
        Me._txtPrezzoVendita.Size = New System.Drawing.Size(82, 26)
        Me._txtPrezzoVendita.TabIndex = 3
        Me._txtPrezzoVendita.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtPrezzoAcquisto
        '
        Me._txtPrezzoAcquisto.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtPrezzoAcquisto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txtPrezzoAcquisto.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtPrezzoAcquisto.Location = New System.Drawing.Point(150, 87)
        Me._txtPrezzoAcquisto.Name = "_txtPrezzoAcquisto"
        Me._txtPrezzoAcquisto.Size = New System.Drawing.Size(82, 26)
        Me._txtPrezzoAcquisto.TabIndex = 5
        Me._txtPrezzoAcquisto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_lblAgio
        '
        Me._lblAgio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAgio.ForeColor = System.Drawing.Color.White
        Me._lblAgio.Location = New System.Drawing.Point(101, 70)
        Me._lblAgio.Name = "_lblAgio"
        Me._lblAgio.Size = New System.Drawing.Size(48, 20)
        Me._lblAgio.TabIndex = 25
        Me._lblAgio.Text = "AGIO %"
        '
        '_chkVenditaLibera
        '
        Me._chkVenditaLibera.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._chkVenditaLibera.Location = New System.Drawing.Point(12, 120)
        Me._chkVenditaLibera.Name = "_chkVenditaLibera"
        Me._chkVenditaLibera.Size = New System.Drawing.Size(197, 26)
        Me._chkVenditaLibera.TabIndex = 6
        Me._chkVenditaLibera.Text = "Impostazione prezzo in vendita"
        Me._chkVenditaLibera.UseVisualStyleBackColor = True
        '
        '_bnArtFornitore
        '
        Me._bnArtFornitore.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnArtFornitore.Enabled = False
        Me._bnArtFornitore.ForeColor = System.Drawing.Color.White
        Me._bnArtFornitore.Location = New System.Drawing.Point(148, 17)
        Me._bnArtFornitore.Name = "_bnArtFornitore"
        Me._bnArtFornitore.Size = New System.Drawing.Size(86, 49)
        Me._bnArtFornitore.TabIndex = 2
        Me._bnArtFornitore.Text = "Visualizza Fornitori Associati"
        Me._bnArtFornitore.UseVisualStyleBackColor = False
        '
        '_lblPrzAcquisto
        '
        Me._lblPrzAcquisto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPrzAcquisto.ForeColor = System.Drawing.Color.White
        Me._lblPrzAcquisto.Location = New System.Drawing.Point(155, 70)
        Me._lblPrzAcquisto.Name = "_lblPrzAcquisto"
        Me._lblPrzAcquisto.Size = New System.Drawing.Size(76, 17)
        Me._lblPrzAcquisto.TabIndex = 27
        Me._lblPrzAcquisto.Text = "Prz. acquisto"
        '
        '_lblPrzVendita
        '
        Me._lblPrzVendita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPrzVendita.ForeColor = System.Drawing.Color.White
        Me._lblPrzVendita.Location = New System.Drawing.Point(9, 70)
        Me._lblPrzVendita.Name = "_lblPrzVendita"
        Me._lblPrzVendita.Size = New System.Drawing.Size(74, 20)
        Me._lblPrzVendita.TabIndex = 23
        Me._lblPrzVendita.Text = "Prz. vendita"
        '
        '_txtCodFornitore
        '
        Me._txtCodFornitore.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtCodFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txtCodFornitore.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodFornitore.Location = New System.Drawing.Point(11, 36)
        Me._txtCodFornitore.MaxLength = 16
        Me._txtCodFornitore.Name = "_txtCodFornitore"
        Me._txtCodFornitore.Size = New System.Drawing.Size(130, 26)
        Me._txtCodFornitore.TabIndex = 1
        '
        '_lblCodFornitore
        '
        Me._lblCodFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodFornitore.ForeColor = System.Drawing.Color.White
        Me._lblCodFornitore.Location = New System.Drawing.Point(9, 17)
        Me._lblCodFornitore.Name = "_lblCodFornitore"
        Me._lblCodFornitore.Size = New System.Drawing.Size(100, 20)
        Me._lblCodFornitore.TabIndex = 20
        Me._lblCodFornitore.Text = "Codice fornitore"
        '
        '_gbGeneral
        '
        Me._gbGeneral.Controls.Add(Me._txtDenominazione)
        Me._gbGeneral.Controls.Add(Me._txtGruppo)
        Me._gbGeneral.Controls.Add(Me._txtFornitore)
        Me._gbGeneral.Controls.Add(Me._txtCategoria)
        Me._gbGeneral.Controls.Add(Me._txtMarca)
        Me._gbGeneral.Controls.Add(Me._bnMarca)
        Me._gbGeneral.Controls.Add(Me._txtDesTouchScreen)
        Me._gbGeneral.Controls.Add(Me._lblDescrTouch)
        Me._gbGeneral.Controls.Add(Me._bnFornitore)
        Me._gbGeneral.Controls.Add(Me._lblGruppo)
        Me._gbGeneral.Controls.Add(Me._lblCategoria)
        Me._gbGeneral.Controls.Add(Me._lblMarca)
        Me._gbGeneral.Controls.Add(Me._lblDenominazione)
        Me._gbGeneral.Controls.Add(Me._lblFornitore)
        Me._gbGeneral.Controls.Add(Me._bnCategoria)
        Me._gbGeneral.Controls.Add(Me._bnGruppo)
        Me._gbGeneral.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gbGeneral.ForeColor = System.Drawing.Color.White
        Me._gbGeneral.Location = New System.Drawing.Point(12, 13)
        Me._gbGeneral.Name = "_gbGeneral"
        Me._gbGeneral.Size = New System.Drawing.Size(410, 172)
        Me._gbGeneral.TabIndex = 0
        Me._gbGeneral.TabStop = False
        Me._gbGeneral.Text = "Generale"
        '
        '_txtDenominazione
        '
        Me._txtDenominazione.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtDenominazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txtDenominazione.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtDenominazione.Location = New System.Drawing.Point(12, 34)
        Me._txtDenominazione.MaxLength = 100
        Me._txtDenominazione.Name = "_txtDenominazione"
        Me._txtDenominazione.Size = New System.Drawing.Size(385, 26)
        Me._txtDenominazione.TabIndex = 0
        '
        '_txtGruppo
        '
        Me._txtGruppo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtGruppo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txtGruppo.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtGruppo.Location = New System.Drawing.Point(218, 83)
        Me._txtGruppo.MaxLength = 200
        Me._txtGruppo.Name = "_txtGruppo"
        Me._txtGruppo.ReadOnly = True
        Me._txtGruppo.Size = New System.Drawing.Size(130, 26)
        Me._txtGruppo.TabIndex = 4
        Me._txtGruppo.Visible = False
        '
        '_txtFornitore
        '
        Me._txtFornitore.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txtFornitore.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtFornitore.Location = New System.Drawing.Point(218, 136)
        Me._txtFornitore.MaxLength = 100
        Me._txtFornitore.Name = "_txtFornitore"
        Me._txtFornitore.ReadOnly = True
        Me._txtFornitore.Size = New System.Drawing.Size(130, 26)
        Me._txtFornitore.TabIndex = 8
        '
        '_txtCategoria
        '
        Me._txtCategoria.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtCategoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txtCategoria.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCategoria.Location = New System.Drawing.Point(12, 136)
        Me._txtCategoria.MaxLength = 50
        Me._txtCategoria.Name = "_txtCategoria"
        Me._txtCategoria.ReadOnly = True
        Me._txtCategoria.Size = New System.Drawing.Size(150, 26)
        Me._txtCategoria.TabIndex = 6
        '
        '_txtMarca
        '
        Me._txtMarca.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtMarca.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txtMarca.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtMarca.Location = New System.Drawing.Point(12, 83)
        Me._txtMarca.MaxLength = 10
        Me._txtMarca.Name = "_txtMarca"
        Me._txtMarca.ReadOnly = True
        Me._txtMarca.Size = New System.Drawing.Size(150, 26)
        Me._txtMarca.TabIndex = 2
        '
        '_bnMarca
        '
        Me._bnMarca.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnMarca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnMarca.ForeColor = System.Drawing.Color.White
        Me._bnMarca.Location = New System.Drawing.Point(168, 81)
        Me._bnMarca.Name = "_bnMarca"
        Me._bnMarca.Size = New System.Drawing.Size(43, 32)
        Me._bnMarca.TabIndex = 3
        Me._bnMarca.Text = "..."
        Me._bnMarca.UseVisualStyleBackColor = False
        '
        '_txtDesTouchScreen
        '
        Me._txtDesTouchScreen.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txtDesTouchScreen.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtDesTouchScreen.Location = New System.Drawing.Point(345, 19)
        Me._txtDesTouchScreen.MaxLength = 20
        Me._txtDesTouchScreen.Name = "_txtDesTouchScreen"
        Me._txtDesTouchScreen.Size = New System.Drawing.Size(18, 26)
        Me._txtDesTouchScreen.TabIndex = 1
        Me._txtDesTouchScreen.Visible = False
        '
        '_lblDescrTouch
        '
        Me._lblDescrTouch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescrTouch.ForeColor = System.Drawing.Color.White
        Me._lblDescrTouch.Location = New System.Drawing.Point(373, 16)
        Me._lblDescrTouch.Name = "_lblDescrTouch"
        Me._lblDescrTouch.Size = New System.Drawing.Size(12, 20)
        Me._lblDescrTouch.TabIndex = 5
        Me._lblDescrTouch.Text = "Descrizione  per touch screen"
        Me._lblDescrTouch.Visible = False
        '
        '_bnFornitore
        '
        Me._bnFornitore.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnFornitore.ForeColor = System.Drawing.Color.White
        Me._bnFornitore.Location = New System.Drawing.Point(354, 134)
        Me._bnFornitore.Name = "_bnFornitore"
        Me._bnFornitore.Size = New System.Drawing.Size(43, 32)
        Me._bnFornitore.TabIndex = 9
        Me._bnFornitore.Text = "..."
        Me._bnFornitore.UseVisualStyleBackColor = False
        '
        '_lblGruppo
        '
        Me._lblGruppo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblGruppo.ForeColor = System.Drawing.Color.White
        Me._lblGruppo.Location = New System.Drawing.Point(216, 66)
        Me._lblGruppo.Name = "_lblGruppo"
        Me._lblGruppo.Size = New System.Drawing.Size(160, 13)
        Me._lblGruppo.TabIndex = 10
        Me._lblGruppo.Text = "Gruppo merceologico"
        Me._lblGruppo.Visible = False
        '
        '_lblCategoria
        '
        Me._lblCategoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCategoria.ForeColor = System.Drawing.Color.White
        Me._lblCategoria.Location = New System.Drawing.Point(10, 119)
        Me._lblCategoria.Name = "_lblCategoria"
        Me._lblCategoria.Size = New System.Drawing.Size(100, 20)
        Me._lblCategoria.TabIndex = 13
        Me._lblCategoria.Text = "Categoria"
        '
        '_lblMarca
        '
        Me._lblMarca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMarca.ForeColor = System.Drawing.Color.White
        Me._lblMarca.Location = New System.Drawing.Point(10, 66)
        Me._lblMarca.Name = "_lblMarca"
        Me._lblMarca.Size = New System.Drawing.Size(100, 20)
        Me._lblMarca.TabIndex = 3
        Me._lblMarca.Text = "Marca"
        '
        '_lblDenominazione
        '
        Me._lblDenominazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDenominazione.ForeColor = System.Drawing.Color.White
        Me._lblDenominazione.Location = New System.Drawing.Point(10, 17)
        Me._lblDenominazione.Name = "_lblDenominazione"
        Me._lblDenominazione.Size = New System.Drawing.Size(100, 20)
        Me._lblDenominazione.TabIndex = 2
        Me._lblDenominazione.Text = "Denominazione"
        '
        '_lblFornitore
        '
        Me._lblFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFornitore.ForeColor = System.Drawing.Color.White
        Me._lblFornitore.Location = New System.Drawing.Point(216, 119)
        Me._lblFornitore.Name = "_lblFornitore"
        Me._lblFornitore.Size = New System.Drawing.Size(100, 20)
        Me._lblFornitore.TabIndex = 16
        Me._lblFornitore.Text = "Fornitore Primario"
        '
        '_bnCategoria
        '
        Me._bnCategoria.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnCategoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnCategoria.ForeColor = System.Drawing.Color.White
        Me._bnCategoria.Location = New System.Drawing.Point(168, 134)
        Me._bnCategoria.Name = "_bnCategoria"
        Me._bnCategoria.Size = New System.Drawing.Size(43, 32)
        Me._bnCategoria.TabIndex = 7
        Me._bnCategoria.Text = "..."
        Me._bnCategoria.UseVisualStyleBackColor = False
        '
        '_bnGruppo
        '
        Me._bnGruppo.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnGruppo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnGruppo.ForeColor = System.Drawing.Color.White
        Me._bnGruppo.Location = New System.Drawing.Point(354, 80)
        Me._bnGruppo.Name = "_bnGruppo"
        Me._bnGruppo.Size = New System.Drawing.Size(43, 32)
        Me._bnGruppo.TabIndex = 5
        Me._bnGruppo.Text = "..."
        Me._bnGruppo.UseVisualStyleBackColor = False
        Me._bnGruppo.Visible = False
        '
        '_OpenFile
        '
        Me._OpenFile.RestoreDirectory = True
        Me._OpenFile.Title = "Seleziona"
        '
        '_btnEsportaArticoliBilancia
        '
        Me._btnEsportaArticoliBilancia.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnEsportaArticoliBilancia.ForeColor = System.Drawing.Color.White
        Me._btnEsportaArticoliBilancia.Location = New System.Drawing.Point(318, 567)
        Me._btnEsportaArticoliBilancia.Name = "_btnEsportaArticoliBilancia"
        Me._btnEsportaArticoliBilancia.Size = New System.Drawing.Size(70, 52)
        Me._btnEsportaArticoliBilancia.TabIndex = 12
        Me._btnEsportaArticoliBilancia.Text = "Exp. articoli bilancia"
        Me._btnEsportaArticoliBilancia.UseVisualStyleBackColor = False
        '
        '_gb_lotti
        '
        Me._gb_lotti.Controls.Add(Me._txt_lotto)
        Me._gb_lotti.Controls.Add(Me._mTb_scadenza)
        Me._gb_lotti.Controls.Add(Me.Label1)
        Me._gb_lotti.Controls.Add(Me._lblScadenza)
        Me._gb_lotti.ForeColor = System.Drawing.Color.White
        Me._gb_lotti.Location = New System.Drawing.Point(428, 361)
        Me._gb_lotti.Name = "_gb_lotti"
        Me._gb_lotti.Size = New System.Drawing.Size(242, 69)
        Me._gb_lotti.TabIndex = 7
        Me._gb_lotti.TabStop = False
        Me._gb_lotti.Text = "Lotti e scadenze"
        '
        '_txt_lotto
        '
        Me._txt_lotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_lotto.ForeColor = System.Drawing.Color.Black
        Me._txt_lotto.Location = New System.Drawing.Point(132, 33)
        Me._txt_lotto.Name = "_txt_lotto"
        Me._txt_lotto.Size = New System.Drawing.Size(100, 26)
        Me._txt_lotto.TabIndex = 1
        Me._txt_lotto.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txt_lotto.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me._txt_lotto.BELNEZA_consentiZeroIniziale = True
        Me._txt_lotto.BELNEZA_ConvalidaTestoEditato = False
        Me._txt_lotto.BELNEZA_limiteImmissioneCaratteriTotali = 5
        Me._txt_lotto.BELNEZA_limiteImmissionePosizioniDecimali = 0
        Me._txt_lotto.BELNEZA_RossoSeNegativo = True
        Me._txt_lotto.BELNEZA_Segno = False
        '
        '_mTb_scadenza
        '
        Me._mTb_scadenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._mTb_scadenza.Location = New System.Drawing.Point(13, 33)
        Me._mTb_scadenza.Mask = "00/00/0000"
        Me._mTb_scadenza.Name = "_mTb_scadenza"
        Me._mTb_scadenza.Size = New System.Drawing.Size(113, 26)
        Me._mTb_scadenza.TabIndex = 0
        Me._mTb_scadenza.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me._mTb_scadenza.ValidatingType = GetType(Date)
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(129, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 20)
        Me.Label1.TabIndex = 65
        Me.Label1.Text = "Lotto"
        '
        '_lblScadenza
        '
        Me._lblScadenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblScadenza.ForeColor = System.Drawing.Color.White
        Me._lblScadenza.Location = New System.Drawing.Point(9, 17)
        Me._lblScadenza.Name = "_lblScadenza"
        Me._lblScadenza.Size = New System.Drawing.Size(117, 20)
        Me._lblScadenza.TabIndex = 67
        Me._lblScadenza.Text = "Scadenza"
        '
        'A030_ArticoliAnagrafica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(684, 628)
        Me.Controls.Add(Me._gbGeneral)
        Me.Controls.Add(Me._gbParametri)
        Me.Controls.Add(Me._gb_lotti)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._btnEsportaArticoliBilancia)
        Me.Controls.Add(Me._gbBarcode)
        Me.Controls.Add(Me._chkArticoloComposto)
        Me.Controls.Add(Me._bnCopiaDa)
        Me.Controls.Add(Me._gbConfezioni)
        Me.Controls.Add(Me._gbUnita)
        Me.Controls.Add(Me._gbGestione)
        Me.Controls.Add(Me._bnRicerca)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnInserisci)
        Me.Controls.Add(Me._gbDetails)
        Me.Controls.Add(Me._chkGiacenzaImpostabileComposto)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._gbBarcode.ResumeLayout(False)
        Me._gbBarcode.PerformLayout()
        Me._gbConfezioni.ResumeLayout(False)
        Me._gbConfezioni.PerformLayout()
        Me._gbUnita.ResumeLayout(False)
        Me._gbUnita.PerformLayout()
        Me._gbGestione.ResumeLayout(False)
        Me._gbDetails.ResumeLayout(False)
        Me._gbDetails.PerformLayout()
        Me._gbParametri.ResumeLayout(False)
        Me._gbParametri.PerformLayout()
        Me._gbGeneral.ResumeLayout(False)
        Me._gbGeneral.PerformLayout()
        Me._gb_lotti.ResumeLayout(False)
        Me._gb_lotti.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
