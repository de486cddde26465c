Partial Class A206_SpostamentiMerci
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle16 = New System.Windows.Forms.DataGridViewCellStyle
        Me._dgv_righe = New System.Windows.Forms.DataGridView
        Me._bnEsci = New System.Windows.Forms.Button
        Me._gb_ricProdotto = New System.Windows.Forms.GroupBox
        Me._txt_barcode = New System.Windows.Forms.TextBox
        Me._lbl_bc = New System.Windows.Forms.Label
        Me._lbl_codfornitore = New System.Windows.Forms.Label
        Me._txt_descrizione = New System.Windows.Forms.TextBox
        Me._lbl_descrizione = New System.Windows.Forms.Label
        Me._txt_codice = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me._txt_note = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me._dgv_PartDest = New System.Windows.Forms.DataGridView
        Me._dgv_unita = New System.Windows.Forms.DataGridView
        Me._dgv_ListaXCodiceFornitore = New System.Windows.Forms.DataGridView
        Me._dgv_ListaXDescrizione = New System.Windows.Forms.DataGridView
        Me._bn_stampaStorico = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me._dtp_AOraDoc = New System.Windows.Forms.DateTimePicker
        Me._dtp_DAOraDoc = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me._dtp_dal = New System.Windows.Forms.DateTimePicker
        Me._dtp_al = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me._cmb_destinazione = New System.Windows.Forms.ComboBox
        Me._lblPeso = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me._cmb_partenza = New System.Windows.Forms.ComboBox
        Me._txt_NumDoc = New System.Windows.Forms.TextBox
        Me._mTb_dataDoc = New System.Windows.Forms.MaskedTextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me._chk_ripetiDestinazione = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TimerInvisibleColumnsOnStart = New System.Windows.Forms.Timer(Me.components)
        CType(Me._dgv_righe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gb_ricProdotto.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me._dgv_PartDest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_unita, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_ListaXCodiceFornitore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_ListaXDescrizione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        '_dgv_righe
        '
        Me._dgv_righe.AllowUserToAddRows = False
        Me._dgv_righe.AllowUserToDeleteRows = False
        Me._dgv_righe.AllowUserToResizeColumns = False
        Me._dgv_righe.AllowUserToResizeRows = False
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_righe.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me._dgv_righe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.InactiveCaption
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_righe.DefaultCellStyle = DataGridViewCellStyle16
        Me._dgv_righe.Location = New System.Drawing.Point(8, 19)
        Me._dgv_righe.MultiSelect = False
        Me._dgv_righe.Name = "_dgv_righe"
        Me._dgv_righe.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._dgv_righe.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me._dgv_righe.RowTemplate.Height = 32
        Me._dgv_righe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me._dgv_righe.Size = New System.Drawing.Size(826, 265)
        Me._dgv_righe.TabIndex = 1
        '
        '_bnEsci
        '
        Me._bnEsci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsci.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnEsci.ForeColor = System.Drawing.Color.White
        Me._bnEsci.Location = New System.Drawing.Point(781, 432)
        Me._bnEsci.Name = "_bnEsci"
        Me._bnEsci.Size = New System.Drawing.Size(74, 115)
        Me._bnEsci.TabIndex = 3
        Me._bnEsci.Text = "ESCI"
        Me._bnEsci.UseVisualStyleBackColor = False
        '
        '_gb_ricProdotto
        '
        Me._gb_ricProdotto.Controls.Add(Me._txt_barcode)
        Me._gb_ricProdotto.Controls.Add(Me._lbl_bc)
        Me._gb_ricProdotto.Controls.Add(Me._lbl_codfornitore)
        Me._gb_ricProdotto.Controls.Add(Me._txt_descrizione)
        Me._gb_ricProdotto.Controls.Add(Me._lbl_descrizione)
        Me._gb_ricProdotto.Controls.Add(Me._txt_codice)
        Me._gb_ricProdotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._gb_ricProdotto.ForeColor = System.Drawing.Color.White
        Me._gb_ricProdotto.Location = New System.Drawing.Point(12, 4)
        Me._gb_ricProdotto.Name = "_gb_ricProdotto"
        Me._gb_ricProdotto.Size = New System.Drawing.Size(843, 85)
        Me._gb_ricProdotto.TabIndex = 0
        Me._gb_ricProdotto.TabStop = False
        Me._gb_ricProdotto.Text = "Ricerca Prodotto"
        '
        '_txt_barcode
        '
        Me._txt_barcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txt_barcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_barcode.Location = New System.Drawing.Point(632, 37)
        Me._txt_barcode.Name = "_txt_barcode"
        Me._txt_barcode.Size = New System.Drawing.Size(159, 26)
        Me._txt_barcode.TabIndex = 3
        '
        '_lbl_bc
        '
        Me._lbl_bc.AutoSize = True
        Me._lbl_bc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._lbl_bc.ForeColor = System.Drawing.Color.White
        Me._lbl_bc.Location = New System.Drawing.Point(631, 19)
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
        Me._lbl_codfornitore.Location = New System.Drawing.Point(37, 19)
        Me._lbl_codfornitore.Name = "_lbl_codfornitore"
        Me._lbl_codfornitore.Size = New System.Drawing.Size(90, 13)
        Me._lbl_codfornitore.TabIndex = 243
        Me._lbl_codfornitore.Text = "Codice Fornitore :"
        '
        '_txt_descrizione
        '
        Me._txt_descrizione.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txt_descrizione.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_descrizione.Location = New System.Drawing.Point(200, 37)
        Me._txt_descrizione.Name = "_txt_descrizione"
        Me._txt_descrizione.Size = New System.Drawing.Size(427, 26)
        Me._txt_descrizione.TabIndex = 2
        '
        '_lbl_descrizione
        '
        Me._lbl_descrizione.AutoSize = True
        Me._lbl_descrizione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._lbl_descrizione.ForeColor = System.Drawing.Color.White
        Me._lbl_descrizione.Location = New System.Drawing.Point(198, 19)
        Me._lbl_descrizione.Name = "_lbl_descrizione"
        Me._lbl_descrizione.Size = New System.Drawing.Size(68, 13)
        Me._lbl_descrizione.TabIndex = 245
        Me._lbl_descrizione.Text = "Descrizione :"
        '
        '_txt_codice
        '
        Me._txt_codice.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txt_codice.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_codice.Location = New System.Drawing.Point(39, 37)
        Me._txt_codice.Name = "_txt_codice"
        Me._txt_codice.Size = New System.Drawing.Size(155, 26)
        Me._txt_codice.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me._txt_note)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me._dgv_righe)
        Me.GroupBox1.Controls.Add(Me._dgv_PartDest)
        Me.GroupBox1.Controls.Add(Me._dgv_unita)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(12, 95)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(843, 327)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Lista Spostamenti Attuali"
        '
        '_txt_note
        '
        Me._txt_note.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txt_note.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_note.Location = New System.Drawing.Point(53, 290)
        Me._txt_note.Name = "_txt_note"
        Me._txt_note.Size = New System.Drawing.Size(781, 29)
        Me._txt_note.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(8, 303)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 20)
        Me.Label4.TabIndex = 278
        Me.Label4.Text = "Note :"
        '
        '_dgv_PartDest
        '
        Me._dgv_PartDest.AllowUserToAddRows = False
        Me._dgv_PartDest.AllowUserToDeleteRows = False
        Me._dgv_PartDest.AllowUserToResizeColumns = False
        Me._dgv_PartDest.AllowUserToResizeRows = False
        Me._dgv_PartDest.BackgroundColor = System.Drawing.Color.White
        Me._dgv_PartDest.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me._dgv_PartDest.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_PartDest.ColumnHeadersVisible = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_PartDest.DefaultCellStyle = DataGridViewCellStyle2
        Me._dgv_PartDest.GridColor = System.Drawing.Color.Black
        Me._dgv_PartDest.Location = New System.Drawing.Point(520, 90)
        Me._dgv_PartDest.MultiSelect = False
        Me._dgv_PartDest.Name = "_dgv_PartDest"
        Me._dgv_PartDest.RowHeadersVisible = False
        Me._dgv_PartDest.RowHeadersWidth = 4
        Me._dgv_PartDest.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me._dgv_PartDest.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_PartDest.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_PartDest.Size = New System.Drawing.Size(100, 185)
        Me._dgv_PartDest.TabIndex = 282
        Me._dgv_PartDest.Visible = False
        '
        '_dgv_unita
        '
        Me._dgv_unita.AllowUserToAddRows = False
        Me._dgv_unita.AllowUserToDeleteRows = False
        Me._dgv_unita.AllowUserToResizeColumns = False
        Me._dgv_unita.AllowUserToResizeRows = False
        Me._dgv_unita.BackgroundColor = System.Drawing.Color.White
        Me._dgv_unita.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me._dgv_unita.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_unita.ColumnHeadersVisible = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_unita.DefaultCellStyle = DataGridViewCellStyle3
        Me._dgv_unita.GridColor = System.Drawing.Color.Black
        Me._dgv_unita.Location = New System.Drawing.Point(663, 160)
        Me._dgv_unita.MultiSelect = False
        Me._dgv_unita.Name = "_dgv_unita"
        Me._dgv_unita.RowHeadersVisible = False
        Me._dgv_unita.RowHeadersWidth = 4
        Me._dgv_unita.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me._dgv_unita.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_unita.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_unita.Size = New System.Drawing.Size(70, 124)
        Me._dgv_unita.TabIndex = 281
        Me._dgv_unita.Visible = False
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
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaXCodiceFornitore.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me._dgv_ListaXCodiceFornitore.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_ListaXCodiceFornitore.DefaultCellStyle = DataGridViewCellStyle5
        Me._dgv_ListaXCodiceFornitore.GridColor = System.Drawing.Color.SteelBlue
        Me._dgv_ListaXCodiceFornitore.Location = New System.Drawing.Point(50, 67)
        Me._dgv_ListaXCodiceFornitore.MultiSelect = False
        Me._dgv_ListaXCodiceFornitore.Name = "_dgv_ListaXCodiceFornitore"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaXCodiceFornitore.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me._dgv_ListaXCodiceFornitore.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dgv_ListaXCodiceFornitore.RowTemplate.Height = 25
        Me._dgv_ListaXCodiceFornitore.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_ListaXCodiceFornitore.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_ListaXCodiceFornitore.Size = New System.Drawing.Size(588, 121)
        Me._dgv_ListaXCodiceFornitore.TabIndex = 274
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
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaXDescrizione.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me._dgv_ListaXDescrizione.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_ListaXDescrizione.DefaultCellStyle = DataGridViewCellStyle8
        Me._dgv_ListaXDescrizione.GridColor = System.Drawing.Color.SteelBlue
        Me._dgv_ListaXDescrizione.Location = New System.Drawing.Point(211, 67)
        Me._dgv_ListaXDescrizione.MultiSelect = False
        Me._dgv_ListaXDescrizione.Name = "_dgv_ListaXDescrizione"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaXDescrizione.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me._dgv_ListaXDescrizione.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dgv_ListaXDescrizione.RowTemplate.Height = 25
        Me._dgv_ListaXDescrizione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_ListaXDescrizione.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_ListaXDescrizione.Size = New System.Drawing.Size(592, 121)
        Me._dgv_ListaXDescrizione.TabIndex = 275
        Me._dgv_ListaXDescrizione.Visible = False
        '
        '_bn_stampaStorico
        '
        Me._bn_stampaStorico.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_stampaStorico.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_stampaStorico.ForeColor = System.Drawing.Color.White
        Me._bn_stampaStorico.Location = New System.Drawing.Point(392, 18)
        Me._bn_stampaStorico.Name = "_bn_stampaStorico"
        Me._bn_stampaStorico.Size = New System.Drawing.Size(116, 88)
        Me._bn_stampaStorico.TabIndex = 3
        Me._bn_stampaStorico.Text = "STAMPA STORICO"
        Me._bn_stampaStorico.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me._dtp_AOraDoc)
        Me.GroupBox2.Controls.Add(Me._dtp_DAOraDoc)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me._bn_stampaStorico)
        Me.GroupBox2.Controls.Add(Me._dtp_dal)
        Me.GroupBox2.Controls.Add(Me._dtp_al)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me._cmb_destinazione)
        Me.GroupBox2.Controls.Add(Me._lblPeso)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me._cmb_partenza)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(12, 426)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(514, 118)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Gestione Storico  :"
        '
        '_dtp_AOraDoc
        '
        Me._dtp_AOraDoc.CustomFormat = " HH:mm "
        Me._dtp_AOraDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_AOraDoc.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me._dtp_AOraDoc.Location = New System.Drawing.Point(200, 47)
        Me._dtp_AOraDoc.Name = "_dtp_AOraDoc"
        Me._dtp_AOraDoc.ShowUpDown = True
        Me._dtp_AOraDoc.Size = New System.Drawing.Size(78, 26)
        Me._dtp_AOraDoc.TabIndex = 277
        '
        '_dtp_DAOraDoc
        '
        Me._dtp_DAOraDoc.CustomFormat = " HH:mm "
        Me._dtp_DAOraDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_DAOraDoc.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me._dtp_DAOraDoc.Location = New System.Drawing.Point(200, 18)
        Me._dtp_DAOraDoc.Name = "_dtp_DAOraDoc"
        Me._dtp_DAOraDoc.ShowUpDown = True
        Me._dtp_DAOraDoc.Size = New System.Drawing.Size(78, 26)
        Me._dtp_DAOraDoc.TabIndex = 276
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(7, 84)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 20)
        Me.Label5.TabIndex = 235
        Me.Label5.Text = "Destinazione :"
        '
        '_dtp_dal
        '
        Me._dtp_dal.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_dal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_dal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._dtp_dal.Location = New System.Drawing.Point(95, 18)
        Me._dtp_dal.Name = "_dtp_dal"
        Me._dtp_dal.Size = New System.Drawing.Size(100, 26)
        Me._dtp_dal.TabIndex = 0
        '
        '_dtp_al
        '
        Me._dtp_al.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_al.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_al.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._dtp_al.Location = New System.Drawing.Point(95, 47)
        Me._dtp_al.Name = "_dtp_al"
        Me._dtp_al.Size = New System.Drawing.Size(100, 26)
        Me._dtp_al.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(8, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 20)
        Me.Label1.TabIndex = 232
        Me.Label1.Text = "Alla Data :"
        '
        '_cmb_destinazione
        '
        Me._cmb_destinazione.FormattingEnabled = True
        Me._cmb_destinazione.Location = New System.Drawing.Point(95, 79)
        Me._cmb_destinazione.Name = "_cmb_destinazione"
        Me._cmb_destinazione.Size = New System.Drawing.Size(291, 24)
        Me._cmb_destinazione.TabIndex = 233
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
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(9, 87)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 20)
        Me.Label6.TabIndex = 236
        Me.Label6.Text = "Partenza :"
        Me.Label6.Visible = False
        '
        '_cmb_partenza
        '
        Me._cmb_partenza.FormattingEnabled = True
        Me._cmb_partenza.Location = New System.Drawing.Point(95, 82)
        Me._cmb_partenza.Name = "_cmb_partenza"
        Me._cmb_partenza.Size = New System.Drawing.Size(291, 24)
        Me._cmb_partenza.TabIndex = 234
        Me._cmb_partenza.Visible = False
        '
        '_txt_NumDoc
        '
        Me._txt_NumDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_NumDoc.Location = New System.Drawing.Point(55, 15)
        Me._txt_NumDoc.Name = "_txt_NumDoc"
        Me._txt_NumDoc.ReadOnly = True
        Me._txt_NumDoc.Size = New System.Drawing.Size(163, 26)
        Me._txt_NumDoc.TabIndex = 0
        Me._txt_NumDoc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_mTb_dataDoc
        '
        Me._mTb_dataDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._mTb_dataDoc.Location = New System.Drawing.Point(55, 46)
        Me._mTb_dataDoc.Mask = "00/00/0000 00:00"
        Me._mTb_dataDoc.Name = "_mTb_dataDoc"
        Me._mTb_dataDoc.ReadOnly = True
        Me._mTb_dataDoc.Size = New System.Drawing.Size(163, 26)
        Me._mTb_dataDoc.TabIndex = 1
        Me._mTb_dataDoc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._mTb_dataDoc.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me._mTb_dataDoc.ValidatingType = GetType(Date)
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me._chk_ripetiDestinazione)
        Me.GroupBox3.Controls.Add(Me._mTb_dataDoc)
        Me.GroupBox3.Controls.Add(Me._txt_NumDoc)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Location = New System.Drawing.Point(532, 426)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(243, 118)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Info  :"
        '
        '_chk_ripetiDestinazione
        '
        Me._chk_ripetiDestinazione.AutoSize = True
        Me._chk_ripetiDestinazione.Location = New System.Drawing.Point(9, 86)
        Me._chk_ripetiDestinazione.Name = "_chk_ripetiDestinazione"
        Me._chk_ripetiDestinazione.Size = New System.Drawing.Size(220, 20)
        Me._chk_ripetiDestinazione.TabIndex = 282
        Me._chk_ripetiDestinazione.Text = "Usa Ultima Destinazione Inserita"
        Me._chk_ripetiDestinazione.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(6, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 20)
        Me.Label2.TabIndex = 232
        Me.Label2.Text = "N° Doc."
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(6, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 20)
        Me.Label3.TabIndex = 281
        Me.Label3.Text = "del "
        '
        'TimerInvisibleColumnsOnStart
        '
        Me.TimerInvisibleColumnsOnStart.Enabled = True
        '
        'A206_SpostamentiMerci
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(867, 556)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me._dgv_ListaXDescrizione)
        Me.Controls.Add(Me._dgv_ListaXCodiceFornitore)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me._bnEsci)
        Me.Controls.Add(Me._gb_ricProdotto)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._dgv_righe, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gb_ricProdotto.ResumeLayout(False)
        Me._gb_ricProdotto.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me._dgv_PartDest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_unita, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_ListaXCodiceFornitore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_ListaXDescrizione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
