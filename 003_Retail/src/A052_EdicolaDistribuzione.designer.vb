Partial Class A052_EdicolaDistribuzione
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me._grbOperazione = New System.Windows.Forms.GroupBox
        Me._rdbEffettuaResa = New System.Windows.Forms.RadioButton
        Me._rdbRiapriBolla = New System.Windows.Forms.RadioButton
        Me._btnEffettuaResa = New System.Windows.Forms.Button
        Me._btnModificaDistribuzione = New System.Windows.Forms.Button
        Me._btnInserisciDistribuzione = New System.Windows.Forms.Button
        Me._btnAggiungi = New System.Windows.Forms.Button
        Me._lblTEST = New System.Windows.Forms.Label
        Me._vsbProdotti = New System.Windows.Forms.VScrollBar
        Me._lsvProdotti = New System.Windows.Forms.ListView
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me._rdbSottotitolo = New System.Windows.Forms.RadioButton
        Me._rdbTitolo = New System.Windows.Forms.RadioButton
        Me._rdbBarcode = New System.Windows.Forms.RadioButton
        Me._lblDenominazioneProdotto = New System.Windows.Forms.Label
        Me._lblCodiceProdotto = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me._txtRicercaProdotto = New System.Windows.Forms.TextBox
        Me._lblDenominazioneCliente = New System.Windows.Forms.Label
        Me._txtRicercaCliente = New System.Windows.Forms.TextBox
        Me._lstRicercaCliente = New System.Windows.Forms.ListBox
        Me._lblCodiceCliente = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me._lsvDistribuzione = New System.Windows.Forms.ListView
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader21 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader22 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader24 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader23 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me._lsvDistribuzioniCliente = New System.Windows.Forms.ListView
        Me.ColumnHeader27 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader28 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me._btnChiudi = New System.Windows.Forms.Button
        Me._btnResiDelGiorno = New System.Windows.Forms.Button
        Me._chkRicercaNelleEvasioni = New System.Windows.Forms.CheckBox
        Me._bn_fornito_reso = New System.Windows.Forms.Button
        Me._dtp_da = New System.Windows.Forms.DateTimePicker
        Me._dtp_a = New System.Windows.Forms.DateTimePicker
        Me._grbOperazione.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Button4.ForeColor = System.Drawing.Color.White
        Me.Button4.Location = New System.Drawing.Point(653, 53)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(135, 32)
        Me.Button4.TabIndex = 156
        Me.Button4.Text = "Chiusura Del Conto"
        Me.Button4.UseVisualStyleBackColor = False
        Me.Button4.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(653, 15)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(135, 32)
        Me.Button1.TabIndex = 155
        Me.Button1.Text = "Recupera Conto Attuale"
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(653, 49)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(135, 32)
        Me.Button2.TabIndex = 154
        Me.Button2.Text = "Selezione Conto Ralretor"
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Button3.ForeColor = System.Drawing.Color.White
        Me.Button3.Location = New System.Drawing.Point(653, 53)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(135, 32)
        Me.Button3.TabIndex = 153
        Me.Button3.Text = "Vendita Articolo"
        Me.Button3.UseVisualStyleBackColor = False
        Me.Button3.Visible = False
        '
        '_grbOperazione
        '
        Me._grbOperazione.Controls.Add(Me._rdbEffettuaResa)
        Me._grbOperazione.Controls.Add(Me._rdbRiapriBolla)
        Me._grbOperazione.Location = New System.Drawing.Point(653, 217)
        Me._grbOperazione.Name = "_grbOperazione"
        Me._grbOperazione.Size = New System.Drawing.Size(135, 73)
        Me._grbOperazione.TabIndex = 152
        Me._grbOperazione.TabStop = False
        '
        '_rdbEffettuaResa
        '
        Me._rdbEffettuaResa.AutoSize = True
        Me._rdbEffettuaResa.Checked = True
        Me._rdbEffettuaResa.Enabled = False
        Me._rdbEffettuaResa.Location = New System.Drawing.Point(21, 19)
        Me._rdbEffettuaResa.Name = "_rdbEffettuaResa"
        Me._rdbEffettuaResa.Size = New System.Drawing.Size(90, 17)
        Me._rdbEffettuaResa.TabIndex = 118
        Me._rdbEffettuaResa.TabStop = True
        Me._rdbEffettuaResa.Text = "Effettua Resa"
        Me._rdbEffettuaResa.UseVisualStyleBackColor = True
        '
        '_rdbRiapriBolla
        '
        Me._rdbRiapriBolla.AutoSize = True
        Me._rdbRiapriBolla.Enabled = False
        Me._rdbRiapriBolla.Location = New System.Drawing.Point(21, 42)
        Me._rdbRiapriBolla.Name = "_rdbRiapriBolla"
        Me._rdbRiapriBolla.Size = New System.Drawing.Size(78, 17)
        Me._rdbRiapriBolla.TabIndex = 119
        Me._rdbRiapriBolla.Text = "Riapri Bolla"
        Me._rdbRiapriBolla.UseVisualStyleBackColor = True
        '
        '_btnEffettuaResa
        '
        Me._btnEffettuaResa.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnEffettuaResa.Enabled = False
        Me._btnEffettuaResa.ForeColor = System.Drawing.Color.White
        Me._btnEffettuaResa.Location = New System.Drawing.Point(653, 300)
        Me._btnEffettuaResa.Name = "_btnEffettuaResa"
        Me._btnEffettuaResa.Size = New System.Drawing.Size(135, 32)
        Me._btnEffettuaResa.TabIndex = 151
        Me._btnEffettuaResa.Text = "Effettua Resa"
        Me._btnEffettuaResa.UseVisualStyleBackColor = False
        '
        '_btnModificaDistribuzione
        '
        Me._btnModificaDistribuzione.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnModificaDistribuzione.Enabled = False
        Me._btnModificaDistribuzione.ForeColor = System.Drawing.Color.White
        Me._btnModificaDistribuzione.Location = New System.Drawing.Point(653, 338)
        Me._btnModificaDistribuzione.Name = "_btnModificaDistribuzione"
        Me._btnModificaDistribuzione.Size = New System.Drawing.Size(135, 32)
        Me._btnModificaDistribuzione.TabIndex = 150
        Me._btnModificaDistribuzione.Text = "Modifica Distribuzione"
        Me._btnModificaDistribuzione.UseVisualStyleBackColor = False
        '
        '_btnInserisciDistribuzione
        '
        Me._btnInserisciDistribuzione.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnInserisciDistribuzione.Enabled = False
        Me._btnInserisciDistribuzione.ForeColor = System.Drawing.Color.White
        Me._btnInserisciDistribuzione.Location = New System.Drawing.Point(653, 376)
        Me._btnInserisciDistribuzione.Name = "_btnInserisciDistribuzione"
        Me._btnInserisciDistribuzione.Size = New System.Drawing.Size(135, 32)
        Me._btnInserisciDistribuzione.TabIndex = 149
        Me._btnInserisciDistribuzione.Text = "Inserisci Distribuzione"
        Me._btnInserisciDistribuzione.UseVisualStyleBackColor = False
        '
        '_btnAggiungi
        '
        Me._btnAggiungi.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnAggiungi.Enabled = False
        Me._btnAggiungi.ForeColor = System.Drawing.Color.White
        Me._btnAggiungi.Location = New System.Drawing.Point(653, 459)
        Me._btnAggiungi.Name = "_btnAggiungi"
        Me._btnAggiungi.Size = New System.Drawing.Size(137, 32)
        Me._btnAggiungi.TabIndex = 148
        Me._btnAggiungi.Text = "Aggiungi Prodotto"
        Me._btnAggiungi.UseVisualStyleBackColor = False
        '
        '_lblTEST
        '
        Me._lblTEST.BackColor = System.Drawing.Color.Lime
        Me._lblTEST.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblTEST.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTEST.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTEST.Location = New System.Drawing.Point(291, 188)
        Me._lblTEST.Name = "_lblTEST"
        Me._lblTEST.Size = New System.Drawing.Size(343, 20)
        Me._lblTEST.TabIndex = 147
        Me._lblTEST.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblTEST.Visible = False
        '
        '_vsbProdotti
        '
        Me._vsbProdotti.Location = New System.Drawing.Point(605, 459)
        Me._vsbProdotti.Maximum = 60000
        Me._vsbProdotti.Minimum = 1
        Me._vsbProdotti.Name = "_vsbProdotti"
        Me._vsbProdotti.Size = New System.Drawing.Size(29, 147)
        Me._vsbProdotti.TabIndex = 146
        Me._vsbProdotti.Value = 1
        Me._vsbProdotti.Visible = False
        '
        '_lsvProdotti
        '
        Me._lsvProdotti.BackColor = System.Drawing.SystemColors.Window
        Me._lsvProdotti.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11})
        Me._lsvProdotti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lsvProdotti.FullRowSelect = True
        Me._lsvProdotti.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me._lsvProdotti.Location = New System.Drawing.Point(15, 459)
        Me._lsvProdotti.MultiSelect = False
        Me._lsvProdotti.Name = "_lsvProdotti"
        Me._lsvProdotti.Size = New System.Drawing.Size(587, 148)
        Me._lsvProdotti.TabIndex = 145
        Me._lsvProdotti.UseCompatibleStateImageBehavior = False
        Me._lsvProdotti.View = System.Windows.Forms.View.Details
        Me._lsvProdotti.Visible = False
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Riga"
        Me.ColumnHeader4.Width = 0
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Codice Inforete"
        Me.ColumnHeader5.Width = 0
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Barcode"
        Me.ColumnHeader6.Width = 145
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Titolo"
        Me.ColumnHeader8.Width = 200
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Sottotitolo"
        Me.ColumnHeader9.Width = 158
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Codice Articolo"
        Me.ColumnHeader10.Width = 0
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Data"
        Me.ColumnHeader11.Width = 80
        '
        '_rdbSottotitolo
        '
        Me._rdbSottotitolo.AutoSize = True
        Me._rdbSottotitolo.Location = New System.Drawing.Point(480, 436)
        Me._rdbSottotitolo.Name = "_rdbSottotitolo"
        Me._rdbSottotitolo.Size = New System.Drawing.Size(72, 17)
        Me._rdbSottotitolo.TabIndex = 144
        Me._rdbSottotitolo.Text = "Sottotitolo"
        Me._rdbSottotitolo.UseVisualStyleBackColor = True
        '
        '_rdbTitolo
        '
        Me._rdbTitolo.AutoSize = True
        Me._rdbTitolo.Checked = True
        Me._rdbTitolo.Location = New System.Drawing.Point(423, 436)
        Me._rdbTitolo.Name = "_rdbTitolo"
        Me._rdbTitolo.Size = New System.Drawing.Size(51, 17)
        Me._rdbTitolo.TabIndex = 143
        Me._rdbTitolo.TabStop = True
        Me._rdbTitolo.Text = "Titolo"
        Me._rdbTitolo.UseVisualStyleBackColor = True
        '
        '_rdbBarcode
        '
        Me._rdbBarcode.AutoSize = True
        Me._rdbBarcode.Location = New System.Drawing.Point(350, 436)
        Me._rdbBarcode.Name = "_rdbBarcode"
        Me._rdbBarcode.Size = New System.Drawing.Size(65, 17)
        Me._rdbBarcode.TabIndex = 142
        Me._rdbBarcode.Text = "Barcode"
        Me._rdbBarcode.UseVisualStyleBackColor = True
        '
        '_lblDenominazioneProdotto
        '
        Me._lblDenominazioneProdotto.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._lblDenominazioneProdotto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblDenominazioneProdotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDenominazioneProdotto.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblDenominazioneProdotto.Location = New System.Drawing.Point(421, 410)
        Me._lblDenominazioneProdotto.Name = "_lblDenominazioneProdotto"
        Me._lblDenominazioneProdotto.Size = New System.Drawing.Size(213, 20)
        Me._lblDenominazioneProdotto.TabIndex = 141
        Me._lblDenominazioneProdotto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblDenominazioneProdotto.Visible = False
        '
        '_lblCodiceProdotto
        '
        Me._lblCodiceProdotto.BackColor = System.Drawing.Color.Red
        Me._lblCodiceProdotto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblCodiceProdotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodiceProdotto.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblCodiceProdotto.Location = New System.Drawing.Point(291, 410)
        Me._lblCodiceProdotto.Name = "_lblCodiceProdotto"
        Me._lblCodiceProdotto.Size = New System.Drawing.Size(124, 20)
        Me._lblCodiceProdotto.TabIndex = 140
        Me._lblCodiceProdotto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCodiceProdotto.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 414)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(93, 13)
        Me.Label4.TabIndex = 139
        Me.Label4.Text = "Prodotto edicola..."
        '
        '_txtRicercaProdotto
        '
        Me._txtRicercaProdotto.Location = New System.Drawing.Point(15, 433)
        Me._txtRicercaProdotto.Name = "_txtRicercaProdotto"
        Me._txtRicercaProdotto.Size = New System.Drawing.Size(250, 20)
        Me._txtRicercaProdotto.TabIndex = 138
        '
        '_lblDenominazioneCliente
        '
        Me._lblDenominazioneCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._lblDenominazioneCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblDenominazioneCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDenominazioneCliente.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblDenominazioneCliente.Location = New System.Drawing.Point(421, 3)
        Me._lblDenominazioneCliente.Name = "_lblDenominazioneCliente"
        Me._lblDenominazioneCliente.Size = New System.Drawing.Size(213, 20)
        Me._lblDenominazioneCliente.TabIndex = 137
        Me._lblDenominazioneCliente.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblDenominazioneCliente.Visible = False
        '
        '_txtRicercaCliente
        '
        Me._txtRicercaCliente.Location = New System.Drawing.Point(15, 42)
        Me._txtRicercaCliente.Name = "_txtRicercaCliente"
        Me._txtRicercaCliente.Size = New System.Drawing.Size(250, 20)
        Me._txtRicercaCliente.TabIndex = 136
        '
        '_lstRicercaCliente
        '
        Me._lstRicercaCliente.FormattingEnabled = True
        Me._lstRicercaCliente.Location = New System.Drawing.Point(15, 65)
        Me._lstRicercaCliente.Name = "_lstRicercaCliente"
        Me._lstRicercaCliente.Size = New System.Drawing.Size(250, 121)
        Me._lstRicercaCliente.TabIndex = 135
        Me._lstRicercaCliente.Visible = False
        '
        '_lblCodiceCliente
        '
        Me._lblCodiceCliente.BackColor = System.Drawing.Color.Red
        Me._lblCodiceCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblCodiceCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodiceCliente.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblCodiceCliente.Location = New System.Drawing.Point(291, 3)
        Me._lblCodiceCliente.Name = "_lblCodiceCliente"
        Me._lblCodiceCliente.Size = New System.Drawing.Size(124, 20)
        Me._lblCodiceCliente.TabIndex = 134
        Me._lblCodiceCliente.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCodiceCliente.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 192)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 13)
        Me.Label3.TabIndex = 133
        Me.Label3.Text = "Dettaglio distribuzione"
        '
        '_lsvDistribuzione
        '
        Me._lsvDistribuzione.BackColor = System.Drawing.SystemColors.Window
        Me._lsvDistribuzione.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20, Me.ColumnHeader21, Me.ColumnHeader22, Me.ColumnHeader2, Me.ColumnHeader16, Me.ColumnHeader1, Me.ColumnHeader3, Me.ColumnHeader24, Me.ColumnHeader23})
        Me._lsvDistribuzione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lsvDistribuzione.FullRowSelect = True
        Me._lsvDistribuzione.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me._lsvDistribuzione.Location = New System.Drawing.Point(15, 217)
        Me._lsvDistribuzione.MultiSelect = False
        Me._lsvDistribuzione.Name = "_lsvDistribuzione"
        Me._lsvDistribuzione.Size = New System.Drawing.Size(619, 191)
        Me._lsvDistribuzione.TabIndex = 132
        Me._lsvDistribuzione.UseCompatibleStateImageBehavior = False
        Me._lsvDistribuzione.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Codice evasione"
        Me.ColumnHeader7.Width = 0
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Codice cliente"
        Me.ColumnHeader12.Width = 0
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Data evasione"
        Me.ColumnHeader13.Width = 0
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Codice inforete"
        Me.ColumnHeader14.Width = 0
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Codice articolo"
        Me.ColumnHeader15.Width = 0
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Titolo"
        Me.ColumnHeader17.Width = 160
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Sottotitolo"
        Me.ColumnHeader18.Width = 150
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Qta. consegnata"
        Me.ColumnHeader19.Width = 120
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Qta. restituita"
        Me.ColumnHeader20.Width = 100
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "Qta. venduta"
        Me.ColumnHeader21.Width = 0
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "Transazione chiusa"
        Me.ColumnHeader22.Width = 0
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Giacenza globale"
        Me.ColumnHeader2.Width = 120
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Barcode"
        Me.ColumnHeader16.Width = 150
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Numero resa"
        Me.ColumnHeader1.Width = 0
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Prezzo acquisto"
        Me.ColumnHeader3.Width = 120
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "Prezzo vendita"
        Me.ColumnHeader24.Width = 120
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "Data resa"
        Me.ColumnHeader23.Width = 130
        '
        '_lsvDistribuzioniCliente
        '
        Me._lsvDistribuzioniCliente.BackColor = System.Drawing.SystemColors.Window
        Me._lsvDistribuzioniCliente.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader27, Me.ColumnHeader28})
        Me._lsvDistribuzioniCliente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lsvDistribuzioniCliente.FullRowSelect = True
        Me._lsvDistribuzioniCliente.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me._lsvDistribuzioniCliente.HideSelection = False
        Me._lsvDistribuzioniCliente.Location = New System.Drawing.Point(291, 42)
        Me._lsvDistribuzioniCliente.MultiSelect = False
        Me._lsvDistribuzioniCliente.Name = "_lsvDistribuzioniCliente"
        Me._lsvDistribuzioniCliente.Size = New System.Drawing.Size(343, 144)
        Me._lsvDistribuzioniCliente.TabIndex = 131
        Me._lsvDistribuzioniCliente.UseCompatibleStateImageBehavior = False
        Me._lsvDistribuzioniCliente.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader27
        '
        Me.ColumnHeader27.Text = "Codice evasione"
        Me.ColumnHeader27.Width = 151
        '
        'ColumnHeader28
        '
        Me.ColumnHeader28.Text = "Data evasione"
        Me.ColumnHeader28.Width = 150
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(288, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 13)
        Me.Label2.TabIndex = 130
        Me.Label2.Text = "Distribuzioni effettuate"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 13)
        Me.Label1.TabIndex = 129
        Me.Label1.Text = "Rivendita del cliente..."
        '
        '_btnChiudi
        '
        Me._btnChiudi.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnChiudi.ForeColor = System.Drawing.Color.White
        Me._btnChiudi.Location = New System.Drawing.Point(653, 570)
        Me._btnChiudi.Name = "_btnChiudi"
        Me._btnChiudi.Size = New System.Drawing.Size(137, 32)
        Me._btnChiudi.TabIndex = 128
        Me._btnChiudi.Text = "Chiudi"
        Me._btnChiudi.UseVisualStyleBackColor = False
        '
        '_btnResiDelGiorno
        '
        Me._btnResiDelGiorno.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnResiDelGiorno.Enabled = False
        Me._btnResiDelGiorno.ForeColor = System.Drawing.Color.White
        Me._btnResiDelGiorno.Location = New System.Drawing.Point(653, 532)
        Me._btnResiDelGiorno.Name = "_btnResiDelGiorno"
        Me._btnResiDelGiorno.Size = New System.Drawing.Size(137, 32)
        Me._btnResiDelGiorno.TabIndex = 158
        Me._btnResiDelGiorno.Text = "Stampa Resi Del Giorno"
        Me._btnResiDelGiorno.UseVisualStyleBackColor = False
        '
        '_chkRicercaNelleEvasioni
        '
        Me._chkRicercaNelleEvasioni.Location = New System.Drawing.Point(648, 493)
        Me._chkRicercaNelleEvasioni.Name = "_chkRicercaNelleEvasioni"
        Me._chkRicercaNelleEvasioni.Size = New System.Drawing.Size(150, 38)
        Me._chkRicercaNelleEvasioni.TabIndex = 157
        Me._chkRicercaNelleEvasioni.Text = "Ricerca prodotto nelle distribuzioni effettuate"
        Me._chkRicercaNelleEvasioni.UseVisualStyleBackColor = True
        '
        '_bn_fornito_reso
        '
        Me._bn_fornito_reso.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_fornito_reso.ForeColor = System.Drawing.Color.White
        Me._bn_fornito_reso.Location = New System.Drawing.Point(651, 106)
        Me._bn_fornito_reso.Name = "_bn_fornito_reso"
        Me._bn_fornito_reso.Size = New System.Drawing.Size(137, 28)
        Me._bn_fornito_reso.TabIndex = 159
        Me._bn_fornito_reso.Text = "Stampa Fornito - Reso"
        Me._bn_fornito_reso.UseVisualStyleBackColor = False
        '
        '_dtp_da
        '
        Me._dtp_da.Location = New System.Drawing.Point(653, 140)
        Me._dtp_da.Name = "_dtp_da"
        Me._dtp_da.Size = New System.Drawing.Size(137, 20)
        Me._dtp_da.TabIndex = 160
        '
        '_dtp_a
        '
        Me._dtp_a.Location = New System.Drawing.Point(653, 166)
        Me._dtp_a.Name = "_dtp_a"
        Me._dtp_a.Size = New System.Drawing.Size(137, 20)
        Me._dtp_a.TabIndex = 161
        '
        'A052_EdicolaDistribuzione
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(805, 628)
        Me.Controls.Add(Me._dtp_a)
        Me.Controls.Add(Me._dtp_da)
        Me.Controls.Add(Me._bn_fornito_reso)
        Me.Controls.Add(Me._btnResiDelGiorno)
        Me.Controls.Add(Me._chkRicercaNelleEvasioni)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me._grbOperazione)
        Me.Controls.Add(Me._btnEffettuaResa)
        Me.Controls.Add(Me._btnModificaDistribuzione)
        Me.Controls.Add(Me._btnInserisciDistribuzione)
        Me.Controls.Add(Me._btnAggiungi)
        Me.Controls.Add(Me._lblTEST)
        Me.Controls.Add(Me._vsbProdotti)
        Me.Controls.Add(Me._lsvProdotti)
        Me.Controls.Add(Me._rdbSottotitolo)
        Me.Controls.Add(Me._rdbTitolo)
        Me.Controls.Add(Me._rdbBarcode)
        Me.Controls.Add(Me._lblDenominazioneProdotto)
        Me.Controls.Add(Me._lblCodiceProdotto)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me._txtRicercaProdotto)
        Me.Controls.Add(Me._lblDenominazioneCliente)
        Me.Controls.Add(Me._txtRicercaCliente)
        Me.Controls.Add(Me._lstRicercaCliente)
        Me.Controls.Add(Me._lblCodiceCliente)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me._lsvDistribuzione)
        Me.Controls.Add(Me._lsvDistribuzioniCliente)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me._btnChiudi)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._grbOperazione.ResumeLayout(False)
        Me._grbOperazione.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
