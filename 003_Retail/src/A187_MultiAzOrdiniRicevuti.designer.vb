Partial Class A187_MultiAzOrdiniRicevuti
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(A187_MultiAzOrdiniRicevuti))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._bnEsci = New System.Windows.Forms.Button()
        Me._gb_Dettaglio_Ordine = New System.Windows.Forms.GroupBox()
        Me._bn_lottiScadenze = New System.Windows.Forms.Button()
        Me._lblCausali = New System.Windows.Forms.Label()
        Me._cmbCausali = New System.Windows.Forms.ComboBox()
        Me._bn_CaricaOrdineExt = New System.Windows.Forms.Button()
        Me._pcbColli = New System.Windows.Forms.PictureBox()
        Me._pcbTotPeso = New System.Windows.Forms.PictureBox()
        Me._bn_evadiOrdinePeriferico = New System.Windows.Forms.Button()
        Me._bn_stampa_Elenco = New System.Windows.Forms.Button()
        Me._bn_AncoradaEvadere = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me._txt_colli = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me._txt_peso = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me._txt_nDdt = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me._txt_aliqSconto = New System.Windows.Forms.TextBox()
        Me._bn_ripulisci = New System.Windows.Forms.Button()
        Me._bn_stampa_Evasi = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me._txt_destinazione = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me._txt_note = New System.Windows.Forms.TextBox()
        Me._lst_descrizione = New System.Windows.Forms.ListBox()
        Me._lst_codici = New System.Windows.Forms.ListBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._txt_barcode = New System.Windows.Forms.TextBox()
        Me._txt_descrizione = New System.Windows.Forms.TextBox()
        Me._txt_codice = New System.Windows.Forms.TextBox()
        Me._rb_parzialirighe = New System.Windows.Forms.RadioButton()
        Me._dgv_lista = New System.Windows.Forms.DataGridView()
        Me._rb_completateRighe = New System.Windows.Forms.RadioButton()
        Me._rb_tutterighe = New System.Windows.Forms.RadioButton()
        Me._chk_EvadiAllRows = New System.Windows.Forms.CheckBox()
        Me._bn_accorpaOrdini = New System.Windows.Forms.Button()
        Me._gb_buttons = New System.Windows.Forms.GroupBox()
        Me._gb_ordini = New System.Windows.Forms.GroupBox()
        Me._bn_ManualDropTutti = New System.Windows.Forms.Button()
        Me._bn_ManualDropParziali = New System.Windows.Forms.Button()
        Me._bn_ManualDropEvasi = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me._dtp_dallaData = New System.Windows.Forms.DateTimePicker()
        Me._txt_Ordine = New System.Windows.Forms.TextBox()
        Me._dgv_Ordini = New System.Windows.Forms.DataGridView()
        Me._cmbListaEsercenti = New System.Windows.Forms.ComboBox()
        Me._cmbListaEsigibilitaIVA = New System.Windows.Forms.ComboBox()
        Me._gb_Dettaglio_Ordine.SuspendLayout()
        CType(Me._pcbColli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbTotPeso, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_lista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gb_buttons.SuspendLayout()
        Me._gb_ordini.SuspendLayout()
        CType(Me._dgv_Ordini, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_bnEsci
        '
        Me._bnEsci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsci.ForeColor = System.Drawing.Color.White
        Me._bnEsci.Location = New System.Drawing.Point(827, 416)
        Me._bnEsci.Name = "_bnEsci"
        Me._bnEsci.Size = New System.Drawing.Size(78, 62)
        Me._bnEsci.TabIndex = 14
        Me._bnEsci.Text = "ESCI"
        Me._bnEsci.UseVisualStyleBackColor = False
        '
        '_gb_Dettaglio_Ordine
        '
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._bn_lottiScadenze)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._lblCausali)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._cmbCausali)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._bn_CaricaOrdineExt)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._pcbColli)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._pcbTotPeso)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._bn_evadiOrdinePeriferico)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._bn_stampa_Elenco)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._bn_AncoradaEvadere)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me.Label11)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._txt_colli)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me.Label10)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._txt_peso)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me.Label9)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._txt_nDdt)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me.Label8)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._txt_aliqSconto)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._bn_ripulisci)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._bnEsci)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._bn_stampa_Evasi)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me.Label6)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._txt_destinazione)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me.Label5)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._txt_note)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._lst_descrizione)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._lst_codici)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me.Label4)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me.Label3)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me.Label2)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._txt_barcode)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._txt_descrizione)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._txt_codice)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._rb_parzialirighe)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._dgv_lista)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._rb_completateRighe)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._rb_tutterighe)
        Me._gb_Dettaglio_Ordine.Controls.Add(Me._chk_EvadiAllRows)
        Me._gb_Dettaglio_Ordine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gb_Dettaglio_Ordine.ForeColor = System.Drawing.Color.White
        Me._gb_Dettaglio_Ordine.Location = New System.Drawing.Point(11, 128)
        Me._gb_Dettaglio_Ordine.Name = "_gb_Dettaglio_Ordine"
        Me._gb_Dettaglio_Ordine.Size = New System.Drawing.Size(912, 487)
        Me._gb_Dettaglio_Ordine.TabIndex = 0
        Me._gb_Dettaglio_Ordine.TabStop = False
        Me._gb_Dettaglio_Ordine.Text = "Lista Articoli"
        '
        '_bn_lottiScadenze
        '
        Me._bn_lottiScadenze.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_lottiScadenze.ForeColor = System.Drawing.Color.White
        Me._bn_lottiScadenze.Location = New System.Drawing.Point(540, 416)
        Me._bn_lottiScadenze.Name = "_bn_lottiScadenze"
        Me._bn_lottiScadenze.Size = New System.Drawing.Size(162, 62)
        Me._bn_lottiScadenze.TabIndex = 204
        Me._bn_lottiScadenze.Text = "LOTTI SCADENZE"
        Me._bn_lottiScadenze.UseVisualStyleBackColor = False
        '
        '_lblCausali
        '
        Me._lblCausali.AutoSize = True
        Me._lblCausali.Location = New System.Drawing.Point(719, 345)
        Me._lblCausali.Name = "_lblCausali"
        Me._lblCausali.Size = New System.Drawing.Size(44, 13)
        Me._lblCausali.TabIndex = 261
        Me._lblCausali.Text = "Causali "
        Me._lblCausali.Visible = False
        '
        '_cmbCausali
        '
        Me._cmbCausali.Enabled = False
        Me._cmbCausali.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._cmbCausali.FormattingEnabled = True
        Me._cmbCausali.Location = New System.Drawing.Point(722, 361)
        Me._cmbCausali.Name = "_cmbCausali"
        Me._cmbCausali.Size = New System.Drawing.Size(183, 28)
        Me._cmbCausali.TabIndex = 260
        Me._cmbCausali.Visible = False
        '
        '_bn_CaricaOrdineExt
        '
        Me._bn_CaricaOrdineExt.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_CaricaOrdineExt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_CaricaOrdineExt.ForeColor = System.Drawing.Color.DarkRed
        Me._bn_CaricaOrdineExt.Location = New System.Drawing.Point(720, 279)
        Me._bn_CaricaOrdineExt.Name = "_bn_CaricaOrdineExt"
        Me._bn_CaricaOrdineExt.Size = New System.Drawing.Size(185, 62)
        Me._bn_CaricaOrdineExt.TabIndex = 205
        Me._bn_CaricaOrdineExt.Text = "CARICA ORDINE AZ. ESTERNA"
        Me._bn_CaricaOrdineExt.UseVisualStyleBackColor = False
        Me._bn_CaricaOrdineExt.Visible = False
        '
        '_pcbColli
        '
        Me._pcbColli.Image = CType(resources.GetObject("_pcbColli.Image"), System.Drawing.Image)
        Me._pcbColli.Location = New System.Drawing.Point(490, 437)
        Me._pcbColli.Name = "_pcbColli"
        Me._pcbColli.Size = New System.Drawing.Size(25, 34)
        Me._pcbColli.TabIndex = 203
        Me._pcbColli.TabStop = False
        '
        '_pcbTotPeso
        '
        Me._pcbTotPeso.Image = CType(resources.GetObject("_pcbTotPeso.Image"), System.Drawing.Image)
        Me._pcbTotPeso.Location = New System.Drawing.Point(491, 393)
        Me._pcbTotPeso.Name = "_pcbTotPeso"
        Me._pcbTotPeso.Size = New System.Drawing.Size(25, 34)
        Me._pcbTotPeso.TabIndex = 202
        Me._pcbTotPeso.TabStop = False
        '
        '_bn_evadiOrdinePeriferico
        '
        Me._bn_evadiOrdinePeriferico.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_evadiOrdinePeriferico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_evadiOrdinePeriferico.ForeColor = System.Drawing.Color.DarkRed
        Me._bn_evadiOrdinePeriferico.Location = New System.Drawing.Point(720, 279)
        Me._bn_evadiOrdinePeriferico.Name = "_bn_evadiOrdinePeriferico"
        Me._bn_evadiOrdinePeriferico.Size = New System.Drawing.Size(185, 62)
        Me._bn_evadiOrdinePeriferico.TabIndex = 8
        Me._bn_evadiOrdinePeriferico.Text = "EVADI ORDINE NEL PERIFERICO"
        Me._bn_evadiOrdinePeriferico.UseVisualStyleBackColor = False
        '
        '_bn_stampa_Elenco
        '
        Me._bn_stampa_Elenco.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_stampa_Elenco.ForeColor = System.Drawing.Color.White
        Me._bn_stampa_Elenco.Location = New System.Drawing.Point(720, 75)
        Me._bn_stampa_Elenco.Name = "_bn_stampa_Elenco"
        Me._bn_stampa_Elenco.Size = New System.Drawing.Size(185, 62)
        Me._bn_stampa_Elenco.TabIndex = 5
        Me._bn_stampa_Elenco.Text = "STAMPA ORDINE"
        Me._bn_stampa_Elenco.UseVisualStyleBackColor = False
        '
        '_bn_AncoradaEvadere
        '
        Me._bn_AncoradaEvadere.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_AncoradaEvadere.ForeColor = System.Drawing.Color.White
        Me._bn_AncoradaEvadere.Location = New System.Drawing.Point(720, 143)
        Me._bn_AncoradaEvadere.Name = "_bn_AncoradaEvadere"
        Me._bn_AncoradaEvadere.Size = New System.Drawing.Size(185, 62)
        Me._bn_AncoradaEvadere.TabIndex = 6
        Me._bn_AncoradaEvadere.Text = "ANCORA DA EVADERE  (Lista Prodotti)"
        Me._bn_AncoradaEvadere.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(428, 438)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 13)
        Me.Label11.TabIndex = 201
        Me.Label11.Text = "N° Colli"
        '
        '_txt_colli
        '
        Me._txt_colli.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._txt_colli.Location = New System.Drawing.Point(429, 456)
        Me._txt_colli.Name = "_txt_colli"
        Me._txt_colli.Size = New System.Drawing.Size(60, 22)
        Me._txt_colli.TabIndex = 11
        Me._txt_colli.Text = "0"
        Me._txt_colli.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(426, 394)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 13)
        Me.Label10.TabIndex = 199
        Me.Label10.Text = "Peso"
        '
        '_txt_peso
        '
        Me._txt_peso.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._txt_peso.Location = New System.Drawing.Point(429, 412)
        Me._txt_peso.Name = "_txt_peso"
        Me._txt_peso.Size = New System.Drawing.Size(60, 22)
        Me._txt_peso.TabIndex = 10
        Me._txt_peso.Text = "0"
        Me._txt_peso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(583, 18)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 13)
        Me.Label9.TabIndex = 197
        Me.Label9.Text = "n° DDT"
        '
        '_txt_nDdt
        '
        Me._txt_nDdt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._txt_nDdt.Location = New System.Drawing.Point(586, 36)
        Me._txt_nDdt.Name = "_txt_nDdt"
        Me._txt_nDdt.Size = New System.Drawing.Size(61, 22)
        Me._txt_nDdt.TabIndex = 3
        Me._txt_nDdt.Text = "0"
        Me._txt_nDdt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(650, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 13)
        Me.Label8.TabIndex = 195
        Me.Label8.Text = "Sconto %"
        '
        '_txt_aliqSconto
        '
        Me._txt_aliqSconto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._txt_aliqSconto.Location = New System.Drawing.Point(653, 36)
        Me._txt_aliqSconto.Name = "_txt_aliqSconto"
        Me._txt_aliqSconto.Size = New System.Drawing.Size(61, 22)
        Me._txt_aliqSconto.TabIndex = 4
        Me._txt_aliqSconto.Text = "0"
        Me._txt_aliqSconto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_bn_ripulisci
        '
        Me._bn_ripulisci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_ripulisci.ForeColor = System.Drawing.Color.White
        Me._bn_ripulisci.Location = New System.Drawing.Point(743, 416)
        Me._bn_ripulisci.Name = "_bn_ripulisci"
        Me._bn_ripulisci.Size = New System.Drawing.Size(78, 62)
        Me._bn_ripulisci.TabIndex = 13
        Me._bn_ripulisci.Text = "RIPULISCI"
        Me._bn_ripulisci.UseVisualStyleBackColor = False
        '
        '_bn_stampa_Evasi
        '
        Me._bn_stampa_Evasi.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_stampa_Evasi.ForeColor = System.Drawing.Color.White
        Me._bn_stampa_Evasi.Location = New System.Drawing.Point(720, 211)
        Me._bn_stampa_Evasi.Name = "_bn_stampa_Evasi"
        Me._bn_stampa_Evasi.Size = New System.Drawing.Size(185, 62)
        Me._bn_stampa_Evasi.TabIndex = 7
        Me._bn_stampa_Evasi.Text = "STAMPA DDT "
        Me._bn_stampa_Evasi.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 439)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(119, 13)
        Me.Label6.TabIndex = 192
        Me.Label6.Text = "Destinazione se diversa"
        '
        '_txt_destinazione
        '
        Me._txt_destinazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._txt_destinazione.Location = New System.Drawing.Point(10, 456)
        Me._txt_destinazione.Name = "_txt_destinazione"
        Me._txt_destinazione.Size = New System.Drawing.Size(413, 22)
        Me._txt_destinazione.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 394)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 13)
        Me.Label5.TabIndex = 190
        Me.Label5.Text = "Note"
        '
        '_txt_note
        '
        Me._txt_note.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._txt_note.Location = New System.Drawing.Point(10, 412)
        Me._txt_note.Name = "_txt_note"
        Me._txt_note.Size = New System.Drawing.Size(413, 22)
        Me._txt_note.TabIndex = 9
        '
        '_lst_descrizione
        '
        Me._lst_descrizione.FormattingEnabled = True
        Me._lst_descrizione.Location = New System.Drawing.Point(116, 58)
        Me._lst_descrizione.Name = "_lst_descrizione"
        Me._lst_descrizione.Size = New System.Drawing.Size(223, 95)
        Me._lst_descrizione.TabIndex = 21
        '
        '_lst_codici
        '
        Me._lst_codici.FormattingEnabled = True
        Me._lst_codici.Location = New System.Drawing.Point(10, 58)
        Me._lst_codici.Name = "_lst_codici"
        Me._lst_codici.Size = New System.Drawing.Size(100, 95)
        Me._lst_codici.TabIndex = 20
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(342, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 186
        Me.Label4.Text = "Barcode"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(113, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 185
        Me.Label3.Text = "Descrizione"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 184
        Me.Label2.Text = "Codice"
        '
        '_txt_barcode
        '
        Me._txt_barcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._txt_barcode.Location = New System.Drawing.Point(345, 36)
        Me._txt_barcode.Name = "_txt_barcode"
        Me._txt_barcode.Size = New System.Drawing.Size(137, 22)
        Me._txt_barcode.TabIndex = 2
        '
        '_txt_descrizione
        '
        Me._txt_descrizione.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._txt_descrizione.Location = New System.Drawing.Point(116, 36)
        Me._txt_descrizione.Name = "_txt_descrizione"
        Me._txt_descrizione.Size = New System.Drawing.Size(223, 22)
        Me._txt_descrizione.TabIndex = 1
        '
        '_txt_codice
        '
        Me._txt_codice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._txt_codice.Location = New System.Drawing.Point(10, 36)
        Me._txt_codice.Name = "_txt_codice"
        Me._txt_codice.Size = New System.Drawing.Size(100, 22)
        Me._txt_codice.TabIndex = 0
        '
        '_rb_parzialirighe
        '
        Me._rb_parzialirighe.AutoSize = True
        Me._rb_parzialirighe.Location = New System.Drawing.Point(814, 34)
        Me._rb_parzialirighe.Name = "_rb_parzialirighe"
        Me._rb_parzialirighe.Size = New System.Drawing.Size(58, 17)
        Me._rb_parzialirighe.TabIndex = 18
        Me._rb_parzialirighe.Text = "Parziali"
        Me._rb_parzialirighe.UseVisualStyleBackColor = True
        '
        '_dgv_lista
        '
        Me._dgv_lista.AllowUserToAddRows = False
        Me._dgv_lista.AllowUserToDeleteRows = False
        Me._dgv_lista.AllowUserToResizeColumns = False
        Me._dgv_lista.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_lista.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgv_lista.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_lista.DefaultCellStyle = DataGridViewCellStyle2
        Me._dgv_lista.Location = New System.Drawing.Point(10, 62)
        Me._dgv_lista.Name = "_dgv_lista"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_lista.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me._dgv_lista.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me._dgv_lista.Size = New System.Drawing.Size(704, 327)
        Me._dgv_lista.TabIndex = 176
        '
        '_rb_completateRighe
        '
        Me._rb_completateRighe.AutoSize = True
        Me._rb_completateRighe.Location = New System.Drawing.Point(814, 52)
        Me._rb_completateRighe.Name = "_rb_completateRighe"
        Me._rb_completateRighe.Size = New System.Drawing.Size(78, 17)
        Me._rb_completateRighe.TabIndex = 19
        Me._rb_completateRighe.Text = "Completate"
        Me._rb_completateRighe.UseVisualStyleBackColor = True
        '
        '_rb_tutterighe
        '
        Me._rb_tutterighe.AutoSize = True
        Me._rb_tutterighe.Checked = True
        Me._rb_tutterighe.Location = New System.Drawing.Point(814, 16)
        Me._rb_tutterighe.Name = "_rb_tutterighe"
        Me._rb_tutterighe.Size = New System.Drawing.Size(50, 17)
        Me._rb_tutterighe.TabIndex = 17
        Me._rb_tutterighe.TabStop = True
        Me._rb_tutterighe.Text = "Tutte"
        Me._rb_tutterighe.UseVisualStyleBackColor = True
        '
        '_chk_EvadiAllRows
        '
        Me._chk_EvadiAllRows.AutoSize = True
        Me._chk_EvadiAllRows.Enabled = False
        Me._chk_EvadiAllRows.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chk_EvadiAllRows.Location = New System.Drawing.Point(543, 393)
        Me._chk_EvadiAllRows.Name = "_chk_EvadiAllRows"
        Me._chk_EvadiAllRows.Size = New System.Drawing.Size(159, 24)
        Me._chk_EvadiAllRows.TabIndex = 262
        Me._chk_EvadiAllRows.Text = "Evadi tutte le righe"
        Me._chk_EvadiAllRows.UseVisualStyleBackColor = True
        Me._chk_EvadiAllRows.Visible = False
        '
        '_bn_accorpaOrdini
        '
        Me._bn_accorpaOrdini.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_accorpaOrdini.ForeColor = System.Drawing.Color.White
        Me._bn_accorpaOrdini.Location = New System.Drawing.Point(6, 17)
        Me._bn_accorpaOrdini.Name = "_bn_accorpaOrdini"
        Me._bn_accorpaOrdini.Size = New System.Drawing.Size(95, 57)
        Me._bn_accorpaOrdini.TabIndex = 0
        Me._bn_accorpaOrdini.Text = "ACCORPA ORDINI"
        Me._bn_accorpaOrdini.UseVisualStyleBackColor = False
        '
        '_gb_buttons
        '
        Me._gb_buttons.Controls.Add(Me._bn_accorpaOrdini)
        Me._gb_buttons.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gb_buttons.ForeColor = System.Drawing.Color.White
        Me._gb_buttons.Location = New System.Drawing.Point(815, 46)
        Me._gb_buttons.Name = "_gb_buttons"
        Me._gb_buttons.Size = New System.Drawing.Size(108, 80)
        Me._gb_buttons.TabIndex = 88
        Me._gb_buttons.TabStop = False
        Me._gb_buttons.Text = "Accorpa "
        '
        '_gb_ordini
        '
        Me._gb_ordini.Controls.Add(Me._bn_ManualDropTutti)
        Me._gb_ordini.Controls.Add(Me._bn_ManualDropParziali)
        Me._gb_ordini.Controls.Add(Me._bn_ManualDropEvasi)
        Me._gb_ordini.Controls.Add(Me.Label7)
        Me._gb_ordini.Controls.Add(Me._dtp_dallaData)
        Me._gb_ordini.Controls.Add(Me._txt_Ordine)
        Me._gb_ordini.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gb_ordini.ForeColor = System.Drawing.Color.White
        Me._gb_ordini.Location = New System.Drawing.Point(11, 46)
        Me._gb_ordini.Name = "_gb_ordini"
        Me._gb_ordini.Size = New System.Drawing.Size(798, 80)
        Me._gb_ordini.TabIndex = 89
        Me._gb_ordini.TabStop = False
        Me._gb_ordini.Text = "Ordini"
        '
        '_bn_ManualDropTutti
        '
        Me._bn_ManualDropTutti.BackColor = System.Drawing.Color.White
        Me._bn_ManualDropTutti.FlatAppearance.BorderSize = 0
        Me._bn_ManualDropTutti.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._bn_ManualDropTutti.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_ManualDropTutti.ForeColor = System.Drawing.Color.Black
        Me._bn_ManualDropTutti.Location = New System.Drawing.Point(578, 34)
        Me._bn_ManualDropTutti.Name = "_bn_ManualDropTutti"
        Me._bn_ManualDropTutti.Size = New System.Drawing.Size(27, 30)
        Me._bn_ManualDropTutti.TabIndex = 265
        Me._bn_ManualDropTutti.Text = "T"
        Me._bn_ManualDropTutti.UseVisualStyleBackColor = False
        '
        '_bn_ManualDropParziali
        '
        Me._bn_ManualDropParziali.BackColor = System.Drawing.Color.PaleGoldenrod
        Me._bn_ManualDropParziali.FlatAppearance.BorderSize = 0
        Me._bn_ManualDropParziali.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._bn_ManualDropParziali.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_ManualDropParziali.ForeColor = System.Drawing.Color.Black
        Me._bn_ManualDropParziali.Location = New System.Drawing.Point(518, 34)
        Me._bn_ManualDropParziali.Name = "_bn_ManualDropParziali"
        Me._bn_ManualDropParziali.Size = New System.Drawing.Size(27, 30)
        Me._bn_ManualDropParziali.TabIndex = 264
        Me._bn_ManualDropParziali.Text = "P"
        Me._bn_ManualDropParziali.UseVisualStyleBackColor = False
        '
        '_bn_ManualDropEvasi
        '
        Me._bn_ManualDropEvasi.BackColor = System.Drawing.Color.LightGreen
        Me._bn_ManualDropEvasi.FlatAppearance.BorderSize = 0
        Me._bn_ManualDropEvasi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._bn_ManualDropEvasi.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_ManualDropEvasi.ForeColor = System.Drawing.Color.Black
        Me._bn_ManualDropEvasi.Location = New System.Drawing.Point(548, 34)
        Me._bn_ManualDropEvasi.Name = "_bn_ManualDropEvasi"
        Me._bn_ManualDropEvasi.Size = New System.Drawing.Size(27, 30)
        Me._bn_ManualDropEvasi.TabIndex = 263
        Me._bn_ManualDropEvasi.Text = "E"
        Me._bn_ManualDropEvasi.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(612, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(138, 13)
        Me.Label7.TabIndex = 187
        Me.Label7.Text = "Visualizza Ordini dalla data :"
        '
        '_dtp_dallaData
        '
        Me._dtp_dallaData.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_dallaData.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_dallaData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._dtp_dallaData.Location = New System.Drawing.Point(615, 33)
        Me._dtp_dallaData.Name = "_dtp_dallaData"
        Me._dtp_dallaData.Size = New System.Drawing.Size(168, 31)
        Me._dtp_dallaData.TabIndex = 1
        Me._dtp_dallaData.Value = New Date(2017, 2, 8, 0, 0, 0, 0)
        '
        '_txt_Ordine
        '
        Me._txt_Ordine.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txt_Ordine.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_Ordine.Location = New System.Drawing.Point(10, 33)
        Me._txt_Ordine.Multiline = True
        Me._txt_Ordine.Name = "_txt_Ordine"
        Me._txt_Ordine.ReadOnly = True
        Me._txt_Ordine.Size = New System.Drawing.Size(505, 31)
        Me._txt_Ordine.TabIndex = 262
        '
        '_dgv_Ordini
        '
        Me._dgv_Ordini.AllowUserToAddRows = False
        Me._dgv_Ordini.AllowUserToDeleteRows = False
        Me._dgv_Ordini.AllowUserToResizeColumns = False
        Me._dgv_Ordini.AllowUserToResizeRows = False
        Me._dgv_Ordini.BackgroundColor = System.Drawing.Color.White
        Me._dgv_Ordini.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._dgv_Ordini.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_Ordini.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me._dgv_Ordini.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_Ordini.DefaultCellStyle = DataGridViewCellStyle5
        Me._dgv_Ordini.GridColor = System.Drawing.Color.SteelBlue
        Me._dgv_Ordini.Location = New System.Drawing.Point(21, 112)
        Me._dgv_Ordini.MultiSelect = False
        Me._dgv_Ordini.Name = "_dgv_Ordini"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_Ordini.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me._dgv_Ordini.RowTemplate.Height = 30
        Me._dgv_Ordini.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_Ordini.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_Ordini.Size = New System.Drawing.Size(506, 403)
        Me._dgv_Ordini.TabIndex = 263
        Me._dgv_Ordini.Visible = False
        '
        '_cmbListaEsercenti
        '
        Me._cmbListaEsercenti.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._cmbListaEsercenti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbListaEsercenti.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbListaEsercenti.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._cmbListaEsercenti.Location = New System.Drawing.Point(12, 5)
        Me._cmbListaEsercenti.Name = "_cmbListaEsercenti"
        Me._cmbListaEsercenti.Size = New System.Drawing.Size(619, 39)
        Me._cmbListaEsercenti.TabIndex = 264
        '
        '_cmbListaEsigibilitaIVA
        '
        Me._cmbListaEsigibilitaIVA.BackColor = System.Drawing.Color.LemonChiffon
        Me._cmbListaEsigibilitaIVA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbListaEsigibilitaIVA.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!)
        Me._cmbListaEsigibilitaIVA.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._cmbListaEsigibilitaIVA.Location = New System.Drawing.Point(637, 5)
        Me._cmbListaEsigibilitaIVA.Name = "_cmbListaEsigibilitaIVA"
        Me._cmbListaEsigibilitaIVA.Size = New System.Drawing.Size(287, 39)
        Me._cmbListaEsigibilitaIVA.TabIndex = 265
        '
        'A187_MultiAzOrdiniRicevuti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(933, 628)
        Me.Controls.Add(Me._cmbListaEsigibilitaIVA)
        Me.Controls.Add(Me._cmbListaEsercenti)
        Me.Controls.Add(Me._dgv_Ordini)
        Me.Controls.Add(Me._gb_buttons)
        Me.Controls.Add(Me._gb_Dettaglio_Ordine)
        Me.Controls.Add(Me._gb_ordini)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Gestione Ordini Az. Periferiche"
        Me._gb_Dettaglio_Ordine.ResumeLayout(False)
        Me._gb_Dettaglio_Ordine.PerformLayout()
        CType(Me._pcbColli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbTotPeso, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_lista, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gb_buttons.ResumeLayout(False)
        Me._gb_ordini.ResumeLayout(False)
        Me._gb_ordini.PerformLayout()
        CType(Me._dgv_Ordini, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
