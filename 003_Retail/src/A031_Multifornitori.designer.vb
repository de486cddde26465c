<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A031_Multifornitori
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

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
        Me._dgvConfezioni = New System.Windows.Forms.DataGridView()
        Me._lbl1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._dgvArticoli = New System.Windows.Forms.DataGridView()
        Me._txtCodFornitore = New System.Windows.Forms.TextBox()
        Me._lblCodFornitore = New System.Windows.Forms.Label()
        Me._lblPrzAcquisto = New System.Windows.Forms.Label()
        Me._bnEsci = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._cmbFornitore = New System.Windows.Forms.ComboBox()
        Me._bnAdd = New System.Windows.Forms.Button()
        Me._gb_findProduct = New System.Windows.Forms.GroupBox()
        Me._txt_barcode = New System.Windows.Forms.TextBox()
        Me._lbl_bc = New System.Windows.Forms.Label()
        Me._lbl_codfornitore = New System.Windows.Forms.Label()
        Me._txt_descrizione = New System.Windows.Forms.TextBox()
        Me._lbl_descrizione = New System.Windows.Forms.Label()
        Me._txt_codice = New System.Windows.Forms.TextBox()
        Me._dgv_ListaXCodiceFornitore = New System.Windows.Forms.DataGridView()
        Me._dgv_ListaXDescrizione = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me._txtPrezzoAcquisto = New Retail.textBoxCustomPlus(Me.components)
        Me.bnRipulisci = New System.Windows.Forms.Button()
        CType(Me._dgvConfezioni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgvArticoli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gb_findProduct.SuspendLayout()
        CType(Me._dgv_ListaXCodiceFornitore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_ListaXDescrizione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        '_dgvConfezioni
        '
        Me._dgvConfezioni.AllowUserToAddRows = False
        Me._dgvConfezioni.AllowUserToDeleteRows = False
        Me._dgvConfezioni.AllowUserToResizeColumns = False
        Me._dgvConfezioni.AllowUserToResizeRows = False
        Me._dgvConfezioni.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._dgvConfezioni.BackgroundColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvConfezioni.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgvConfezioni.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvConfezioni.DefaultCellStyle = DataGridViewCellStyle2
        Me._dgvConfezioni.GridColor = System.Drawing.Color.DarkGray
        Me._dgvConfezioni.Location = New System.Drawing.Point(12, 351)
        Me._dgvConfezioni.MultiSelect = False
        Me._dgvConfezioni.Name = "_dgvConfezioni"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvConfezioni.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me._dgvConfezioni.RowHeadersVisible = False
        Me._dgvConfezioni.RowTemplate.Height = 30
        Me._dgvConfezioni.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me._dgvConfezioni.Size = New System.Drawing.Size(529, 203)
        Me._dgvConfezioni.TabIndex = 246
        '
        '_lbl1
        '
        Me._lbl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1.ForeColor = System.Drawing.Color.White
        Me._lbl1.Location = New System.Drawing.Point(12, 199)
        Me._lbl1.Name = "_lbl1"
        Me._lbl1.Size = New System.Drawing.Size(230, 20)
        Me._lbl1.TabIndex = 248
        Me._lbl1.Text = "Elenco Fornitori Alternativi per l'articolo"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(11, 333)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(275, 20)
        Me.Label1.TabIndex = 249
        Me.Label1.Text = "Elenco Fornitori Alternativi per le Confezioni collegate"
        '
        '_dgvArticoli
        '
        Me._dgvArticoli.AllowUserToAddRows = False
        Me._dgvArticoli.AllowUserToDeleteRows = False
        Me._dgvArticoli.AllowUserToResizeColumns = False
        Me._dgvArticoli.AllowUserToResizeRows = False
        Me._dgvArticoli.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._dgvArticoli.BackgroundColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvArticoli.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me._dgvArticoli.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvArticoli.DefaultCellStyle = DataGridViewCellStyle5
        Me._dgvArticoli.GridColor = System.Drawing.Color.DarkGray
        Me._dgvArticoli.Location = New System.Drawing.Point(12, 216)
        Me._dgvArticoli.MultiSelect = False
        Me._dgvArticoli.Name = "_dgvArticoli"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvArticoli.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me._dgvArticoli.RowHeadersVisible = False
        Me._dgvArticoli.RowTemplate.Height = 30
        Me._dgvArticoli.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me._dgvArticoli.Size = New System.Drawing.Size(529, 113)
        Me._dgvArticoli.TabIndex = 250
        '
        '_txtCodFornitore
        '
        Me._txtCodFornitore.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtCodFornitore.Enabled = False
        Me._txtCodFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txtCodFornitore.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodFornitore.Location = New System.Drawing.Point(200, 46)
        Me._txtCodFornitore.MaxLength = 16
        Me._txtCodFornitore.Name = "_txtCodFornitore"
        Me._txtCodFornitore.Size = New System.Drawing.Size(130, 26)
        Me._txtCodFornitore.TabIndex = 1
        '
        '_lblCodFornitore
        '
        Me._lblCodFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodFornitore.ForeColor = System.Drawing.Color.White
        Me._lblCodFornitore.Location = New System.Drawing.Point(197, 27)
        Me._lblCodFornitore.Name = "_lblCodFornitore"
        Me._lblCodFornitore.Size = New System.Drawing.Size(100, 20)
        Me._lblCodFornitore.TabIndex = 254
        Me._lblCodFornitore.Text = "Codice fornitore"
        '
        '_lblPrzAcquisto
        '
        Me._lblPrzAcquisto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPrzAcquisto.ForeColor = System.Drawing.Color.White
        Me._lblPrzAcquisto.Location = New System.Drawing.Point(332, 27)
        Me._lblPrzAcquisto.Name = "_lblPrzAcquisto"
        Me._lblPrzAcquisto.Size = New System.Drawing.Size(70, 17)
        Me._lblPrzAcquisto.TabIndex = 255
        Me._lblPrzAcquisto.Text = "Prz. acquisto"
        '
        '_bnEsci
        '
        Me._bnEsci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsci.ForeColor = System.Drawing.Color.White
        Me._bnEsci.Location = New System.Drawing.Point(423, 557)
        Me._bnEsci.Name = "_bnEsci"
        Me._bnEsci.Size = New System.Drawing.Size(118, 47)
        Me._bnEsci.TabIndex = 4
        Me._bnEsci.Text = "ESCI"
        Me._bnEsci.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(3, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(146, 20)
        Me.Label2.TabIndex = 257
        Me.Label2.Text = "Lista Fornitori"
        '
        '_cmbFornitore
        '
        Me._cmbFornitore.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._cmbFornitore.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._cmbFornitore.FormattingEnabled = True
        Me._cmbFornitore.Location = New System.Drawing.Point(6, 45)
        Me._cmbFornitore.Name = "_cmbFornitore"
        Me._cmbFornitore.Size = New System.Drawing.Size(188, 28)
        Me._cmbFornitore.TabIndex = 0
        '
        '_bnAdd
        '
        Me._bnAdd.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAdd.ForeColor = System.Drawing.Color.White
        Me._bnAdd.Location = New System.Drawing.Point(428, 19)
        Me._bnAdd.Name = "_bnAdd"
        Me._bnAdd.Size = New System.Drawing.Size(95, 72)
        Me._bnAdd.TabIndex = 3
        Me._bnAdd.Text = "AGGIUNGI"
        Me._bnAdd.UseVisualStyleBackColor = False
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
        Me._gb_findProduct.Location = New System.Drawing.Point(12, 6)
        Me._gb_findProduct.Name = "_gb_findProduct"
        Me._gb_findProduct.Size = New System.Drawing.Size(528, 75)
        Me._gb_findProduct.TabIndex = 271
        Me._gb_findProduct.TabStop = False
        Me._gb_findProduct.Text = "Ricerca Prodotto"
        '
        '_txt_barcode
        '
        Me._txt_barcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txt_barcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txt_barcode.Location = New System.Drawing.Point(392, 38)
        Me._txt_barcode.Name = "_txt_barcode"
        Me._txt_barcode.Size = New System.Drawing.Size(130, 26)
        Me._txt_barcode.TabIndex = 246
        '
        '_lbl_bc
        '
        Me._lbl_bc.AutoSize = True
        Me._lbl_bc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._lbl_bc.ForeColor = System.Drawing.Color.White
        Me._lbl_bc.Location = New System.Drawing.Point(389, 21)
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
        Me._txt_descrizione.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txt_descrizione.Location = New System.Drawing.Point(113, 38)
        Me._txt_descrizione.Name = "_txt_descrizione"
        Me._txt_descrizione.Size = New System.Drawing.Size(275, 26)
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
        Me._txt_codice.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txt_codice.Location = New System.Drawing.Point(8, 38)
        Me._txt_codice.Name = "_txt_codice"
        Me._txt_codice.Size = New System.Drawing.Size(101, 26)
        Me._txt_codice.TabIndex = 242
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
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaXCodiceFornitore.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me._dgv_ListaXCodiceFornitore.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_ListaXCodiceFornitore.DefaultCellStyle = DataGridViewCellStyle8
        Me._dgv_ListaXCodiceFornitore.GridColor = System.Drawing.Color.SteelBlue
        Me._dgv_ListaXCodiceFornitore.Location = New System.Drawing.Point(20, 71)
        Me._dgv_ListaXCodiceFornitore.MultiSelect = False
        Me._dgv_ListaXCodiceFornitore.Name = "_dgv_ListaXCodiceFornitore"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaXCodiceFornitore.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me._dgv_ListaXCodiceFornitore.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_ListaXCodiceFornitore.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_ListaXCodiceFornitore.Size = New System.Drawing.Size(380, 115)
        Me._dgv_ListaXCodiceFornitore.TabIndex = 273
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
        Me._dgv_ListaXDescrizione.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_ListaXDescrizione.GridColor = System.Drawing.Color.SteelBlue
        Me._dgv_ListaXDescrizione.Location = New System.Drawing.Point(125, 71)
        Me._dgv_ListaXDescrizione.MultiSelect = False
        Me._dgv_ListaXDescrizione.Name = "_dgv_ListaXDescrizione"
        Me._dgv_ListaXDescrizione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_ListaXDescrizione.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_ListaXDescrizione.Size = New System.Drawing.Size(409, 115)
        Me._dgv_ListaXDescrizione.TabIndex = 272
        Me._dgv_ListaXDescrizione.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me._txtCodFornitore)
        Me.GroupBox1.Controls.Add(Me._cmbFornitore)
        Me.GroupBox1.Controls.Add(Me._lblCodFornitore)
        Me.GroupBox1.Controls.Add(Me._lblPrzAcquisto)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me._txtPrezzoAcquisto)
        Me.GroupBox1.Controls.Add(Me._bnAdd)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(12, 87)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(528, 99)
        Me.GroupBox1.TabIndex = 274
        Me.GroupBox1.TabStop = False
        '
        '_txtPrezzoAcquisto
        '
        Me._txtPrezzoAcquisto.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtPrezzoAcquisto.Enabled = False
        Me._txtPrezzoAcquisto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPrezzoAcquisto.ForeColor = System.Drawing.Color.Black
        Me._txtPrezzoAcquisto.Location = New System.Drawing.Point(334, 46)
        Me._txtPrezzoAcquisto.Name = "_txtPrezzoAcquisto"
        Me._txtPrezzoAcquisto.Size = New System.Drawing.Size(91, 26)
        Me._txtPrezzoAcquisto.TabIndex = 2
        Me._txtPrezzoAcquisto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtPrezzoAcquisto.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtPrezzoAcquisto.BELNEZA_caratteriConsentiti = "D"c
        Me._txtPrezzoAcquisto.BELNEZA_consentiZeroIniziale = True
        Me._txtPrezzoAcquisto.BELNEZA_ConvalidaTestoEditato = False
        Me._txtPrezzoAcquisto.BELNEZA_limiteImmissioneCaratteriTotali = CType(14, Short)
        Me._txtPrezzoAcquisto.BELNEZA_limiteImmissionePosizioniDecimali = CType(4, Short)
        Me._txtPrezzoAcquisto.BELNEZA_RossoSeNegativo = True
        Me._txtPrezzoAcquisto.BELNEZA_Segno = False
        '
        'bnRipulisci
        '
        Me.bnRipulisci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.bnRipulisci.ForeColor = System.Drawing.Color.White
        Me.bnRipulisci.Location = New System.Drawing.Point(12, 560)
        Me.bnRipulisci.Name = "bnRipulisci"
        Me.bnRipulisci.Size = New System.Drawing.Size(118, 47)
        Me.bnRipulisci.TabIndex = 275
        Me.bnRipulisci.Text = "RIPULISCI"
        Me.bnRipulisci.UseVisualStyleBackColor = False
        '
        'A031_Multifornitori
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(549, 610)
        Me.Controls.Add(Me._dgv_ListaXCodiceFornitore)
        Me.Controls.Add(Me._dgv_ListaXDescrizione)
        Me.Controls.Add(Me.bnRipulisci)
        Me.Controls.Add(Me._dgvArticoli)
        Me.Controls.Add(Me._dgvConfezioni)
        Me.Controls.Add(Me._gb_findProduct)
        Me.Controls.Add(Me._bnEsci)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me._lbl1)
        Me.Controls.Add(Me.GroupBox1)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A031_Multifornitori"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = " "
        CType(Me._dgvConfezioni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgvArticoli, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gb_findProduct.ResumeLayout(False)
        Me._gb_findProduct.PerformLayout()
        CType(Me._dgv_ListaXCodiceFornitore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_ListaXDescrizione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _dgvConfezioni As System.Windows.Forms.DataGridView
    Friend WithEvents _lbl1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _dgvArticoli As System.Windows.Forms.DataGridView
    Friend WithEvents _txtCodFornitore As System.Windows.Forms.TextBox
    Friend WithEvents _lblCodFornitore As System.Windows.Forms.Label
    Friend WithEvents _lblPrzAcquisto As System.Windows.Forms.Label
    Friend WithEvents _bnEsci As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents _cmbFornitore As System.Windows.Forms.ComboBox
    Friend WithEvents _bnAdd As System.Windows.Forms.Button
    Friend WithEvents _txtPrezzoAcquisto As Retail.textBoxCustomPlus
    Friend WithEvents _gb_findProduct As System.Windows.Forms.GroupBox
    Friend WithEvents _txt_barcode As System.Windows.Forms.TextBox
    Friend WithEvents _lbl_bc As System.Windows.Forms.Label
    Friend WithEvents _lbl_codfornitore As System.Windows.Forms.Label
    Friend WithEvents _txt_descrizione As System.Windows.Forms.TextBox
    Friend WithEvents _lbl_descrizione As System.Windows.Forms.Label
    Friend WithEvents _txt_codice As System.Windows.Forms.TextBox
    Friend WithEvents _dgv_ListaXCodiceFornitore As System.Windows.Forms.DataGridView
    Friend WithEvents _dgv_ListaXDescrizione As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents bnRipulisci As System.Windows.Forms.Button
End Class
