Partial Class A027_Confezioni
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla all'interno dell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._txtGiacenza = New System.Windows.Forms.TextBox
        Me._bnStampaBarcode = New System.Windows.Forms.Button
        Me._txtCodiceABarre = New System.Windows.Forms.TextBox
        Me._gbGenerale = New System.Windows.Forms.GroupBox
        Me._chkConfDefault = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me._gbGestScontistica = New System.Windows.Forms.GroupBox
        Me._txtAliqMaggVendita = New System.Windows.Forms.TextBox
        Me._txtAliqScontoVendita = New System.Windows.Forms.TextBox
        Me._txtMaggVendita = New System.Windows.Forms.TextBox
        Me._txtScontoVendita = New System.Windows.Forms.TextBox
        Me._lblAliqMaggVendita = New System.Windows.Forms.Label
        Me._lblAliqScontoVendita = New System.Windows.Forms.Label
        Me._lblMaggVendita = New System.Windows.Forms.Label
        Me._lblScontoVendita = New System.Windows.Forms.Label
        Me._txtAliqMaggAcquisto = New System.Windows.Forms.TextBox
        Me._txtAliqScontoAcquisto = New System.Windows.Forms.TextBox
        Me._txtMaggAcquisto = New System.Windows.Forms.TextBox
        Me._txtScontoAcquisto = New System.Windows.Forms.TextBox
        Me._lblAliqMaggAcquisto = New System.Windows.Forms.Label
        Me._lblAliqScontoAcquisto = New System.Windows.Forms.Label
        Me._lblMaggAcquisto = New System.Windows.Forms.Label
        Me._lblScontoAcquisto = New System.Windows.Forms.Label
        Me._bnArtFornitore = New System.Windows.Forms.Button
        Me._txtPrezzoAcquisto = New System.Windows.Forms.TextBox
        Me._txtFornitore = New System.Windows.Forms.TextBox
        Me._txtValScontoMaggVendita = New System.Windows.Forms.TextBox
        Me._lblPrezzoAcquisto = New System.Windows.Forms.Label
        Me._txtCodConfFornitore = New System.Windows.Forms.TextBox
        Me._txtPrezzoVendita = New System.Windows.Forms.TextBox
        Me._lblCodConfezioneFornitore = New System.Windows.Forms.Label
        Me._txtValScontoMaggAcquisto = New System.Windows.Forms.TextBox
        Me._bnFornitore = New System.Windows.Forms.Button
        Me._lblValScontoMaggAcquisto = New System.Windows.Forms.Label
        Me._lblPrezzoVendita = New System.Windows.Forms.Label
        Me._lblValScontoMaggVendita = New System.Windows.Forms.Label
        Me._lblFornitore = New System.Windows.Forms.Label
        Me._txtQtaInConfezione = New System.Windows.Forms.TextBox
        Me._lblQtaInConfezione = New System.Windows.Forms.Label
        Me._txtConfezione = New System.Windows.Forms.TextBox
        Me._lblConfezione = New System.Windows.Forms.Label
        Me._lblDa = New System.Windows.Forms.Label
        Me._bn_storico = New System.Windows.Forms.Button
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._bnRicerca = New System.Windows.Forms.Button
        Me._bnElimina = New System.Windows.Forms.Button
        Me._bnInserisce = New System.Windows.Forms.Button
        Me._gbGenerale.SuspendLayout()
        Me._gbGestScontistica.SuspendLayout()
        Me.SuspendLayout()
        '
        '_txtGiacenza
        '
        Me._txtGiacenza.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtGiacenza.Location = New System.Drawing.Point(317, 202)
        Me._txtGiacenza.Name = "_txtGiacenza"
        Me._txtGiacenza.Size = New System.Drawing.Size(94, 20)
        Me._txtGiacenza.TabIndex = 10
        '
        '_bnStampaBarcode
        '
        Me._bnStampaBarcode.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnStampaBarcode.ForeColor = System.Drawing.Color.White
        Me._bnStampaBarcode.Location = New System.Drawing.Point(199, 157)
        Me._bnStampaBarcode.Name = "_bnStampaBarcode"
        Me._bnStampaBarcode.Size = New System.Drawing.Size(42, 23)
        Me._bnStampaBarcode.TabIndex = 63
        Me._bnStampaBarcode.Text = "S. B."
        Me._bnStampaBarcode.UseVisualStyleBackColor = False
        '
        '_txtCodiceABarre
        '
        Me._txtCodiceABarre.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodiceABarre.Location = New System.Drawing.Point(14, 159)
        Me._txtCodiceABarre.Name = "_txtCodiceABarre"
        Me._txtCodiceABarre.Size = New System.Drawing.Size(176, 20)
        Me._txtCodiceABarre.TabIndex = 226
        '
        '_gbGenerale
        '
        Me._gbGenerale.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._gbGenerale.Controls.Add(Me._chkConfDefault)
        Me._gbGenerale.Controls.Add(Me._txtGiacenza)
        Me._gbGenerale.Controls.Add(Me.Label1)
        Me._gbGenerale.Controls.Add(Me._txtCodiceABarre)
        Me._gbGenerale.Controls.Add(Me.Label2)
        Me._gbGenerale.Controls.Add(Me._bnStampaBarcode)
        Me._gbGenerale.Controls.Add(Me._gbGestScontistica)
        Me._gbGenerale.Controls.Add(Me._bnArtFornitore)
        Me._gbGenerale.Controls.Add(Me._txtPrezzoAcquisto)
        Me._gbGenerale.Controls.Add(Me._txtFornitore)
        Me._gbGenerale.Controls.Add(Me._txtValScontoMaggVendita)
        Me._gbGenerale.Controls.Add(Me._lblPrezzoAcquisto)
        Me._gbGenerale.Controls.Add(Me._txtCodConfFornitore)
        Me._gbGenerale.Controls.Add(Me._txtPrezzoVendita)
        Me._gbGenerale.Controls.Add(Me._lblCodConfezioneFornitore)
        Me._gbGenerale.Controls.Add(Me._txtValScontoMaggAcquisto)
        Me._gbGenerale.Controls.Add(Me._bnFornitore)
        Me._gbGenerale.Controls.Add(Me._lblValScontoMaggAcquisto)
        Me._gbGenerale.Controls.Add(Me._lblPrezzoVendita)
        Me._gbGenerale.Controls.Add(Me._lblValScontoMaggVendita)
        Me._gbGenerale.Controls.Add(Me._lblFornitore)
        Me._gbGenerale.Controls.Add(Me._txtQtaInConfezione)
        Me._gbGenerale.Controls.Add(Me._lblQtaInConfezione)
        Me._gbGenerale.Controls.Add(Me._txtConfezione)
        Me._gbGenerale.Controls.Add(Me._lblConfezione)
        Me._gbGenerale.Controls.Add(Me._lblDa)
        Me._gbGenerale.ForeColor = System.Drawing.Color.White
        Me._gbGenerale.Location = New System.Drawing.Point(12, 6)
        Me._gbGenerale.Name = "_gbGenerale"
        Me._gbGenerale.Size = New System.Drawing.Size(424, 235)
        Me._gbGenerale.TabIndex = 48
        Me._gbGenerale.TabStop = False
        Me._gbGenerale.Text = "Generale"
        '
        '_chkConfDefault
        '
        Me._chkConfDefault.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._chkConfDefault.ForeColor = System.Drawing.Color.White
        Me._chkConfDefault.Location = New System.Drawing.Point(121, 35)
        Me._chkConfDefault.Name = "_chkConfDefault"
        Me._chkConfDefault.Size = New System.Drawing.Size(130, 20)
        Me._chkConfDefault.TabIndex = 13
        Me._chkConfDefault.Text = "Confezione Di Default"
        Me._chkConfDefault.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(315, 183)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 20)
        Me.Label1.TabIndex = 339
        Me.Label1.Text = "Giacenza"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(11, 143)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.TabIndex = 338
        Me.Label2.Text = "Codice a barre"
        '
        '_gbGestScontistica
        '
        Me._gbGestScontistica.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._gbGestScontistica.Controls.Add(Me._txtAliqMaggVendita)
        Me._gbGestScontistica.Controls.Add(Me._txtAliqScontoVendita)
        Me._gbGestScontistica.Controls.Add(Me._txtMaggVendita)
        Me._gbGestScontistica.Controls.Add(Me._txtScontoVendita)
        Me._gbGestScontistica.Controls.Add(Me._lblAliqMaggVendita)
        Me._gbGestScontistica.Controls.Add(Me._lblAliqScontoVendita)
        Me._gbGestScontistica.Controls.Add(Me._lblMaggVendita)
        Me._gbGestScontistica.Controls.Add(Me._lblScontoVendita)
        Me._gbGestScontistica.Controls.Add(Me._txtAliqMaggAcquisto)
        Me._gbGestScontistica.Controls.Add(Me._txtAliqScontoAcquisto)
        Me._gbGestScontistica.Controls.Add(Me._txtMaggAcquisto)
        Me._gbGestScontistica.Controls.Add(Me._txtScontoAcquisto)
        Me._gbGestScontistica.Controls.Add(Me._lblAliqMaggAcquisto)
        Me._gbGestScontistica.Controls.Add(Me._lblAliqScontoAcquisto)
        Me._gbGestScontistica.Controls.Add(Me._lblMaggAcquisto)
        Me._gbGestScontistica.Controls.Add(Me._lblScontoAcquisto)
        Me._gbGestScontistica.ForeColor = System.Drawing.Color.White
        Me._gbGestScontistica.Location = New System.Drawing.Point(356, 23)
        Me._gbGestScontistica.Name = "_gbGestScontistica"
        Me._gbGestScontistica.Size = New System.Drawing.Size(51, 19)
        Me._gbGestScontistica.TabIndex = 49
        Me._gbGestScontistica.TabStop = False
        Me._gbGestScontistica.Text = "Gestione Scontistica "
        Me._gbGestScontistica.Visible = False
        '
        '_txtAliqMaggVendita
        '
        Me._txtAliqMaggVendita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtAliqMaggVendita.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtAliqMaggVendita.Location = New System.Drawing.Point(240, 76)
        Me._txtAliqMaggVendita.Name = "_txtAliqMaggVendita"
        Me._txtAliqMaggVendita.Size = New System.Drawing.Size(70, 20)
        Me._txtAliqMaggVendita.TabIndex = 30
        '
        '_txtAliqScontoVendita
        '
        Me._txtAliqScontoVendita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtAliqScontoVendita.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtAliqScontoVendita.Location = New System.Drawing.Point(164, 76)
        Me._txtAliqScontoVendita.Name = "_txtAliqScontoVendita"
        Me._txtAliqScontoVendita.Size = New System.Drawing.Size(70, 20)
        Me._txtAliqScontoVendita.TabIndex = 28
        '
        '_txtMaggVendita
        '
        Me._txtMaggVendita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaggVendita.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtMaggVendita.Location = New System.Drawing.Point(88, 76)
        Me._txtMaggVendita.Name = "_txtMaggVendita"
        Me._txtMaggVendita.Size = New System.Drawing.Size(70, 20)
        Me._txtMaggVendita.TabIndex = 26
        '
        '_txtScontoVendita
        '
        Me._txtScontoVendita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtScontoVendita.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtScontoVendita.Location = New System.Drawing.Point(12, 76)
        Me._txtScontoVendita.Name = "_txtScontoVendita"
        Me._txtScontoVendita.Size = New System.Drawing.Size(70, 20)
        Me._txtScontoVendita.TabIndex = 24
        '
        '_lblAliqMaggVendita
        '
        Me._lblAliqMaggVendita.AutoSize = True
        Me._lblAliqMaggVendita.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblAliqMaggVendita.ForeColor = System.Drawing.Color.White
        Me._lblAliqMaggVendita.Location = New System.Drawing.Point(238, 59)
        Me._lblAliqMaggVendita.Name = "_lblAliqMaggVendita"
        Me._lblAliqMaggVendita.Size = New System.Drawing.Size(99, 13)
        Me._lblAliqMaggVendita.TabIndex = 29
        Me._lblAliqMaggVendita.Text = "Aliq. Maggiorazione"
        '
        '_lblAliqScontoVendita
        '
        Me._lblAliqScontoVendita.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblAliqScontoVendita.ForeColor = System.Drawing.Color.White
        Me._lblAliqScontoVendita.Location = New System.Drawing.Point(162, 59)
        Me._lblAliqScontoVendita.Name = "_lblAliqScontoVendita"
        Me._lblAliqScontoVendita.Size = New System.Drawing.Size(80, 20)
        Me._lblAliqScontoVendita.TabIndex = 27
        Me._lblAliqScontoVendita.Text = "Aliq. Sconto"
        '
        '_lblMaggVendita
        '
        Me._lblMaggVendita.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblMaggVendita.ForeColor = System.Drawing.Color.White
        Me._lblMaggVendita.Location = New System.Drawing.Point(86, 59)
        Me._lblMaggVendita.Name = "_lblMaggVendita"
        Me._lblMaggVendita.Size = New System.Drawing.Size(80, 20)
        Me._lblMaggVendita.TabIndex = 25
        Me._lblMaggVendita.Text = "Maggiorazione"
        '
        '_lblScontoVendita
        '
        Me._lblScontoVendita.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblScontoVendita.ForeColor = System.Drawing.Color.White
        Me._lblScontoVendita.Location = New System.Drawing.Point(10, 59)
        Me._lblScontoVendita.Name = "_lblScontoVendita"
        Me._lblScontoVendita.Size = New System.Drawing.Size(60, 20)
        Me._lblScontoVendita.TabIndex = 23
        Me._lblScontoVendita.Text = "Sconto"
        '
        '_txtAliqMaggAcquisto
        '
        Me._txtAliqMaggAcquisto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtAliqMaggAcquisto.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtAliqMaggAcquisto.Location = New System.Drawing.Point(240, 34)
        Me._txtAliqMaggAcquisto.Name = "_txtAliqMaggAcquisto"
        Me._txtAliqMaggAcquisto.Size = New System.Drawing.Size(70, 20)
        Me._txtAliqMaggAcquisto.TabIndex = 22
        '
        '_txtAliqScontoAcquisto
        '
        Me._txtAliqScontoAcquisto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtAliqScontoAcquisto.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtAliqScontoAcquisto.Location = New System.Drawing.Point(164, 34)
        Me._txtAliqScontoAcquisto.Name = "_txtAliqScontoAcquisto"
        Me._txtAliqScontoAcquisto.Size = New System.Drawing.Size(70, 20)
        Me._txtAliqScontoAcquisto.TabIndex = 20
        '
        '_txtMaggAcquisto
        '
        Me._txtMaggAcquisto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaggAcquisto.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtMaggAcquisto.Location = New System.Drawing.Point(88, 34)
        Me._txtMaggAcquisto.Name = "_txtMaggAcquisto"
        Me._txtMaggAcquisto.Size = New System.Drawing.Size(70, 20)
        Me._txtMaggAcquisto.TabIndex = 18
        '
        '_txtScontoAcquisto
        '
        Me._txtScontoAcquisto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtScontoAcquisto.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtScontoAcquisto.Location = New System.Drawing.Point(12, 34)
        Me._txtScontoAcquisto.Name = "_txtScontoAcquisto"
        Me._txtScontoAcquisto.Size = New System.Drawing.Size(70, 20)
        Me._txtScontoAcquisto.TabIndex = 16
        '
        '_lblAliqMaggAcquisto
        '
        Me._lblAliqMaggAcquisto.AutoSize = True
        Me._lblAliqMaggAcquisto.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblAliqMaggAcquisto.ForeColor = System.Drawing.Color.White
        Me._lblAliqMaggAcquisto.Location = New System.Drawing.Point(238, 17)
        Me._lblAliqMaggAcquisto.Name = "_lblAliqMaggAcquisto"
        Me._lblAliqMaggAcquisto.Size = New System.Drawing.Size(99, 13)
        Me._lblAliqMaggAcquisto.TabIndex = 21
        Me._lblAliqMaggAcquisto.Text = "Aliq. Maggiorazione"
        '
        '_lblAliqScontoAcquisto
        '
        Me._lblAliqScontoAcquisto.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblAliqScontoAcquisto.ForeColor = System.Drawing.Color.White
        Me._lblAliqScontoAcquisto.Location = New System.Drawing.Point(162, 17)
        Me._lblAliqScontoAcquisto.Name = "_lblAliqScontoAcquisto"
        Me._lblAliqScontoAcquisto.Size = New System.Drawing.Size(80, 20)
        Me._lblAliqScontoAcquisto.TabIndex = 19
        Me._lblAliqScontoAcquisto.Text = "Aliq. Sconto"
        '
        '_lblMaggAcquisto
        '
        Me._lblMaggAcquisto.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblMaggAcquisto.ForeColor = System.Drawing.Color.White
        Me._lblMaggAcquisto.Location = New System.Drawing.Point(86, 17)
        Me._lblMaggAcquisto.Name = "_lblMaggAcquisto"
        Me._lblMaggAcquisto.Size = New System.Drawing.Size(80, 20)
        Me._lblMaggAcquisto.TabIndex = 17
        Me._lblMaggAcquisto.Text = "Maggiorazione"
        '
        '_lblScontoAcquisto
        '
        Me._lblScontoAcquisto.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblScontoAcquisto.ForeColor = System.Drawing.Color.White
        Me._lblScontoAcquisto.Location = New System.Drawing.Point(10, 17)
        Me._lblScontoAcquisto.Name = "_lblScontoAcquisto"
        Me._lblScontoAcquisto.Size = New System.Drawing.Size(60, 20)
        Me._lblScontoAcquisto.TabIndex = 15
        Me._lblScontoAcquisto.Text = "Sconto"
        '
        '_bnArtFornitore
        '
        Me._bnArtFornitore.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnArtFornitore.ForeColor = System.Drawing.Color.White
        Me._bnArtFornitore.Location = New System.Drawing.Point(292, 19)
        Me._bnArtFornitore.Name = "_bnArtFornitore"
        Me._bnArtFornitore.Size = New System.Drawing.Size(22, 23)
        Me._bnArtFornitore.TabIndex = 335
        Me._bnArtFornitore.Text = "..."
        Me._bnArtFornitore.UseVisualStyleBackColor = False
        Me._bnArtFornitore.Visible = False
        '
        '_txtPrezzoAcquisto
        '
        Me._txtPrezzoAcquisto.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtPrezzoAcquisto.Location = New System.Drawing.Point(100, 202)
        Me._txtPrezzoAcquisto.Name = "_txtPrezzoAcquisto"
        Me._txtPrezzoAcquisto.Size = New System.Drawing.Size(80, 20)
        Me._txtPrezzoAcquisto.TabIndex = 36
        '
        '_txtFornitore
        '
        Me._txtFornitore.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtFornitore.Location = New System.Drawing.Point(14, 118)
        Me._txtFornitore.MaxLength = 100
        Me._txtFornitore.Name = "_txtFornitore"
        Me._txtFornitore.ReadOnly = True
        Me._txtFornitore.Size = New System.Drawing.Size(397, 20)
        Me._txtFornitore.TabIndex = 336
        '
        '_txtValScontoMaggVendita
        '
        Me._txtValScontoMaggVendita.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtValScontoMaggVendita.Location = New System.Drawing.Point(322, 27)
        Me._txtValScontoMaggVendita.Name = "_txtValScontoMaggVendita"
        Me._txtValScontoMaggVendita.Size = New System.Drawing.Size(10, 20)
        Me._txtValScontoMaggVendita.TabIndex = 38
        Me._txtValScontoMaggVendita.Visible = False
        '
        '_lblPrezzoAcquisto
        '
        Me._lblPrezzoAcquisto.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblPrezzoAcquisto.ForeColor = System.Drawing.Color.White
        Me._lblPrezzoAcquisto.Location = New System.Drawing.Point(98, 185)
        Me._lblPrezzoAcquisto.Name = "_lblPrezzoAcquisto"
        Me._lblPrezzoAcquisto.Size = New System.Drawing.Size(85, 20)
        Me._lblPrezzoAcquisto.TabIndex = 35
        Me._lblPrezzoAcquisto.Text = "Prz. Acquisto"
        '
        '_txtCodConfFornitore
        '
        Me._txtCodConfFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCodConfFornitore.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodConfFornitore.Location = New System.Drawing.Point(15, 34)
        Me._txtCodConfFornitore.Name = "_txtCodConfFornitore"
        Me._txtCodConfFornitore.Size = New System.Drawing.Size(100, 20)
        Me._txtCodConfFornitore.TabIndex = 43
        '
        '_txtPrezzoVendita
        '
        Me._txtPrezzoVendita.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtPrezzoVendita.Location = New System.Drawing.Point(12, 202)
        Me._txtPrezzoVendita.Name = "_txtPrezzoVendita"
        Me._txtPrezzoVendita.Size = New System.Drawing.Size(80, 20)
        Me._txtPrezzoVendita.TabIndex = 41
        '
        '_lblCodConfezioneFornitore
        '
        Me._lblCodConfezioneFornitore.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblCodConfezioneFornitore.ForeColor = System.Drawing.Color.White
        Me._lblCodConfezioneFornitore.Location = New System.Drawing.Point(13, 17)
        Me._lblCodConfezioneFornitore.Name = "_lblCodConfezioneFornitore"
        Me._lblCodConfezioneFornitore.Size = New System.Drawing.Size(120, 20)
        Me._lblCodConfezioneFornitore.TabIndex = 42
        Me._lblCodConfezioneFornitore.Text = "Codice Fornitore"
        '
        '_txtValScontoMaggAcquisto
        '
        Me._txtValScontoMaggAcquisto.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtValScontoMaggAcquisto.Location = New System.Drawing.Point(336, 27)
        Me._txtValScontoMaggAcquisto.Name = "_txtValScontoMaggAcquisto"
        Me._txtValScontoMaggAcquisto.Size = New System.Drawing.Size(10, 20)
        Me._txtValScontoMaggAcquisto.TabIndex = 33
        Me._txtValScontoMaggAcquisto.Visible = False
        '
        '_bnFornitore
        '
        Me._bnFornitore.ForeColor = System.Drawing.Color.White
        Me._bnFornitore.Location = New System.Drawing.Point(273, 19)
        Me._bnFornitore.Name = "_bnFornitore"
        Me._bnFornitore.Size = New System.Drawing.Size(17, 24)
        Me._bnFornitore.TabIndex = 337
        Me._bnFornitore.Text = "..."
        Me._bnFornitore.Visible = False
        '
        '_lblValScontoMaggAcquisto
        '
        Me._lblValScontoMaggAcquisto.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblValScontoMaggAcquisto.ForeColor = System.Drawing.Color.White
        Me._lblValScontoMaggAcquisto.Location = New System.Drawing.Point(334, 10)
        Me._lblValScontoMaggAcquisto.Name = "_lblValScontoMaggAcquisto"
        Me._lblValScontoMaggAcquisto.Size = New System.Drawing.Size(10, 20)
        Me._lblValScontoMaggAcquisto.TabIndex = 32
        Me._lblValScontoMaggAcquisto.Text = "Valore Sc/Magg"
        Me._lblValScontoMaggAcquisto.Visible = False
        '
        '_lblPrezzoVendita
        '
        Me._lblPrezzoVendita.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblPrezzoVendita.ForeColor = System.Drawing.Color.White
        Me._lblPrezzoVendita.Location = New System.Drawing.Point(10, 185)
        Me._lblPrezzoVendita.Name = "_lblPrezzoVendita"
        Me._lblPrezzoVendita.Size = New System.Drawing.Size(85, 20)
        Me._lblPrezzoVendita.TabIndex = 40
        Me._lblPrezzoVendita.Text = "Prz. Vendita"
        '
        '_lblValScontoMaggVendita
        '
        Me._lblValScontoMaggVendita.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblValScontoMaggVendita.ForeColor = System.Drawing.Color.White
        Me._lblValScontoMaggVendita.Location = New System.Drawing.Point(320, 10)
        Me._lblValScontoMaggVendita.Name = "_lblValScontoMaggVendita"
        Me._lblValScontoMaggVendita.Size = New System.Drawing.Size(10, 20)
        Me._lblValScontoMaggVendita.TabIndex = 37
        Me._lblValScontoMaggVendita.Text = "Valore Sc/Magg"
        Me._lblValScontoMaggVendita.Visible = False
        '
        '_lblFornitore
        '
        Me._lblFornitore.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFornitore.ForeColor = System.Drawing.Color.White
        Me._lblFornitore.Location = New System.Drawing.Point(12, 101)
        Me._lblFornitore.Name = "_lblFornitore"
        Me._lblFornitore.Size = New System.Drawing.Size(100, 20)
        Me._lblFornitore.TabIndex = 335
        Me._lblFornitore.Text = "Fornitore abituale"
        '
        '_txtQtaInConfezione
        '
        Me._txtQtaInConfezione.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtQtaInConfezione.Location = New System.Drawing.Point(330, 76)
        Me._txtQtaInConfezione.Name = "_txtQtaInConfezione"
        Me._txtQtaInConfezione.Size = New System.Drawing.Size(81, 20)
        Me._txtQtaInConfezione.TabIndex = 8
        '
        '_lblQtaInConfezione
        '
        Me._lblQtaInConfezione.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblQtaInConfezione.ForeColor = System.Drawing.Color.White
        Me._lblQtaInConfezione.Location = New System.Drawing.Point(328, 59)
        Me._lblQtaInConfezione.Name = "_lblQtaInConfezione"
        Me._lblQtaInConfezione.Size = New System.Drawing.Size(83, 20)
        Me._lblQtaInConfezione.TabIndex = 7
        Me._lblQtaInConfezione.Text = "Qta in Conf."
        '
        '_txtConfezione
        '
        Me._txtConfezione.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtConfezione.Location = New System.Drawing.Point(14, 76)
        Me._txtConfezione.Name = "_txtConfezione"
        Me._txtConfezione.Size = New System.Drawing.Size(286, 20)
        Me._txtConfezione.TabIndex = 5
        '
        '_lblConfezione
        '
        Me._lblConfezione.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblConfezione.ForeColor = System.Drawing.Color.White
        Me._lblConfezione.Location = New System.Drawing.Point(12, 59)
        Me._lblConfezione.Name = "_lblConfezione"
        Me._lblConfezione.Size = New System.Drawing.Size(100, 20)
        Me._lblConfezione.TabIndex = 4
        Me._lblConfezione.Text = "Confezione di "
        '
        '_lblDa
        '
        Me._lblDa.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblDa.ForeColor = System.Drawing.Color.White
        Me._lblDa.Location = New System.Drawing.Point(298, 79)
        Me._lblDa.Name = "_lblDa"
        Me._lblDa.Size = New System.Drawing.Size(28, 20)
        Me._lblDa.TabIndex = 6
        Me._lblDa.Text = "Da"
        Me._lblDa.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_bn_storico
        '
        Me._bn_storico.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_storico.ForeColor = System.Drawing.Color.White
        Me._bn_storico.Location = New System.Drawing.Point(260, 253)
        Me._bn_storico.Name = "_bn_storico"
        Me._bn_storico.Size = New System.Drawing.Size(91, 32)
        Me._bn_storico.TabIndex = 338
        Me._bn_storico.Text = "STORICO"
        Me._bn_storico.UseVisualStyleBackColor = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(364, 253)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 54
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnRicerca
        '
        Me._bnRicerca.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRicerca.ForeColor = System.Drawing.Color.White
        Me._bnRicerca.Location = New System.Drawing.Point(168, 253)
        Me._bnRicerca.Name = "_bnRicerca"
        Me._bnRicerca.Size = New System.Drawing.Size(72, 32)
        Me._bnRicerca.TabIndex = 53
        Me._bnRicerca.Text = "Ricerca"
        Me._bnRicerca.UseVisualStyleBackColor = False
        Me._bnRicerca.Visible = False
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(90, 253)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 52
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisce.ForeColor = System.Drawing.Color.White
        Me._bnInserisce.Location = New System.Drawing.Point(12, 253)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 51
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        'A027_Confezioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(451, 294)
        Me.Controls.Add(Me._gbGenerale)
        Me.Controls.Add(Me._bn_storico)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnRicerca)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnInserisce)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._gbGenerale.ResumeLayout(False)
        Me._gbGenerale.PerformLayout()
        Me._gbGestScontistica.ResumeLayout(False)
        Me._gbGestScontistica.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
