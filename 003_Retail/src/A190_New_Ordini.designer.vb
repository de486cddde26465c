Partial Class A190_New_Ordini
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._bnEsci = New System.Windows.Forms.Button()
        Me._dgv_fornitori = New System.Windows.Forms.DataGridView()
        Me._dgv_TipoOrdini = New System.Windows.Forms.DataGridView()
        Me._lbl_codfornitore = New System.Windows.Forms.Label()
        Me._txt_codice = New System.Windows.Forms.TextBox()
        Me._lbl_descrizione = New System.Windows.Forms.Label()
        Me._txt_descrizione = New System.Windows.Forms.TextBox()
        Me._gb_inserimentoProdotto = New System.Windows.Forms.GroupBox()
        Me._bn_addProdottoDesc = New System.Windows.Forms.Button()
        Me._bn_addProdottoCod = New System.Windows.Forms.Button()
        Me._txt_barcode = New System.Windows.Forms.TextBox()
        Me._lbl_bc = New System.Windows.Forms.Label()
        Me._bn_nuovoOrdine = New System.Windows.Forms.Button()
        Me._dgv_righe = New System.Windows.Forms.DataGridView()
        Me.TimerInvisibleColumnsOnStart = New System.Windows.Forms.Timer(Me.components)
        Me._dgv_numero = New System.Windows.Forms.DataGridView()
        Me._dgv_ListaXDescrizione = New System.Windows.Forms.DataGridView()
        Me._dgv_ListaXCodiceFornitore = New System.Windows.Forms.DataGridView()
        Me._dgv_clienti = New System.Windows.Forms.DataGridView()
        Me._dgv_unita = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me._dtp_dal = New System.Windows.Forms.DateTimePicker()
        Me._dtp_al = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._lblPeso = New System.Windows.Forms.Label()
        Me._gb_elimina = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._bn_EliminaOrdine = New System.Windows.Forms.Button()
        Me._bn_eliminaRigheOrdine = New System.Windows.Forms.Button()
        Me._txt_totalRowForDelete = New System.Windows.Forms.TextBox()
        Me._bnGenera = New System.Windows.Forms.Button()
        Me._bn_spedisci = New System.Windows.Forms.Button()
        Me._bn_ricevi = New System.Windows.Forms.Button()
        Me._bn_azioniSuOrdini = New System.Windows.Forms.Button()
        Me._bn_info = New System.Windows.Forms.Button()
        Me._bn_ricercaFornitore = New System.Windows.Forms.Button()
        Me._txt_ricercaFornitore = New System.Windows.Forms.TextBox()
        Me._bgw_spostaOrdine = New System.ComponentModel.BackgroundWorker()
        Me._bn_easy_control = New System.Windows.Forms.Button()
        Me._bn_cambiaGrigliaRighe = New System.Windows.Forms.Button()
        Me._dgv_righeMAXI = New System.Windows.Forms.DataGridView()
        Me._bn_ImportExport = New System.Windows.Forms.Button()
        Me._btn_ordini_old = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._chkGeneraVendita = New System.Windows.Forms.CheckBox()
        Me._lblGeneraVendita = New System.Windows.Forms.Label()
        CType(Me._dgv_fornitori, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_TipoOrdini, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gb_inserimentoProdotto.SuspendLayout()
        CType(Me._dgv_righe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_numero, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_ListaXDescrizione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_ListaXCodiceFornitore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_clienti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_unita, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me._gb_elimina.SuspendLayout()
        CType(Me._dgv_righeMAXI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_bnEsci
        '
        Me._bnEsci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsci.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnEsci.ForeColor = System.Drawing.Color.White
        Me._bnEsci.Location = New System.Drawing.Point(935, 575)
        Me._bnEsci.Name = "_bnEsci"
        Me._bnEsci.Size = New System.Drawing.Size(65, 45)
        Me._bnEsci.TabIndex = 64
        Me._bnEsci.Text = "ESCI"
        Me._bnEsci.UseVisualStyleBackColor = False
        '
        '_dgv_fornitori
        '
        Me._dgv_fornitori.AllowUserToAddRows = False
        Me._dgv_fornitori.AllowUserToDeleteRows = False
        Me._dgv_fornitori.AllowUserToResizeColumns = False
        Me._dgv_fornitori.AllowUserToResizeRows = False
        Me._dgv_fornitori.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_fornitori.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgv_fornitori.ColumnHeadersHeight = 26
        Me._dgv_fornitori.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ActiveCaptionText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_fornitori.DefaultCellStyle = DataGridViewCellStyle2
        Me._dgv_fornitori.GridColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._dgv_fornitori.Location = New System.Drawing.Point(12, 353)
        Me._dgv_fornitori.MultiSelect = False
        Me._dgv_fornitori.Name = "_dgv_fornitori"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_fornitori.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me._dgv_fornitori.RowHeadersVisible = False
        Me._dgv_fornitori.RowTemplate.Height = 30
        Me._dgv_fornitori.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_fornitori.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_fornitori.Size = New System.Drawing.Size(224, 215)
        Me._dgv_fornitori.TabIndex = 205
        '
        '_dgv_TipoOrdini
        '
        Me._dgv_TipoOrdini.AllowUserToAddRows = False
        Me._dgv_TipoOrdini.AllowUserToDeleteRows = False
        Me._dgv_TipoOrdini.AllowUserToResizeColumns = False
        Me._dgv_TipoOrdini.AllowUserToResizeRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_TipoOrdini.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me._dgv_TipoOrdini.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.ActiveCaptionText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_TipoOrdini.DefaultCellStyle = DataGridViewCellStyle5
        Me._dgv_TipoOrdini.GridColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._dgv_TipoOrdini.Location = New System.Drawing.Point(12, 260)
        Me._dgv_TipoOrdini.MultiSelect = False
        Me._dgv_TipoOrdini.Name = "_dgv_TipoOrdini"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_TipoOrdini.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me._dgv_TipoOrdini.RowHeadersVisible = False
        Me._dgv_TipoOrdini.RowTemplate.Height = 30
        Me._dgv_TipoOrdini.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_TipoOrdini.Size = New System.Drawing.Size(224, 87)
        Me._dgv_TipoOrdini.TabIndex = 235
        '
        '_lbl_codfornitore
        '
        Me._lbl_codfornitore.AutoSize = True
        Me._lbl_codfornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._lbl_codfornitore.ForeColor = System.Drawing.Color.White
        Me._lbl_codfornitore.Location = New System.Drawing.Point(7, 18)
        Me._lbl_codfornitore.Name = "_lbl_codfornitore"
        Me._lbl_codfornitore.Size = New System.Drawing.Size(90, 13)
        Me._lbl_codfornitore.TabIndex = 243
        Me._lbl_codfornitore.Text = "Codice Fornitore :"
        '
        '_txt_codice
        '
        Me._txt_codice.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txt_codice.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_codice.Location = New System.Drawing.Point(8, 34)
        Me._txt_codice.Name = "_txt_codice"
        Me._txt_codice.Size = New System.Drawing.Size(121, 26)
        Me._txt_codice.TabIndex = 242
        '
        '_lbl_descrizione
        '
        Me._lbl_descrizione.AutoSize = True
        Me._lbl_descrizione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._lbl_descrizione.ForeColor = System.Drawing.Color.White
        Me._lbl_descrizione.Location = New System.Drawing.Point(133, 18)
        Me._lbl_descrizione.Name = "_lbl_descrizione"
        Me._lbl_descrizione.Size = New System.Drawing.Size(68, 13)
        Me._lbl_descrizione.TabIndex = 245
        Me._lbl_descrizione.Text = "Descrizione :"
        '
        '_txt_descrizione
        '
        Me._txt_descrizione.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txt_descrizione.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_descrizione.Location = New System.Drawing.Point(135, 34)
        Me._txt_descrizione.Name = "_txt_descrizione"
        Me._txt_descrizione.Size = New System.Drawing.Size(205, 26)
        Me._txt_descrizione.TabIndex = 244
        '
        '_gb_inserimentoProdotto
        '
        Me._gb_inserimentoProdotto.Controls.Add(Me._bn_addProdottoDesc)
        Me._gb_inserimentoProdotto.Controls.Add(Me._bn_addProdottoCod)
        Me._gb_inserimentoProdotto.Controls.Add(Me._txt_barcode)
        Me._gb_inserimentoProdotto.Controls.Add(Me._lbl_bc)
        Me._gb_inserimentoProdotto.Controls.Add(Me._lbl_codfornitore)
        Me._gb_inserimentoProdotto.Controls.Add(Me._txt_descrizione)
        Me._gb_inserimentoProdotto.Controls.Add(Me._lbl_descrizione)
        Me._gb_inserimentoProdotto.Controls.Add(Me._txt_codice)
        Me._gb_inserimentoProdotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._gb_inserimentoProdotto.ForeColor = System.Drawing.Color.White
        Me._gb_inserimentoProdotto.Location = New System.Drawing.Point(242, 13)
        Me._gb_inserimentoProdotto.Name = "_gb_inserimentoProdotto"
        Me._gb_inserimentoProdotto.Size = New System.Drawing.Size(468, 75)
        Me._gb_inserimentoProdotto.TabIndex = 237
        Me._gb_inserimentoProdotto.TabStop = False
        Me._gb_inserimentoProdotto.Text = "Inserimento Prodotto"
        '
        '_bn_addProdottoDesc
        '
        Me._bn_addProdottoDesc.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_addProdottoDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_addProdottoDesc.ForeColor = System.Drawing.Color.MediumSpringGreen
        Me._bn_addProdottoDesc.Location = New System.Drawing.Point(314, 34)
        Me._bn_addProdottoDesc.Name = "_bn_addProdottoDesc"
        Me._bn_addProdottoDesc.Size = New System.Drawing.Size(26, 26)
        Me._bn_addProdottoDesc.TabIndex = 265
        Me._bn_addProdottoDesc.Text = "+"
        Me._bn_addProdottoDesc.UseVisualStyleBackColor = False
        Me._bn_addProdottoDesc.Visible = False
        '
        '_bn_addProdottoCod
        '
        Me._bn_addProdottoCod.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_addProdottoCod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_addProdottoCod.ForeColor = System.Drawing.Color.MediumSpringGreen
        Me._bn_addProdottoCod.Location = New System.Drawing.Point(103, 34)
        Me._bn_addProdottoCod.Name = "_bn_addProdottoCod"
        Me._bn_addProdottoCod.Size = New System.Drawing.Size(26, 26)
        Me._bn_addProdottoCod.TabIndex = 264
        Me._bn_addProdottoCod.Text = "+"
        Me._bn_addProdottoCod.UseVisualStyleBackColor = False
        Me._bn_addProdottoCod.Visible = False
        '
        '_txt_barcode
        '
        Me._txt_barcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txt_barcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_barcode.Location = New System.Drawing.Point(346, 34)
        Me._txt_barcode.Name = "_txt_barcode"
        Me._txt_barcode.Size = New System.Drawing.Size(112, 26)
        Me._txt_barcode.TabIndex = 246
        '
        '_lbl_bc
        '
        Me._lbl_bc.AutoSize = True
        Me._lbl_bc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._lbl_bc.ForeColor = System.Drawing.Color.White
        Me._lbl_bc.Location = New System.Drawing.Point(344, 18)
        Me._lbl_bc.Name = "_lbl_bc"
        Me._lbl_bc.Size = New System.Drawing.Size(53, 13)
        Me._lbl_bc.TabIndex = 247
        Me._lbl_bc.Text = "Barcode :"
        '
        '_bn_nuovoOrdine
        '
        Me._bn_nuovoOrdine.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_nuovoOrdine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_nuovoOrdine.ForeColor = System.Drawing.Color.Yellow
        Me._bn_nuovoOrdine.Location = New System.Drawing.Point(12, 575)
        Me._bn_nuovoOrdine.Name = "_bn_nuovoOrdine"
        Me._bn_nuovoOrdine.Size = New System.Drawing.Size(119, 45)
        Me._bn_nuovoOrdine.TabIndex = 242
        Me._bn_nuovoOrdine.Text = "AGGIUNGI NUOVO ORDINE"
        Me._bn_nuovoOrdine.UseVisualStyleBackColor = False
        '
        '_dgv_righe
        '
        Me._dgv_righe.AllowUserToAddRows = False
        Me._dgv_righe.AllowUserToDeleteRows = False
        Me._dgv_righe.AllowUserToResizeColumns = False
        Me._dgv_righe.AllowUserToResizeRows = False
        Me._dgv_righe.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._dgv_righe.BackgroundColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_righe.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me._dgv_righe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_righe.DefaultCellStyle = DataGridViewCellStyle8
        Me._dgv_righe.GridColor = System.Drawing.Color.DarkGray
        Me._dgv_righe.Location = New System.Drawing.Point(242, 103)
        Me._dgv_righe.MultiSelect = False
        Me._dgv_righe.Name = "_dgv_righe"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_righe.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me._dgv_righe.RowHeadersVisible = False
        Me._dgv_righe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me._dgv_righe.Size = New System.Drawing.Size(758, 465)
        Me._dgv_righe.TabIndex = 245
        '
        'TimerInvisibleColumnsOnStart
        '
        Me.TimerInvisibleColumnsOnStart.Enabled = True
        '
        '_dgv_numero
        '
        Me._dgv_numero.AllowUserToAddRows = False
        Me._dgv_numero.AllowUserToDeleteRows = False
        Me._dgv_numero.AllowUserToResizeColumns = False
        Me._dgv_numero.AllowUserToResizeRows = False
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_numero.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me._dgv_numero.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_numero.DefaultCellStyle = DataGridViewCellStyle11
        Me._dgv_numero.GridColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._dgv_numero.Location = New System.Drawing.Point(12, 103)
        Me._dgv_numero.MultiSelect = False
        Me._dgv_numero.Name = "_dgv_numero"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_numero.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me._dgv_numero.RowTemplate.Height = 30
        Me._dgv_numero.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_numero.Size = New System.Drawing.Size(224, 151)
        Me._dgv_numero.TabIndex = 250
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
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaXDescrizione.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me._dgv_ListaXDescrizione.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_ListaXDescrizione.DefaultCellStyle = DataGridViewCellStyle14
        Me._dgv_ListaXDescrizione.GridColor = System.Drawing.Color.SteelBlue
        Me._dgv_ListaXDescrizione.Location = New System.Drawing.Point(378, 73)
        Me._dgv_ListaXDescrizione.MultiSelect = False
        Me._dgv_ListaXDescrizione.Name = "_dgv_ListaXDescrizione"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaXDescrizione.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me._dgv_ListaXDescrizione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_ListaXDescrizione.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_ListaXDescrizione.Size = New System.Drawing.Size(591, 245)
        Me._dgv_ListaXDescrizione.TabIndex = 251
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
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaXCodiceFornitore.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me._dgv_ListaXCodiceFornitore.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_ListaXCodiceFornitore.DefaultCellStyle = DataGridViewCellStyle17
        Me._dgv_ListaXCodiceFornitore.GridColor = System.Drawing.Color.SteelBlue
        Me._dgv_ListaXCodiceFornitore.Location = New System.Drawing.Point(250, 73)
        Me._dgv_ListaXCodiceFornitore.MultiSelect = False
        Me._dgv_ListaXCodiceFornitore.Name = "_dgv_ListaXCodiceFornitore"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaXCodiceFornitore.RowHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me._dgv_ListaXCodiceFornitore.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_ListaXCodiceFornitore.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_ListaXCodiceFornitore.Size = New System.Drawing.Size(591, 245)
        Me._dgv_ListaXCodiceFornitore.TabIndex = 252
        '
        '_dgv_clienti
        '
        Me._dgv_clienti.AllowUserToAddRows = False
        Me._dgv_clienti.AllowUserToDeleteRows = False
        Me._dgv_clienti.AllowUserToResizeColumns = False
        Me._dgv_clienti.AllowUserToResizeRows = False
        Me._dgv_clienti.BackgroundColor = System.Drawing.Color.White
        Me._dgv_clienti.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_clienti.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me._dgv_clienti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_clienti.ColumnHeadersVisible = False
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_clienti.DefaultCellStyle = DataGridViewCellStyle20
        Me._dgv_clienti.GridColor = System.Drawing.Color.Black
        Me._dgv_clienti.Location = New System.Drawing.Point(842, 439)
        Me._dgv_clienti.MultiSelect = False
        Me._dgv_clienti.Name = "_dgv_clienti"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_clienti.RowHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me._dgv_clienti.RowHeadersVisible = False
        Me._dgv_clienti.RowHeadersWidth = 4
        Me._dgv_clienti.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me._dgv_clienti.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_clienti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_clienti.Size = New System.Drawing.Size(95, 124)
        Me._dgv_clienti.TabIndex = 254
        Me._dgv_clienti.Visible = False
        '
        '_dgv_unita
        '
        Me._dgv_unita.AllowUserToAddRows = False
        Me._dgv_unita.AllowUserToDeleteRows = False
        Me._dgv_unita.AllowUserToResizeColumns = False
        Me._dgv_unita.AllowUserToResizeRows = False
        Me._dgv_unita.BackgroundColor = System.Drawing.Color.White
        Me._dgv_unita.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_unita.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me._dgv_unita.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_unita.ColumnHeadersVisible = False
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_unita.DefaultCellStyle = DataGridViewCellStyle23
        Me._dgv_unita.GridColor = System.Drawing.Color.Black
        Me._dgv_unita.Location = New System.Drawing.Point(943, 439)
        Me._dgv_unita.MultiSelect = False
        Me._dgv_unita.Name = "_dgv_unita"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_unita.RowHeadersDefaultCellStyle = DataGridViewCellStyle24
        Me._dgv_unita.RowHeadersVisible = False
        Me._dgv_unita.RowHeadersWidth = 4
        Me._dgv_unita.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me._dgv_unita.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_unita.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_unita.Size = New System.Drawing.Size(50, 124)
        Me._dgv_unita.TabIndex = 255
        Me._dgv_unita.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me._dtp_dal)
        Me.GroupBox1.Controls.Add(Me._dtp_al)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me._lblPeso)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(12, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(224, 75)
        Me.GroupBox1.TabIndex = 256
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Vista Ordini  :"
        '
        '_dtp_dal
        '
        Me._dtp_dal.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_dal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._dtp_dal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._dtp_dal.Location = New System.Drawing.Point(95, 18)
        Me._dtp_dal.Name = "_dtp_dal"
        Me._dtp_dal.Size = New System.Drawing.Size(100, 22)
        Me._dtp_dal.TabIndex = 229
        '
        '_dtp_al
        '
        Me._dtp_al.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_al.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._dtp_al.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._dtp_al.Location = New System.Drawing.Point(95, 45)
        Me._dtp_al.Name = "_dtp_al"
        Me._dtp_al.Size = New System.Drawing.Size(100, 22)
        Me._dtp_al.TabIndex = 230
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(9, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 20)
        Me.Label1.TabIndex = 232
        Me.Label1.Text = "Alla Data :"
        '
        '_lblPeso
        '
        Me._lblPeso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPeso.ForeColor = System.Drawing.Color.White
        Me._lblPeso.Location = New System.Drawing.Point(6, 26)
        Me._lblPeso.Name = "_lblPeso"
        Me._lblPeso.Size = New System.Drawing.Size(79, 20)
        Me._lblPeso.TabIndex = 231
        Me._lblPeso.Text = "Dalla Data :"
        '
        '_gb_elimina
        '
        Me._gb_elimina.Controls.Add(Me.Label2)
        Me._gb_elimina.Controls.Add(Me._bn_EliminaOrdine)
        Me._gb_elimina.Controls.Add(Me._bn_eliminaRigheOrdine)
        Me._gb_elimina.Controls.Add(Me._txt_totalRowForDelete)
        Me._gb_elimina.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._gb_elimina.ForeColor = System.Drawing.Color.White
        Me._gb_elimina.Location = New System.Drawing.Point(716, 13)
        Me._gb_elimina.Name = "_gb_elimina"
        Me._gb_elimina.Size = New System.Drawing.Size(282, 75)
        Me._gb_elimina.TabIndex = 258
        Me._gb_elimina.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(92, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(98, 13)
        Me.Label2.TabIndex = 248
        Me.Label2.Text = "Righe da Eliminare:"
        '
        '_bn_EliminaOrdine
        '
        Me._bn_EliminaOrdine.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_EliminaOrdine.ForeColor = System.Drawing.Color.White
        Me._bn_EliminaOrdine.Location = New System.Drawing.Point(204, 18)
        Me._bn_EliminaOrdine.Name = "_bn_EliminaOrdine"
        Me._bn_EliminaOrdine.Size = New System.Drawing.Size(72, 45)
        Me._bn_EliminaOrdine.TabIndex = 262
        Me._bn_EliminaOrdine.Text = "Elimina Ordine"
        Me._bn_EliminaOrdine.UseVisualStyleBackColor = False
        '
        '_bn_eliminaRigheOrdine
        '
        Me._bn_eliminaRigheOrdine.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_eliminaRigheOrdine.ForeColor = System.Drawing.Color.White
        Me._bn_eliminaRigheOrdine.Location = New System.Drawing.Point(6, 17)
        Me._bn_eliminaRigheOrdine.Name = "_bn_eliminaRigheOrdine"
        Me._bn_eliminaRigheOrdine.Size = New System.Drawing.Size(72, 45)
        Me._bn_eliminaRigheOrdine.TabIndex = 261
        Me._bn_eliminaRigheOrdine.Text = "Elimina Righe "
        Me._bn_eliminaRigheOrdine.UseVisualStyleBackColor = False
        '
        '_txt_totalRowForDelete
        '
        Me._txt_totalRowForDelete.Location = New System.Drawing.Point(104, 37)
        Me._txt_totalRowForDelete.Name = "_txt_totalRowForDelete"
        Me._txt_totalRowForDelete.ReadOnly = True
        Me._txt_totalRowForDelete.Size = New System.Drawing.Size(72, 22)
        Me._txt_totalRowForDelete.TabIndex = 263
        Me._txt_totalRowForDelete.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_bnGenera
        '
        Me._bnGenera.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._bnGenera.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnGenera.ForeColor = System.Drawing.Color.White
        Me._bnGenera.Location = New System.Drawing.Point(321, 575)
        Me._bnGenera.Name = "_bnGenera"
        Me._bnGenera.Size = New System.Drawing.Size(72, 45)
        Me._bnGenera.TabIndex = 218
        Me._bnGenera.Text = "GENERA"
        Me._bnGenera.UseVisualStyleBackColor = False
        '
        '_bn_spedisci
        '
        Me._bn_spedisci.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._bn_spedisci.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me._bn_spedisci.ForeColor = System.Drawing.Color.White
        Me._bn_spedisci.Location = New System.Drawing.Point(242, 575)
        Me._bn_spedisci.Name = "_bn_spedisci"
        Me._bn_spedisci.Size = New System.Drawing.Size(72, 45)
        Me._bn_spedisci.TabIndex = 233
        Me._bn_spedisci.Text = "SPEDISCI"
        Me._bn_spedisci.UseVisualStyleBackColor = False
        '
        '_bn_ricevi
        '
        Me._bn_ricevi.BackColor = System.Drawing.Color.Tomato
        Me._bn_ricevi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_ricevi.ForeColor = System.Drawing.Color.White
        Me._bn_ricevi.Location = New System.Drawing.Point(242, 575)
        Me._bn_ricevi.Name = "_bn_ricevi"
        Me._bn_ricevi.Size = New System.Drawing.Size(72, 45)
        Me._bn_ricevi.TabIndex = 238
        Me._bn_ricevi.Text = "RICEVI"
        Me._bn_ricevi.UseVisualStyleBackColor = False
        '
        '_bn_azioniSuOrdini
        '
        Me._bn_azioniSuOrdini.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_azioniSuOrdini.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_azioniSuOrdini.ForeColor = System.Drawing.Color.White
        Me._bn_azioniSuOrdini.Location = New System.Drawing.Point(815, 575)
        Me._bn_azioniSuOrdini.Name = "_bn_azioniSuOrdini"
        Me._bn_azioniSuOrdini.Size = New System.Drawing.Size(112, 45)
        Me._bn_azioniSuOrdini.TabIndex = 261
        Me._bn_azioniSuOrdini.Text = "IMPOSTAZIONI"
        Me._bn_azioniSuOrdini.UseVisualStyleBackColor = False
        '
        '_bn_info
        '
        Me._bn_info.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_info.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_info.ForeColor = System.Drawing.Color.White
        Me._bn_info.Location = New System.Drawing.Point(741, 575)
        Me._bn_info.Name = "_bn_info"
        Me._bn_info.Size = New System.Drawing.Size(68, 45)
        Me._bn_info.TabIndex = 262
        Me._bn_info.Text = "INFO ORDINE"
        Me._bn_info.UseVisualStyleBackColor = False
        '
        '_bn_ricercaFornitore
        '
        Me._bn_ricercaFornitore.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_ricercaFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_ricercaFornitore.ForeColor = System.Drawing.Color.Red
        Me._bn_ricercaFornitore.Location = New System.Drawing.Point(12, 353)
        Me._bn_ricercaFornitore.Name = "_bn_ricercaFornitore"
        Me._bn_ricercaFornitore.Size = New System.Drawing.Size(26, 26)
        Me._bn_ricercaFornitore.TabIndex = 263
        Me._bn_ricercaFornitore.Text = "R"
        Me._bn_ricercaFornitore.UseVisualStyleBackColor = False
        '
        '_txt_ricercaFornitore
        '
        Me._txt_ricercaFornitore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txt_ricercaFornitore.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txt_ricercaFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_ricercaFornitore.Location = New System.Drawing.Point(37, 354)
        Me._txt_ricercaFornitore.Multiline = True
        Me._txt_ricercaFornitore.Name = "_txt_ricercaFornitore"
        Me._txt_ricercaFornitore.Size = New System.Drawing.Size(184, 25)
        Me._txt_ricercaFornitore.TabIndex = 248
        '
        '_bn_easy_control
        '
        Me._bn_easy_control.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._bn_easy_control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_easy_control.ForeColor = System.Drawing.Color.White
        Me._bn_easy_control.Location = New System.Drawing.Point(321, 575)
        Me._bn_easy_control.Name = "_bn_easy_control"
        Me._bn_easy_control.Size = New System.Drawing.Size(108, 45)
        Me._bn_easy_control.TabIndex = 264
        Me._bn_easy_control.Text = "CONTROLLO SEMPLIFICATO"
        Me._bn_easy_control.UseVisualStyleBackColor = False
        '
        '_bn_cambiaGrigliaRighe
        '
        Me._bn_cambiaGrigliaRighe.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_cambiaGrigliaRighe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_cambiaGrigliaRighe.ForeColor = System.Drawing.Color.White
        Me._bn_cambiaGrigliaRighe.Location = New System.Drawing.Point(661, 575)
        Me._bn_cambiaGrigliaRighe.Name = "_bn_cambiaGrigliaRighe"
        Me._bn_cambiaGrigliaRighe.Size = New System.Drawing.Size(74, 45)
        Me._bn_cambiaGrigliaRighe.TabIndex = 265
        Me._bn_cambiaGrigliaRighe.Text = "GRIGLIA ZOOM +"
        Me._bn_cambiaGrigliaRighe.UseVisualStyleBackColor = False
        '
        '_dgv_righeMAXI
        '
        Me._dgv_righeMAXI.AllowUserToAddRows = False
        Me._dgv_righeMAXI.AllowUserToDeleteRows = False
        Me._dgv_righeMAXI.AllowUserToResizeColumns = False
        Me._dgv_righeMAXI.AllowUserToResizeRows = False
        Me._dgv_righeMAXI.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._dgv_righeMAXI.BackgroundColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_righeMAXI.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me._dgv_righeMAXI.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_righeMAXI.DefaultCellStyle = DataGridViewCellStyle26
        Me._dgv_righeMAXI.GridColor = System.Drawing.Color.DarkGray
        Me._dgv_righeMAXI.Location = New System.Drawing.Point(12, 103)
        Me._dgv_righeMAXI.MultiSelect = False
        Me._dgv_righeMAXI.Name = "_dgv_righeMAXI"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_righeMAXI.RowHeadersDefaultCellStyle = DataGridViewCellStyle27
        Me._dgv_righeMAXI.RowHeadersVisible = False
        Me._dgv_righeMAXI.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me._dgv_righeMAXI.Size = New System.Drawing.Size(988, 465)
        Me._dgv_righeMAXI.TabIndex = 266
        '
        '_bn_ImportExport
        '
        Me._bn_ImportExport.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_ImportExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me._bn_ImportExport.ForeColor = System.Drawing.Color.White
        Me._bn_ImportExport.Location = New System.Drawing.Point(575, 575)
        Me._bn_ImportExport.Name = "_bn_ImportExport"
        Me._bn_ImportExport.Size = New System.Drawing.Size(80, 45)
        Me._bn_ImportExport.TabIndex = 267
        Me._bn_ImportExport.Text = "IMPORT EXPORT"
        Me._bn_ImportExport.UseVisualStyleBackColor = False
        '
        '_btn_ordini_old
        '
        Me._btn_ordini_old.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btn_ordini_old.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me._btn_ordini_old.ForeColor = System.Drawing.Color.White
        Me._btn_ordini_old.Location = New System.Drawing.Point(497, 575)
        Me._btn_ordini_old.Name = "_btn_ordini_old"
        Me._btn_ordini_old.Size = New System.Drawing.Size(72, 45)
        Me._btn_ordini_old.TabIndex = 268
        Me._btn_ordini_old.Text = "ORDINI VECCHI"
        Me._btn_ordini_old.UseVisualStyleBackColor = False
        Me._btn_ordini_old.Visible = False
        '
        '_chkGeneraVendita
        '
        Me._chkGeneraVendita.AutoSize = True
        Me._chkGeneraVendita.Location = New System.Drawing.Point(175, 604)
        Me._chkGeneraVendita.Name = "_chkGeneraVendita"
        Me._chkGeneraVendita.Size = New System.Drawing.Size(15, 14)
        Me._chkGeneraVendita.TabIndex = 269
        Me._chkGeneraVendita.UseVisualStyleBackColor = True
        Me._chkGeneraVendita.Visible = False
        '
        '_lblGeneraVendita
        '
        Me._lblGeneraVendita.AutoSize = True
        Me._lblGeneraVendita.ForeColor = System.Drawing.Color.White
        Me._lblGeneraVendita.Location = New System.Drawing.Point(137, 575)
        Me._lblGeneraVendita.Name = "_lblGeneraVendita"
        Me._lblGeneraVendita.Size = New System.Drawing.Size(99, 26)
        Me._lblGeneraVendita.TabIndex = 270
        Me._lblGeneraVendita.Text = "Ricevimento e " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Scarico Automatico"
        Me._lblGeneraVendita.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblGeneraVendita.Visible = False
        '
        'A190_New_Ordini
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(1012, 628)
        Me.Controls.Add(Me._dgv_unita)
        Me.Controls.Add(Me._dgv_clienti)
        Me.Controls.Add(Me._lblGeneraVendita)
        Me.Controls.Add(Me._chkGeneraVendita)
        Me.Controls.Add(Me._dgv_ListaXCodiceFornitore)
        Me.Controls.Add(Me._dgv_ListaXDescrizione)
        Me.Controls.Add(Me._btn_ordini_old)
        Me.Controls.Add(Me._bn_ImportExport)
        Me.Controls.Add(Me._dgv_righe)
        Me.Controls.Add(Me._dgv_righeMAXI)
        Me.Controls.Add(Me._txt_ricercaFornitore)
        Me.Controls.Add(Me._bn_cambiaGrigliaRighe)
        Me.Controls.Add(Me._bn_easy_control)
        Me.Controls.Add(Me._bn_azioniSuOrdini)
        Me.Controls.Add(Me._bn_info)
        Me.Controls.Add(Me._bnGenera)
        Me.Controls.Add(Me._bn_spedisci)
        Me.Controls.Add(Me._gb_elimina)
        Me.Controls.Add(Me._bn_ricevi)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me._bn_nuovoOrdine)
        Me.Controls.Add(Me._gb_inserimentoProdotto)
        Me.Controls.Add(Me._bnEsci)
        Me.Controls.Add(Me._dgv_numero)
        Me.Controls.Add(Me._dgv_TipoOrdini)
        Me.Controls.Add(Me._bn_ricercaFornitore)
        Me.Controls.Add(Me._dgv_fornitori)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._dgv_fornitori, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_TipoOrdini, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gb_inserimentoProdotto.ResumeLayout(False)
        Me._gb_inserimentoProdotto.PerformLayout()
        CType(Me._dgv_righe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_numero, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_ListaXDescrizione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_ListaXCodiceFornitore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_clienti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_unita, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me._gb_elimina.ResumeLayout(False)
        Me._gb_elimina.PerformLayout()
        CType(Me._dgv_righeMAXI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
