Partial Class A207_ResoFornitore
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._gb_findProduct = New System.Windows.Forms.GroupBox()
        Me._txt_barcode = New System.Windows.Forms.TextBox()
        Me._lbl_bc = New System.Windows.Forms.Label()
        Me._lbl_codfornitore = New System.Windows.Forms.Label()
        Me._txt_descrizione = New System.Windows.Forms.TextBox()
        Me._lbl_descrizione = New System.Windows.Forms.Label()
        Me._txt_codice = New System.Windows.Forms.TextBox()
        Me._dgv_Prodotti = New System.Windows.Forms.DataGridView()
        Me._bnEsci = New System.Windows.Forms.Button()
        Me._bnRegistra = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me._txtNumeroDoc = New Retail.textBoxCustomPlus(Me.components)
        Me._bn_ManualDropDoc = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me._txtTotale = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me._dtp_OraDoc = New System.Windows.Forms.DateTimePicker()
        Me._dtp_DataDoc = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me._txtNote = New System.Windows.Forms.TextBox()
        Me._gbCausali = New System.Windows.Forms.GroupBox()
        Me._cmbCausali = New System.Windows.Forms.ComboBox()
        Me._cmbStorico = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._cmbFornitore = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me._dgv_RifOrdine = New System.Windows.Forms.DataGridView()
        Me._dgv_ListaXCodiceFornitore = New System.Windows.Forms.DataGridView()
        Me._dgv_ListaXDescrizione = New System.Windows.Forms.DataGridView()
        Me._dgv_ListaNumDoc = New System.Windows.Forms.DataGridView()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me._txtDecimali = New Retail.textBoxCustomPlus(Me.components)
        Me._bnEliminaRighe = New System.Windows.Forms.Button()
        Me._bnEliminaDocumento = New System.Windows.Forms.Button()
        Me._dgv_unita = New System.Windows.Forms.DataGridView()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.chkLastFocus = New System.Windows.Forms.CheckBox()
        Me._gb_findProduct.SuspendLayout()
        CType(Me._dgv_Prodotti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me._gbCausali.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me._dgv_RifOrdine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_ListaXCodiceFornitore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_ListaXDescrizione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_ListaNumDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me._dgv_unita, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.SuspendLayout()
        '
        '_gb_findProduct
        '
        Me._gb_findProduct.Controls.Add(Me._txt_barcode)
        Me._gb_findProduct.Controls.Add(Me._lbl_bc)
        Me._gb_findProduct.Controls.Add(Me._lbl_codfornitore)
        Me._gb_findProduct.Controls.Add(Me._txt_descrizione)
        Me._gb_findProduct.Controls.Add(Me._lbl_descrizione)
        Me._gb_findProduct.Controls.Add(Me._txt_codice)
        Me._gb_findProduct.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._gb_findProduct.ForeColor = System.Drawing.Color.White
        Me._gb_findProduct.Location = New System.Drawing.Point(13, 71)
        Me._gb_findProduct.Name = "_gb_findProduct"
        Me._gb_findProduct.Size = New System.Drawing.Size(529, 75)
        Me._gb_findProduct.TabIndex = 238
        Me._gb_findProduct.TabStop = False
        Me._gb_findProduct.Text = "Ricerca Prodotto"
        '
        '_txt_barcode
        '
        Me._txt_barcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txt_barcode.Enabled = False
        Me._txt_barcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txt_barcode.Location = New System.Drawing.Point(393, 38)
        Me._txt_barcode.Name = "_txt_barcode"
        Me._txt_barcode.Size = New System.Drawing.Size(130, 26)
        Me._txt_barcode.TabIndex = 246
        '
        '_lbl_bc
        '
        Me._lbl_bc.AutoSize = True
        Me._lbl_bc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._lbl_bc.ForeColor = System.Drawing.Color.White
        Me._lbl_bc.Location = New System.Drawing.Point(397, 21)
        Me._lbl_bc.Name = "_lbl_bc"
        Me._lbl_bc.Size = New System.Drawing.Size(53, 13)
        Me._lbl_bc.TabIndex = 247
        Me._lbl_bc.Text = "Barcode :"
        '
        '_lbl_codfornitore
        '
        Me._lbl_codfornitore.AutoSize = True
        Me._lbl_codfornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._lbl_codfornitore.ForeColor = System.Drawing.Color.White
        Me._lbl_codfornitore.Location = New System.Drawing.Point(7, 21)
        Me._lbl_codfornitore.Name = "_lbl_codfornitore"
        Me._lbl_codfornitore.Size = New System.Drawing.Size(90, 13)
        Me._lbl_codfornitore.TabIndex = 243
        Me._lbl_codfornitore.Text = "Codice Fornitore :"
        '
        '_txt_descrizione
        '
        Me._txt_descrizione.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txt_descrizione.Enabled = False
        Me._txt_descrizione.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txt_descrizione.Location = New System.Drawing.Point(111, 38)
        Me._txt_descrizione.Name = "_txt_descrizione"
        Me._txt_descrizione.Size = New System.Drawing.Size(281, 26)
        Me._txt_descrizione.TabIndex = 244
        '
        '_lbl_descrizione
        '
        Me._lbl_descrizione.AutoSize = True
        Me._lbl_descrizione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._lbl_descrizione.ForeColor = System.Drawing.Color.White
        Me._lbl_descrizione.Location = New System.Drawing.Point(111, 22)
        Me._lbl_descrizione.Name = "_lbl_descrizione"
        Me._lbl_descrizione.Size = New System.Drawing.Size(68, 13)
        Me._lbl_descrizione.TabIndex = 245
        Me._lbl_descrizione.Text = "Descrizione :"
        '
        '_txt_codice
        '
        Me._txt_codice.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txt_codice.Enabled = False
        Me._txt_codice.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txt_codice.Location = New System.Drawing.Point(9, 38)
        Me._txt_codice.Name = "_txt_codice"
        Me._txt_codice.Size = New System.Drawing.Size(101, 26)
        Me._txt_codice.TabIndex = 242
        '
        '_dgv_Prodotti
        '
        Me._dgv_Prodotti.AllowUserToAddRows = False
        Me._dgv_Prodotti.AllowUserToDeleteRows = False
        Me._dgv_Prodotti.AllowUserToResizeColumns = False
        Me._dgv_Prodotti.AllowUserToResizeRows = False
        Me._dgv_Prodotti.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._dgv_Prodotti.BackgroundColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_Prodotti.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me._dgv_Prodotti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_Prodotti.DefaultCellStyle = DataGridViewCellStyle17
        Me._dgv_Prodotti.GridColor = System.Drawing.Color.DarkGray
        Me._dgv_Prodotti.Location = New System.Drawing.Point(14, 157)
        Me._dgv_Prodotti.MultiSelect = False
        Me._dgv_Prodotti.Name = "_dgv_Prodotti"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_Prodotti.RowHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me._dgv_Prodotti.RowHeadersVisible = False
        Me._dgv_Prodotti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me._dgv_Prodotti.Size = New System.Drawing.Size(795, 300)
        Me._dgv_Prodotti.TabIndex = 246
        '
        '_bnEsci
        '
        Me._bnEsci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsci.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnEsci.ForeColor = System.Drawing.Color.White
        Me._bnEsci.Location = New System.Drawing.Point(708, 16)
        Me._bnEsci.Name = "_bnEsci"
        Me._bnEsci.Size = New System.Drawing.Size(78, 57)
        Me._bnEsci.TabIndex = 251
        Me._bnEsci.Text = "Esci"
        Me._bnEsci.UseVisualStyleBackColor = False
        '
        '_bnRegistra
        '
        Me._bnRegistra.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRegistra.Enabled = False
        Me._bnRegistra.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnRegistra.ForeColor = System.Drawing.Color.White
        Me._bnRegistra.Location = New System.Drawing.Point(10, 16)
        Me._bnRegistra.Name = "_bnRegistra"
        Me._bnRegistra.Size = New System.Drawing.Size(126, 57)
        Me._bnRegistra.TabIndex = 250
        Me._bnRegistra.Text = "Registra Doc. di Reso"
        Me._bnRegistra.UseVisualStyleBackColor = False
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox6.Controls.Add(Me._txtNumeroDoc)
        Me.GroupBox6.Controls.Add(Me._bn_ManualDropDoc)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox6.ForeColor = System.Drawing.Color.White
        Me.GroupBox6.Location = New System.Drawing.Point(252, 7)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(105, 57)
        Me.GroupBox6.TabIndex = 256
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "N. Doc. : "
        '
        '_txtNumeroDoc
        '
        Me._txtNumeroDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txtNumeroDoc.ForeColor = System.Drawing.Color.Black
        Me._txtNumeroDoc.Location = New System.Drawing.Point(10, 20)
        Me._txtNumeroDoc.Name = "_txtNumeroDoc"
        Me._txtNumeroDoc.Size = New System.Drawing.Size(62, 26)
        Me._txtNumeroDoc.TabIndex = 248
        Me._txtNumeroDoc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtNumeroDoc.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtNumeroDoc.BELNEZA_caratteriConsentiti = "I"c
        Me._txtNumeroDoc.BELNEZA_consentiZeroIniziale = False
        Me._txtNumeroDoc.BELNEZA_ConvalidaTestoEditato = False
        Me._txtNumeroDoc.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txtNumeroDoc.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtNumeroDoc.BELNEZA_RossoSeNegativo = False
        Me._txtNumeroDoc.BELNEZA_Segno = False
        '
        '_bn_ManualDropDoc
        '
        Me._bn_ManualDropDoc.BackColor = System.Drawing.Color.White
        Me._bn_ManualDropDoc.FlatAppearance.BorderSize = 0
        Me._bn_ManualDropDoc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._bn_ManualDropDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_ManualDropDoc.ForeColor = System.Drawing.Color.Black
        Me._bn_ManualDropDoc.Location = New System.Drawing.Point(72, 20)
        Me._bn_ManualDropDoc.Name = "_bn_ManualDropDoc"
        Me._bn_ManualDropDoc.Size = New System.Drawing.Size(21, 26)
        Me._bn_ManualDropDoc.TabIndex = 249
        Me._bn_ManualDropDoc.Text = "+"
        Me._bn_ManualDropDoc.UseVisualStyleBackColor = False
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox5.Controls.Add(Me._txtTotale)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox5.ForeColor = System.Drawing.Color.White
        Me.GroupBox5.Location = New System.Drawing.Point(561, 7)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(129, 57)
        Me.GroupBox5.TabIndex = 255
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Totale Doc. : "
        '
        '_txtTotale
        '
        Me._txtTotale.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._txtTotale.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTotale.ForeColor = System.Drawing.Color.Black
        Me._txtTotale.Location = New System.Drawing.Point(7, 21)
        Me._txtTotale.Name = "_txtTotale"
        Me._txtTotale.ReadOnly = True
        Me._txtTotale.Size = New System.Drawing.Size(89, 26)
        Me._txtTotale.TabIndex = 19
        Me._txtTotale.Text = "0,0000"
        Me._txtTotale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(98, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 25)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "€"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox4.Controls.Add(Me._dtp_OraDoc)
        Me.GroupBox4.Controls.Add(Me._dtp_DataDoc)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        Me.GroupBox4.Location = New System.Drawing.Point(360, 7)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(198, 57)
        Me.GroupBox4.TabIndex = 254
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Data Documento: "
        '
        '_dtp_OraDoc
        '
        Me._dtp_OraDoc.CustomFormat = " HH:mm "
        Me._dtp_OraDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_OraDoc.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me._dtp_OraDoc.Location = New System.Drawing.Point(114, 21)
        Me._dtp_OraDoc.Name = "_dtp_OraDoc"
        Me._dtp_OraDoc.ShowUpDown = True
        Me._dtp_OraDoc.Size = New System.Drawing.Size(78, 26)
        Me._dtp_OraDoc.TabIndex = 30
        '
        '_dtp_DataDoc
        '
        Me._dtp_DataDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_DataDoc.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._dtp_DataDoc.Location = New System.Drawing.Point(8, 21)
        Me._dtp_DataDoc.Name = "_dtp_DataDoc"
        Me._dtp_DataDoc.Size = New System.Drawing.Size(104, 26)
        Me._dtp_DataDoc.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(15, 469)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 20)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "Note"
        '
        '_txtNote
        '
        Me._txtNote.Enabled = False
        Me._txtNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNote.ForeColor = System.Drawing.Color.Black
        Me._txtNote.Location = New System.Drawing.Point(76, 463)
        Me._txtNote.Name = "_txtNote"
        Me._txtNote.Size = New System.Drawing.Size(733, 26)
        Me._txtNote.TabIndex = 37
        '
        '_gbCausali
        '
        Me._gbCausali.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._gbCausali.Controls.Add(Me._cmbCausali)
        Me._gbCausali.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._gbCausali.ForeColor = System.Drawing.Color.White
        Me._gbCausali.Location = New System.Drawing.Point(548, 71)
        Me._gbCausali.Name = "_gbCausali"
        Me._gbCausali.Size = New System.Drawing.Size(261, 75)
        Me._gbCausali.TabIndex = 256
        Me._gbCausali.TabStop = False
        Me._gbCausali.Text = "Causale"
        '
        '_cmbCausali
        '
        Me._cmbCausali.Enabled = False
        Me._cmbCausali.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._cmbCausali.FormattingEnabled = True
        Me._cmbCausali.Location = New System.Drawing.Point(6, 38)
        Me._cmbCausali.Name = "_cmbCausali"
        Me._cmbCausali.Size = New System.Drawing.Size(248, 28)
        Me._cmbCausali.TabIndex = 259
        '
        '_cmbStorico
        '
        Me._cmbStorico.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbStorico.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._cmbStorico.FormattingEnabled = True
        Me._cmbStorico.Location = New System.Drawing.Point(76, 497)
        Me._cmbStorico.Name = "_cmbStorico"
        Me._cmbStorico.Size = New System.Drawing.Size(733, 28)
        Me._cmbStorico.TabIndex = 267
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(12, 504)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 20)
        Me.Label2.TabIndex = 258
        Me.Label2.Text = "Storico"
        '
        '_cmbFornitore
        '
        Me._cmbFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._cmbFornitore.FormattingEnabled = True
        Me._cmbFornitore.Location = New System.Drawing.Point(7, 19)
        Me._cmbFornitore.Name = "_cmbFornitore"
        Me._cmbFornitore.Size = New System.Drawing.Size(219, 28)
        Me._cmbFornitore.TabIndex = 260
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox2.Controls.Add(Me._cmbFornitore)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(234, 57)
        Me.GroupBox2.TabIndex = 257
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Fornitore"
        '
        '_dgv_RifOrdine
        '
        Me._dgv_RifOrdine.AllowUserToAddRows = False
        Me._dgv_RifOrdine.AllowUserToDeleteRows = False
        Me._dgv_RifOrdine.AllowUserToResizeColumns = False
        Me._dgv_RifOrdine.AllowUserToResizeRows = False
        Me._dgv_RifOrdine.BackgroundColor = System.Drawing.Color.White
        Me._dgv_RifOrdine.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_RifOrdine.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me._dgv_RifOrdine.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_RifOrdine.DefaultCellStyle = DataGridViewCellStyle1
        Me._dgv_RifOrdine.GridColor = System.Drawing.Color.Black
        Me._dgv_RifOrdine.Location = New System.Drawing.Point(535, 178)
        Me._dgv_RifOrdine.MultiSelect = False
        Me._dgv_RifOrdine.Name = "_dgv_RifOrdine"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_RifOrdine.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me._dgv_RifOrdine.RowHeadersWidth = 4
        Me._dgv_RifOrdine.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me._dgv_RifOrdine.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_RifOrdine.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_RifOrdine.Size = New System.Drawing.Size(263, 273)
        Me._dgv_RifOrdine.TabIndex = 260
        Me._dgv_RifOrdine.Visible = False
        '
        '_dgv_ListaXCodiceFornitore
        '
        Me._dgv_ListaXCodiceFornitore.AllowUserToAddRows = False
        Me._dgv_ListaXCodiceFornitore.AllowUserToDeleteRows = False
        Me._dgv_ListaXCodiceFornitore.AllowUserToResizeColumns = False
        Me._dgv_ListaXCodiceFornitore.AllowUserToResizeRows = False
        Me._dgv_ListaXCodiceFornitore.BackgroundColor = System.Drawing.Color.White
        Me._dgv_ListaXCodiceFornitore.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._dgv_ListaXCodiceFornitore.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaXCodiceFornitore.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me._dgv_ListaXCodiceFornitore.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_ListaXCodiceFornitore.DefaultCellStyle = DataGridViewCellStyle4
        Me._dgv_ListaXCodiceFornitore.GridColor = System.Drawing.Color.SteelBlue
        Me._dgv_ListaXCodiceFornitore.Location = New System.Drawing.Point(21, 135)
        Me._dgv_ListaXCodiceFornitore.MultiSelect = False
        Me._dgv_ListaXCodiceFornitore.Name = "_dgv_ListaXCodiceFornitore"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaXCodiceFornitore.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me._dgv_ListaXCodiceFornitore.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_ListaXCodiceFornitore.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_ListaXCodiceFornitore.Size = New System.Drawing.Size(384, 145)
        Me._dgv_ListaXCodiceFornitore.TabIndex = 262
        Me._dgv_ListaXCodiceFornitore.Visible = False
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
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaXDescrizione.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me._dgv_ListaXDescrizione.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_ListaXDescrizione.DefaultCellStyle = DataGridViewCellStyle10
        Me._dgv_ListaXDescrizione.GridColor = System.Drawing.Color.SteelBlue
        Me._dgv_ListaXDescrizione.Location = New System.Drawing.Point(128, 135)
        Me._dgv_ListaXDescrizione.MultiSelect = False
        Me._dgv_ListaXDescrizione.Name = "_dgv_ListaXDescrizione"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaXDescrizione.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me._dgv_ListaXDescrizione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_ListaXDescrizione.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_ListaXDescrizione.Size = New System.Drawing.Size(408, 145)
        Me._dgv_ListaXDescrizione.TabIndex = 261
        Me._dgv_ListaXDescrizione.Visible = False
        '
        '_dgv_ListaNumDoc
        '
        Me._dgv_ListaNumDoc.AllowUserToAddRows = False
        Me._dgv_ListaNumDoc.AllowUserToDeleteRows = False
        Me._dgv_ListaNumDoc.AllowUserToResizeColumns = False
        Me._dgv_ListaNumDoc.AllowUserToResizeRows = False
        Me._dgv_ListaNumDoc.BackgroundColor = System.Drawing.Color.White
        Me._dgv_ListaNumDoc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._dgv_ListaNumDoc.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaNumDoc.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me._dgv_ListaNumDoc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_ListaNumDoc.DefaultCellStyle = DataGridViewCellStyle14
        Me._dgv_ListaNumDoc.GridColor = System.Drawing.Color.SteelBlue
        Me._dgv_ListaNumDoc.Location = New System.Drawing.Point(262, 54)
        Me._dgv_ListaNumDoc.MultiSelect = False
        Me._dgv_ListaNumDoc.Name = "_dgv_ListaNumDoc"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaNumDoc.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me._dgv_ListaNumDoc.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_ListaNumDoc.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_ListaNumDoc.Size = New System.Drawing.Size(83, 176)
        Me._dgv_ListaNumDoc.TabIndex = 254
        Me._dgv_ListaNumDoc.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox3.Controls.Add(Me._txtDecimali)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Location = New System.Drawing.Point(696, 7)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(113, 57)
        Me.GroupBox3.TabIndex = 256
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Decimali su Totali: "
        '
        '_txtDecimali
        '
        Me._txtDecimali.Enabled = False
        Me._txtDecimali.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txtDecimali.ForeColor = System.Drawing.Color.Black
        Me._txtDecimali.Location = New System.Drawing.Point(52, 22)
        Me._txtDecimali.Name = "_txtDecimali"
        Me._txtDecimali.Size = New System.Drawing.Size(50, 26)
        Me._txtDecimali.TabIndex = 264
        Me._txtDecimali.Text = "4"
        Me._txtDecimali.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtDecimali.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtDecimali.BELNEZA_caratteriConsentiti = "I"c
        Me._txtDecimali.BELNEZA_consentiZeroIniziale = False
        Me._txtDecimali.BELNEZA_ConvalidaTestoEditato = False
        Me._txtDecimali.BELNEZA_limiteImmissioneCaratteriTotali = 1
        Me._txtDecimali.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtDecimali.BELNEZA_RossoSeNegativo = False
        Me._txtDecimali.BELNEZA_Segno = False
        '
        '_bnEliminaRighe
        '
        Me._bnEliminaRighe.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEliminaRighe.Enabled = False
        Me._bnEliminaRighe.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnEliminaRighe.ForeColor = System.Drawing.Color.White
        Me._bnEliminaRighe.Location = New System.Drawing.Point(401, 16)
        Me._bnEliminaRighe.Name = "_bnEliminaRighe"
        Me._bnEliminaRighe.Size = New System.Drawing.Size(126, 57)
        Me._bnEliminaRighe.TabIndex = 264
        Me._bnEliminaRighe.Text = "Elimina Righe"
        Me._bnEliminaRighe.UseVisualStyleBackColor = False
        '
        '_bnEliminaDocumento
        '
        Me._bnEliminaDocumento.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEliminaDocumento.Enabled = False
        Me._bnEliminaDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnEliminaDocumento.ForeColor = System.Drawing.Color.White
        Me._bnEliminaDocumento.Location = New System.Drawing.Point(269, 16)
        Me._bnEliminaDocumento.Name = "_bnEliminaDocumento"
        Me._bnEliminaDocumento.Size = New System.Drawing.Size(126, 57)
        Me._bnEliminaDocumento.TabIndex = 265
        Me._bnEliminaDocumento.Text = "Elimina Documento"
        Me._bnEliminaDocumento.UseVisualStyleBackColor = False
        '
        '_dgv_unita
        '
        Me._dgv_unita.AllowUserToAddRows = False
        Me._dgv_unita.AllowUserToDeleteRows = False
        Me._dgv_unita.AllowUserToResizeColumns = False
        Me._dgv_unita.AllowUserToResizeRows = False
        Me._dgv_unita.BackgroundColor = System.Drawing.Color.White
        Me._dgv_unita.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_unita.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me._dgv_unita.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_unita.ColumnHeadersVisible = False
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_unita.DefaultCellStyle = DataGridViewCellStyle8
        Me._dgv_unita.GridColor = System.Drawing.Color.Black
        Me._dgv_unita.Location = New System.Drawing.Point(759, 333)
        Me._dgv_unita.MultiSelect = False
        Me._dgv_unita.Name = "_dgv_unita"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_unita.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me._dgv_unita.RowHeadersVisible = False
        Me._dgv_unita.RowHeadersWidth = 4
        Me._dgv_unita.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me._dgv_unita.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_unita.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_unita.Size = New System.Drawing.Size(50, 124)
        Me._dgv_unita.TabIndex = 261
        Me._dgv_unita.Visible = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.chkLastFocus)
        Me.GroupBox7.Controls.Add(Me._bnRegistra)
        Me.GroupBox7.Controls.Add(Me._bnEliminaRighe)
        Me.GroupBox7.Controls.Add(Me._bnEliminaDocumento)
        Me.GroupBox7.Controls.Add(Me._bnEsci)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox7.ForeColor = System.Drawing.Color.White
        Me.GroupBox7.Location = New System.Drawing.Point(12, 531)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(797, 80)
        Me.GroupBox7.TabIndex = 266
        Me.GroupBox7.TabStop = False
        '
        'chkLastFocus
        '
        Me.chkLastFocus.AutoSize = True
        Me.chkLastFocus.Checked = True
        Me.chkLastFocus.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLastFocus.Location = New System.Drawing.Point(566, 28)
        Me.chkLastFocus.Name = "chkLastFocus"
        Me.chkLastFocus.Size = New System.Drawing.Size(112, 36)
        Me.chkLastFocus.TabIndex = 266
        Me.chkLastFocus.Text = "Focus su " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ultima Ricerca"
        Me.chkLastFocus.UseVisualStyleBackColor = True
        '
        'A207_ResoFornitore
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(821, 616)
        Me.Controls.Add(Me._cmbStorico)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me._txtNote)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me._dgv_ListaNumDoc)
        Me.Controls.Add(Me._dgv_ListaXCodiceFornitore)
        Me.Controls.Add(Me._dgv_ListaXDescrizione)
        Me.Controls.Add(Me._dgv_Prodotti)
        Me.Controls.Add(Me._dgv_RifOrdine)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me._gbCausali)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me._gb_findProduct)
        Me.Controls.Add(Me._dgv_unita)
        Me.Controls.Add(Me.GroupBox7)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = Me.NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Gestione Resi a Fornitore"
        Me._gb_findProduct.ResumeLayout(False)
        Me._gb_findProduct.PerformLayout()
        CType(Me._dgv_Prodotti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me._gbCausali.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me._dgv_RifOrdine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_ListaXCodiceFornitore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_ListaXDescrizione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_ListaNumDoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me._dgv_unita, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
