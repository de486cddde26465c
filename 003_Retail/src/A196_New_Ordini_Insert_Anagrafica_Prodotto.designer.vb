Partial Class A196_New_Ordini_Insert_Anagrafica_Prodotto
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._txt_codice = New System.Windows.Forms.TextBox()
        Me._txt_descrizione = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me._bn_annulla = New System.Windows.Forms.Button()
        Me._bnInserisci = New System.Windows.Forms.Button()
        Me._txt_Bc_Conf = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._txt_barcode = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me._lbl1 = New System.Windows.Forms.Label()
        Me._lbl2 = New System.Windows.Forms.Label()
        Me._lbl3 = New System.Windows.Forms.Label()
        Me._lbl4 = New System.Windows.Forms.Label()
        Me._lbl5 = New System.Windows.Forms.Label()
        Me._lbl6 = New System.Windows.Forms.Label()
        Me._lbl7 = New System.Windows.Forms.Label()
        Me._lbl8 = New System.Windows.Forms.Label()
        Me._cmb_Categoria = New System.Windows.Forms.ComboBox()
        Me._lbl9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me._dgv_unita = New System.Windows.Forms.DataGridView()
        Me._dgv_unita2 = New System.Windows.Forms.DataGridView()
        Me._cmb_uma = New System.Windows.Forms.ComboBox()
        Me._cmb_umr = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me._lbl12 = New System.Windows.Forms.Label()
        Me._lbl13 = New System.Windows.Forms.Label()
        Me.TimerInvisibleColumnsOnStart = New System.Windows.Forms.Timer(Me.components)
        Me._dgv_MultiBcSingolo = New System.Windows.Forms.DataGridView()
        Me.bc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me._dgv_MultiBcConfezione = New System.Windows.Forms.DataGridView()
        Me.bcconf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me._lbl_fornitore = New System.Windows.Forms.Label()
        Me._cmbFornitori = New System.Windows.Forms.ComboBox()
        Me._lbl_14 = New System.Windows.Forms.Label()
        Me._dgv_ListaXDescrizione = New System.Windows.Forms.DataGridView()
        Me._dgv_ListaFornitori = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me._txtPeso = New Retail.textBoxCustomPlus(Me.components)
        Me._txt_przacq = New Retail.textBoxCustomPlus(Me.components)
        Me._prz_Ven = New Retail.textBoxCustomPlus(Me.components)
        Me._txt_qtaInConf = New Retail.textBoxCustomPlus(Me.components)
        CType(Me._dgv_unita, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_unita2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_MultiBcSingolo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_MultiBcConfezione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_ListaXDescrizione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_ListaFornitori, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_txt_codice
        '
        Me._txt_codice.Location = New System.Drawing.Point(5, 34)
        Me._txt_codice.MaxLength = 16
        Me._txt_codice.Name = "_txt_codice"
        Me._txt_codice.Size = New System.Drawing.Size(90, 20)
        Me._txt_codice.TabIndex = 1
        '
        '_txt_descrizione
        '
        Me._txt_descrizione.Location = New System.Drawing.Point(97, 34)
        Me._txt_descrizione.MaxLength = 100
        Me._txt_descrizione.Name = "_txt_descrizione"
        Me._txt_descrizione.Size = New System.Drawing.Size(189, 20)
        Me._txt_descrizione.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(504, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 13)
        Me.Label8.TabIndex = 401
        Me.Label8.Text = "Categoria :"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(938, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 26)
        Me.Label7.TabIndex = 400
        Me.Label7.Text = "Art. Conf "
        '
        '_bn_annulla
        '
        Me._bn_annulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_annulla.ForeColor = System.Drawing.Color.White
        Me._bn_annulla.Location = New System.Drawing.Point(5, 77)
        Me._bn_annulla.Name = "_bn_annulla"
        Me._bn_annulla.Size = New System.Drawing.Size(104, 43)
        Me._bn_annulla.TabIndex = 18
        Me._bn_annulla.Text = "ANNULLA"
        Me._bn_annulla.UseVisualStyleBackColor = False
        '
        '_bnInserisci
        '
        Me._bnInserisci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisci.ForeColor = System.Drawing.Color.White
        Me._bnInserisci.Location = New System.Drawing.Point(115, 77)
        Me._bnInserisci.Name = "_bnInserisci"
        Me._bnInserisci.Size = New System.Drawing.Size(104, 43)
        Me._bnInserisci.TabIndex = 19
        Me._bnInserisci.Text = "INSERISCI"
        Me._bnInserisci.UseVisualStyleBackColor = False
        '
        '_txt_Bc_Conf
        '
        Me._txt_Bc_Conf.Location = New System.Drawing.Point(829, 34)
        Me._txt_Bc_Conf.MaxLength = 20
        Me._txt_Bc_Conf.Name = "_txt_Bc_Conf"
        Me._txt_Bc_Conf.Size = New System.Drawing.Size(107, 20)
        Me._txt_Bc_Conf.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(827, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(109, 13)
        Me.Label6.TabIndex = 399
        Me.Label6.Text = "Barcode Confezione :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(725, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 398
        Me.Label3.Text = "Vendita :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(675, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 397
        Me.Label1.Text = "Acquisto :"
        '
        '_txt_barcode
        '
        Me._txt_barcode.Location = New System.Drawing.Point(288, 34)
        Me._txt_barcode.MaxLength = 20
        Me._txt_barcode.Name = "_txt_barcode"
        Me._txt_barcode.Size = New System.Drawing.Size(108, 20)
        Me._txt_barcode.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(287, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 13)
        Me.Label2.TabIndex = 396
        Me.Label2.Text = "Barcode Art. Singolo :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(96, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 13)
        Me.Label5.TabIndex = 395
        Me.Label5.Text = "Descrizione :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(5, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 13)
        Me.Label4.TabIndex = 394
        Me.Label4.Text = "Codice Fornitore :"
        '
        '_lbl1
        '
        Me._lbl1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lbl1.Location = New System.Drawing.Point(5, 48)
        Me._lbl1.Name = "_lbl1"
        Me._lbl1.Size = New System.Drawing.Size(90, 10)
        Me._lbl1.TabIndex = 402
        Me._lbl1.Text = "                                        "
        '
        '_lbl2
        '
        Me._lbl2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lbl2.Location = New System.Drawing.Point(97, 48)
        Me._lbl2.Name = "_lbl2"
        Me._lbl2.Size = New System.Drawing.Size(189, 10)
        Me._lbl2.TabIndex = 403
        Me._lbl2.Text = "                                        "
        '
        '_lbl3
        '
        Me._lbl3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lbl3.Location = New System.Drawing.Point(288, 48)
        Me._lbl3.Name = "_lbl3"
        Me._lbl3.Size = New System.Drawing.Size(108, 10)
        Me._lbl3.TabIndex = 0
        Me._lbl3.Text = "                                        "
        '
        '_lbl4
        '
        Me._lbl4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lbl4.Location = New System.Drawing.Point(676, 48)
        Me._lbl4.Name = "_lbl4"
        Me._lbl4.Size = New System.Drawing.Size(49, 10)
        Me._lbl4.TabIndex = 22
        Me._lbl4.Text = "                                        "
        '
        '_lbl5
        '
        Me._lbl5.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lbl5.Location = New System.Drawing.Point(727, 48)
        Me._lbl5.Name = "_lbl5"
        Me._lbl5.Size = New System.Drawing.Size(49, 10)
        Me._lbl5.TabIndex = 406
        Me._lbl5.Text = "                                        "
        '
        '_lbl6
        '
        Me._lbl6.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lbl6.Location = New System.Drawing.Point(501, 50)
        Me._lbl6.Name = "_lbl6"
        Me._lbl6.Size = New System.Drawing.Size(173, 10)
        Me._lbl6.TabIndex = 407
        Me._lbl6.Text = "                                        "
        '
        '_lbl7
        '
        Me._lbl7.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lbl7.Location = New System.Drawing.Point(829, 47)
        Me._lbl7.Name = "_lbl7"
        Me._lbl7.Size = New System.Drawing.Size(107, 10)
        Me._lbl7.TabIndex = 408
        Me._lbl7.Text = "                                        "
        '
        '_lbl8
        '
        Me._lbl8.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lbl8.Location = New System.Drawing.Point(938, 48)
        Me._lbl8.Name = "_lbl8"
        Me._lbl8.Size = New System.Drawing.Size(48, 10)
        Me._lbl8.TabIndex = 409
        Me._lbl8.Text = "                                        "
        '
        '_cmb_Categoria
        '
        Me._cmb_Categoria.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmb_Categoria.FormattingEnabled = True
        Me._cmb_Categoria.Location = New System.Drawing.Point(501, 34)
        Me._cmb_Categoria.Name = "_cmb_Categoria"
        Me._cmb_Categoria.Size = New System.Drawing.Size(173, 21)
        Me._cmb_Categoria.TabIndex = 9
        '
        '_lbl9
        '
        Me._lbl9.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lbl9.Location = New System.Drawing.Point(778, 50)
        Me._lbl9.Name = "_lbl9"
        Me._lbl9.Size = New System.Drawing.Size(48, 10)
        Me._lbl9.TabIndex = 411
        Me._lbl9.Text = "                                        "
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(778, 18)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(37, 13)
        Me.Label10.TabIndex = 412
        Me.Label10.Text = "Peso :"
        '
        '_dgv_unita
        '
        Me._dgv_unita.AllowUserToAddRows = False
        Me._dgv_unita.AllowUserToDeleteRows = False
        Me._dgv_unita.AllowUserToResizeColumns = False
        Me._dgv_unita.AllowUserToResizeRows = False
        Me._dgv_unita.BackgroundColor = System.Drawing.Color.White
        Me._dgv_unita.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._dgv_unita.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_unita.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgv_unita.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_unita.ColumnHeadersVisible = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_unita.DefaultCellStyle = DataGridViewCellStyle2
        Me._dgv_unita.GridColor = System.Drawing.Color.SteelBlue
        Me._dgv_unita.Location = New System.Drawing.Point(397, 54)
        Me._dgv_unita.MultiSelect = False
        Me._dgv_unita.Name = "_dgv_unita"
        Me._dgv_unita.ReadOnly = True
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_unita.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me._dgv_unita.RowHeadersVisible = False
        Me._dgv_unita.RowHeadersWidth = 4
        Me._dgv_unita.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me._dgv_unita.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_unita.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_unita.Size = New System.Drawing.Size(50, 65)
        Me._dgv_unita.TabIndex = 6
        Me._dgv_unita.Visible = False
        '
        '_dgv_unita2
        '
        Me._dgv_unita2.AllowUserToAddRows = False
        Me._dgv_unita2.AllowUserToDeleteRows = False
        Me._dgv_unita2.AllowUserToResizeColumns = False
        Me._dgv_unita2.AllowUserToResizeRows = False
        Me._dgv_unita2.BackgroundColor = System.Drawing.Color.White
        Me._dgv_unita2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._dgv_unita2.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_unita2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me._dgv_unita2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_unita2.ColumnHeadersVisible = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_unita2.DefaultCellStyle = DataGridViewCellStyle4
        Me._dgv_unita2.GridColor = System.Drawing.Color.SteelBlue
        Me._dgv_unita2.Location = New System.Drawing.Point(449, 54)
        Me._dgv_unita2.MultiSelect = False
        Me._dgv_unita2.Name = "_dgv_unita2"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_unita2.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me._dgv_unita2.RowHeadersVisible = False
        Me._dgv_unita2.RowHeadersWidth = 4
        Me._dgv_unita2.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me._dgv_unita2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_unita2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_unita2.Size = New System.Drawing.Size(50, 65)
        Me._dgv_unita2.TabIndex = 8
        Me._dgv_unita2.Visible = False
        '
        '_cmb_uma
        '
        Me._cmb_uma.DropDownWidth = 50
        Me._cmb_uma.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmb_uma.FormattingEnabled = True
        Me._cmb_uma.Location = New System.Drawing.Point(398, 34)
        Me._cmb_uma.Name = "_cmb_uma"
        Me._cmb_uma.Size = New System.Drawing.Size(49, 21)
        Me._cmb_uma.TabIndex = 5
        '
        '_cmb_umr
        '
        Me._cmb_umr.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmb_umr.FormattingEnabled = True
        Me._cmb_umr.Location = New System.Drawing.Point(449, 34)
        Me._cmb_umr.Name = "_cmb_umr"
        Me._cmb_umr.Size = New System.Drawing.Size(50, 21)
        Me._cmb_umr.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(395, 18)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 13)
        Me.Label9.TabIndex = 418
        Me.Label9.Text = "UMA:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(448, 18)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(38, 13)
        Me.Label11.TabIndex = 419
        Me.Label11.Text = "UMR :"
        '
        '_lbl12
        '
        Me._lbl12.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lbl12.Location = New System.Drawing.Point(397, 50)
        Me._lbl12.Name = "_lbl12"
        Me._lbl12.Size = New System.Drawing.Size(50, 10)
        Me._lbl12.TabIndex = 420
        Me._lbl12.Text = "                                        "
        '
        '_lbl13
        '
        Me._lbl13.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lbl13.Location = New System.Drawing.Point(449, 50)
        Me._lbl13.Name = "_lbl13"
        Me._lbl13.Size = New System.Drawing.Size(50, 10)
        Me._lbl13.TabIndex = 421
        Me._lbl13.Text = "                                        "
        '
        'TimerInvisibleColumnsOnStart
        '
        Me.TimerInvisibleColumnsOnStart.Enabled = True
        '
        '_dgv_MultiBcSingolo
        '
        Me._dgv_MultiBcSingolo.AllowUserToAddRows = False
        Me._dgv_MultiBcSingolo.AllowUserToDeleteRows = False
        Me._dgv_MultiBcSingolo.AllowUserToResizeColumns = False
        Me._dgv_MultiBcSingolo.AllowUserToResizeRows = False
        Me._dgv_MultiBcSingolo.BackgroundColor = System.Drawing.Color.White
        Me._dgv_MultiBcSingolo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._dgv_MultiBcSingolo.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_MultiBcSingolo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me._dgv_MultiBcSingolo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_MultiBcSingolo.ColumnHeadersVisible = False
        Me._dgv_MultiBcSingolo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.bc})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_MultiBcSingolo.DefaultCellStyle = DataGridViewCellStyle13
        Me._dgv_MultiBcSingolo.GridColor = System.Drawing.Color.SteelBlue
        Me._dgv_MultiBcSingolo.Location = New System.Drawing.Point(288, 54)
        Me._dgv_MultiBcSingolo.MultiSelect = False
        Me._dgv_MultiBcSingolo.Name = "_dgv_MultiBcSingolo"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_MultiBcSingolo.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me._dgv_MultiBcSingolo.RowHeadersVisible = False
        Me._dgv_MultiBcSingolo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_MultiBcSingolo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_MultiBcSingolo.Size = New System.Drawing.Size(108, 65)
        Me._dgv_MultiBcSingolo.TabIndex = 4
        Me._dgv_MultiBcSingolo.Visible = False
        '
        'bc
        '
        Me.bc.HeaderText = "bc"
        Me.bc.Name = "bc"
        Me.bc.ReadOnly = True
        '
        '_dgv_MultiBcConfezione
        '
        Me._dgv_MultiBcConfezione.AllowUserToAddRows = False
        Me._dgv_MultiBcConfezione.AllowUserToDeleteRows = False
        Me._dgv_MultiBcConfezione.AllowUserToResizeColumns = False
        Me._dgv_MultiBcConfezione.AllowUserToResizeRows = False
        Me._dgv_MultiBcConfezione.BackgroundColor = System.Drawing.Color.White
        Me._dgv_MultiBcConfezione.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._dgv_MultiBcConfezione.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_MultiBcConfezione.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me._dgv_MultiBcConfezione.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_MultiBcConfezione.ColumnHeadersVisible = False
        Me._dgv_MultiBcConfezione.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.bcconf})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_MultiBcConfezione.DefaultCellStyle = DataGridViewCellStyle10
        Me._dgv_MultiBcConfezione.GridColor = System.Drawing.Color.SteelBlue
        Me._dgv_MultiBcConfezione.Location = New System.Drawing.Point(828, 55)
        Me._dgv_MultiBcConfezione.MultiSelect = False
        Me._dgv_MultiBcConfezione.Name = "_dgv_MultiBcConfezione"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_MultiBcConfezione.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me._dgv_MultiBcConfezione.RowHeadersVisible = False
        Me._dgv_MultiBcConfezione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_MultiBcConfezione.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_MultiBcConfezione.Size = New System.Drawing.Size(108, 65)
        Me._dgv_MultiBcConfezione.TabIndex = 15
        Me._dgv_MultiBcConfezione.Visible = False
        '
        'bcconf
        '
        Me.bcconf.HeaderText = "bcconf"
        Me.bcconf.Name = "bcconf"
        '
        '_lbl_fornitore
        '
        Me._lbl_fornitore.AutoSize = True
        Me._lbl_fornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._lbl_fornitore.ForeColor = System.Drawing.Color.White
        Me._lbl_fornitore.Location = New System.Drawing.Point(810, 77)
        Me._lbl_fornitore.Name = "_lbl_fornitore"
        Me._lbl_fornitore.Size = New System.Drawing.Size(54, 13)
        Me._lbl_fornitore.TabIndex = 423
        Me._lbl_fornitore.Text = "Fornitore :"
        Me._lbl_fornitore.Visible = False
        '
        '_cmbFornitori
        '
        Me._cmbFornitori.Enabled = False
        Me._cmbFornitori.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbFornitori.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbFornitori.FormattingEnabled = True
        Me._cmbFornitori.Location = New System.Drawing.Point(813, 93)
        Me._cmbFornitori.Name = "_cmbFornitori"
        Me._cmbFornitori.Size = New System.Drawing.Size(173, 21)
        Me._cmbFornitori.TabIndex = 17
        Me._cmbFornitori.Visible = False
        '
        '_lbl_14
        '
        Me._lbl_14.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lbl_14.Location = New System.Drawing.Point(813, 109)
        Me._lbl_14.Name = "_lbl_14"
        Me._lbl_14.Size = New System.Drawing.Size(173, 10)
        Me._lbl_14.TabIndex = 424
        Me._lbl_14.Text = "                                        "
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
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaXDescrizione.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me._dgv_ListaXDescrizione.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_ListaXDescrizione.ColumnHeadersVisible = False
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_ListaXDescrizione.DefaultCellStyle = DataGridViewCellStyle12
        Me._dgv_ListaXDescrizione.GridColor = System.Drawing.Color.SteelBlue
        Me._dgv_ListaXDescrizione.Location = New System.Drawing.Point(501, 55)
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
        Me._dgv_ListaXDescrizione.RowHeadersVisible = False
        Me._dgv_ListaXDescrizione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_ListaXDescrizione.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_ListaXDescrizione.Size = New System.Drawing.Size(174, 65)
        Me._dgv_ListaXDescrizione.TabIndex = 425
        Me._dgv_ListaXDescrizione.Visible = False
        '
        '_dgv_ListaFornitori
        '
        Me._dgv_ListaFornitori.AllowUserToAddRows = False
        Me._dgv_ListaFornitori.AllowUserToDeleteRows = False
        Me._dgv_ListaFornitori.AllowUserToResizeColumns = False
        Me._dgv_ListaFornitori.AllowUserToResizeRows = False
        Me._dgv_ListaFornitori.BackgroundColor = System.Drawing.Color.White
        Me._dgv_ListaFornitori.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._dgv_ListaFornitori.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaFornitori.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me._dgv_ListaFornitori.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_ListaFornitori.ColumnHeadersVisible = False
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_ListaFornitori.DefaultCellStyle = DataGridViewCellStyle17
        Me._dgv_ListaFornitori.GridColor = System.Drawing.Color.SteelBlue
        Me._dgv_ListaFornitori.Location = New System.Drawing.Point(813, 114)
        Me._dgv_ListaFornitori.MultiSelect = False
        Me._dgv_ListaFornitori.Name = "_dgv_ListaFornitori"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaFornitori.RowHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me._dgv_ListaFornitori.RowHeadersVisible = False
        Me._dgv_ListaFornitori.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_ListaFornitori.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_ListaFornitori.Size = New System.Drawing.Size(174, 65)
        Me._dgv_ListaFornitori.TabIndex = 426
        Me._dgv_ListaFornitori.Visible = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "bc"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "bcconf"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        '_txtPeso
        '
        Me._txtPeso.ForeColor = System.Drawing.Color.Black
        Me._txtPeso.Location = New System.Drawing.Point(778, 34)
        Me._txtPeso.Name = "_txtPeso"
        Me._txtPeso.Size = New System.Drawing.Size(49, 20)
        Me._txtPeso.TabIndex = 13
        Me._txtPeso.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtPeso.BELNEZA_caratteriConsentiti = "D"c
        Me._txtPeso.BELNEZA_consentiZeroIniziale = True
        Me._txtPeso.BELNEZA_ConvalidaTestoEditato = False
        Me._txtPeso.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txtPeso.BELNEZA_limiteImmissionePosizioniDecimali = 9
        Me._txtPeso.BELNEZA_RossoSeNegativo = True
        Me._txtPeso.BELNEZA_Segno = False
        '
        '_txt_przacq
        '
        Me._txt_przacq.ForeColor = System.Drawing.Color.Black
        Me._txt_przacq.Location = New System.Drawing.Point(676, 34)
        Me._txt_przacq.Name = "_txt_przacq"
        Me._txt_przacq.Size = New System.Drawing.Size(49, 20)
        Me._txt_przacq.TabIndex = 11
        Me._txt_przacq.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txt_przacq.BELNEZA_caratteriConsentiti = "D"c
        Me._txt_przacq.BELNEZA_consentiZeroIniziale = True
        Me._txt_przacq.BELNEZA_ConvalidaTestoEditato = False
        Me._txt_przacq.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txt_przacq.BELNEZA_limiteImmissionePosizioniDecimali = 9
        Me._txt_przacq.BELNEZA_RossoSeNegativo = True
        Me._txt_przacq.BELNEZA_Segno = False
        '
        '_prz_Ven
        '
        Me._prz_Ven.ForeColor = System.Drawing.Color.Black
        Me._prz_Ven.Location = New System.Drawing.Point(727, 34)
        Me._prz_Ven.Name = "_prz_Ven"
        Me._prz_Ven.Size = New System.Drawing.Size(49, 20)
        Me._prz_Ven.TabIndex = 12
        Me._prz_Ven.BELNEZA_AllineaTestoEditatoaDX = False
        Me._prz_Ven.BELNEZA_caratteriConsentiti = "D"c
        Me._prz_Ven.BELNEZA_consentiZeroIniziale = True
        Me._prz_Ven.BELNEZA_ConvalidaTestoEditato = False
        Me._prz_Ven.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._prz_Ven.BELNEZA_limiteImmissionePosizioniDecimali = 2
        Me._prz_Ven.BELNEZA_RossoSeNegativo = True
        Me._prz_Ven.BELNEZA_Segno = False
        '
        '_txt_qtaInConf
        '
        Me._txt_qtaInConf.ForeColor = System.Drawing.Color.Black
        Me._txt_qtaInConf.Location = New System.Drawing.Point(938, 34)
        Me._txt_qtaInConf.Name = "_txt_qtaInConf"
        Me._txt_qtaInConf.Size = New System.Drawing.Size(48, 20)
        Me._txt_qtaInConf.TabIndex = 16
        Me._txt_qtaInConf.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txt_qtaInConf.BELNEZA_caratteriConsentiti = "I"c
        Me._txt_qtaInConf.BELNEZA_consentiZeroIniziale = False
        Me._txt_qtaInConf.BELNEZA_ConvalidaTestoEditato = False
        Me._txt_qtaInConf.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txt_qtaInConf.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txt_qtaInConf.BELNEZA_RossoSeNegativo = True
        Me._txt_qtaInConf.BELNEZA_Segno = False
        '
        'A196_New_Ordini_Insert_Anagrafica_Prodotto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(991, 125)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me._dgv_MultiBcConfezione)
        Me.Controls.Add(Me._cmbFornitori)
        Me.Controls.Add(Me._dgv_ListaFornitori)
        Me.Controls.Add(Me._dgv_ListaXDescrizione)
        Me.Controls.Add(Me._lbl_fornitore)
        Me.Controls.Add(Me._dgv_MultiBcSingolo)
        Me.Controls.Add(Me._txtPeso)
        Me.Controls.Add(Me._txt_przacq)
        Me.Controls.Add(Me._prz_Ven)
        Me.Controls.Add(Me._txt_qtaInConf)
        Me.Controls.Add(Me._cmb_uma)
        Me.Controls.Add(Me._dgv_unita)
        Me.Controls.Add(Me._cmb_umr)
        Me.Controls.Add(Me._dgv_unita2)
        Me.Controls.Add(Me._cmb_Categoria)
        Me.Controls.Add(Me._lbl6)
        Me.Controls.Add(Me._lbl9)
        Me.Controls.Add(Me._lbl13)
        Me.Controls.Add(Me._lbl12)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me._txt_codice)
        Me.Controls.Add(Me._txt_descrizione)
        Me.Controls.Add(Me._txt_Bc_Conf)
        Me.Controls.Add(Me._txt_barcode)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me._bn_annulla)
        Me.Controls.Add(Me._bnInserisci)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me._lbl1)
        Me.Controls.Add(Me._lbl2)
        Me.Controls.Add(Me._lbl3)
        Me.Controls.Add(Me._lbl4)
        Me.Controls.Add(Me._lbl5)
        Me.Controls.Add(Me._lbl7)
        Me.Controls.Add(Me._lbl8)
        Me.Controls.Add(Me._lbl_14)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._dgv_unita, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_unita2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_MultiBcSingolo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_MultiBcConfezione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_ListaXDescrizione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_ListaFornitori, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
