Partial Class A192_New_Ordini_Info_Ordini
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me._bn_U88DataFax = New System.Windows.Forms.Button
        Me._bn_Tabacchi = New System.Windows.Forms.Button
        Me._bn_esci = New System.Windows.Forms.Button
        Me._bn_Ordine_generico = New System.Windows.Forms.Button
        Me._bn_U88DataFaxUrg = New System.Windows.Forms.Button
        Me._bn_U88Pat = New System.Windows.Forms.Button
        Me._bn_Logista = New System.Windows.Forms.Button
        Me._bn_PrenValoriBollati = New System.Windows.Forms.Button
        Me._txt_totale_righe = New System.Windows.Forms.TextBox
        Me._txt_TOTALECONF = New System.Windows.Forms.TextBox
        Me._txt_TOTALEPZ = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me._cmbPAGAMENTO = New System.Windows.Forms.ComboBox
        Me._lblTotaliTotOrdine = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me._txtTotaliTotOrdineVEN = New System.Windows.Forms.TextBox
        Me._txtTotaliTotOrdine = New System.Windows.Forms.TextBox
        Me._gbTotaliDettaglio = New System.Windows.Forms.GroupBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me._txtTotaleLordoOrdine = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me._txtTotaleImponibile = New System.Windows.Forms.TextBox
        Me._txt_ScontoFin = New System.Windows.Forms.TextBox
        Me._txtTotaleIva = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me._dgv_Dettaglio = New System.Windows.Forms.DataGridView
        Me._txt_tot_In_Qta = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me._txt_TABACCHI_totConf = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me._txt_TABACCHI_KG = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me._bn_Note = New System.Windows.Forms.Button
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me._chk_PartizionaForMarca = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me._cmb_cliente = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me._cmbOrdinamentoReport = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me._txtPlusScontoFin = New Retail.textBoxCustomPlus(Me.components)
        Me.TextBoxCustomPlus2 = New Retail.textBoxCustomPlus(Me.components)
        Me.TextBoxCustomPlus1 = New Retail.textBoxCustomPlus(Me.components)
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me._chkVediValoreVendita = New System.Windows.Forms.CheckBox
        Me.Label14 = New System.Windows.Forms.Label
        Me._gbTotaliDettaglio.SuspendLayout()
        CType(Me._dgv_Dettaglio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        '_bn_U88DataFax
        '
        Me._bn_U88DataFax.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_U88DataFax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me._bn_U88DataFax.ForeColor = System.Drawing.Color.White
        Me._bn_U88DataFax.Location = New System.Drawing.Point(502, 16)
        Me._bn_U88DataFax.Name = "_bn_U88DataFax"
        Me._bn_U88DataFax.Size = New System.Drawing.Size(96, 69)
        Me._bn_U88DataFax.TabIndex = 239
        Me._bn_U88DataFax.Text = "U88 Data Fax"
        Me._bn_U88DataFax.UseVisualStyleBackColor = False
        '
        '_bn_Tabacchi
        '
        Me._bn_Tabacchi.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_Tabacchi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_Tabacchi.ForeColor = System.Drawing.Color.White
        Me._bn_Tabacchi.Location = New System.Drawing.Point(207, 16)
        Me._bn_Tabacchi.Name = "_bn_Tabacchi"
        Me._bn_Tabacchi.Size = New System.Drawing.Size(95, 69)
        Me._bn_Tabacchi.TabIndex = 240
        Me._bn_Tabacchi.Text = "Report TABACCHI"
        Me._bn_Tabacchi.UseVisualStyleBackColor = False
        '
        '_bn_esci
        '
        Me._bn_esci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_esci.ForeColor = System.Drawing.Color.White
        Me._bn_esci.Location = New System.Drawing.Point(573, 624)
        Me._bn_esci.Name = "_bn_esci"
        Me._bn_esci.Size = New System.Drawing.Size(143, 43)
        Me._bn_esci.TabIndex = 241
        Me._bn_esci.Text = "ESCI"
        Me._bn_esci.UseVisualStyleBackColor = False
        '
        '_bn_Ordine_generico
        '
        Me._bn_Ordine_generico.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_Ordine_generico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me._bn_Ordine_generico.ForeColor = System.Drawing.Color.White
        Me._bn_Ordine_generico.Location = New System.Drawing.Point(7, 16)
        Me._bn_Ordine_generico.Name = "_bn_Ordine_generico"
        Me._bn_Ordine_generico.Size = New System.Drawing.Size(95, 69)
        Me._bn_Ordine_generico.TabIndex = 242
        Me._bn_Ordine_generico.Text = "Ordine Generico"
        Me._bn_Ordine_generico.UseVisualStyleBackColor = False
        '
        '_bn_U88DataFaxUrg
        '
        Me._bn_U88DataFaxUrg.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_U88DataFaxUrg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_U88DataFaxUrg.ForeColor = System.Drawing.Color.White
        Me._bn_U88DataFaxUrg.Location = New System.Drawing.Point(602, 16)
        Me._bn_U88DataFaxUrg.Name = "_bn_U88DataFaxUrg"
        Me._bn_U88DataFaxUrg.Size = New System.Drawing.Size(95, 69)
        Me._bn_U88DataFaxUrg.TabIndex = 243
        Me._bn_U88DataFaxUrg.Text = "U88 Data Fax Urgente"
        Me._bn_U88DataFaxUrg.UseVisualStyleBackColor = False
        '
        '_bn_U88Pat
        '
        Me._bn_U88Pat.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_U88Pat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_U88Pat.ForeColor = System.Drawing.Color.White
        Me._bn_U88Pat.Location = New System.Drawing.Point(306, 16)
        Me._bn_U88Pat.Name = "_bn_U88Pat"
        Me._bn_U88Pat.Size = New System.Drawing.Size(95, 69)
        Me._bn_U88Pat.TabIndex = 245
        Me._bn_U88Pat.Text = "Richiesta Tabacchi da Patentino"
        Me._bn_U88Pat.UseVisualStyleBackColor = False
        '
        '_bn_Logista
        '
        Me._bn_Logista.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_Logista.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_Logista.ForeColor = System.Drawing.Color.White
        Me._bn_Logista.Location = New System.Drawing.Point(405, 16)
        Me._bn_Logista.Name = "_bn_Logista"
        Me._bn_Logista.Size = New System.Drawing.Size(95, 69)
        Me._bn_Logista.TabIndex = 247
        Me._bn_Logista.Text = "Ordine LOGISTA"
        Me._bn_Logista.UseVisualStyleBackColor = False
        '
        '_bn_PrenValoriBollati
        '
        Me._bn_PrenValoriBollati.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_PrenValoriBollati.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_PrenValoriBollati.ForeColor = System.Drawing.Color.White
        Me._bn_PrenValoriBollati.Location = New System.Drawing.Point(106, 16)
        Me._bn_PrenValoriBollati.Name = "_bn_PrenValoriBollati"
        Me._bn_PrenValoriBollati.Size = New System.Drawing.Size(95, 69)
        Me._bn_PrenValoriBollati.TabIndex = 246
        Me._bn_PrenValoriBollati.Text = "Prenotazione Valori Bollati"
        Me._bn_PrenValoriBollati.UseVisualStyleBackColor = False
        '
        '_txt_totale_righe
        '
        Me._txt_totale_righe.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_totale_righe.ForeColor = System.Drawing.Color.Black
        Me._txt_totale_righe.Location = New System.Drawing.Point(151, 47)
        Me._txt_totale_righe.Name = "_txt_totale_righe"
        Me._txt_totale_righe.Size = New System.Drawing.Size(92, 24)
        Me._txt_totale_righe.TabIndex = 70
        Me._txt_totale_righe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txt_TOTALECONF
        '
        Me._txt_TOTALECONF.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_TOTALECONF.ForeColor = System.Drawing.Color.Black
        Me._txt_TOTALECONF.Location = New System.Drawing.Point(598, 47)
        Me._txt_TOTALECONF.Name = "_txt_TOTALECONF"
        Me._txt_TOTALECONF.Size = New System.Drawing.Size(92, 24)
        Me._txt_TOTALECONF.TabIndex = 72
        Me._txt_TOTALECONF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txt_TOTALEPZ
        '
        Me._txt_TOTALEPZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_TOTALEPZ.ForeColor = System.Drawing.Color.Black
        Me._txt_TOTALEPZ.Location = New System.Drawing.Point(368, 47)
        Me._txt_TOTALEPZ.Name = "_txt_TOTALEPZ"
        Me._txt_TOTALEPZ.Size = New System.Drawing.Size(92, 24)
        Me._txt_TOTALEPZ.TabIndex = 71
        Me._txt_TOTALEPZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(8, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(139, 20)
        Me.Label1.TabIndex = 69
        Me.Label1.Text = "N° Righe :"
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(472, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(137, 20)
        Me.Label3.TabIndex = 74
        Me.Label3.Text = "e in Confezioni :"
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(249, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 20)
        Me.Label2.TabIndex = 73
        Me.Label2.Text = "di cui in Articoli :"
        '
        '_cmbPAGAMENTO
        '
        Me._cmbPAGAMENTO.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbPAGAMENTO.FormattingEnabled = True
        Me._cmbPAGAMENTO.Location = New System.Drawing.Point(151, 104)
        Me._cmbPAGAMENTO.Name = "_cmbPAGAMENTO"
        Me._cmbPAGAMENTO.Size = New System.Drawing.Size(195, 24)
        Me._cmbPAGAMENTO.TabIndex = 77
        '
        '_lblTotaliTotOrdine
        '
        Me._lblTotaliTotOrdine.ForeColor = System.Drawing.Color.White
        Me._lblTotaliTotOrdine.Location = New System.Drawing.Point(8, 22)
        Me._lblTotaliTotOrdine.Name = "_lblTotaliTotOrdine"
        Me._lblTotaliTotOrdine.Size = New System.Drawing.Size(191, 20)
        Me._lblTotaliTotOrdine.TabIndex = 67
        Me._lblTotaliTotOrdine.Text = "In Prz Acquisto € :"
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(442, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(133, 20)
        Me.Label4.TabIndex = 75
        Me.Label4.Text = "In Prz Vendita € :"
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(8, 77)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(151, 20)
        Me.Label6.TabIndex = 80
        Me.Label6.Text = "In Qta :"
        '
        '_txtTotaliTotOrdineVEN
        '
        Me._txtTotaliTotOrdineVEN.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTotaliTotOrdineVEN.ForeColor = System.Drawing.Color.Black
        Me._txtTotaliTotOrdineVEN.Location = New System.Drawing.Point(552, 17)
        Me._txtTotaliTotOrdineVEN.Name = "_txtTotaliTotOrdineVEN"
        Me._txtTotaliTotOrdineVEN.Size = New System.Drawing.Size(138, 24)
        Me._txtTotaliTotOrdineVEN.TabIndex = 76
        Me._txtTotaliTotOrdineVEN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txtTotaliTotOrdine
        '
        Me._txtTotaliTotOrdine.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTotaliTotOrdine.ForeColor = System.Drawing.Color.Black
        Me._txtTotaliTotOrdine.Location = New System.Drawing.Point(151, 18)
        Me._txtTotaliTotOrdine.Name = "_txtTotaliTotOrdine"
        Me._txtTotaliTotOrdine.Size = New System.Drawing.Size(138, 24)
        Me._txtTotaliTotOrdine.TabIndex = 68
        Me._txtTotaliTotOrdine.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_gbTotaliDettaglio
        '
        Me._gbTotaliDettaglio.Controls.Add(Me._txtPlusScontoFin)
        Me._gbTotaliDettaglio.Controls.Add(Me.TextBoxCustomPlus2)
        Me._gbTotaliDettaglio.Controls.Add(Me.TextBox4)
        Me._gbTotaliDettaglio.Controls.Add(Me.TextBox3)
        Me._gbTotaliDettaglio.Controls.Add(Me.TextBox2)
        Me._gbTotaliDettaglio.Controls.Add(Me.TextBoxCustomPlus1)
        Me._gbTotaliDettaglio.Controls.Add(Me._txtTotaleLordoOrdine)
        Me._gbTotaliDettaglio.Controls.Add(Me.Label13)
        Me._gbTotaliDettaglio.Controls.Add(Me._txtTotaleImponibile)
        Me._gbTotaliDettaglio.Controls.Add(Me._txt_ScontoFin)
        Me._gbTotaliDettaglio.Controls.Add(Me._txtTotaleIva)
        Me._gbTotaliDettaglio.Controls.Add(Me.Label12)
        Me._gbTotaliDettaglio.Controls.Add(Me._dgv_Dettaglio)
        Me._gbTotaliDettaglio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._gbTotaliDettaglio.ForeColor = System.Drawing.Color.White
        Me._gbTotaliDettaglio.Location = New System.Drawing.Point(12, 5)
        Me._gbTotaliDettaglio.Name = "_gbTotaliDettaglio"
        Me._gbTotaliDettaglio.Size = New System.Drawing.Size(702, 298)
        Me._gbTotaliDettaglio.TabIndex = 259
        Me._gbTotaliDettaglio.TabStop = False
        Me._gbTotaliDettaglio.Text = "Dettaglio"
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!)
        Me.TextBox4.ForeColor = System.Drawing.Color.Black
        Me.TextBox4.Location = New System.Drawing.Point(528, 16)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(160, 24)
        Me.TextBox4.TabIndex = 272
        Me.TextBox4.Text = "Totale"
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!)
        Me.TextBox3.ForeColor = System.Drawing.Color.Black
        Me.TextBox3.Location = New System.Drawing.Point(366, 16)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(160, 24)
        Me.TextBox3.TabIndex = 271
        Me.TextBox3.Text = "Valore Iva"
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!)
        Me.TextBox2.ForeColor = System.Drawing.Color.Black
        Me.TextBox2.Location = New System.Drawing.Point(204, 16)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(160, 24)
        Me.TextBox2.TabIndex = 270
        Me.TextBox2.Text = "Imponibile"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtTotaleLordoOrdine
        '
        Me._txtTotaleLordoOrdine.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._txtTotaleLordoOrdine.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtTotaleLordoOrdine.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!)
        Me._txtTotaleLordoOrdine.ForeColor = System.Drawing.Color.Black
        Me._txtTotaleLordoOrdine.Location = New System.Drawing.Point(528, 259)
        Me._txtTotaleLordoOrdine.Name = "_txtTotaleLordoOrdine"
        Me._txtTotaleLordoOrdine.ReadOnly = True
        Me._txtTotaleLordoOrdine.Size = New System.Drawing.Size(160, 24)
        Me._txtTotaleLordoOrdine.TabIndex = 97
        Me._txtTotaleLordoOrdine.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(17, 261)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 24)
        Me.Label13.TabIndex = 267
        Me.Label13.Text = "TOTALI"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_txtTotaleImponibile
        '
        Me._txtTotaleImponibile.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._txtTotaleImponibile.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtTotaleImponibile.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!)
        Me._txtTotaleImponibile.ForeColor = System.Drawing.Color.Black
        Me._txtTotaleImponibile.Location = New System.Drawing.Point(204, 259)
        Me._txtTotaleImponibile.Name = "_txtTotaleImponibile"
        Me._txtTotaleImponibile.ReadOnly = True
        Me._txtTotaleImponibile.Size = New System.Drawing.Size(160, 24)
        Me._txtTotaleImponibile.TabIndex = 93
        Me._txtTotaleImponibile.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txt_ScontoFin
        '
        Me._txt_ScontoFin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._txt_ScontoFin.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txt_ScontoFin.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_ScontoFin.ForeColor = System.Drawing.Color.Black
        Me._txt_ScontoFin.Location = New System.Drawing.Point(204, 230)
        Me._txt_ScontoFin.Name = "_txt_ScontoFin"
        Me._txt_ScontoFin.ReadOnly = True
        Me._txt_ScontoFin.Size = New System.Drawing.Size(160, 24)
        Me._txt_ScontoFin.TabIndex = 100
        Me._txt_ScontoFin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtTotaleIva
        '
        Me._txtTotaleIva.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._txtTotaleIva.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtTotaleIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!)
        Me._txtTotaleIva.ForeColor = System.Drawing.Color.Black
        Me._txtTotaleIva.Location = New System.Drawing.Point(366, 259)
        Me._txtTotaleIva.Name = "_txtTotaleIva"
        Me._txtTotaleIva.ReadOnly = True
        Me._txtTotaleIva.Size = New System.Drawing.Size(160, 24)
        Me._txtTotaleIva.TabIndex = 95
        Me._txtTotaleIva.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(14, 232)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(103, 24)
        Me.Label12.TabIndex = 101
        Me.Label12.Text = "SCONTO"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_dgv_Dettaglio
        '
        Me._dgv_Dettaglio.AllowUserToAddRows = False
        Me._dgv_Dettaglio.AllowUserToDeleteRows = False
        Me._dgv_Dettaglio.AllowUserToResizeColumns = False
        Me._dgv_Dettaglio.AllowUserToResizeRows = False
        Me._dgv_Dettaglio.BackgroundColor = System.Drawing.Color.Gainsboro
        Me._dgv_Dettaglio.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_Dettaglio.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgv_Dettaglio.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_Dettaglio.ColumnHeadersVisible = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_Dettaglio.DefaultCellStyle = DataGridViewCellStyle2
        Me._dgv_Dettaglio.GridColor = System.Drawing.Color.DarkGray
        Me._dgv_Dettaglio.Location = New System.Drawing.Point(123, 42)
        Me._dgv_Dettaglio.MultiSelect = False
        Me._dgv_Dettaglio.Name = "_dgv_Dettaglio"
        Me._dgv_Dettaglio.RowHeadersVisible = False
        Me._dgv_Dettaglio.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dgv_Dettaglio.RowTemplate.DividerHeight = 1
        Me._dgv_Dettaglio.RowTemplate.Height = 40
        Me._dgv_Dettaglio.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me._dgv_Dettaglio.Size = New System.Drawing.Size(565, 184)
        Me._dgv_Dettaglio.TabIndex = 246
        '
        '_txt_tot_In_Qta
        '
        Me._txt_tot_In_Qta.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_tot_In_Qta.ForeColor = System.Drawing.Color.Black
        Me._txt_tot_In_Qta.Location = New System.Drawing.Point(151, 75)
        Me._txt_tot_In_Qta.Name = "_txt_tot_In_Qta"
        Me._txt_tot_In_Qta.Size = New System.Drawing.Size(539, 24)
        Me._txt_tot_In_Qta.TabIndex = 75
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me._txt_TOTALECONF)
        Me.GroupBox4.Controls.Add(Me._txt_TOTALEPZ)
        Me.GroupBox4.Controls.Add(Me._txt_totale_righe)
        Me.GroupBox4.Controls.Add(Me._txtTotaliTotOrdineVEN)
        Me.GroupBox4.Controls.Add(Me._txtTotaliTotOrdine)
        Me.GroupBox4.Controls.Add(Me._txt_TABACCHI_totConf)
        Me.GroupBox4.Controls.Add(Me._cmbPAGAMENTO)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me._txt_TABACCHI_KG)
        Me.GroupBox4.Controls.Add(Me._txt_tot_In_Qta)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me._lblTotaliTotOrdine)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        Me.GroupBox4.Location = New System.Drawing.Point(11, 309)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(703, 139)
        Me.GroupBox4.TabIndex = 260
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Totali Lordi"
        '
        '_txt_TABACCHI_totConf
        '
        Me._txt_TABACCHI_totConf.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_TABACCHI_totConf.ForeColor = System.Drawing.Color.Black
        Me._txt_TABACCHI_totConf.Location = New System.Drawing.Point(632, 105)
        Me._txt_TABACCHI_totConf.Name = "_txt_TABACCHI_totConf"
        Me._txt_TABACCHI_totConf.Size = New System.Drawing.Size(58, 24)
        Me._txt_TABACCHI_totConf.TabIndex = 78
        Me._txt_TABACCHI_totConf.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(556, 107)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 20)
        Me.Label9.TabIndex = 77
        Me.Label9.Text = "Confezioni :"
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(7, 107)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(157, 20)
        Me.Label5.TabIndex = 78
        Me.Label5.Text = "Tipologia Pagamento:"
        '
        '_txt_TABACCHI_KG
        '
        Me._txt_TABACCHI_KG.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_TABACCHI_KG.ForeColor = System.Drawing.Color.Black
        Me._txt_TABACCHI_KG.Location = New System.Drawing.Point(428, 105)
        Me._txt_TABACCHI_KG.Name = "_txt_TABACCHI_KG"
        Me._txt_TABACCHI_KG.Size = New System.Drawing.Size(58, 24)
        Me._txt_TABACCHI_KG.TabIndex = 76
        Me._txt_TABACCHI_KG.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(389, 107)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(33, 20)
        Me.Label8.TabIndex = 75
        Me.Label8.Text = "KG :"
        '
        '_bn_Note
        '
        Me._bn_Note.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_Note.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_Note.ForeColor = System.Drawing.Color.Yellow
        Me._bn_Note.Location = New System.Drawing.Point(615, 458)
        Me._bn_Note.Name = "_bn_Note"
        Me._bn_Note.Size = New System.Drawing.Size(101, 60)
        Me._bn_Note.TabIndex = 248
        Me._bn_Note.Text = "INFO EXTRA"
        Me._bn_Note.UseVisualStyleBackColor = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label14)
        Me.GroupBox6.Controls.Add(Me._chkVediValoreVendita)
        Me.GroupBox6.Controls.Add(Me._chk_PartizionaForMarca)
        Me.GroupBox6.Controls.Add(Me.Label11)
        Me.GroupBox6.Controls.Add(Me._cmb_cliente)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox6.ForeColor = System.Drawing.Color.White
        Me.GroupBox6.Location = New System.Drawing.Point(11, 454)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(598, 64)
        Me.GroupBox6.TabIndex = 262
        Me.GroupBox6.TabStop = False
        '
        '_chk_PartizionaForMarca
        '
        Me._chk_PartizionaForMarca.AutoSize = True
        Me._chk_PartizionaForMarca.Location = New System.Drawing.Point(332, 27)
        Me._chk_PartizionaForMarca.Name = "_chk_PartizionaForMarca"
        Me._chk_PartizionaForMarca.Size = New System.Drawing.Size(15, 14)
        Me._chk_PartizionaForMarca.TabIndex = 355
        Me._chk_PartizionaForMarca.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(353, 13)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(99, 45)
        Me.Label11.TabIndex = 79
        Me.Label11.Text = "Partiziona Report Tabacchi per Marca"
        '
        '_cmb_cliente
        '
        Me._cmb_cliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmb_cliente.FormattingEnabled = True
        Me._cmb_cliente.ItemHeight = 16
        Me._cmb_cliente.Location = New System.Drawing.Point(84, 21)
        Me._cmb_cliente.MaxDropDownItems = 10
        Me._cmb_cliente.Name = "_cmb_cliente"
        Me._cmb_cliente.Size = New System.Drawing.Size(239, 24)
        Me._cmb_cliente.TabIndex = 252
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(7, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(111, 20)
        Me.Label10.TabIndex = 253
        Me.Label10.Text = "Cliente :"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me._bn_Logista)
        Me.GroupBox1.Controls.Add(Me._bn_PrenValoriBollati)
        Me.GroupBox1.Controls.Add(Me._bn_U88DataFax)
        Me.GroupBox1.Controls.Add(Me._bn_U88DataFaxUrg)
        Me.GroupBox1.Controls.Add(Me._bn_Tabacchi)
        Me.GroupBox1.Controls.Add(Me._bn_Ordine_generico)
        Me.GroupBox1.Controls.Add(Me._bn_U88Pat)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(13, 524)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(703, 94)
        Me.GroupBox1.TabIndex = 257
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me._cmbOrdinamentoReport)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(13, 620)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(544, 47)
        Me.GroupBox2.TabIndex = 356
        Me.GroupBox2.TabStop = False
        '
        '_cmbOrdinamentoReport
        '
        Me._cmbOrdinamentoReport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbOrdinamentoReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbOrdinamentoReport.FormattingEnabled = True
        Me._cmbOrdinamentoReport.ItemHeight = 16
        Me._cmbOrdinamentoReport.Location = New System.Drawing.Point(205, 14)
        Me._cmbOrdinamentoReport.MaxDropDownItems = 10
        Me._cmbOrdinamentoReport.Name = "_cmbOrdinamentoReport"
        Me._cmbOrdinamentoReport.Size = New System.Drawing.Size(330, 24)
        Me._cmbOrdinamentoReport.TabIndex = 356
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(8, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(195, 16)
        Me.Label7.TabIndex = 356
        Me.Label7.Text = "Ordinamento Report Generico:"
        '
        '_txtPlusScontoFin
        '
        Me._txtPlusScontoFin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._txtPlusScontoFin.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtPlusScontoFin.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!)
        Me._txtPlusScontoFin.ForeColor = System.Drawing.Color.Black
        Me._txtPlusScontoFin.Location = New System.Drawing.Point(123, 230)
        Me._txtPlusScontoFin.Name = "_txtPlusScontoFin"
        Me._txtPlusScontoFin.Size = New System.Drawing.Size(63, 24)
        Me._txtPlusScontoFin.TabIndex = 264
        Me._txtPlusScontoFin.Text = "0,00"
        Me._txtPlusScontoFin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtPlusScontoFin.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtPlusScontoFin.BELNEZA_caratteriConsentiti = "D"c
        Me._txtPlusScontoFin.BELNEZA_consentiZeroIniziale = True
        Me._txtPlusScontoFin.BELNEZA_ConvalidaTestoEditato = False
        Me._txtPlusScontoFin.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txtPlusScontoFin.BELNEZA_limiteImmissionePosizioniDecimali = 2
        Me._txtPlusScontoFin.BELNEZA_RossoSeNegativo = True
        Me._txtPlusScontoFin.BELNEZA_Segno = False
        '
        'TextBoxCustomPlus2
        '
        Me.TextBoxCustomPlus2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBoxCustomPlus2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxCustomPlus2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxCustomPlus2.ForeColor = System.Drawing.Color.Black
        Me.TextBoxCustomPlus2.Location = New System.Drawing.Point(186, 230)
        Me.TextBoxCustomPlus2.Multiline = True
        Me.TextBoxCustomPlus2.Name = "TextBoxCustomPlus2"
        Me.TextBoxCustomPlus2.Size = New System.Drawing.Size(16, 24)
        Me.TextBoxCustomPlus2.TabIndex = 273
        Me.TextBoxCustomPlus2.Text = "%"
        Me.TextBoxCustomPlus2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxCustomPlus2.BELNEZA_AllineaTestoEditatoaDX = False
        Me.TextBoxCustomPlus2.BELNEZA_caratteriConsentiti = "D"c
        Me.TextBoxCustomPlus2.BELNEZA_consentiZeroIniziale = True
        Me.TextBoxCustomPlus2.BELNEZA_ConvalidaTestoEditato = False
        Me.TextBoxCustomPlus2.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me.TextBoxCustomPlus2.BELNEZA_limiteImmissionePosizioniDecimali = 2
        Me.TextBoxCustomPlus2.BELNEZA_RossoSeNegativo = True
        Me.TextBoxCustomPlus2.BELNEZA_Segno = False
        '
        'TextBoxCustomPlus1
        '
        Me.TextBoxCustomPlus1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.TextBoxCustomPlus1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxCustomPlus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!)
        Me.TextBoxCustomPlus1.ForeColor = System.Drawing.Color.Black
        Me.TextBoxCustomPlus1.Location = New System.Drawing.Point(123, 16)
        Me.TextBoxCustomPlus1.Name = "TextBoxCustomPlus1"
        Me.TextBoxCustomPlus1.Size = New System.Drawing.Size(79, 24)
        Me.TextBoxCustomPlus1.TabIndex = 269
        Me.TextBoxCustomPlus1.Text = "Aliq."
        Me.TextBoxCustomPlus1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxCustomPlus1.BELNEZA_AllineaTestoEditatoaDX = False
        Me.TextBoxCustomPlus1.BELNEZA_caratteriConsentiti = "D"c
        Me.TextBoxCustomPlus1.BELNEZA_consentiZeroIniziale = True
        Me.TextBoxCustomPlus1.BELNEZA_ConvalidaTestoEditato = False
        Me.TextBoxCustomPlus1.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me.TextBoxCustomPlus1.BELNEZA_limiteImmissionePosizioniDecimali = 2
        Me.TextBoxCustomPlus1.BELNEZA_RossoSeNegativo = True
        Me.TextBoxCustomPlus1.BELNEZA_Segno = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "DESCRIZIONE"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 200
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "IMPONIBILE"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 120
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "IVA"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 120
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "TOTALE"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 120
        '
        '_chkVediValoreVendita
        '
        Me._chkVediValoreVendita.AutoSize = True
        Me._chkVediValoreVendita.Location = New System.Drawing.Point(458, 26)
        Me._chkVediValoreVendita.Name = "_chkVediValoreVendita"
        Me._chkVediValoreVendita.Size = New System.Drawing.Size(15, 14)
        Me._chkVediValoreVendita.TabIndex = 356
        Me._chkVediValoreVendita.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(478, 11)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(114, 47)
        Me.Label14.TabIndex = 357
        Me.Label14.Text = "Visualizza Valore Vendita su Report Generico"
        '
        'A192_New_Ordini_Info_Ordini
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(726, 678)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me._bn_Note)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me._gbTotaliDettaglio)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me._bn_esci)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = " "
        Me._gbTotaliDettaglio.ResumeLayout(False)
        Me._gbTotaliDettaglio.PerformLayout()
        CType(Me._dgv_Dettaglio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
