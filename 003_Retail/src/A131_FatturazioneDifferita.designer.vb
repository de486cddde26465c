Partial Class A131_FatturazioneDifferita
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me._rbAttestati = New System.Windows.Forms.RadioButton
        Me._rbFatture = New System.Windows.Forms.RadioButton
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._bnRegistra = New System.Windows.Forms.Button
        Me._txtTotaleFattura = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me._gbTipoStampa = New System.Windows.Forms.GroupBox
        Me._rbSemplificata = New System.Windows.Forms.RadioButton
        Me._rbDettagliata = New System.Windows.Forms.RadioButton
        Me._gbAnaCliente = New System.Windows.Forms.GroupBox
        Me._txtCodFiscale = New System.Windows.Forms.TextBox
        Me._txtFrazione = New System.Windows.Forms.TextBox
        Me._txtCap = New System.Windows.Forms.TextBox
        Me._lblCap = New System.Windows.Forms.Label
        Me._txtComune = New System.Windows.Forms.TextBox
        Me._lblFrazione = New System.Windows.Forms.Label
        Me._lblCodFiscale = New System.Windows.Forms.Label
        Me._chkVisualizzaPeriodo = New System.Windows.Forms.CheckBox
        Me._txtIva = New System.Windows.Forms.TextBox
        Me._lblIva = New System.Windows.Forms.Label
        Me._lblComune = New System.Windows.Forms.Label
        Me._txtVia = New System.Windows.Forms.TextBox
        Me._lblVia = New System.Windows.Forms.Label
        Me._txtDenominazione = New System.Windows.Forms.TextBox
        Me._lblDenominazione = New System.Windows.Forms.Label
        Me._dtp_DataFatturaDifferita = New System.Windows.Forms.DateTimePicker
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me._dgv_DDT = New System.Windows.Forms.DataGridView
        Me._gbPeriodo = New System.Windows.Forms.GroupBox
        Me._dtpAlladata = New System.Windows.Forms.DateTimePicker
        Me._dtpDalladata = New System.Windows.Forms.DateTimePicker
        Me._lblAlla = New System.Windows.Forms.Label
        Me._lblAnalizzzaDalla = New System.Windows.Forms.Label
        Me._dgv_Clienti = New System.Windows.Forms.DataGridView
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me._dtp_DataScadenzaPagamento = New System.Windows.Forms.DateTimePicker
        Me._chkAbilitaDataScadenza = New System.Windows.Forms.CheckBox
        Me._Lbl_DataScadenzaPagamento = New System.Windows.Forms.Label
        Me._chk_AllRows = New System.Windows.Forms.CheckBox
        Me._txtSezionale = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me._txtCUP = New System.Windows.Forms.TextBox
        Me._txtCIG = New System.Windows.Forms.TextBox
        Me._txtIdOrdAcquisto = New System.Windows.Forms.TextBox
        Me._lblIdAcq = New System.Windows.Forms.Label
        Me._lblCIG = New System.Windows.Forms.Label
        Me._lblCUP = New System.Windows.Forms.Label
        Me._txtNote = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me._txtNumeroDoc = New textBoxCustomPlus(Me.components)
        Me._bn_ManualDrop = New System.Windows.Forms.Button
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me._cmb_FormatoCarta = New System.Windows.Forms.ComboBox
        Me._dgv_ListaNumDoc = New System.Windows.Forms.DataGridView
        Me._cmbListaEsercenti = New System.Windows.Forms.ComboBox
        Me._cmbListaEsigibilitaIVA = New System.Windows.Forms.ComboBox
        Me._bnRegistraALL = New System.Windows.Forms.Button
        Me._lblAliquota = New System.Windows.Forms.Label
        Me._cmbAliquota = New System.Windows.Forms.ComboBox
        Me._gbTipoStampa.SuspendLayout()
        Me._gbAnaCliente.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me._dgv_DDT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gbPeriodo.SuspendLayout()
        CType(Me._dgv_Clienti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me._dgv_ListaNumDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_rbAttestati
        '
        Me._rbAttestati.AutoSize = True
        Me._rbAttestati.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rbAttestati.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rbAttestati.ForeColor = System.Drawing.Color.White
        Me._rbAttestati.Location = New System.Drawing.Point(9, 43)
        Me._rbAttestati.Name = "_rbAttestati"
        Me._rbAttestati.Size = New System.Drawing.Size(123, 24)
        Me._rbAttestati.TabIndex = 75
        Me._rbAttestati.Text = "Att. di vendita"
        Me._rbAttestati.UseVisualStyleBackColor = False
        '
        '_rbFatture
        '
        Me._rbFatture.AutoSize = True
        Me._rbFatture.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rbFatture.Checked = True
        Me._rbFatture.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rbFatture.ForeColor = System.Drawing.Color.White
        Me._rbFatture.Location = New System.Drawing.Point(10, 19)
        Me._rbFatture.Name = "_rbFatture"
        Me._rbFatture.Size = New System.Drawing.Size(79, 24)
        Me._rbFatture.TabIndex = 74
        Me._rbFatture.TabStop = True
        Me._rbFatture.Text = "Fatture"
        Me._rbFatture.UseVisualStyleBackColor = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(904, 554)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(104, 67)
        Me._bnAnnulla.TabIndex = 73
        Me._bnAnnulla.Text = "Esci"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnRegistra
        '
        Me._bnRegistra.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRegistra.Enabled = False
        Me._bnRegistra.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnRegistra.ForeColor = System.Drawing.Color.White
        Me._bnRegistra.Location = New System.Drawing.Point(581, 554)
        Me._bnRegistra.Name = "_bnRegistra"
        Me._bnRegistra.Size = New System.Drawing.Size(130, 67)
        Me._bnRegistra.TabIndex = 71
        Me._bnRegistra.Text = "Registra Doc."
        Me._bnRegistra.UseVisualStyleBackColor = False
        '
        '_txtTotaleFattura
        '
        Me._txtTotaleFattura.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._txtTotaleFattura.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTotaleFattura.ForeColor = System.Drawing.Color.Black
        Me._txtTotaleFattura.Location = New System.Drawing.Point(9, 17)
        Me._txtTotaleFattura.Name = "_txtTotaleFattura"
        Me._txtTotaleFattura.ReadOnly = True
        Me._txtTotaleFattura.Size = New System.Drawing.Size(83, 26)
        Me._txtTotaleFattura.TabIndex = 19
        Me._txtTotaleFattura.Text = "0,00"
        Me._txtTotaleFattura.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(92, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 25)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "€"
        '
        '_gbTipoStampa
        '
        Me._gbTipoStampa.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._gbTipoStampa.Controls.Add(Me._rbSemplificata)
        Me._gbTipoStampa.Controls.Add(Me._rbDettagliata)
        Me._gbTipoStampa.ForeColor = System.Drawing.Color.White
        Me._gbTipoStampa.Location = New System.Drawing.Point(583, 284)
        Me._gbTipoStampa.Name = "_gbTipoStampa"
        Me._gbTipoStampa.Size = New System.Drawing.Size(249, 49)
        Me._gbTipoStampa.TabIndex = 68
        Me._gbTipoStampa.TabStop = False
        Me._gbTipoStampa.Text = "Tipo Stampa: "
        '
        '_rbSemplificata
        '
        Me._rbSemplificata.AutoSize = True
        Me._rbSemplificata.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rbSemplificata.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rbSemplificata.ForeColor = System.Drawing.Color.White
        Me._rbSemplificata.Location = New System.Drawing.Point(121, 16)
        Me._rbSemplificata.Name = "_rbSemplificata"
        Me._rbSemplificata.Size = New System.Drawing.Size(114, 24)
        Me._rbSemplificata.TabIndex = 7
        Me._rbSemplificata.Text = "Semplificata"
        Me._rbSemplificata.UseVisualStyleBackColor = False
        '
        '_rbDettagliata
        '
        Me._rbDettagliata.AutoSize = True
        Me._rbDettagliata.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._rbDettagliata.Checked = True
        Me._rbDettagliata.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rbDettagliata.ForeColor = System.Drawing.Color.White
        Me._rbDettagliata.Location = New System.Drawing.Point(10, 16)
        Me._rbDettagliata.Name = "_rbDettagliata"
        Me._rbDettagliata.Size = New System.Drawing.Size(105, 24)
        Me._rbDettagliata.TabIndex = 6
        Me._rbDettagliata.TabStop = True
        Me._rbDettagliata.Text = "Dettagliata"
        Me._rbDettagliata.UseVisualStyleBackColor = False
        '
        '_gbAnaCliente
        '
        Me._gbAnaCliente.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._gbAnaCliente.Controls.Add(Me._txtCodFiscale)
        Me._gbAnaCliente.Controls.Add(Me._txtFrazione)
        Me._gbAnaCliente.Controls.Add(Me._txtCap)
        Me._gbAnaCliente.Controls.Add(Me._lblCap)
        Me._gbAnaCliente.Controls.Add(Me._txtComune)
        Me._gbAnaCliente.Controls.Add(Me._lblFrazione)
        Me._gbAnaCliente.Controls.Add(Me._lblCodFiscale)
        Me._gbAnaCliente.Controls.Add(Me._chkVisualizzaPeriodo)
        Me._gbAnaCliente.Controls.Add(Me._txtIva)
        Me._gbAnaCliente.Controls.Add(Me._lblIva)
        Me._gbAnaCliente.Controls.Add(Me._lblComune)
        Me._gbAnaCliente.Controls.Add(Me._txtVia)
        Me._gbAnaCliente.Controls.Add(Me._lblVia)
        Me._gbAnaCliente.Controls.Add(Me._txtDenominazione)
        Me._gbAnaCliente.Controls.Add(Me._lblDenominazione)
        Me._gbAnaCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gbAnaCliente.ForeColor = System.Drawing.Color.White
        Me._gbAnaCliente.Location = New System.Drawing.Point(582, 50)
        Me._gbAnaCliente.Name = "_gbAnaCliente"
        Me._gbAnaCliente.Size = New System.Drawing.Size(423, 167)
        Me._gbAnaCliente.TabIndex = 66
        Me._gbAnaCliente.TabStop = False
        Me._gbAnaCliente.Text = "Anagrafica cliente: "
        '
        '_txtCodFiscale
        '
        Me._txtCodFiscale.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCodFiscale.ForeColor = System.Drawing.Color.Black
        Me._txtCodFiscale.Location = New System.Drawing.Point(124, 80)
        Me._txtCodFiscale.MaxLength = 16
        Me._txtCodFiscale.Name = "_txtCodFiscale"
        Me._txtCodFiscale.ReadOnly = True
        Me._txtCodFiscale.Size = New System.Drawing.Size(152, 26)
        Me._txtCodFiscale.TabIndex = 22
        '
        '_txtFrazione
        '
        Me._txtFrazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFrazione.Location = New System.Drawing.Point(278, 80)
        Me._txtFrazione.Name = "_txtFrazione"
        Me._txtFrazione.ReadOnly = True
        Me._txtFrazione.Size = New System.Drawing.Size(48, 26)
        Me._txtFrazione.TabIndex = 28
        '
        '_txtCap
        '
        Me._txtCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCap.Location = New System.Drawing.Point(328, 80)
        Me._txtCap.Name = "_txtCap"
        Me._txtCap.ReadOnly = True
        Me._txtCap.Size = New System.Drawing.Size(85, 26)
        Me._txtCap.TabIndex = 30
        '
        '_lblCap
        '
        Me._lblCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCap.Location = New System.Drawing.Point(326, 63)
        Me._lblCap.Name = "_lblCap"
        Me._lblCap.Size = New System.Drawing.Size(65, 20)
        Me._lblCap.TabIndex = 29
        Me._lblCap.Text = "C.A.P."
        '
        '_txtComune
        '
        Me._txtComune.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtComune.Location = New System.Drawing.Point(270, 126)
        Me._txtComune.Name = "_txtComune"
        Me._txtComune.ReadOnly = True
        Me._txtComune.Size = New System.Drawing.Size(145, 26)
        Me._txtComune.TabIndex = 33
        '
        '_lblFrazione
        '
        Me._lblFrazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFrazione.Location = New System.Drawing.Point(275, 62)
        Me._lblFrazione.Name = "_lblFrazione"
        Me._lblFrazione.Size = New System.Drawing.Size(60, 20)
        Me._lblFrazione.TabIndex = 27
        Me._lblFrazione.Text = "Prov."
        '
        '_lblCodFiscale
        '
        Me._lblCodFiscale.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblCodFiscale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodFiscale.ForeColor = System.Drawing.Color.White
        Me._lblCodFiscale.Location = New System.Drawing.Point(128, 63)
        Me._lblCodFiscale.Name = "_lblCodFiscale"
        Me._lblCodFiscale.Size = New System.Drawing.Size(100, 20)
        Me._lblCodFiscale.TabIndex = 21
        Me._lblCodFiscale.Text = "Codice fiscale"
        '
        '_chkVisualizzaPeriodo
        '
        Me._chkVisualizzaPeriodo.AutoSize = True
        Me._chkVisualizzaPeriodo.Location = New System.Drawing.Point(255, 13)
        Me._chkVisualizzaPeriodo.Name = "_chkVisualizzaPeriodo"
        Me._chkVisualizzaPeriodo.Size = New System.Drawing.Size(163, 17)
        Me._chkVisualizzaPeriodo.TabIndex = 79
        Me._chkVisualizzaPeriodo.Text = "Visualizza Periodo nel Report"
        Me._chkVisualizzaPeriodo.UseVisualStyleBackColor = True
        Me._chkVisualizzaPeriodo.Visible = False
        '
        '_txtIva
        '
        Me._txtIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtIva.ForeColor = System.Drawing.Color.Black
        Me._txtIva.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._txtIva.Location = New System.Drawing.Point(10, 80)
        Me._txtIva.MaxLength = 11
        Me._txtIva.Name = "_txtIva"
        Me._txtIva.ReadOnly = True
        Me._txtIva.Size = New System.Drawing.Size(112, 26)
        Me._txtIva.TabIndex = 20
        '
        '_lblIva
        '
        Me._lblIva.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIva.ForeColor = System.Drawing.Color.White
        Me._lblIva.Location = New System.Drawing.Point(8, 63)
        Me._lblIva.Name = "_lblIva"
        Me._lblIva.Size = New System.Drawing.Size(100, 20)
        Me._lblIva.TabIndex = 19
        Me._lblIva.Text = "Partita IVA"
        '
        '_lblComune
        '
        Me._lblComune.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblComune.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblComune.ForeColor = System.Drawing.Color.White
        Me._lblComune.Location = New System.Drawing.Point(268, 109)
        Me._lblComune.Name = "_lblComune"
        Me._lblComune.Size = New System.Drawing.Size(91, 20)
        Me._lblComune.TabIndex = 25
        Me._lblComune.Text = "Comune"
        '
        '_txtVia
        '
        Me._txtVia.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtVia.ForeColor = System.Drawing.Color.Black
        Me._txtVia.Location = New System.Drawing.Point(10, 126)
        Me._txtVia.MaxLength = 50
        Me._txtVia.Name = "_txtVia"
        Me._txtVia.ReadOnly = True
        Me._txtVia.Size = New System.Drawing.Size(257, 26)
        Me._txtVia.TabIndex = 24
        '
        '_lblVia
        '
        Me._lblVia.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblVia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblVia.ForeColor = System.Drawing.Color.White
        Me._lblVia.Location = New System.Drawing.Point(8, 109)
        Me._lblVia.Name = "_lblVia"
        Me._lblVia.Size = New System.Drawing.Size(100, 20)
        Me._lblVia.TabIndex = 23
        Me._lblVia.Text = "Via"
        '
        '_txtDenominazione
        '
        Me._txtDenominazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDenominazione.Location = New System.Drawing.Point(10, 33)
        Me._txtDenominazione.MaxLength = 100
        Me._txtDenominazione.Name = "_txtDenominazione"
        Me._txtDenominazione.ReadOnly = True
        Me._txtDenominazione.Size = New System.Drawing.Size(403, 26)
        Me._txtDenominazione.TabIndex = 18
        '
        '_lblDenominazione
        '
        Me._lblDenominazione.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblDenominazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDenominazione.ForeColor = System.Drawing.Color.White
        Me._lblDenominazione.Location = New System.Drawing.Point(7, 16)
        Me._lblDenominazione.Name = "_lblDenominazione"
        Me._lblDenominazione.Size = New System.Drawing.Size(150, 20)
        Me._lblDenominazione.TabIndex = 17
        Me._lblDenominazione.Text = "Denominazione"
        '
        '_dtp_DataFatturaDifferita
        '
        Me._dtp_DataFatturaDifferita.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_DataFatturaDifferita.Location = New System.Drawing.Point(11, 17)
        Me._dtp_DataFatturaDifferita.Name = "_dtp_DataFatturaDifferita"
        Me._dtp_DataFatturaDifferita.Size = New System.Drawing.Size(177, 26)
        Me._dtp_DataFatturaDifferita.TabIndex = 36
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox2.Controls.Add(Me._rbAttestati)
        Me.GroupBox2.Controls.Add(Me._rbFatture)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(432, 50)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(144, 76)
        Me.GroupBox2.TabIndex = 70
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tipo Documento: "
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox3.Controls.Add(Me._dgv_DDT)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Location = New System.Drawing.Point(581, 337)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(426, 211)
        Me.GroupBox3.TabIndex = 76
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Lista Doc. Collegati :"
        '
        '_dgv_DDT
        '
        Me._dgv_DDT.AllowUserToAddRows = False
        Me._dgv_DDT.AllowUserToDeleteRows = False
        Me._dgv_DDT.AllowUserToResizeColumns = False
        Me._dgv_DDT.AllowUserToResizeRows = False
        Me._dgv_DDT.BackgroundColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_DDT.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgv_DDT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.GradientActiveCaption
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_DDT.DefaultCellStyle = DataGridViewCellStyle2
        Me._dgv_DDT.GridColor = System.Drawing.Color.DarkGray
        Me._dgv_DDT.Location = New System.Drawing.Point(11, 18)
        Me._dgv_DDT.MultiSelect = False
        Me._dgv_DDT.Name = "_dgv_DDT"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_DDT.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me._dgv_DDT.RowHeadersVisible = False
        Me._dgv_DDT.RowTemplate.Height = 28
        Me._dgv_DDT.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_DDT.Size = New System.Drawing.Size(405, 184)
        Me._dgv_DDT.TabIndex = 246
        '
        '_gbPeriodo
        '
        Me._gbPeriodo.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._gbPeriodo.Controls.Add(Me._dtpAlladata)
        Me._gbPeriodo.Controls.Add(Me._dtpDalladata)
        Me._gbPeriodo.Controls.Add(Me._lblAlla)
        Me._gbPeriodo.Controls.Add(Me._lblAnalizzzaDalla)
        Me._gbPeriodo.ForeColor = System.Drawing.Color.White
        Me._gbPeriodo.Location = New System.Drawing.Point(7, 50)
        Me._gbPeriodo.Name = "_gbPeriodo"
        Me._gbPeriodo.Size = New System.Drawing.Size(419, 76)
        Me._gbPeriodo.TabIndex = 67
        Me._gbPeriodo.TabStop = False
        Me._gbPeriodo.Text = "Periodo Considerato: "
        '
        '_dtpAlladata
        '
        Me._dtpAlladata.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtpAlladata.Location = New System.Drawing.Point(227, 34)
        Me._dtpAlladata.Name = "_dtpAlladata"
        Me._dtpAlladata.Size = New System.Drawing.Size(177, 26)
        Me._dtpAlladata.TabIndex = 11
        '
        '_dtpDalladata
        '
        Me._dtpDalladata.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtpDalladata.Location = New System.Drawing.Point(11, 34)
        Me._dtpDalladata.Name = "_dtpDalladata"
        Me._dtpDalladata.Size = New System.Drawing.Size(177, 26)
        Me._dtpDalladata.TabIndex = 9
        '
        '_lblAlla
        '
        Me._lblAlla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblAlla.ForeColor = System.Drawing.Color.White
        Me._lblAlla.Location = New System.Drawing.Point(224, 18)
        Me._lblAlla.Name = "_lblAlla"
        Me._lblAlla.Size = New System.Drawing.Size(73, 20)
        Me._lblAlla.TabIndex = 10
        Me._lblAlla.Text = "Alla Data"
        '
        '_lblAnalizzzaDalla
        '
        Me._lblAnalizzzaDalla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblAnalizzzaDalla.ForeColor = System.Drawing.Color.White
        Me._lblAnalizzzaDalla.Location = New System.Drawing.Point(9, 18)
        Me._lblAnalizzzaDalla.Name = "_lblAnalizzzaDalla"
        Me._lblAnalizzzaDalla.Size = New System.Drawing.Size(101, 20)
        Me._lblAnalizzzaDalla.TabIndex = 8
        Me._lblAnalizzzaDalla.Text = "Dalla data"
        '
        '_dgv_Clienti
        '
        Me._dgv_Clienti.AllowUserToAddRows = False
        Me._dgv_Clienti.AllowUserToDeleteRows = False
        Me._dgv_Clienti.AllowUserToResizeColumns = False
        Me._dgv_Clienti.AllowUserToResizeRows = False
        Me._dgv_Clienti.BackgroundColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_Clienti.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me._dgv_Clienti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_Clienti.DefaultCellStyle = DataGridViewCellStyle5
        Me._dgv_Clienti.GridColor = System.Drawing.Color.LemonChiffon
        Me._dgv_Clienti.Location = New System.Drawing.Point(9, 19)
        Me._dgv_Clienti.MultiSelect = False
        Me._dgv_Clienti.Name = "_dgv_Clienti"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_Clienti.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me._dgv_Clienti.RowHeadersVisible = False
        Me._dgv_Clienti.RowTemplate.Height = 30
        Me._dgv_Clienti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_Clienti.Size = New System.Drawing.Size(549, 331)
        Me._dgv_Clienti.TabIndex = 246
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox1.Controls.Add(Me._lblAliquota)
        Me.GroupBox1.Controls.Add(Me._cmbAliquota)
        Me.GroupBox1.Controls.Add(Me._dtp_DataScadenzaPagamento)
        Me.GroupBox1.Controls.Add(Me._chkAbilitaDataScadenza)
        Me.GroupBox1.Controls.Add(Me._Lbl_DataScadenzaPagamento)
        Me.GroupBox1.Controls.Add(Me._chk_AllRows)
        Me.GroupBox1.Controls.Add(Me._txtSezionale)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me._txtCUP)
        Me.GroupBox1.Controls.Add(Me._txtCIG)
        Me.GroupBox1.Controls.Add(Me._txtIdOrdAcquisto)
        Me.GroupBox1.Controls.Add(Me._lblIdAcq)
        Me.GroupBox1.Controls.Add(Me._lblCIG)
        Me.GroupBox1.Controls.Add(Me._lblCUP)
        Me.GroupBox1.Controls.Add(Me._txtNote)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me._dgv_Clienti)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(7, 130)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(569, 488)
        Me.GroupBox1.TabIndex = 68
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Lista Clienti: "
        '
        '_dtp_DataScadenzaPagamento
        '
        Me._dtp_DataScadenzaPagamento.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_DataScadenzaPagamento.Enabled = False
        Me._dtp_DataScadenzaPagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._dtp_DataScadenzaPagamento.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._dtp_DataScadenzaPagamento.Location = New System.Drawing.Point(448, 371)
        Me._dtp_DataScadenzaPagamento.Name = "_dtp_DataScadenzaPagamento"
        Me._dtp_DataScadenzaPagamento.Size = New System.Drawing.Size(110, 22)
        Me._dtp_DataScadenzaPagamento.TabIndex = 266
        '
        '_chkAbilitaDataScadenza
        '
        Me._chkAbilitaDataScadenza.AutoSize = True
        Me._chkAbilitaDataScadenza.Location = New System.Drawing.Point(428, 376)
        Me._chkAbilitaDataScadenza.Name = "_chkAbilitaDataScadenza"
        Me._chkAbilitaDataScadenza.Size = New System.Drawing.Size(15, 14)
        Me._chkAbilitaDataScadenza.TabIndex = 265
        Me._chkAbilitaDataScadenza.UseVisualStyleBackColor = True
        '
        '_Lbl_DataScadenzaPagamento
        '
        Me._Lbl_DataScadenzaPagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Lbl_DataScadenzaPagamento.ForeColor = System.Drawing.Color.White
        Me._Lbl_DataScadenzaPagamento.Location = New System.Drawing.Point(423, 354)
        Me._Lbl_DataScadenzaPagamento.Name = "_Lbl_DataScadenzaPagamento"
        Me._Lbl_DataScadenzaPagamento.Size = New System.Drawing.Size(141, 20)
        Me._Lbl_DataScadenzaPagamento.TabIndex = 264
        Me._Lbl_DataScadenzaPagamento.Text = "Data Scadenza Pagamento"
        '
        '_chk_AllRows
        '
        Me._chk_AllRows.AutoSize = True
        Me._chk_AllRows.Enabled = False
        Me._chk_AllRows.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chk_AllRows.Location = New System.Drawing.Point(11, 368)
        Me._chk_AllRows.Name = "_chk_AllRows"
        Me._chk_AllRows.Size = New System.Drawing.Size(183, 24)
        Me._chk_AllRows.TabIndex = 263
        Me._chk_AllRows.Text = "Seleziona tutti i Clienti"
        Me._chk_AllRows.UseVisualStyleBackColor = True
        Me._chk_AllRows.Visible = False
        '
        '_txtSezionale
        '
        Me._txtSezionale.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSezionale.ForeColor = System.Drawing.Color.Black
        Me._txtSezionale.Location = New System.Drawing.Point(449, 452)
        Me._txtSezionale.MaxLength = 8
        Me._txtSezionale.Name = "_txtSezionale"
        Me._txtSezionale.Size = New System.Drawing.Size(109, 26)
        Me._txtSezionale.TabIndex = 255
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(446, 433)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 20)
        Me.Label3.TabIndex = 254
        Me.Label3.Text = "Sezionale"
        '
        '_txtCUP
        '
        Me._txtCUP.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._txtCUP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txtCUP.ForeColor = System.Drawing.Color.Black
        Me._txtCUP.Location = New System.Drawing.Point(448, 404)
        Me._txtCUP.MaxLength = 15
        Me._txtCUP.Name = "_txtCUP"
        Me._txtCUP.Size = New System.Drawing.Size(109, 26)
        Me._txtCUP.TabIndex = 250
        '
        '_txtCIG
        '
        Me._txtCIG.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._txtCIG.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txtCIG.ForeColor = System.Drawing.Color.Black
        Me._txtCIG.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._txtCIG.Location = New System.Drawing.Point(295, 404)
        Me._txtCIG.MaxLength = 15
        Me._txtCIG.Name = "_txtCIG"
        Me._txtCIG.Size = New System.Drawing.Size(109, 26)
        Me._txtCIG.TabIndex = 248
        '
        '_txtIdOrdAcquisto
        '
        Me._txtIdOrdAcquisto.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._txtIdOrdAcquisto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txtIdOrdAcquisto.ForeColor = System.Drawing.Color.Black
        Me._txtIdOrdAcquisto.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._txtIdOrdAcquisto.Location = New System.Drawing.Point(89, 404)
        Me._txtIdOrdAcquisto.MaxLength = 20
        Me._txtIdOrdAcquisto.Name = "_txtIdOrdAcquisto"
        Me._txtIdOrdAcquisto.Size = New System.Drawing.Size(169, 26)
        Me._txtIdOrdAcquisto.TabIndex = 252
        '
        '_lblIdAcq
        '
        Me._lblIdAcq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIdAcq.ForeColor = System.Drawing.Color.White
        Me._lblIdAcq.Location = New System.Drawing.Point(10, 410)
        Me._lblIdAcq.Name = "_lblIdAcq"
        Me._lblIdAcq.Size = New System.Drawing.Size(84, 20)
        Me._lblIdAcq.TabIndex = 251
        Me._lblIdAcq.Text = "Num. Ord. Acq."
        '
        '_lblCIG
        '
        Me._lblCIG.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCIG.ForeColor = System.Drawing.Color.White
        Me._lblCIG.Location = New System.Drawing.Point(264, 410)
        Me._lblCIG.Name = "_lblCIG"
        Me._lblCIG.Size = New System.Drawing.Size(33, 20)
        Me._lblCIG.TabIndex = 247
        Me._lblCIG.Text = "CIG"
        '
        '_lblCUP
        '
        Me._lblCUP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCUP.ForeColor = System.Drawing.Color.White
        Me._lblCUP.Location = New System.Drawing.Point(408, 410)
        Me._lblCUP.Name = "_lblCUP"
        Me._lblCUP.Size = New System.Drawing.Size(39, 20)
        Me._lblCUP.TabIndex = 249
        Me._lblCUP.Text = "CUP"
        '
        '_txtNote
        '
        Me._txtNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNote.ForeColor = System.Drawing.Color.Black
        Me._txtNote.Location = New System.Drawing.Point(9, 452)
        Me._txtNote.MaxLength = 4000
        Me._txtNote.Name = "_txtNote"
        Me._txtNote.Size = New System.Drawing.Size(431, 26)
        Me._txtNote.TabIndex = 35
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(10, 433)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Note"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox4.Controls.Add(Me._dtp_DataFatturaDifferita)
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        Me.GroupBox4.Location = New System.Drawing.Point(683, 225)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(198, 53)
        Me.GroupBox4.TabIndex = 76
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Data Documento: "
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox5.Controls.Add(Me._txtTotaleFattura)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.ForeColor = System.Drawing.Color.White
        Me.GroupBox5.Location = New System.Drawing.Point(884, 225)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(121, 53)
        Me.GroupBox5.TabIndex = 77
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Totale Documento: "
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox6.Controls.Add(Me._txtNumeroDoc)
        Me.GroupBox6.Controls.Add(Me._bn_ManualDrop)
        Me.GroupBox6.ForeColor = System.Drawing.Color.White
        Me.GroupBox6.Location = New System.Drawing.Point(582, 225)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(98, 53)
        Me.GroupBox6.TabIndex = 78
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "N. Documento: "
        '
        '_txtNumeroDoc
        '
        Me._txtNumeroDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txtNumeroDoc.ForeColor = System.Drawing.Color.Black
        Me._txtNumeroDoc.Location = New System.Drawing.Point(6, 17)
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
        '_bn_ManualDrop
        '
        Me._bn_ManualDrop.BackColor = System.Drawing.Color.White
        Me._bn_ManualDrop.FlatAppearance.BorderSize = 0
        Me._bn_ManualDrop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._bn_ManualDrop.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_ManualDrop.ForeColor = System.Drawing.Color.Black
        Me._bn_ManualDrop.Location = New System.Drawing.Point(68, 17)
        Me._bn_ManualDrop.Name = "_bn_ManualDrop"
        Me._bn_ManualDrop.Size = New System.Drawing.Size(21, 26)
        Me._bn_ManualDrop.TabIndex = 249
        Me._bn_ManualDrop.Text = "+"
        Me._bn_ManualDrop.UseVisualStyleBackColor = False
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox7.Controls.Add(Me._cmb_FormatoCarta)
        Me.GroupBox7.ForeColor = System.Drawing.Color.White
        Me.GroupBox7.Location = New System.Drawing.Point(837, 284)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(170, 49)
        Me.GroupBox7.TabIndex = 69
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Formato Carta : "
        '
        '_cmb_FormatoCarta
        '
        Me._cmb_FormatoCarta.FormattingEnabled = True
        Me._cmb_FormatoCarta.Items.AddRange(New Object() {"Formato A4 (210 x 297 mm)"})
        Me._cmb_FormatoCarta.Location = New System.Drawing.Point(8, 19)
        Me._cmb_FormatoCarta.Name = "_cmb_FormatoCarta"
        Me._cmb_FormatoCarta.Size = New System.Drawing.Size(154, 21)
        Me._cmb_FormatoCarta.TabIndex = 3
        Me._cmb_FormatoCarta.Text = "Formato A4 (210 x 297 mm)"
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
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaNumDoc.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me._dgv_ListaNumDoc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_ListaNumDoc.DefaultCellStyle = DataGridViewCellStyle8
        Me._dgv_ListaNumDoc.GridColor = System.Drawing.Color.SteelBlue
        Me._dgv_ListaNumDoc.Location = New System.Drawing.Point(588, 268)
        Me._dgv_ListaNumDoc.MultiSelect = False
        Me._dgv_ListaNumDoc.Name = "_dgv_ListaNumDoc"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaNumDoc.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me._dgv_ListaNumDoc.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_ListaNumDoc.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_ListaNumDoc.Size = New System.Drawing.Size(100, 212)
        Me._dgv_ListaNumDoc.TabIndex = 253
        Me._dgv_ListaNumDoc.Visible = False
        '
        '_cmbListaEsercenti
        '
        Me._cmbListaEsercenti.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._cmbListaEsercenti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbListaEsercenti.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbListaEsercenti.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._cmbListaEsercenti.Location = New System.Drawing.Point(7, 5)
        Me._cmbListaEsercenti.Name = "_cmbListaEsercenti"
        Me._cmbListaEsercenti.Size = New System.Drawing.Size(569, 39)
        Me._cmbListaEsercenti.TabIndex = 254
        '
        '_cmbListaEsigibilitaIVA
        '
        Me._cmbListaEsigibilitaIVA.BackColor = System.Drawing.Color.LemonChiffon
        Me._cmbListaEsigibilitaIVA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbListaEsigibilitaIVA.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!)
        Me._cmbListaEsigibilitaIVA.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._cmbListaEsigibilitaIVA.Location = New System.Drawing.Point(583, 5)
        Me._cmbListaEsigibilitaIVA.Name = "_cmbListaEsigibilitaIVA"
        Me._cmbListaEsigibilitaIVA.Size = New System.Drawing.Size(422, 39)
        Me._cmbListaEsigibilitaIVA.TabIndex = 255
        '
        '_bnRegistraALL
        '
        Me._bnRegistraALL.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRegistraALL.Enabled = False
        Me._bnRegistraALL.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnRegistraALL.ForeColor = System.Drawing.Color.White
        Me._bnRegistraALL.Location = New System.Drawing.Point(741, 554)
        Me._bnRegistraALL.Name = "_bnRegistraALL"
        Me._bnRegistraALL.Size = New System.Drawing.Size(130, 67)
        Me._bnRegistraALL.TabIndex = 256
        Me._bnRegistraALL.Text = "Registra tutti i Doc. selezionati"
        Me._bnRegistraALL.UseVisualStyleBackColor = False
        Me._bnRegistraALL.Visible = False
        '
        '_lblAliquota
        '
        Me._lblAliquota.Location = New System.Drawing.Point(209, 354)
        Me._lblAliquota.Name = "_lblAliquota"
        Me._lblAliquota.Size = New System.Drawing.Size(148, 13)
        Me._lblAliquota.TabIndex = 267
        Me._lblAliquota.Text = "Rif. normativo per le fatture Estere"
        Me._lblAliquota.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_cmbAliquota
        '
        Me._cmbAliquota.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbAliquota.Enabled = False
        Me._cmbAliquota.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbAliquota.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbAliquota.Location = New System.Drawing.Point(212, 371)
        Me._cmbAliquota.MaxLength = 32767
        Me._cmbAliquota.Name = "_cmbAliquota"
        Me._cmbAliquota.Size = New System.Drawing.Size(192, 20)
        Me._cmbAliquota.TabIndex = 268
        '
        'A131_FatturazioneDifferita
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(1012, 628)
        Me.Controls.Add(Me._bnRegistraALL)
        Me.Controls.Add(Me._cmbListaEsigibilitaIVA)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnRegistra)
        Me.Controls.Add(Me._cmbListaEsercenti)
        Me.Controls.Add(Me._dgv_ListaNumDoc)
        Me.Controls.Add(Me._gbTipoStampa)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me._gbPeriodo)
        Me.Controls.Add(Me._gbAnaCliente)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A131_FatturazioneDifferita"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._gbTipoStampa.ResumeLayout(False)
        Me._gbTipoStampa.PerformLayout()
        Me._gbAnaCliente.ResumeLayout(False)
        Me._gbAnaCliente.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me._dgv_DDT, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gbPeriodo.ResumeLayout(False)
        CType(Me._dgv_Clienti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        CType(Me._dgv_ListaNumDoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
