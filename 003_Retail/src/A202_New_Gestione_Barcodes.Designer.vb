<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class A202_New_Gestione_Barcodes
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._dgv_ListaXCodiceFornitore = New System.Windows.Forms.DataGridView()
        Me._dgv_ListaXDescrizione = New System.Windows.Forms.DataGridView()
        Me._gb_inserimentoProdotto = New System.Windows.Forms.GroupBox()
        Me._txt_barcode = New System.Windows.Forms.TextBox()
        Me._lbl_bc = New System.Windows.Forms.Label()
        Me._txt_codice = New System.Windows.Forms.TextBox()
        Me._lbl_codfornitore = New System.Windows.Forms.Label()
        Me._txt_descrizione = New System.Windows.Forms.TextBox()
        Me._lbl_descrizione = New System.Windows.Forms.Label()
        Me._gb_lista = New System.Windows.Forms.GroupBox()
        Me._dgvBarcodes = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._txtEanSingolo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._gb_Singolo = New System.Windows.Forms.GroupBox()
        Me._gb_multiplo = New System.Windows.Forms.GroupBox()
        Me._rbSinistra = New System.Windows.Forms.RadioButton()
        Me._rbDestra = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me._bn_Associa = New System.Windows.Forms.Button()
        Me._bn_esci = New System.Windows.Forms.Button()
        Me._txt_riempi = New Retail.textBoxCustomPlus(Me.components)
        Me._txt_FineGenerazioneEan = New Retail.textBoxCustomPlus(Me.components)
        Me._txt_InizioGenerazioneEan = New Retail.textBoxCustomPlus(Me.components)
        Me._txt_LunghezzaEan = New Retail.textBoxCustomPlus(Me.components)
        Me._txt_Prefisso = New Retail.textBoxCustomPlus(Me.components)
        Me._BnAbilitaGenerazioneEan = New System.Windows.Forms.Button()
        CType(Me._dgv_ListaXCodiceFornitore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_ListaXDescrizione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gb_inserimentoProdotto.SuspendLayout()
        Me._gb_lista.SuspendLayout()
        CType(Me._dgvBarcodes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gb_Singolo.SuspendLayout()
        Me._gb_multiplo.SuspendLayout()
        Me.SuspendLayout()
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
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaXCodiceFornitore.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgv_ListaXCodiceFornitore.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_ListaXCodiceFornitore.DefaultCellStyle = DataGridViewCellStyle2
        Me._dgv_ListaXCodiceFornitore.GridColor = System.Drawing.Color.SteelBlue
        Me._dgv_ListaXCodiceFornitore.Location = New System.Drawing.Point(20, 68)
        Me._dgv_ListaXCodiceFornitore.MultiSelect = False
        Me._dgv_ListaXCodiceFornitore.Name = "_dgv_ListaXCodiceFornitore"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaXCodiceFornitore.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me._dgv_ListaXCodiceFornitore.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_ListaXCodiceFornitore.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_ListaXCodiceFornitore.Size = New System.Drawing.Size(648, 107)
        Me._dgv_ListaXCodiceFornitore.TabIndex = 257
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
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaXDescrizione.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me._dgv_ListaXDescrizione.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_ListaXDescrizione.DefaultCellStyle = DataGridViewCellStyle5
        Me._dgv_ListaXDescrizione.GridColor = System.Drawing.Color.SteelBlue
        Me._dgv_ListaXDescrizione.Location = New System.Drawing.Point(147, 68)
        Me._dgv_ListaXDescrizione.MultiSelect = False
        Me._dgv_ListaXDescrizione.Name = "_dgv_ListaXDescrizione"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaXDescrizione.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me._dgv_ListaXDescrizione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_ListaXDescrizione.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_ListaXDescrizione.Size = New System.Drawing.Size(521, 107)
        Me._dgv_ListaXDescrizione.TabIndex = 256
        '
        '_gb_inserimentoProdotto
        '
        Me._gb_inserimentoProdotto.Controls.Add(Me._txt_barcode)
        Me._gb_inserimentoProdotto.Controls.Add(Me._lbl_bc)
        Me._gb_inserimentoProdotto.Controls.Add(Me._txt_codice)
        Me._gb_inserimentoProdotto.Controls.Add(Me._lbl_codfornitore)
        Me._gb_inserimentoProdotto.Controls.Add(Me._txt_descrizione)
        Me._gb_inserimentoProdotto.Controls.Add(Me._lbl_descrizione)
        Me._gb_inserimentoProdotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._gb_inserimentoProdotto.ForeColor = System.Drawing.Color.White
        Me._gb_inserimentoProdotto.Location = New System.Drawing.Point(12, 12)
        Me._gb_inserimentoProdotto.Name = "_gb_inserimentoProdotto"
        Me._gb_inserimentoProdotto.Size = New System.Drawing.Size(672, 75)
        Me._gb_inserimentoProdotto.TabIndex = 255
        Me._gb_inserimentoProdotto.TabStop = False
        Me._gb_inserimentoProdotto.Text = "Ricerca Prodotto"
        '
        '_txt_barcode
        '
        Me._txt_barcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txt_barcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_barcode.Location = New System.Drawing.Point(495, 34)
        Me._txt_barcode.Name = "_txt_barcode"
        Me._txt_barcode.Size = New System.Drawing.Size(161, 22)
        Me._txt_barcode.TabIndex = 248
        '
        '_lbl_bc
        '
        Me._lbl_bc.AutoSize = True
        Me._lbl_bc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._lbl_bc.ForeColor = System.Drawing.Color.White
        Me._lbl_bc.Location = New System.Drawing.Point(492, 18)
        Me._lbl_bc.Name = "_lbl_bc"
        Me._lbl_bc.Size = New System.Drawing.Size(53, 13)
        Me._lbl_bc.TabIndex = 249
        Me._lbl_bc.Text = "Barcode :"
        '
        '_txt_codice
        '
        Me._txt_codice.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txt_codice.Location = New System.Drawing.Point(8, 34)
        Me._txt_codice.Name = "_txt_codice"
        Me._txt_codice.Size = New System.Drawing.Size(121, 22)
        Me._txt_codice.TabIndex = 242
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
        '_txt_descrizione
        '
        Me._txt_descrizione.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txt_descrizione.Location = New System.Drawing.Point(135, 34)
        Me._txt_descrizione.Name = "_txt_descrizione"
        Me._txt_descrizione.Size = New System.Drawing.Size(354, 22)
        Me._txt_descrizione.TabIndex = 244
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
        '_gb_lista
        '
        Me._gb_lista.Controls.Add(Me._dgvBarcodes)
        Me._gb_lista.Controls.Add(Me.Label1)
        Me._gb_lista.Enabled = False
        Me._gb_lista.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._gb_lista.ForeColor = System.Drawing.Color.White
        Me._gb_lista.Location = New System.Drawing.Point(282, 102)
        Me._gb_lista.Name = "_gb_lista"
        Me._gb_lista.Size = New System.Drawing.Size(402, 416)
        Me._gb_lista.TabIndex = 258
        Me._gb_lista.TabStop = False
        Me._gb_lista.Text = "Barcodes Associati"
        '
        '_dgvBarcodes
        '
        Me._dgvBarcodes.AllowUserToAddRows = False
        Me._dgvBarcodes.AllowUserToDeleteRows = False
        Me._dgvBarcodes.AllowUserToResizeColumns = False
        Me._dgvBarcodes.AllowUserToResizeRows = False
        Me._dgvBarcodes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgvBarcodes.Location = New System.Drawing.Point(14, 25)
        Me._dgvBarcodes.MultiSelect = False
        Me._dgvBarcodes.Name = "_dgvBarcodes"
        Me._dgvBarcodes.RowTemplate.Height = 30
        Me._dgvBarcodes.Size = New System.Drawing.Size(372, 376)
        Me._dgvBarcodes.TabIndex = 244
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(7, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(10, 13)
        Me.Label1.TabIndex = 243
        Me.Label1.Text = " "
        '
        '_txtEanSingolo
        '
        Me._txtEanSingolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtEanSingolo.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtEanSingolo.Location = New System.Drawing.Point(13, 26)
        Me._txtEanSingolo.MaxLength = 200
        Me._txtEanSingolo.Name = "_txtEanSingolo"
        Me._txtEanSingolo.Size = New System.Drawing.Size(225, 29)
        Me._txtEanSingolo.TabIndex = 260
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(14, 158)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(207, 23)
        Me.Label2.TabIndex = 261
        Me.Label2.Text = "Inzia dal  (Compreso) : "
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(11, 223)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(210, 23)
        Me.Label3.TabIndex = 263
        Me.Label3.Text = "Fino al  (Compreso) :"
        '
        '_gb_Singolo
        '
        Me._gb_Singolo.Controls.Add(Me._txtEanSingolo)
        Me._gb_Singolo.Enabled = False
        Me._gb_Singolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._gb_Singolo.ForeColor = System.Drawing.Color.White
        Me._gb_Singolo.Location = New System.Drawing.Point(12, 102)
        Me._gb_Singolo.Name = "_gb_Singolo"
        Me._gb_Singolo.Size = New System.Drawing.Size(264, 73)
        Me._gb_Singolo.TabIndex = 259
        Me._gb_Singolo.TabStop = False
        Me._gb_Singolo.Text = "Aggiungi Barcode Singolo"
        '
        '_gb_multiplo
        '
        Me._gb_multiplo.Controls.Add(Me._rbSinistra)
        Me._gb_multiplo.Controls.Add(Me._rbDestra)
        Me._gb_multiplo.Controls.Add(Me._txt_riempi)
        Me._gb_multiplo.Controls.Add(Me.Label6)
        Me._gb_multiplo.Controls.Add(Me._txt_FineGenerazioneEan)
        Me._gb_multiplo.Controls.Add(Me._txt_InizioGenerazioneEan)
        Me._gb_multiplo.Controls.Add(Me._txt_LunghezzaEan)
        Me._gb_multiplo.Controls.Add(Me._txt_Prefisso)
        Me._gb_multiplo.Controls.Add(Me.Label5)
        Me._gb_multiplo.Controls.Add(Me.Label4)
        Me._gb_multiplo.Controls.Add(Me._bn_Associa)
        Me._gb_multiplo.Controls.Add(Me.Label3)
        Me._gb_multiplo.Controls.Add(Me.Label2)
        Me._gb_multiplo.Enabled = False
        Me._gb_multiplo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._gb_multiplo.ForeColor = System.Drawing.Color.White
        Me._gb_multiplo.Location = New System.Drawing.Point(12, 181)
        Me._gb_multiplo.Name = "_gb_multiplo"
        Me._gb_multiplo.Size = New System.Drawing.Size(264, 337)
        Me._gb_multiplo.TabIndex = 261
        Me._gb_multiplo.TabStop = False
        Me._gb_multiplo.Text = "Genera Intervallo Barcodes"
        '
        '_rbSinistra
        '
        Me._rbSinistra.AutoSize = True
        Me._rbSinistra.Checked = True
        Me._rbSinistra.Location = New System.Drawing.Point(79, 108)
        Me._rbSinistra.Name = "_rbSinistra"
        Me._rbSinistra.Size = New System.Drawing.Size(56, 20)
        Me._rbSinistra.TabIndex = 263
        Me._rbSinistra.TabStop = True
        Me._rbSinistra.Text = "A Sx."
        Me._rbSinistra.UseVisualStyleBackColor = True
        '
        '_rbDestra
        '
        Me._rbDestra.AutoSize = True
        Me._rbDestra.Location = New System.Drawing.Point(79, 129)
        Me._rbDestra.Name = "_rbDestra"
        Me._rbDestra.Size = New System.Drawing.Size(57, 20)
        Me._rbDestra.TabIndex = 264
        Me._rbDestra.Text = "A Dx."
        Me._rbDestra.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(9, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(127, 23)
        Me.Label6.TabIndex = 272
        Me.Label6.Text = "Car. Riempimento"
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(179, 89)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 23)
        Me.Label5.TabIndex = 269
        Me.Label5.Text = " Lun. Tot :"
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(14, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(148, 23)
        Me.Label4.TabIndex = 267
        Me.Label4.Text = "Prefisso :"
        '
        '_bn_Associa
        '
        Me._bn_Associa.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_Associa.ForeColor = System.Drawing.Color.White
        Me._bn_Associa.Location = New System.Drawing.Point(13, 288)
        Me._bn_Associa.Name = "_bn_Associa"
        Me._bn_Associa.Size = New System.Drawing.Size(225, 36)
        Me._bn_Associa.TabIndex = 265
        Me._bn_Associa.Text = "ASSOCIA AL PRODOTTO"
        Me._bn_Associa.UseVisualStyleBackColor = False
        '
        '_bn_esci
        '
        Me._bn_esci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_esci.ForeColor = System.Drawing.Color.White
        Me._bn_esci.Location = New System.Drawing.Point(581, 524)
        Me._bn_esci.Name = "_bn_esci"
        Me._bn_esci.Size = New System.Drawing.Size(103, 48)
        Me._bn_esci.TabIndex = 262
        Me._bn_esci.Text = "ESCI"
        Me._bn_esci.UseVisualStyleBackColor = False
        '
        '_txt_riempi
        '
        Me._txt_riempi.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txt_riempi.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me._txt_riempi.ForeColor = System.Drawing.Color.Black
        Me._txt_riempi.Location = New System.Drawing.Point(13, 113)
        Me._txt_riempi.Name = "_txt_riempi"
        Me._txt_riempi.Size = New System.Drawing.Size(57, 29)
        Me._txt_riempi.TabIndex = 271
        Me._txt_riempi.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txt_riempi.BELNEZA_caratteriConsentiti = "T"c
        Me._txt_riempi.BELNEZA_consentiZeroIniziale = True
        Me._txt_riempi.BELNEZA_ConvalidaTestoEditato = False
        Me._txt_riempi.BELNEZA_limiteImmissioneCaratteriTotali = CType(1, Short)
        Me._txt_riempi.BELNEZA_limiteImmissionePosizioniDecimali = CType(0, Short)
        Me._txt_riempi.BELNEZA_RossoSeNegativo = True
        Me._txt_riempi.BELNEZA_Segno = False
        '
        '_txt_FineGenerazioneEan
        '
        Me._txt_FineGenerazioneEan.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me._txt_FineGenerazioneEan.ForeColor = System.Drawing.Color.Black
        Me._txt_FineGenerazioneEan.Location = New System.Drawing.Point(13, 248)
        Me._txt_FineGenerazioneEan.Name = "_txt_FineGenerazioneEan"
        Me._txt_FineGenerazioneEan.Size = New System.Drawing.Size(225, 29)
        Me._txt_FineGenerazioneEan.TabIndex = 266
        Me._txt_FineGenerazioneEan.Text = "0"
        Me._txt_FineGenerazioneEan.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txt_FineGenerazioneEan.BELNEZA_caratteriConsentiti = "I"c
        Me._txt_FineGenerazioneEan.BELNEZA_consentiZeroIniziale = True
        Me._txt_FineGenerazioneEan.BELNEZA_ConvalidaTestoEditato = False
        Me._txt_FineGenerazioneEan.BELNEZA_limiteImmissioneCaratteriTotali = CType(19, Short)
        Me._txt_FineGenerazioneEan.BELNEZA_limiteImmissionePosizioniDecimali = CType(0, Short)
        Me._txt_FineGenerazioneEan.BELNEZA_RossoSeNegativo = True
        Me._txt_FineGenerazioneEan.BELNEZA_Segno = False
        '
        '_txt_InizioGenerazioneEan
        '
        Me._txt_InizioGenerazioneEan.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me._txt_InizioGenerazioneEan.ForeColor = System.Drawing.Color.Black
        Me._txt_InizioGenerazioneEan.Location = New System.Drawing.Point(14, 183)
        Me._txt_InizioGenerazioneEan.Name = "_txt_InizioGenerazioneEan"
        Me._txt_InizioGenerazioneEan.Size = New System.Drawing.Size(225, 29)
        Me._txt_InizioGenerazioneEan.TabIndex = 263
        Me._txt_InizioGenerazioneEan.Text = "0"
        Me._txt_InizioGenerazioneEan.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txt_InizioGenerazioneEan.BELNEZA_caratteriConsentiti = "I"c
        Me._txt_InizioGenerazioneEan.BELNEZA_consentiZeroIniziale = True
        Me._txt_InizioGenerazioneEan.BELNEZA_ConvalidaTestoEditato = False
        Me._txt_InizioGenerazioneEan.BELNEZA_limiteImmissioneCaratteriTotali = CType(19, Short)
        Me._txt_InizioGenerazioneEan.BELNEZA_limiteImmissionePosizioniDecimali = CType(0, Short)
        Me._txt_InizioGenerazioneEan.BELNEZA_RossoSeNegativo = True
        Me._txt_InizioGenerazioneEan.BELNEZA_Segno = False
        '
        '_txt_LunghezzaEan
        '
        Me._txt_LunghezzaEan.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me._txt_LunghezzaEan.ForeColor = System.Drawing.Color.Black
        Me._txt_LunghezzaEan.Location = New System.Drawing.Point(182, 113)
        Me._txt_LunghezzaEan.Name = "_txt_LunghezzaEan"
        Me._txt_LunghezzaEan.Size = New System.Drawing.Size(57, 29)
        Me._txt_LunghezzaEan.TabIndex = 268
        Me._txt_LunghezzaEan.Text = "0"
        Me._txt_LunghezzaEan.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txt_LunghezzaEan.BELNEZA_caratteriConsentiti = "I"c
        Me._txt_LunghezzaEan.BELNEZA_consentiZeroIniziale = False
        Me._txt_LunghezzaEan.BELNEZA_ConvalidaTestoEditato = False
        Me._txt_LunghezzaEan.BELNEZA_limiteImmissioneCaratteriTotali = CType(2, Short)
        Me._txt_LunghezzaEan.BELNEZA_limiteImmissionePosizioniDecimali = CType(0, Short)
        Me._txt_LunghezzaEan.BELNEZA_RossoSeNegativo = True
        Me._txt_LunghezzaEan.BELNEZA_Segno = False
        '
        '_txt_Prefisso
        '
        Me._txt_Prefisso.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txt_Prefisso.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me._txt_Prefisso.ForeColor = System.Drawing.Color.Black
        Me._txt_Prefisso.Location = New System.Drawing.Point(13, 49)
        Me._txt_Prefisso.Name = "_txt_Prefisso"
        Me._txt_Prefisso.Size = New System.Drawing.Size(226, 29)
        Me._txt_Prefisso.TabIndex = 270
        Me._txt_Prefisso.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txt_Prefisso.BELNEZA_caratteriConsentiti = "T"c
        Me._txt_Prefisso.BELNEZA_consentiZeroIniziale = True
        Me._txt_Prefisso.BELNEZA_ConvalidaTestoEditato = False
        Me._txt_Prefisso.BELNEZA_limiteImmissioneCaratteriTotali = CType(19, Short)
        Me._txt_Prefisso.BELNEZA_limiteImmissionePosizioniDecimali = CType(0, Short)
        Me._txt_Prefisso.BELNEZA_RossoSeNegativo = True
        Me._txt_Prefisso.BELNEZA_Segno = False
        '
        '_BnAbilitaGenerazioneEan
        '
        Me._BnAbilitaGenerazioneEan.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._BnAbilitaGenerazioneEan.ForeColor = System.Drawing.Color.White
        Me._BnAbilitaGenerazioneEan.Location = New System.Drawing.Point(12, 524)
        Me._BnAbilitaGenerazioneEan.Name = "_BnAbilitaGenerazioneEan"
        Me._BnAbilitaGenerazioneEan.Size = New System.Drawing.Size(264, 48)
        Me._BnAbilitaGenerazioneEan.TabIndex = 263
        Me._BnAbilitaGenerazioneEan.Text = "ABILITA GENERAZIONE BARCODES"
        Me._BnAbilitaGenerazioneEan.UseVisualStyleBackColor = False
        '
        'A202_New_Gestione_Barcodes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(700, 584)
        Me.Controls.Add(Me._BnAbilitaGenerazioneEan)
        Me.Controls.Add(Me._dgv_ListaXCodiceFornitore)
        Me.Controls.Add(Me._dgv_ListaXDescrizione)
        Me.Controls.Add(Me._bn_esci)
        Me.Controls.Add(Me._gb_multiplo)
        Me.Controls.Add(Me._gb_Singolo)
        Me.Controls.Add(Me._gb_lista)
        Me.Controls.Add(Me._gb_inserimentoProdotto)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A202_New_Gestione_Barcodes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._dgv_ListaXCodiceFornitore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_ListaXDescrizione, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gb_inserimentoProdotto.ResumeLayout(False)
        Me._gb_inserimentoProdotto.PerformLayout()
        Me._gb_lista.ResumeLayout(False)
        Me._gb_lista.PerformLayout()
        CType(Me._dgvBarcodes, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gb_Singolo.ResumeLayout(False)
        Me._gb_Singolo.PerformLayout()
        Me._gb_multiplo.ResumeLayout(False)
        Me._gb_multiplo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents _dgv_ListaXCodiceFornitore As System.Windows.Forms.DataGridView

    Friend WithEvents _dgv_ListaXDescrizione As System.Windows.Forms.DataGridView

    Friend WithEvents _gb_inserimentoProdotto As System.Windows.Forms.GroupBox
    Friend WithEvents _txt_codice As System.Windows.Forms.TextBox
    Friend WithEvents _lbl_codfornitore As System.Windows.Forms.Label
    Friend WithEvents _txt_descrizione As System.Windows.Forms.TextBox
    Friend WithEvents _lbl_descrizione As System.Windows.Forms.Label
    Friend WithEvents _gb_lista As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _dgvBarcodes As System.Windows.Forms.DataGridView
    Friend WithEvents _txtEanSingolo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents _gb_Singolo As System.Windows.Forms.GroupBox
    Friend WithEvents _gb_multiplo As System.Windows.Forms.GroupBox
    Friend WithEvents _bn_Associa As System.Windows.Forms.Button
    Friend WithEvents _bn_esci As System.Windows.Forms.Button
    Friend WithEvents _txt_FineGenerazioneEan As Retail.textBoxCustomPlus
    Friend WithEvents _txt_InizioGenerazioneEan As Retail.textBoxCustomPlus
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents _txt_LunghezzaEan As Retail.textBoxCustomPlus
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents _txt_Prefisso As Retail.textBoxCustomPlus
    Friend WithEvents _txt_riempi As Retail.textBoxCustomPlus
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents _rbSinistra As System.Windows.Forms.RadioButton
    Friend WithEvents _rbDestra As System.Windows.Forms.RadioButton
    Friend WithEvents _txt_barcode As System.Windows.Forms.TextBox
    Friend WithEvents _lbl_bc As System.Windows.Forms.Label
    Friend WithEvents _BnAbilitaGenerazioneEan As System.Windows.Forms.Button
End Class
