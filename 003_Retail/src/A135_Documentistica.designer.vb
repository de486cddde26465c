Partial Class A135_Documentistica
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me._bnEsci = New System.Windows.Forms.Button()
        Me._gbNumeriDocumento = New System.Windows.Forms.GroupBox()
        Me._txt_docInt = New System.Windows.Forms.TextBox()
        Me._rbDocInt = New System.Windows.Forms.RadioButton()
        Me._bn_aggiornaNumero = New System.Windows.Forms.Button()
        Me._txt_fattura = New System.Windows.Forms.TextBox()
        Me._txt_valori = New System.Windows.Forms.TextBox()
        Me._txt_AttVendita = New System.Windows.Forms.TextBox()
        Me._txt_u88 = New System.Windows.Forms.TextBox()
        Me._txt_ricevuta = New System.Windows.Forms.TextBox()
        Me._txt_ddt = New System.Windows.Forms.TextBox()
        Me._rbAttestatoVendita = New System.Windows.Forms.RadioButton()
        Me._rbCarteValori = New System.Windows.Forms.RadioButton()
        Me._rbPatentino = New System.Windows.Forms.RadioButton()
        Me._rbRicevuta = New System.Windows.Forms.RadioButton()
        Me._rbFattura = New System.Windows.Forms.RadioButton()
        Me._rbDDT = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me._bn_fatturaAcconto = New ButtonPlus()
        Me._bn_fatturaDifferita = New ButtonPlus()
        Me._bnGeneraNotaCredito = New System.Windows.Forms.Button()
        Me._gbTipoPagamento = New System.Windows.Forms.GroupBox()
        Me._cmbDenPagamento = New System.Windows.Forms.ComboBox()
        Me._bn_notaCredito = New ButtonPlus()
        Me._bn_attestatiImmediati = New ButtonPlus()
        Me._bn_DocInterno = New ButtonPlus()
        Me._dgv_ListaClienti = New System.Windows.Forms.DataGridView()
        Me._bn_ricercaCliente = New System.Windows.Forms.Button()
        Me._rbPagati = New System.Windows.Forms.RadioButton()
        Me._rbNonPagati = New System.Windows.Forms.RadioButton()
        Me._rbTutti = New System.Windows.Forms.RadioButton()
        Me._dgv_ListaXDescrizione = New System.Windows.Forms.DataGridView()
        Me._dgv_corpo = New System.Windows.Forms.DataGridView()
        Me._gb_buttons = New System.Windows.Forms.GroupBox()
        Me._txt_Sconto = New System.Windows.Forms.TextBox()
        Me._chk_tipoSconto = New System.Windows.Forms.CheckBox()
        Me._bn_ScontoSuTot = New System.Windows.Forms.Button()
        Me._bn_eliminaDocumento = New System.Windows.Forms.Button()
        Me._bn_u88Pat = New ButtonPlus()
        Me._bn_attestati = New ButtonPlus()
        Me._bn_carteValori = New ButtonPlus()
        Me._bn_ricevuta = New ButtonPlus()
        Me._bn_fattura = New ButtonPlus()
        Me._bn_ddt = New ButtonPlus()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me._txt_ricercaCliente = New System.Windows.Forms.TextBox()
        Me._cmb_clienti = New System.Windows.Forms.ComboBox()
        Me._dtp_al = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._dtp_dal = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._lblPeso = New System.Windows.Forms.Label()
        Me._txt_destinazione = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me._bnStampaDoc = New System.Windows.Forms.Button()
        Me._bn_eliminaRigheCorpo = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me._txt_note = New System.Windows.Forms.TextBox()
        Me._dgv_intestazioni = New System.Windows.Forms.DataGridView()
        Me._gb_Totali = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me._txt_netto = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me._txt_scontoTotale = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._txt_totLordo = New System.Windows.Forms.TextBox()
        Me._cmbCausali = New System.Windows.Forms.ComboBox()
        Me._lblCausale = New System.Windows.Forms.Label()
        Me._cmbListaEsercenti = New System.Windows.Forms.ComboBox()
        Me._txtSezionale = New System.Windows.Forms.TextBox()
        Me._lblSez = New System.Windows.Forms.Label()
        Me._bnInvaMailSollecito = New System.Windows.Forms.Button()
        Me.FE_lblDocumento = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me._cmbAliquota = New System.Windows.Forms.ComboBox()
        Me.FE_pathDocumento = New textBoxCustomPlus(Me.components)
        Me._gbNumeriDocumento.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me._gbTipoPagamento.SuspendLayout()
        CType(Me._dgv_ListaClienti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_ListaXDescrizione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_corpo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gb_buttons.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me._dgv_intestazioni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gb_Totali.SuspendLayout()
        Me.SuspendLayout()
        '
        '_bnEsci
        '
        Me._bnEsci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsci.ForeColor = System.Drawing.Color.White
        Me._bnEsci.Location = New System.Drawing.Point(11, 592)
        Me._bnEsci.Name = "_bnEsci"
        Me._bnEsci.Size = New System.Drawing.Size(76, 32)
        Me._bnEsci.TabIndex = 63
        Me._bnEsci.Text = "ESCI"
        Me._bnEsci.UseVisualStyleBackColor = False
        '
        '_gbNumeriDocumento
        '
        Me._gbNumeriDocumento.Controls.Add(Me._txt_docInt)
        Me._gbNumeriDocumento.Controls.Add(Me._rbDocInt)
        Me._gbNumeriDocumento.Controls.Add(Me._bn_aggiornaNumero)
        Me._gbNumeriDocumento.Controls.Add(Me._txt_fattura)
        Me._gbNumeriDocumento.Controls.Add(Me._txt_valori)
        Me._gbNumeriDocumento.Controls.Add(Me._txt_AttVendita)
        Me._gbNumeriDocumento.Controls.Add(Me._txt_u88)
        Me._gbNumeriDocumento.Controls.Add(Me._txt_ricevuta)
        Me._gbNumeriDocumento.Controls.Add(Me._txt_ddt)
        Me._gbNumeriDocumento.Controls.Add(Me._rbAttestatoVendita)
        Me._gbNumeriDocumento.Controls.Add(Me._rbCarteValori)
        Me._gbNumeriDocumento.Controls.Add(Me._rbPatentino)
        Me._gbNumeriDocumento.Controls.Add(Me._rbRicevuta)
        Me._gbNumeriDocumento.Controls.Add(Me._rbFattura)
        Me._gbNumeriDocumento.Controls.Add(Me._rbDDT)
        Me._gbNumeriDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gbNumeriDocumento.ForeColor = System.Drawing.Color.White
        Me._gbNumeriDocumento.Location = New System.Drawing.Point(11, 57)
        Me._gbNumeriDocumento.Name = "_gbNumeriDocumento"
        Me._gbNumeriDocumento.Size = New System.Drawing.Size(757, 101)
        Me._gbNumeriDocumento.TabIndex = 179
        Me._gbNumeriDocumento.TabStop = False
        Me._gbNumeriDocumento.Text = "PROSSIMO NUMERO DOCUMENTI :"
        '
        '_txt_docInt
        '
        Me._txt_docInt.Enabled = False
        Me._txt_docInt.Location = New System.Drawing.Point(540, 23)
        Me._txt_docInt.Name = "_txt_docInt"
        Me._txt_docInt.Size = New System.Drawing.Size(51, 23)
        Me._txt_docInt.TabIndex = 196
        Me._txt_docInt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_rbDocInt
        '
        Me._rbDocInt.Appearance = System.Windows.Forms.Appearance.Button
        Me._rbDocInt.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rbDocInt.Enabled = False
        Me._rbDocInt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rbDocInt.ForeColor = System.Drawing.Color.White
        Me._rbDocInt.Location = New System.Drawing.Point(451, 20)
        Me._rbDocInt.Name = "_rbDocInt"
        Me._rbDocInt.Size = New System.Drawing.Size(83, 28)
        Me._rbDocInt.TabIndex = 195
        Me._rbDocInt.Text = "DOC. INT."
        Me._rbDocInt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rbDocInt.UseVisualStyleBackColor = False
        '
        '_bn_aggiornaNumero
        '
        Me._bn_aggiornaNumero.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_aggiornaNumero.ForeColor = System.Drawing.Color.White
        Me._bn_aggiornaNumero.Location = New System.Drawing.Point(597, 18)
        Me._bn_aggiornaNumero.Name = "_bn_aggiornaNumero"
        Me._bn_aggiornaNumero.Size = New System.Drawing.Size(154, 77)
        Me._bn_aggiornaNumero.TabIndex = 194
        Me._bn_aggiornaNumero.Text = "CAMBIA PROSSIMO NUMERO"
        Me._bn_aggiornaNumero.UseVisualStyleBackColor = False
        '
        '_txt_fattura
        '
        Me._txt_fattura.Enabled = False
        Me._txt_fattura.Location = New System.Drawing.Point(249, 23)
        Me._txt_fattura.Name = "_txt_fattura"
        Me._txt_fattura.Size = New System.Drawing.Size(51, 23)
        Me._txt_fattura.TabIndex = 185
        Me._txt_fattura.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txt_valori
        '
        Me._txt_valori.Enabled = False
        Me._txt_valori.Location = New System.Drawing.Point(394, 59)
        Me._txt_valori.Name = "_txt_valori"
        Me._txt_valori.Size = New System.Drawing.Size(51, 23)
        Me._txt_valori.TabIndex = 184
        Me._txt_valori.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txt_AttVendita
        '
        Me._txt_AttVendita.Enabled = False
        Me._txt_AttVendita.Location = New System.Drawing.Point(103, 60)
        Me._txt_AttVendita.Name = "_txt_AttVendita"
        Me._txt_AttVendita.Size = New System.Drawing.Size(51, 23)
        Me._txt_AttVendita.TabIndex = 183
        Me._txt_AttVendita.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txt_u88
        '
        Me._txt_u88.Enabled = False
        Me._txt_u88.Location = New System.Drawing.Point(394, 22)
        Me._txt_u88.Name = "_txt_u88"
        Me._txt_u88.Size = New System.Drawing.Size(51, 23)
        Me._txt_u88.TabIndex = 182
        Me._txt_u88.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txt_ricevuta
        '
        Me._txt_ricevuta.Enabled = False
        Me._txt_ricevuta.Location = New System.Drawing.Point(249, 60)
        Me._txt_ricevuta.Name = "_txt_ricevuta"
        Me._txt_ricevuta.Size = New System.Drawing.Size(51, 23)
        Me._txt_ricevuta.TabIndex = 181
        Me._txt_ricevuta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txt_ddt
        '
        Me._txt_ddt.Enabled = False
        Me._txt_ddt.Location = New System.Drawing.Point(103, 22)
        Me._txt_ddt.Name = "_txt_ddt"
        Me._txt_ddt.Size = New System.Drawing.Size(51, 23)
        Me._txt_ddt.TabIndex = 180
        Me._txt_ddt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_rbAttestatoVendita
        '
        Me._rbAttestatoVendita.Appearance = System.Windows.Forms.Appearance.Button
        Me._rbAttestatoVendita.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rbAttestatoVendita.Enabled = False
        Me._rbAttestatoVendita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rbAttestatoVendita.ForeColor = System.Drawing.Color.White
        Me._rbAttestatoVendita.Location = New System.Drawing.Point(14, 57)
        Me._rbAttestatoVendita.Name = "_rbAttestatoVendita"
        Me._rbAttestatoVendita.Size = New System.Drawing.Size(83, 28)
        Me._rbAttestatoVendita.TabIndex = 13
        Me._rbAttestatoVendita.Text = "ATTESTATI"
        Me._rbAttestatoVendita.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rbAttestatoVendita.UseVisualStyleBackColor = False
        '
        '_rbCarteValori
        '
        Me._rbCarteValori.Appearance = System.Windows.Forms.Appearance.Button
        Me._rbCarteValori.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rbCarteValori.Enabled = False
        Me._rbCarteValori.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rbCarteValori.ForeColor = System.Drawing.Color.White
        Me._rbCarteValori.Location = New System.Drawing.Point(306, 57)
        Me._rbCarteValori.Name = "_rbCarteValori"
        Me._rbCarteValori.Size = New System.Drawing.Size(82, 28)
        Me._rbCarteValori.TabIndex = 12
        Me._rbCarteValori.Text = "VALORI"
        Me._rbCarteValori.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rbCarteValori.UseVisualStyleBackColor = False
        '
        '_rbPatentino
        '
        Me._rbPatentino.Appearance = System.Windows.Forms.Appearance.Button
        Me._rbPatentino.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rbPatentino.Enabled = False
        Me._rbPatentino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rbPatentino.ForeColor = System.Drawing.Color.White
        Me._rbPatentino.Location = New System.Drawing.Point(305, 20)
        Me._rbPatentino.Name = "_rbPatentino"
        Me._rbPatentino.Size = New System.Drawing.Size(83, 28)
        Me._rbPatentino.TabIndex = 11
        Me._rbPatentino.Text = "U88/PAT"
        Me._rbPatentino.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rbPatentino.UseVisualStyleBackColor = False
        '
        '_rbRicevuta
        '
        Me._rbRicevuta.Appearance = System.Windows.Forms.Appearance.Button
        Me._rbRicevuta.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rbRicevuta.Enabled = False
        Me._rbRicevuta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rbRicevuta.ForeColor = System.Drawing.Color.White
        Me._rbRicevuta.Location = New System.Drawing.Point(160, 57)
        Me._rbRicevuta.Name = "_rbRicevuta"
        Me._rbRicevuta.Size = New System.Drawing.Size(83, 28)
        Me._rbRicevuta.TabIndex = 4
        Me._rbRicevuta.Text = "RICEVUTA"
        Me._rbRicevuta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rbRicevuta.UseVisualStyleBackColor = False
        '
        '_rbFattura
        '
        Me._rbFattura.Appearance = System.Windows.Forms.Appearance.Button
        Me._rbFattura.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rbFattura.Enabled = False
        Me._rbFattura.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rbFattura.ForeColor = System.Drawing.Color.White
        Me._rbFattura.Location = New System.Drawing.Point(160, 20)
        Me._rbFattura.Name = "_rbFattura"
        Me._rbFattura.Size = New System.Drawing.Size(83, 27)
        Me._rbFattura.TabIndex = 3
        Me._rbFattura.Text = "FATT. / NOTE DI CREDITO"
        Me._rbFattura.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rbFattura.UseVisualStyleBackColor = False
        '
        '_rbDDT
        '
        Me._rbDDT.Appearance = System.Windows.Forms.Appearance.Button
        Me._rbDDT.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rbDDT.Enabled = False
        Me._rbDDT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rbDDT.ForeColor = System.Drawing.Color.White
        Me._rbDDT.Location = New System.Drawing.Point(14, 19)
        Me._rbDDT.Name = "_rbDDT"
        Me._rbDDT.Size = New System.Drawing.Size(83, 28)
        Me._rbDDT.TabIndex = 2
        Me._rbDDT.Text = "D.D.T."
        Me._rbDDT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rbDDT.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me._bn_fatturaAcconto)
        Me.GroupBox1.Controls.Add(Me._bn_fatturaDifferita)
        Me.GroupBox1.Controls.Add(Me._bnGeneraNotaCredito)
        Me.GroupBox1.Controls.Add(Me._gbTipoPagamento)
        Me.GroupBox1.Controls.Add(Me._bn_notaCredito)
        Me.GroupBox1.Controls.Add(Me._bn_attestatiImmediati)
        Me.GroupBox1.Controls.Add(Me._bn_DocInterno)
        Me.GroupBox1.Controls.Add(Me._dgv_ListaClienti)
        Me.GroupBox1.Controls.Add(Me._bn_ricercaCliente)
        Me.GroupBox1.Controls.Add(Me._rbPagati)
        Me.GroupBox1.Controls.Add(Me._rbNonPagati)
        Me.GroupBox1.Controls.Add(Me._rbTutti)
        Me.GroupBox1.Controls.Add(Me._dgv_ListaXDescrizione)
        Me.GroupBox1.Controls.Add(Me._dgv_corpo)
        Me.GroupBox1.Controls.Add(Me._gb_buttons)
        Me.GroupBox1.Controls.Add(Me._bn_eliminaDocumento)
        Me.GroupBox1.Controls.Add(Me._bn_u88Pat)
        Me.GroupBox1.Controls.Add(Me._bn_attestati)
        Me.GroupBox1.Controls.Add(Me._bn_carteValori)
        Me.GroupBox1.Controls.Add(Me._bn_ricevuta)
        Me.GroupBox1.Controls.Add(Me._bn_fattura)
        Me.GroupBox1.Controls.Add(Me._bn_ddt)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me._txt_destinazione)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me._bnStampaDoc)
        Me.GroupBox1.Controls.Add(Me._bn_eliminaRigheCorpo)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me._txt_note)
        Me.GroupBox1.Controls.Add(Me._dgv_intestazioni)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(12, 164)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(994, 422)
        Me.GroupBox1.TabIndex = 195
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Gestione :"
        '
        '_bn_fatturaAcconto
        '
        Me._bn_fatturaAcconto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_fatturaAcconto.Location = New System.Drawing.Point(881, 21)
        Me._bn_fatturaAcconto.LONGCLICK = 1000
        Me._bn_fatturaAcconto.Name = "_bn_fatturaAcconto"
        Me._bn_fatturaAcconto.Size = New System.Drawing.Size(85, 65)
        Me._bn_fatturaAcconto.TabIndex = 273
        Me._bn_fatturaAcconto.Text = "FATTURA ACCONTO"
        Me._bn_fatturaAcconto.UseVisualStyleBackColor = False
        '
        '_bn_fatturaDifferita
        '
        Me._bn_fatturaDifferita.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_fatturaDifferita.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_fatturaDifferita.Location = New System.Drawing.Point(201, 21)
        Me._bn_fatturaDifferita.LONGCLICK = 1000
        Me._bn_fatturaDifferita.Name = "_bn_fatturaDifferita"
        Me._bn_fatturaDifferita.Size = New System.Drawing.Size(85, 65)
        Me._bn_fatturaDifferita.TabIndex = 272
        Me._bn_fatturaDifferita.Text = "FATTURA DIFFERITA"
        Me._bn_fatturaDifferita.UseVisualStyleBackColor = False
        '
        '_bnGeneraNotaCredito
        '
        Me._bnGeneraNotaCredito.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnGeneraNotaCredito.ForeColor = System.Drawing.Color.White
        Me._bnGeneraNotaCredito.Location = New System.Drawing.Point(500, 356)
        Me._bnGeneraNotaCredito.Name = "_bnGeneraNotaCredito"
        Me._bnGeneraNotaCredito.Size = New System.Drawing.Size(79, 56)
        Me._bnGeneraNotaCredito.TabIndex = 271
        Me._bnGeneraNotaCredito.Text = "Genera Nota di Credito"
        Me._bnGeneraNotaCredito.UseVisualStyleBackColor = False
        Me._bnGeneraNotaCredito.Visible = False
        '
        '_gbTipoPagamento
        '
        Me._gbTipoPagamento.Controls.Add(Me._cmbDenPagamento)
        Me._gbTipoPagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gbTipoPagamento.ForeColor = System.Drawing.Color.White
        Me._gbTipoPagamento.Location = New System.Drawing.Point(705, 352)
        Me._gbTipoPagamento.Name = "_gbTipoPagamento"
        Me._gbTipoPagamento.Size = New System.Drawing.Size(202, 56)
        Me._gbTipoPagamento.TabIndex = 270
        Me._gbTipoPagamento.TabStop = False
        Me._gbTipoPagamento.Text = "Tipologia Pagamento Nota di Credito"
        Me._gbTipoPagamento.Visible = False
        '
        '_cmbDenPagamento
        '
        Me._cmbDenPagamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbDenPagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbDenPagamento.ForeColor = System.Drawing.Color.Black
        Me._cmbDenPagamento.FormattingEnabled = True
        Me._cmbDenPagamento.Location = New System.Drawing.Point(5, 21)
        Me._cmbDenPagamento.Name = "_cmbDenPagamento"
        Me._cmbDenPagamento.Size = New System.Drawing.Size(193, 21)
        Me._cmbDenPagamento.TabIndex = 200
        '
        '_bn_notaCredito
        '
        Me._bn_notaCredito.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_notaCredito.Location = New System.Drawing.Point(286, 21)
        Me._bn_notaCredito.LONGCLICK = 1000
        Me._bn_notaCredito.Name = "_bn_notaCredito"
        Me._bn_notaCredito.Size = New System.Drawing.Size(85, 65)
        Me._bn_notaCredito.TabIndex = 269
        Me._bn_notaCredito.Text = "NOTA DI CREDITO"
        Me._bn_notaCredito.UseVisualStyleBackColor = False
        '
        '_bn_attestatiImmediati
        '
        Me._bn_attestatiImmediati.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_attestatiImmediati.Location = New System.Drawing.Point(796, 21)
        Me._bn_attestatiImmediati.LONGCLICK = 1000
        Me._bn_attestatiImmediati.Name = "_bn_attestatiImmediati"
        Me._bn_attestatiImmediati.Size = New System.Drawing.Size(85, 65)
        Me._bn_attestatiImmediati.TabIndex = 268
        Me._bn_attestatiImmediati.Text = "ATT. VENDITA  IMMEDIATI"
        Me._bn_attestatiImmediati.UseVisualStyleBackColor = False
        '
        '_bn_DocInterno
        '
        Me._bn_DocInterno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_DocInterno.Location = New System.Drawing.Point(626, 21)
        Me._bn_DocInterno.LONGCLICK = 1000
        Me._bn_DocInterno.Name = "_bn_DocInterno"
        Me._bn_DocInterno.Size = New System.Drawing.Size(85, 65)
        Me._bn_DocInterno.TabIndex = 267
        Me._bn_DocInterno.Text = "DOC. INT."
        Me._bn_DocInterno.UseVisualStyleBackColor = False
        '
        '_dgv_ListaClienti
        '
        Me._dgv_ListaClienti.AllowUserToAddRows = False
        Me._dgv_ListaClienti.AllowUserToDeleteRows = False
        Me._dgv_ListaClienti.AllowUserToResizeColumns = False
        Me._dgv_ListaClienti.AllowUserToResizeRows = False
        Me._dgv_ListaClienti.BackgroundColor = System.Drawing.Color.White
        Me._dgv_ListaClienti.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._dgv_ListaClienti.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me._dgv_ListaClienti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_ListaClienti.GridColor = System.Drawing.Color.SteelBlue
        Me._dgv_ListaClienti.Location = New System.Drawing.Point(83, 163)
        Me._dgv_ListaClienti.MultiSelect = False
        Me._dgv_ListaClienti.Name = "_dgv_ListaClienti"
        Me._dgv_ListaClienti.RowHeadersVisible = False
        Me._dgv_ListaClienti.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_ListaClienti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_ListaClienti.Size = New System.Drawing.Size(294, 175)
        Me._dgv_ListaClienti.TabIndex = 266
        Me._dgv_ListaClienti.Visible = False
        '
        '_bn_ricercaCliente
        '
        Me._bn_ricercaCliente.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_ricercaCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_ricercaCliente.ForeColor = System.Drawing.Color.Red
        Me._bn_ricercaCliente.Location = New System.Drawing.Point(348, 137)
        Me._bn_ricercaCliente.Name = "_bn_ricercaCliente"
        Me._bn_ricercaCliente.Size = New System.Drawing.Size(26, 26)
        Me._bn_ricercaCliente.TabIndex = 265
        Me._bn_ricercaCliente.Text = "R"
        Me._bn_ricercaCliente.UseVisualStyleBackColor = False
        '
        '_rbPagati
        '
        Me._rbPagati.AutoSize = True
        Me._rbPagati.Location = New System.Drawing.Point(585, 373)
        Me._rbPagati.Name = "_rbPagati"
        Me._rbPagati.Size = New System.Drawing.Size(128, 20)
        Me._rbPagati.TabIndex = 262
        Me._rbPagati.Text = "Visualizza Pagati"
        Me._rbPagati.UseVisualStyleBackColor = True
        Me._rbPagati.Visible = False
        '
        '_rbNonPagati
        '
        Me._rbNonPagati.AutoSize = True
        Me._rbNonPagati.Location = New System.Drawing.Point(585, 392)
        Me._rbNonPagati.Name = "_rbNonPagati"
        Me._rbNonPagati.Size = New System.Drawing.Size(153, 20)
        Me._rbNonPagati.TabIndex = 261
        Me._rbNonPagati.Text = "Visualizza non Pagati"
        Me._rbNonPagati.UseVisualStyleBackColor = True
        Me._rbNonPagati.Visible = False
        '
        '_rbTutti
        '
        Me._rbTutti.AutoSize = True
        Me._rbTutti.Checked = True
        Me._rbTutti.Location = New System.Drawing.Point(585, 353)
        Me._rbTutti.Name = "_rbTutti"
        Me._rbTutti.Size = New System.Drawing.Size(114, 20)
        Me._rbTutti.TabIndex = 260
        Me._rbTutti.TabStop = True
        Me._rbTutti.Text = "Visualizza Tutti"
        Me._rbTutti.UseVisualStyleBackColor = True
        Me._rbTutti.Visible = False
        '
        '_dgv_ListaXDescrizione
        '
        Me._dgv_ListaXDescrizione.AllowUserToAddRows = False
        Me._dgv_ListaXDescrizione.AllowUserToDeleteRows = False
        Me._dgv_ListaXDescrizione.AllowUserToResizeColumns = False
        Me._dgv_ListaXDescrizione.AllowUserToResizeRows = False
        Me._dgv_ListaXDescrizione.BackgroundColor = System.Drawing.Color.White
        Me._dgv_ListaXDescrizione.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._dgv_ListaXDescrizione.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me._dgv_ListaXDescrizione.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_ListaXDescrizione.GridColor = System.Drawing.Color.SteelBlue
        Me._dgv_ListaXDescrizione.Location = New System.Drawing.Point(416, 269)
        Me._dgv_ListaXDescrizione.MultiSelect = False
        Me._dgv_ListaXDescrizione.Name = "_dgv_ListaXDescrizione"
        Me._dgv_ListaXDescrizione.RowHeadersVisible = False
        Me._dgv_ListaXDescrizione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_ListaXDescrizione.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_ListaXDescrizione.Size = New System.Drawing.Size(501, 80)
        Me._dgv_ListaXDescrizione.TabIndex = 258
        Me._dgv_ListaXDescrizione.Visible = False
        '
        '_dgv_corpo
        '
        Me._dgv_corpo.AllowUserToAddRows = False
        Me._dgv_corpo.AllowUserToDeleteRows = False
        Me._dgv_corpo.AllowUserToResizeColumns = False
        Me._dgv_corpo.AllowUserToResizeRows = False
        Me._dgv_corpo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_corpo.Location = New System.Drawing.Point(415, 95)
        Me._dgv_corpo.Name = "_dgv_corpo"
        Me._dgv_corpo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me._dgv_corpo.Size = New System.Drawing.Size(570, 255)
        Me._dgv_corpo.TabIndex = 204
        '
        '_gb_buttons
        '
        Me._gb_buttons.Controls.Add(Me._txt_Sconto)
        Me._gb_buttons.Controls.Add(Me._chk_tipoSconto)
        Me._gb_buttons.Controls.Add(Me._bn_ScontoSuTot)
        Me._gb_buttons.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gb_buttons.ForeColor = System.Drawing.Color.White
        Me._gb_buttons.Location = New System.Drawing.Point(738, 351)
        Me._gb_buttons.Name = "_gb_buttons"
        Me._gb_buttons.Size = New System.Drawing.Size(169, 56)
        Me._gb_buttons.TabIndex = 257
        Me._gb_buttons.TabStop = False
        Me._gb_buttons.Text = "Sconto Merce su tutto il doc. "
        '
        '_txt_Sconto
        '
        Me._txt_Sconto.Location = New System.Drawing.Point(34, 21)
        Me._txt_Sconto.Name = "_txt_Sconto"
        Me._txt_Sconto.Size = New System.Drawing.Size(41, 20)
        Me._txt_Sconto.TabIndex = 255
        Me._txt_Sconto.Text = "0"
        Me._txt_Sconto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_chk_tipoSconto
        '
        Me._chk_tipoSconto.Appearance = System.Windows.Forms.Appearance.Button
        Me._chk_tipoSconto.AutoSize = True
        Me._chk_tipoSconto.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._chk_tipoSconto.Location = New System.Drawing.Point(6, 20)
        Me._chk_tipoSconto.Name = "_chk_tipoSconto"
        Me._chk_tipoSconto.Size = New System.Drawing.Size(25, 23)
        Me._chk_tipoSconto.TabIndex = 196
        Me._chk_tipoSconto.Text = "%"
        Me._chk_tipoSconto.UseVisualStyleBackColor = False
        '
        '_bn_ScontoSuTot
        '
        Me._bn_ScontoSuTot.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_ScontoSuTot.ForeColor = System.Drawing.Color.White
        Me._bn_ScontoSuTot.Location = New System.Drawing.Point(86, 19)
        Me._bn_ScontoSuTot.Name = "_bn_ScontoSuTot"
        Me._bn_ScontoSuTot.Size = New System.Drawing.Size(75, 25)
        Me._bn_ScontoSuTot.TabIndex = 254
        Me._bn_ScontoSuTot.Text = "APPLICA"
        Me._bn_ScontoSuTot.UseVisualStyleBackColor = False
        '
        '_bn_eliminaDocumento
        '
        Me._bn_eliminaDocumento.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_eliminaDocumento.ForeColor = System.Drawing.Color.White
        Me._bn_eliminaDocumento.Location = New System.Drawing.Point(382, 356)
        Me._bn_eliminaDocumento.Name = "_bn_eliminaDocumento"
        Me._bn_eliminaDocumento.Size = New System.Drawing.Size(115, 56)
        Me._bn_eliminaDocumento.TabIndex = 253
        Me._bn_eliminaDocumento.Text = "ELIMINA DOCUMENTO"
        Me._bn_eliminaDocumento.UseVisualStyleBackColor = False
        '
        '_bn_u88Pat
        '
        Me._bn_u88Pat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_u88Pat.Location = New System.Drawing.Point(541, 21)
        Me._bn_u88Pat.LONGCLICK = 1000
        Me._bn_u88Pat.Name = "_bn_u88Pat"
        Me._bn_u88Pat.Size = New System.Drawing.Size(85, 65)
        Me._bn_u88Pat.TabIndex = 231
        Me._bn_u88Pat.Text = "U88/PAT"
        Me._bn_u88Pat.UseVisualStyleBackColor = False
        '
        '_bn_attestati
        '
        Me._bn_attestati.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_attestati.Location = New System.Drawing.Point(711, 21)
        Me._bn_attestati.LONGCLICK = 1000
        Me._bn_attestati.Name = "_bn_attestati"
        Me._bn_attestati.Size = New System.Drawing.Size(85, 65)
        Me._bn_attestati.TabIndex = 232
        Me._bn_attestati.Text = "ATT. VENDITA PARZIALI *"
        Me._bn_attestati.UseVisualStyleBackColor = False
        '
        '_bn_carteValori
        '
        Me._bn_carteValori.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_carteValori.Location = New System.Drawing.Point(456, 21)
        Me._bn_carteValori.LONGCLICK = 1000
        Me._bn_carteValori.Name = "_bn_carteValori"
        Me._bn_carteValori.Size = New System.Drawing.Size(85, 65)
        Me._bn_carteValori.TabIndex = 230
        Me._bn_carteValori.Text = "CARTE VALORI"
        Me._bn_carteValori.UseVisualStyleBackColor = False
        '
        '_bn_ricevuta
        '
        Me._bn_ricevuta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_ricevuta.Location = New System.Drawing.Point(371, 21)
        Me._bn_ricevuta.LONGCLICK = 1000
        Me._bn_ricevuta.Name = "_bn_ricevuta"
        Me._bn_ricevuta.Size = New System.Drawing.Size(85, 65)
        Me._bn_ricevuta.TabIndex = 229
        Me._bn_ricevuta.Text = "RICEVUTA"
        Me._bn_ricevuta.UseVisualStyleBackColor = False
        '
        '_bn_fattura
        '
        Me._bn_fattura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_fattura.Location = New System.Drawing.Point(116, 21)
        Me._bn_fattura.LONGCLICK = 1000
        Me._bn_fattura.Name = "_bn_fattura"
        Me._bn_fattura.Size = New System.Drawing.Size(85, 65)
        Me._bn_fattura.TabIndex = 228
        Me._bn_fattura.Text = "FATTURA"
        Me._bn_fattura.UseVisualStyleBackColor = False
        '
        '_bn_ddt
        '
        Me._bn_ddt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_ddt.Location = New System.Drawing.Point(31, 21)
        Me._bn_ddt.LONGCLICK = 1000
        Me._bn_ddt.Name = "_bn_ddt"
        Me._bn_ddt.Size = New System.Drawing.Size(85, 65)
        Me._bn_ddt.TabIndex = 227
        Me._bn_ddt.Text = "D.D.T."
        Me._bn_ddt.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me._txt_ricercaCliente)
        Me.GroupBox2.Controls.Add(Me._cmb_clienti)
        Me.GroupBox2.Controls.Add(Me._dtp_al)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me._dtp_dal)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me._lblPeso)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(13, 87)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(396, 84)
        Me.GroupBox2.TabIndex = 195
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Filtri :"
        '
        '_txt_ricercaCliente
        '
        Me._txt_ricercaCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txt_ricercaCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txt_ricercaCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_ricercaCliente.Location = New System.Drawing.Point(70, 51)
        Me._txt_ricercaCliente.Multiline = True
        Me._txt_ricercaCliente.Name = "_txt_ricercaCliente"
        Me._txt_ricercaCliente.Size = New System.Drawing.Size(265, 25)
        Me._txt_ricercaCliente.TabIndex = 264
        Me._txt_ricercaCliente.Visible = False
        '
        '_cmb_clienti
        '
        Me._cmb_clienti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmb_clienti.FormattingEnabled = True
        Me._cmb_clienti.Location = New System.Drawing.Point(70, 51)
        Me._cmb_clienti.Name = "_cmb_clienti"
        Me._cmb_clienti.Size = New System.Drawing.Size(264, 24)
        Me._cmb_clienti.TabIndex = 2
        '
        '_dtp_al
        '
        Me._dtp_al.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_al.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._dtp_al.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._dtp_al.Location = New System.Drawing.Point(234, 23)
        Me._dtp_al.Name = "_dtp_al"
        Me._dtp_al.Size = New System.Drawing.Size(100, 22)
        Me._dtp_al.TabIndex = 230
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(3, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 20)
        Me.Label2.TabIndex = 233
        Me.Label2.Text = "Cliente :"
        '
        '_dtp_dal
        '
        Me._dtp_dal.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_dal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._dtp_dal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._dtp_dal.Location = New System.Drawing.Point(70, 23)
        Me._dtp_dal.Name = "_dtp_dal"
        Me._dtp_dal.Size = New System.Drawing.Size(100, 22)
        Me._dtp_dal.TabIndex = 229
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(176, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 20)
        Me.Label1.TabIndex = 232
        Me.Label1.Text = "Alla Data :"
        '
        '_lblPeso
        '
        Me._lblPeso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPeso.ForeColor = System.Drawing.Color.White
        Me._lblPeso.Location = New System.Drawing.Point(3, 31)
        Me._lblPeso.Name = "_lblPeso"
        Me._lblPeso.Size = New System.Drawing.Size(79, 20)
        Me._lblPeso.TabIndex = 231
        Me._lblPeso.Text = "Dalla Data :"
        '
        '_txt_destinazione
        '
        Me._txt_destinazione.Location = New System.Drawing.Point(101, 383)
        Me._txt_destinazione.Name = "_txt_destinazione"
        Me._txt_destinazione.Size = New System.Drawing.Size(260, 22)
        Me._txt_destinazione.TabIndex = 213
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 385)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 16)
        Me.Label6.TabIndex = 214
        Me.Label6.Text = "Destinazione"
        '
        '_bnStampaDoc
        '
        Me._bnStampaDoc.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnStampaDoc.ForeColor = System.Drawing.Color.White
        Me._bnStampaDoc.Location = New System.Drawing.Point(912, 356)
        Me._bnStampaDoc.Name = "_bnStampaDoc"
        Me._bnStampaDoc.Size = New System.Drawing.Size(75, 56)
        Me._bnStampaDoc.TabIndex = 206
        Me._bnStampaDoc.Text = "STAMPA  "
        Me._bnStampaDoc.UseVisualStyleBackColor = False
        '
        '_bn_eliminaRigheCorpo
        '
        Me._bn_eliminaRigheCorpo.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_eliminaRigheCorpo.ForeColor = System.Drawing.Color.White
        Me._bn_eliminaRigheCorpo.Location = New System.Drawing.Point(500, 356)
        Me._bn_eliminaRigheCorpo.Name = "_bn_eliminaRigheCorpo"
        Me._bn_eliminaRigheCorpo.Size = New System.Drawing.Size(79, 56)
        Me._bn_eliminaRigheCorpo.TabIndex = 196
        Me._bn_eliminaRigheCorpo.Text = "ELIMINA RIGHE"
        Me._bn_eliminaRigheCorpo.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 364)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 16)
        Me.Label5.TabIndex = 212
        Me.Label5.Text = "Note"
        '
        '_txt_note
        '
        Me._txt_note.Location = New System.Drawing.Point(83, 358)
        Me._txt_note.Name = "_txt_note"
        Me._txt_note.Size = New System.Drawing.Size(278, 22)
        Me._txt_note.TabIndex = 211
        '
        '_dgv_intestazioni
        '
        Me._dgv_intestazioni.AllowUserToAddRows = False
        Me._dgv_intestazioni.AllowUserToDeleteRows = False
        Me._dgv_intestazioni.AllowUserToResizeColumns = False
        Me._dgv_intestazioni.AllowUserToResizeRows = False
        Me._dgv_intestazioni.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_intestazioni.Location = New System.Drawing.Point(13, 179)
        Me._dgv_intestazioni.Name = "_dgv_intestazioni"
        Me._dgv_intestazioni.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me._dgv_intestazioni.Size = New System.Drawing.Size(396, 171)
        Me._dgv_intestazioni.TabIndex = 203
        '
        '_gb_Totali
        '
        Me._gb_Totali.Controls.Add(Me.Label7)
        Me._gb_Totali.Controls.Add(Me._txt_netto)
        Me._gb_Totali.Controls.Add(Me.Label4)
        Me._gb_Totali.Controls.Add(Me._txt_scontoTotale)
        Me._gb_Totali.Controls.Add(Me.Label3)
        Me._gb_Totali.Controls.Add(Me._txt_totLordo)
        Me._gb_Totali.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._gb_Totali.ForeColor = System.Drawing.Color.White
        Me._gb_Totali.Location = New System.Drawing.Point(784, 57)
        Me._gb_Totali.Name = "_gb_Totali"
        Me._gb_Totali.Size = New System.Drawing.Size(223, 101)
        Me._gb_Totali.TabIndex = 196
        Me._gb_Totali.TabStop = False
        Me._gb_Totali.Text = "TOTALI "
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 76)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 16)
        Me.Label7.TabIndex = 261
        Me.Label7.Text = "Tot. Netto"
        '
        '_txt_netto
        '
        Me._txt_netto.Location = New System.Drawing.Point(120, 69)
        Me._txt_netto.Name = "_txt_netto"
        Me._txt_netto.ReadOnly = True
        Me._txt_netto.Size = New System.Drawing.Size(89, 22)
        Me._txt_netto.TabIndex = 260
        Me._txt_netto.Text = "0"
        Me._txt_netto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 32)
        Me.Label4.TabIndex = 259
        Me.Label4.Text = "Sc. Merce " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "su Tot. in €"
        '
        '_txt_scontoTotale
        '
        Me._txt_scontoTotale.Location = New System.Drawing.Point(120, 45)
        Me._txt_scontoTotale.Name = "_txt_scontoTotale"
        Me._txt_scontoTotale.ReadOnly = True
        Me._txt_scontoTotale.Size = New System.Drawing.Size(89, 22)
        Me._txt_scontoTotale.TabIndex = 258
        Me._txt_scontoTotale.Text = "0"
        Me._txt_scontoTotale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 16)
        Me.Label3.TabIndex = 257
        Me.Label3.Text = "Tot. Merce"
        '
        '_txt_totLordo
        '
        Me._txt_totLordo.Location = New System.Drawing.Point(120, 20)
        Me._txt_totLordo.Name = "_txt_totLordo"
        Me._txt_totLordo.ReadOnly = True
        Me._txt_totLordo.Size = New System.Drawing.Size(89, 22)
        Me._txt_totLordo.TabIndex = 256
        Me._txt_totLordo.Text = "0"
        Me._txt_totLordo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_cmbCausali
        '
        Me._cmbCausali.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbCausali.FormattingEnabled = True
        Me._cmbCausali.Location = New System.Drawing.Point(754, 598)
        Me._cmbCausali.Name = "_cmbCausali"
        Me._cmbCausali.Size = New System.Drawing.Size(252, 21)
        Me._cmbCausali.TabIndex = 199
        Me._cmbCausali.Visible = False
        '
        '_lblCausale
        '
        Me._lblCausale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCausale.Location = New System.Drawing.Point(704, 602)
        Me._lblCausale.Name = "_lblCausale"
        Me._lblCausale.Size = New System.Drawing.Size(97, 20)
        Me._lblCausale.TabIndex = 198
        Me._lblCausale.Text = "Causale"
        Me._lblCausale.Visible = False
        '
        '_cmbListaEsercenti
        '
        Me._cmbListaEsercenti.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._cmbListaEsercenti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbListaEsercenti.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbListaEsercenti.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._cmbListaEsercenti.Location = New System.Drawing.Point(11, 12)
        Me._cmbListaEsercenti.Name = "_cmbListaEsercenti"
        Me._cmbListaEsercenti.Size = New System.Drawing.Size(599, 39)
        Me._cmbListaEsercenti.TabIndex = 200
        '
        '_txtSezionale
        '
        Me._txtSezionale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSezionale.Location = New System.Drawing.Point(642, 598)
        Me._txtSezionale.MaxLength = 8
        Me._txtSezionale.Name = "_txtSezionale"
        Me._txtSezionale.Size = New System.Drawing.Size(56, 20)
        Me._txtSezionale.TabIndex = 202
        '
        '_lblSez
        '
        Me._lblSez.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSez.ForeColor = System.Drawing.Color.White
        Me._lblSez.Location = New System.Drawing.Point(583, 601)
        Me._lblSez.Name = "_lblSez"
        Me._lblSez.Size = New System.Drawing.Size(64, 20)
        Me._lblSez.TabIndex = 201
        Me._lblSez.Text = "Sezionale"
        '
        '_bnInvaMailSollecito
        '
        Me._bnInvaMailSollecito.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInvaMailSollecito.ForeColor = System.Drawing.Color.White
        Me._bnInvaMailSollecito.Location = New System.Drawing.Point(109, 593)
        Me._bnInvaMailSollecito.Name = "_bnInvaMailSollecito"
        Me._bnInvaMailSollecito.Size = New System.Drawing.Size(171, 32)
        Me._bnInvaMailSollecito.TabIndex = 203
        Me._bnInvaMailSollecito.Text = "Invia Mail Sollecito"
        Me._bnInvaMailSollecito.UseVisualStyleBackColor = False
        Me._bnInvaMailSollecito.Visible = False
        '
        'FE_lblDocumento
        '
        Me.FE_lblDocumento.ForeColor = System.Drawing.Color.Yellow
        Me.FE_lblDocumento.Location = New System.Drawing.Point(292, 587)
        Me.FE_lblDocumento.Name = "FE_lblDocumento"
        Me.FE_lblDocumento.Size = New System.Drawing.Size(216, 18)
        Me.FE_lblDocumento.TabIndex = 316
        Me.FE_lblDocumento.Text = "Cartella Destinazione File Pdf"
        Me.FE_lblDocumento.Visible = False
        '
        '_cmbAliquota
        '
        Me._cmbAliquota.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbAliquota.Enabled = False
        Me._cmbAliquota.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbAliquota.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbAliquota.Location = New System.Drawing.Point(616, 12)
        Me._cmbAliquota.MaxLength = 32767
        Me._cmbAliquota.Name = "_cmbAliquota"
        Me._cmbAliquota.Size = New System.Drawing.Size(381, 39)
        Me._cmbAliquota.TabIndex = 317
        '
        'FE_pathDocumento
        '
        Me.FE_pathDocumento.BackColor = System.Drawing.Color.LemonChiffon
        Me.FE_pathDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FE_pathDocumento.ForeColor = System.Drawing.Color.Black
        Me.FE_pathDocumento.Location = New System.Drawing.Point(294, 604)
        Me.FE_pathDocumento.Name = "FE_pathDocumento"
        Me.FE_pathDocumento.Size = New System.Drawing.Size(272, 21)
        Me.FE_pathDocumento.TabIndex = 315
        Me.FE_pathDocumento.BELNEZA_AllineaTestoEditatoaDX = False
        Me.FE_pathDocumento.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.FE_pathDocumento.BELNEZA_consentiZeroIniziale = True
        Me.FE_pathDocumento.BELNEZA_ConvalidaTestoEditato = False
        Me.FE_pathDocumento.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me.FE_pathDocumento.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.FE_pathDocumento.BELNEZA_RossoSeNegativo = True
        Me.FE_pathDocumento.BELNEZA_Segno = False
        Me.FE_pathDocumento.Visible = False
        '
        'A135_Documentistica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(1012, 630)
        Me.Controls.Add(Me.FE_pathDocumento)
        Me.Controls.Add(Me._cmbAliquota)
        Me.Controls.Add(Me._bnInvaMailSollecito)
        Me.Controls.Add(Me._txtSezionale)
        Me.Controls.Add(Me._lblSez)
        Me.Controls.Add(Me._cmbListaEsercenti)
        Me.Controls.Add(Me._gbNumeriDocumento)
        Me.Controls.Add(Me._cmbCausali)
        Me.Controls.Add(Me._lblCausale)
        Me.Controls.Add(Me._gb_Totali)
        Me.Controls.Add(Me._bnEsci)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.FE_lblDocumento)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._gbNumeriDocumento.ResumeLayout(False)
        Me._gbNumeriDocumento.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me._gbTipoPagamento.ResumeLayout(False)
        CType(Me._dgv_ListaClienti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_ListaXDescrizione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_corpo, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gb_buttons.ResumeLayout(False)
        Me._gb_buttons.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me._dgv_intestazioni, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gb_Totali.ResumeLayout(False)
        Me._gb_Totali.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
