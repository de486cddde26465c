Partial Class A300_LabelSystem
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._btnAnnulla = New System.Windows.Forms.Button
        Me._vsbDocumento = New System.Windows.Forms.VScrollBar
        Me._hsbDocumento = New System.Windows.Forms.HScrollBar
        Me._panDocumento = New System.Windows.Forms.Panel
        Me._pictPreview = New System.Windows.Forms.PictureBox
        Me._docToPrint = New System.Drawing.Printing.PrintDocument
        Me._btnEliminaTutto = New System.Windows.Forms.Button
        Me._ckbVisualizzaBordi = New System.Windows.Forms.CheckBox
        Me._btnEliminaCasella = New System.Windows.Forms.Button
        Me._lsbElencoCaselle = New System.Windows.Forms.ListBox
        Me._btnStampa = New System.Windows.Forms.Button
        Me.CONSOLE = New System.Windows.Forms.TabControl
        Me._tbpImpostazioni = New System.Windows.Forms.TabPage
        Me._lblFormatoCartaSEL = New System.Windows.Forms.Label
        Me._lblStampanteSEL = New System.Windows.Forms.Label
        Me._nupEtichetteDaStampare = New System.Windows.Forms.NumericUpDown
        Me._nupMargineInf = New System.Windows.Forms.NumericUpDown
        Me._nupMargineDx = New System.Windows.Forms.NumericUpDown
        Me._nupMargineSx = New System.Windows.Forms.NumericUpDown
        Me._nupMargineSup = New System.Windows.Forms.NumericUpDown
        Me._lblEtichetteDaStampare = New System.Windows.Forms.Label
        Me._lblStampante = New System.Windows.Forms.Label
        Me._lblFormatoCarta = New System.Windows.Forms.Label
        Me._lblMargini = New System.Windows.Forms.Label
        Me._ckbOrientamentoOrizzontale = New System.Windows.Forms.CheckBox
        Me._tbpEditor = New System.Windows.Forms.TabPage
        Me._lblDinNomeCasella = New System.Windows.Forms.Label
        Me._nupEtichettaFontSize = New System.Windows.Forms.NumericUpDown
        Me._nupEtichettaH = New System.Windows.Forms.NumericUpDown
        Me._nupEtichettaW = New System.Windows.Forms.NumericUpDown
        Me._nupEtichettaY = New System.Windows.Forms.NumericUpDown
        Me._nupEtichettaX = New System.Windows.Forms.NumericUpDown
        Me._ckbNumeroStandard = New System.Windows.Forms.CheckBox
        Me._lblFontColor = New System.Windows.Forms.Label
        Me._lblContenitore = New System.Windows.Forms.Label
        Me._ckbAggiungiAsterischi = New System.Windows.Forms.CheckBox
        Me._ckbStampaBordi = New System.Windows.Forms.CheckBox
        Me._cmbFont = New System.Windows.Forms.ComboBox
        Me._lblTesto = New System.Windows.Forms.Label
        Me._txtTesto = New System.Windows.Forms.TextBox
        Me._ckbFontUnderline = New System.Windows.Forms.CheckBox
        Me._ckbFontItalic = New System.Windows.Forms.CheckBox
        Me._ckbFontBold = New System.Windows.Forms.CheckBox
        Me._lblX = New System.Windows.Forms.Label
        Me._lblY = New System.Windows.Forms.Label
        Me._lblW = New System.Windows.Forms.Label
        Me._lblH = New System.Windows.Forms.Label
        Me._tbpTegola = New System.Windows.Forms.TabPage
        Me._nupTegolaNR = New System.Windows.Forms.NumericUpDown
        Me._nupTegolaNC = New System.Windows.Forms.NumericUpDown
        Me._nupTegolaSV = New System.Windows.Forms.NumericUpDown
        Me._nupTegolaSO = New System.Windows.Forms.NumericUpDown
        Me._nupTegolaH = New System.Windows.Forms.NumericUpDown
        Me._nupTegolaW = New System.Windows.Forms.NumericUpDown
        Me._nupTegolaY = New System.Windows.Forms.NumericUpDown
        Me._nupTegolaX = New System.Windows.Forms.NumericUpDown
        Me._lblTegolaNR = New System.Windows.Forms.Label
        Me._lblTegolaNC = New System.Windows.Forms.Label
        Me._lblTegolaSV = New System.Windows.Forms.Label
        Me._lblTegolaSO = New System.Windows.Forms.Label
        Me._lblTegolaH = New System.Windows.Forms.Label
        Me._lblTegolaW = New System.Windows.Forms.Label
        Me._lblTegolaY = New System.Windows.Forms.Label
        Me._lblTegolaX = New System.Windows.Forms.Label
        Me._ckbTegolaAttiva = New System.Windows.Forms.CheckBox
        Me._tbpStampaUnione = New System.Windows.Forms.TabPage
        Me._grbOrdinamento = New System.Windows.Forms.GroupBox
        Me._rdbDESC = New System.Windows.Forms.RadioButton
        Me._rdbASC = New System.Windows.Forms.RadioButton
        Me._lblOrdinamento = New System.Windows.Forms.Label
        Me._chkOrdinamento = New System.Windows.Forms.CheckBox
        Me._grbFiltro = New System.Windows.Forms.GroupBox
        Me._chkInCUSTOM = New System.Windows.Forms.CheckBox
        Me._dtpDallaData = New System.Windows.Forms.DateTimePicker
        Me._mtbOra = New System.Windows.Forms.MaskedTextBox
        Me._lblAlle = New System.Windows.Forms.Label
        Me._chkFiltro = New System.Windows.Forms.CheckBox
        Me._txtA = New System.Windows.Forms.TextBox
        Me._lblFiltro = New System.Windows.Forms.Label
        Me._txtDa = New System.Windows.Forms.TextBox
        Me._lblDa = New System.Windows.Forms.Label
        Me._lblA = New System.Windows.Forms.Label
        Me._rdbQuery = New System.Windows.Forms.RadioButton
        Me._rdbTabella = New System.Windows.Forms.RadioButton
        Me._bnDisassocia = New System.Windows.Forms.Button
        Me._bnAssocia = New System.Windows.Forms.Button
        Me._lblCAMPI = New System.Windows.Forms.Label
        Me._lsbCAMPI = New System.Windows.Forms.ListBox
        Me._cmbTABELLA = New System.Windows.Forms.ComboBox
        Me._tbpCustom = New System.Windows.Forms.TabPage
        Me._btnInserisciCUSTOM = New System.Windows.Forms.Button
        Me._btnEliminaCUSTOM = New System.Windows.Forms.Button
        Me._btnClearCUSTOM = New System.Windows.Forms.Button
        Me._lblTestoCUSTOM = New System.Windows.Forms.Label
        Me._txtElencoCUSTOM = New System.Windows.Forms.TextBox
        Me._lsbElencoCUSTOM = New System.Windows.Forms.ListBox
        Me._ColorDialogFont = New System.Windows.Forms.ColorDialog
        Me._btnSalva = New System.Windows.Forms.Button
        Me._btnCarica = New System.Windows.Forms.Button
        Me._OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me._SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me._panDocumento.SuspendLayout()
        CType(Me._pictPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CONSOLE.SuspendLayout()
        Me._tbpImpostazioni.SuspendLayout()
        CType(Me._nupEtichetteDaStampare, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._nupMargineInf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._nupMargineDx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._nupMargineSx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._nupMargineSup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._tbpEditor.SuspendLayout()
        CType(Me._nupEtichettaFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._nupEtichettaH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._nupEtichettaW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._nupEtichettaY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._nupEtichettaX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._tbpTegola.SuspendLayout()
        CType(Me._nupTegolaNR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._nupTegolaNC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._nupTegolaSV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._nupTegolaSO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._nupTegolaH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._nupTegolaW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._nupTegolaY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._nupTegolaX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._tbpStampaUnione.SuspendLayout()
        Me._grbOrdinamento.SuspendLayout()
        Me._grbFiltro.SuspendLayout()
        Me._tbpCustom.SuspendLayout()
        Me.SuspendLayout()
        '
        '_btnAnnulla
        '
        Me._btnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnAnnulla.ForeColor = System.Drawing.Color.White
        Me._btnAnnulla.Location = New System.Drawing.Point(758, 229)
        Me._btnAnnulla.Name = "_btnAnnulla"
        Me._btnAnnulla.Size = New System.Drawing.Size(79, 32)
        Me._btnAnnulla.TabIndex = 10
        Me._btnAnnulla.Text = "ESCI"
        Me._btnAnnulla.UseVisualStyleBackColor = False
        '
        '_vsbDocumento
        '
        Me._vsbDocumento.Location = New System.Drawing.Point(821, 267)
        Me._vsbDocumento.Name = "_vsbDocumento"
        Me._vsbDocumento.Size = New System.Drawing.Size(16, 333)
        Me._vsbDocumento.TabIndex = 114
        '
        '_hsbDocumento
        '
        Me._hsbDocumento.Location = New System.Drawing.Point(2, 603)
        Me._hsbDocumento.Name = "_hsbDocumento"
        Me._hsbDocumento.Size = New System.Drawing.Size(816, 16)
        Me._hsbDocumento.TabIndex = 113
        '
        '_panDocumento
        '
        Me._panDocumento.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._panDocumento.Controls.Add(Me._pictPreview)
        Me._panDocumento.Location = New System.Drawing.Point(2, 267)
        Me._panDocumento.Name = "_panDocumento"
        Me._panDocumento.Size = New System.Drawing.Size(816, 333)
        Me._panDocumento.TabIndex = 112
        '
        '_pictPreview
        '
        Me._pictPreview.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me._pictPreview.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pictPreview.Location = New System.Drawing.Point(0, 0)
        Me._pictPreview.Name = "_pictPreview"
        Me._pictPreview.Size = New System.Drawing.Size(342, 307)
        Me._pictPreview.TabIndex = 4
        Me._pictPreview.TabStop = False
        '
        '_docToPrint
        '
        Me._docToPrint.DocumentName = "stampa"
        '
        '_btnEliminaTutto
        '
        Me._btnEliminaTutto.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnEliminaTutto.ForeColor = System.Drawing.Color.White
        Me._btnEliminaTutto.Location = New System.Drawing.Point(492, 191)
        Me._btnEliminaTutto.Name = "_btnEliminaTutto"
        Me._btnEliminaTutto.Size = New System.Drawing.Size(104, 32)
        Me._btnEliminaTutto.TabIndex = 120
        Me._btnEliminaTutto.Text = "Elimina Tutto"
        Me._btnEliminaTutto.UseVisualStyleBackColor = False
        '
        '_ckbVisualizzaBordi
        '
        Me._ckbVisualizzaBordi.AutoSize = True
        Me._ckbVisualizzaBordi.Checked = True
        Me._ckbVisualizzaBordi.CheckState = System.Windows.Forms.CheckState.Checked
        Me._ckbVisualizzaBordi.Location = New System.Drawing.Point(507, 170)
        Me._ckbVisualizzaBordi.Name = "_ckbVisualizzaBordi"
        Me._ckbVisualizzaBordi.Size = New System.Drawing.Size(99, 17)
        Me._ckbVisualizzaBordi.TabIndex = 119
        Me._ckbVisualizzaBordi.Text = "Visualizza Bordi"
        Me._ckbVisualizzaBordi.UseVisualStyleBackColor = True
        '
        '_btnEliminaCasella
        '
        Me._btnEliminaCasella.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnEliminaCasella.ForeColor = System.Drawing.Color.White
        Me._btnEliminaCasella.Location = New System.Drawing.Point(602, 191)
        Me._btnEliminaCasella.Name = "_btnEliminaCasella"
        Me._btnEliminaCasella.Size = New System.Drawing.Size(72, 32)
        Me._btnEliminaCasella.TabIndex = 118
        Me._btnEliminaCasella.Text = "Elimina"
        Me._btnEliminaCasella.UseVisualStyleBackColor = False
        '
        '_lsbElencoCaselle
        '
        Me._lsbElencoCaselle.ForeColor = System.Drawing.Color.Black
        Me._lsbElencoCaselle.FormattingEnabled = True
        Me._lsbElencoCaselle.Location = New System.Drawing.Point(490, 30)
        Me._lsbElencoCaselle.Name = "_lsbElencoCaselle"
        Me._lsbElencoCaselle.Size = New System.Drawing.Size(347, 134)
        Me._lsbElencoCaselle.TabIndex = 116
        '
        '_btnStampa
        '
        Me._btnStampa.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnStampa.ForeColor = System.Drawing.Color.White
        Me._btnStampa.Location = New System.Drawing.Point(492, 229)
        Me._btnStampa.Name = "_btnStampa"
        Me._btnStampa.Size = New System.Drawing.Size(104, 32)
        Me._btnStampa.TabIndex = 117
        Me._btnStampa.Text = "Stampa"
        Me._btnStampa.UseVisualStyleBackColor = False
        '
        'CONSOLE
        '
        Me.CONSOLE.Controls.Add(Me._tbpImpostazioni)
        Me.CONSOLE.Controls.Add(Me._tbpEditor)
        Me.CONSOLE.Controls.Add(Me._tbpTegola)
        Me.CONSOLE.Controls.Add(Me._tbpStampaUnione)
        Me.CONSOLE.Controls.Add(Me._tbpCustom)
        Me.CONSOLE.Location = New System.Drawing.Point(2, 9)
        Me.CONSOLE.Name = "CONSOLE"
        Me.CONSOLE.SelectedIndex = 0
        Me.CONSOLE.Size = New System.Drawing.Size(482, 252)
        Me.CONSOLE.TabIndex = 121
        '
        '_tbpImpostazioni
        '
        Me._tbpImpostazioni.Controls.Add(Me._lblFormatoCartaSEL)
        Me._tbpImpostazioni.Controls.Add(Me._lblStampanteSEL)
        Me._tbpImpostazioni.Controls.Add(Me._nupEtichetteDaStampare)
        Me._tbpImpostazioni.Controls.Add(Me._nupMargineInf)
        Me._tbpImpostazioni.Controls.Add(Me._nupMargineDx)
        Me._tbpImpostazioni.Controls.Add(Me._nupMargineSx)
        Me._tbpImpostazioni.Controls.Add(Me._nupMargineSup)
        Me._tbpImpostazioni.Controls.Add(Me._lblEtichetteDaStampare)
        Me._tbpImpostazioni.Controls.Add(Me._lblStampante)
        Me._tbpImpostazioni.Controls.Add(Me._lblFormatoCarta)
        Me._tbpImpostazioni.Controls.Add(Me._lblMargini)
        Me._tbpImpostazioni.Controls.Add(Me._ckbOrientamentoOrizzontale)
        Me._tbpImpostazioni.Location = New System.Drawing.Point(4, Me._casellaFontSizeDefault)
        Me._tbpImpostazioni.Name = "_tbpImpostazioni"
        Me._tbpImpostazioni.Padding = New System.Windows.Forms.Padding(3)
        Me._tbpImpostazioni.Size = New System.Drawing.Size(474, 226)
        Me._tbpImpostazioni.TabIndex = 0
        Me._tbpImpostazioni.Text = "Impostazioni"
        Me._tbpImpostazioni.UseVisualStyleBackColor = True
        '
        '_lblFormatoCartaSEL
        '
        Me._lblFormatoCartaSEL.BackColor = System.Drawing.Color.Blue
        Me._lblFormatoCartaSEL.Location = New System.Drawing.Point(13, 42)
        Me._lblFormatoCartaSEL.Name = "_lblFormatoCartaSEL"
        Me._lblFormatoCartaSEL.Size = New System.Drawing.Size(354, 23)
        Me._lblFormatoCartaSEL.TabIndex = 99
        Me._lblFormatoCartaSEL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblStampanteSEL
        '
        Me._lblStampanteSEL.BackColor = System.Drawing.Color.Blue
        Me._lblStampanteSEL.Location = New System.Drawing.Point(13, 15)
        Me._lblStampanteSEL.Name = "_lblStampanteSEL"
        Me._lblStampanteSEL.Size = New System.Drawing.Size(354, 23)
        Me._lblStampanteSEL.TabIndex = 98
        Me._lblStampanteSEL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_nupEtichetteDaStampare
        '
        Me._nupEtichetteDaStampare.Location = New System.Drawing.Point(343, 124)
        Me._nupEtichetteDaStampare.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me._nupEtichetteDaStampare.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me._nupEtichetteDaStampare.Name = "_nupEtichetteDaStampare"
        Me._nupEtichetteDaStampare.Size = New System.Drawing.Size(72, 20)
        Me._nupEtichetteDaStampare.TabIndex = 97
        Me._nupEtichetteDaStampare.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._nupEtichetteDaStampare.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        '_nupMargineInf
        '
        Me._nupMargineInf.Location = New System.Drawing.Point(93, 165)
        Me._nupMargineInf.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me._nupMargineInf.Name = "_nupMargineInf"
        Me._nupMargineInf.Size = New System.Drawing.Size(72, 20)
        Me._nupMargineInf.TabIndex = 96
        Me._nupMargineInf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_nupMargineDx
        '
        Me._nupMargineDx.Location = New System.Drawing.Point(123, 139)
        Me._nupMargineDx.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me._nupMargineDx.Name = "_nupMargineDx"
        Me._nupMargineDx.Size = New System.Drawing.Size(72, 20)
        Me._nupMargineDx.TabIndex = 95
        Me._nupMargineDx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_nupMargineSx
        '
        Me._nupMargineSx.Location = New System.Drawing.Point(45, 139)
        Me._nupMargineSx.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me._nupMargineSx.Name = "_nupMargineSx"
        Me._nupMargineSx.Size = New System.Drawing.Size(72, 20)
        Me._nupMargineSx.TabIndex = 94
        Me._nupMargineSx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_nupMargineSup
        '
        Me._nupMargineSup.Location = New System.Drawing.Point(93, 113)
        Me._nupMargineSup.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me._nupMargineSup.Name = "_nupMargineSup"
        Me._nupMargineSup.Size = New System.Drawing.Size(72, 20)
        Me._nupMargineSup.TabIndex = 93
        Me._nupMargineSup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_lblEtichetteDaStampare
        '
        Me._lblEtichetteDaStampare.AutoSize = True
        Me._lblEtichetteDaStampare.ForeColor = System.Drawing.Color.Black
        Me._lblEtichetteDaStampare.Location = New System.Drawing.Point(327, 93)
        Me._lblEtichetteDaStampare.Name = "_lblEtichetteDaStampare"
        Me._lblEtichetteDaStampare.Size = New System.Drawing.Size(110, 13)
        Me._lblEtichetteDaStampare.TabIndex = 92
        Me._lblEtichetteDaStampare.Text = "Etichette da stampare"
        '
        '_lblStampante
        '
        Me._lblStampante.AutoSize = True
        Me._lblStampante.ForeColor = System.Drawing.Color.Black
        Me._lblStampante.Location = New System.Drawing.Point(391, 20)
        Me._lblStampante.Name = "_lblStampante"
        Me._lblStampante.Size = New System.Drawing.Size(58, 13)
        Me._lblStampante.TabIndex = 91
        Me._lblStampante.Text = "Stampante"
        '
        '_lblFormatoCarta
        '
        Me._lblFormatoCarta.AutoSize = True
        Me._lblFormatoCarta.ForeColor = System.Drawing.Color.Black
        Me._lblFormatoCarta.Location = New System.Drawing.Point(384, 49)
        Me._lblFormatoCarta.Name = "_lblFormatoCarta"
        Me._lblFormatoCarta.Size = New System.Drawing.Size(72, 13)
        Me._lblFormatoCarta.TabIndex = 90
        Me._lblFormatoCarta.Text = "Formato carta"
        '
        '_lblMargini
        '
        Me._lblMargini.AutoSize = True
        Me._lblMargini.ForeColor = System.Drawing.Color.Black
        Me._lblMargini.Location = New System.Drawing.Point(29, 93)
        Me._lblMargini.Name = "_lblMargini"
        Me._lblMargini.Size = New System.Drawing.Size(41, 13)
        Me._lblMargini.TabIndex = 89
        Me._lblMargini.Text = "Margini"
        '
        '_ckbOrientamentoOrizzontale
        '
        Me._ckbOrientamentoOrizzontale.AutoSize = True
        Me._ckbOrientamentoOrizzontale.ForeColor = System.Drawing.Color.Black
        Me._ckbOrientamentoOrizzontale.Location = New System.Drawing.Point(307, 185)
        Me._ckbOrientamentoOrizzontale.Name = "_ckbOrientamentoOrizzontale"
        Me._ckbOrientamentoOrizzontale.Size = New System.Drawing.Size(144, 17)
        Me._ckbOrientamentoOrizzontale.TabIndex = 88
        Me._ckbOrientamentoOrizzontale.Text = "Orientamento Orizzontale"
        Me._ckbOrientamentoOrizzontale.UseVisualStyleBackColor = True
        '
        '_tbpEditor
        '
        Me._tbpEditor.Controls.Add(Me._lblDinNomeCasella)
        Me._tbpEditor.Controls.Add(Me._nupEtichettaFontSize)
        Me._tbpEditor.Controls.Add(Me._nupEtichettaH)
        Me._tbpEditor.Controls.Add(Me._nupEtichettaW)
        Me._tbpEditor.Controls.Add(Me._nupEtichettaY)
        Me._tbpEditor.Controls.Add(Me._nupEtichettaX)
        Me._tbpEditor.Controls.Add(Me._ckbNumeroStandard)
        Me._tbpEditor.Controls.Add(Me._lblFontColor)
        Me._tbpEditor.Controls.Add(Me._lblContenitore)
        Me._tbpEditor.Controls.Add(Me._ckbAggiungiAsterischi)
        Me._tbpEditor.Controls.Add(Me._ckbStampaBordi)
        Me._tbpEditor.Controls.Add(Me._cmbFont)
        Me._tbpEditor.Controls.Add(Me._lblTesto)
        Me._tbpEditor.Controls.Add(Me._txtTesto)
        Me._tbpEditor.Controls.Add(Me._ckbFontUnderline)
        Me._tbpEditor.Controls.Add(Me._ckbFontItalic)
        Me._tbpEditor.Controls.Add(Me._ckbFontBold)
        Me._tbpEditor.Controls.Add(Me._lblX)
        Me._tbpEditor.Controls.Add(Me._lblY)
        Me._tbpEditor.Controls.Add(Me._lblW)
        Me._tbpEditor.Controls.Add(Me._lblH)
        Me._tbpEditor.Location = New System.Drawing.Point(4, Me._casellaFontSizeDefault)
        Me._tbpEditor.Name = "_tbpEditor"
        Me._tbpEditor.Padding = New System.Windows.Forms.Padding(3)
        Me._tbpEditor.Size = New System.Drawing.Size(474, 226)
        Me._tbpEditor.TabIndex = 1
        Me._tbpEditor.Text = "Editor"
        Me._tbpEditor.UseVisualStyleBackColor = True
        '
        '_lblDinNomeCasella
        '
        Me._lblDinNomeCasella.AutoSize = True
        Me._lblDinNomeCasella.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDinNomeCasella.ForeColor = System.Drawing.Color.Black
        Me._lblDinNomeCasella.Location = New System.Drawing.Point(68, 12)
        Me._lblDinNomeCasella.Name = "_lblDinNomeCasella"
        Me._lblDinNomeCasella.Size = New System.Drawing.Size(95, 24)
        Me._lblDinNomeCasella.TabIndex = 148
        Me._lblDinNomeCasella.Text = "Casella 1"
        '
        '_nupEtichettaFontSize
        '
        Me._nupEtichettaFontSize.Location = New System.Drawing.Point(228, 54)
        Me._nupEtichettaFontSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me._nupEtichettaFontSize.Name = "_nupEtichettaFontSize"
        Me._nupEtichettaFontSize.Size = New System.Drawing.Size(72, 20)
        Me._nupEtichettaFontSize.TabIndex = 147
        Me._nupEtichettaFontSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._nupEtichettaFontSize.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        '_nupEtichettaH
        '
        Me._nupEtichettaH.Location = New System.Drawing.Point(340, 96)
        Me._nupEtichettaH.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me._nupEtichettaH.Name = "_nupEtichettaH"
        Me._nupEtichettaH.Size = New System.Drawing.Size(72, 20)
        Me._nupEtichettaH.TabIndex = 146
        Me._nupEtichettaH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_nupEtichettaW
        '
        Me._nupEtichettaW.Location = New System.Drawing.Point(340, 70)
        Me._nupEtichettaW.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me._nupEtichettaW.Name = "_nupEtichettaW"
        Me._nupEtichettaW.Size = New System.Drawing.Size(72, 20)
        Me._nupEtichettaW.TabIndex = 145
        Me._nupEtichettaW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_nupEtichettaY
        '
        Me._nupEtichettaY.Location = New System.Drawing.Point(340, 44)
        Me._nupEtichettaY.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me._nupEtichettaY.Name = "_nupEtichettaY"
        Me._nupEtichettaY.Size = New System.Drawing.Size(72, 20)
        Me._nupEtichettaY.TabIndex = 144
        Me._nupEtichettaY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_nupEtichettaX
        '
        Me._nupEtichettaX.Location = New System.Drawing.Point(340, 18)
        Me._nupEtichettaX.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me._nupEtichettaX.Name = "_nupEtichettaX"
        Me._nupEtichettaX.Size = New System.Drawing.Size(72, 20)
        Me._nupEtichettaX.TabIndex = 143
        Me._nupEtichettaX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_ckbNumeroStandard
        '
        Me._ckbNumeroStandard.Appearance = System.Windows.Forms.Appearance.Button
        Me._ckbNumeroStandard.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ckbNumeroStandard.ForeColor = System.Drawing.Color.Black
        Me._ckbNumeroStandard.Location = New System.Drawing.Point(228, 80)
        Me._ckbNumeroStandard.Name = "_ckbNumeroStandard"
        Me._ckbNumeroStandard.Size = New System.Drawing.Size(30, 30)
        Me._ckbNumeroStandard.TabIndex = 142
        Me._ckbNumeroStandard.Text = ".00"
        Me._ckbNumeroStandard.UseVisualStyleBackColor = True
        '
        '_lblFontColor
        '
        Me._lblFontColor.BackColor = System.Drawing.Color.Black
        Me._lblFontColor.ForeColor = System.Drawing.Color.Black
        Me._lblFontColor.Location = New System.Drawing.Point(125, 85)
        Me._lblFontColor.Name = "_lblFontColor"
        Me._lblFontColor.Size = New System.Drawing.Size(20, 20)
        Me._lblFontColor.TabIndex = 136
        '
        '_lblContenitore
        '
        Me._lblContenitore.BackColor = System.Drawing.SystemColors.Control
        Me._lblContenitore.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblContenitore.ForeColor = System.Drawing.Color.Black
        Me._lblContenitore.Location = New System.Drawing.Point(120, 80)
        Me._lblContenitore.Name = "_lblContenitore"
        Me._lblContenitore.Size = New System.Drawing.Size(30, 30)
        Me._lblContenitore.TabIndex = 141
        '
        '_ckbAggiungiAsterischi
        '
        Me._ckbAggiungiAsterischi.Appearance = System.Windows.Forms.Appearance.Button
        Me._ckbAggiungiAsterischi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ckbAggiungiAsterischi.ForeColor = System.Drawing.Color.Black
        Me._ckbAggiungiAsterischi.Location = New System.Drawing.Point(192, 80)
        Me._ckbAggiungiAsterischi.Name = "_ckbAggiungiAsterischi"
        Me._ckbAggiungiAsterischi.Size = New System.Drawing.Size(30, 30)
        Me._ckbAggiungiAsterischi.TabIndex = 140
        Me._ckbAggiungiAsterischi.Text = "*.*"
        Me._ckbAggiungiAsterischi.UseVisualStyleBackColor = True
        '
        '_ckbStampaBordi
        '
        Me._ckbStampaBordi.Appearance = System.Windows.Forms.Appearance.Button
        Me._ckbStampaBordi.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ckbStampaBordi.ForeColor = System.Drawing.Color.Black
        Me._ckbStampaBordi.Location = New System.Drawing.Point(156, 80)
        Me._ckbStampaBordi.Name = "_ckbStampaBordi"
        Me._ckbStampaBordi.Size = New System.Drawing.Size(30, 30)
        Me._ckbStampaBordi.TabIndex = 139
        Me._ckbStampaBordi.Text = "[  ]"
        Me._ckbStampaBordi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._ckbStampaBordi.UseVisualStyleBackColor = True
        '
        '_cmbFont
        '
        Me._cmbFont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbFont.ForeColor = System.Drawing.Color.Black
        Me._cmbFont.FormattingEnabled = True
        Me._cmbFont.Location = New System.Drawing.Point(12, 53)
        Me._cmbFont.Name = "_cmbFont"
        Me._cmbFont.Size = New System.Drawing.Size(210, 21)
        Me._cmbFont.TabIndex = 131
        '
        '_lblTesto
        '
        Me._lblTesto.AutoSize = True
        Me._lblTesto.ForeColor = System.Drawing.Color.Black
        Me._lblTesto.Location = New System.Drawing.Point(6, 139)
        Me._lblTesto.Name = "_lblTesto"
        Me._lblTesto.Size = New System.Drawing.Size(34, 13)
        Me._lblTesto.TabIndex = 138
        Me._lblTesto.Text = "Testo"
        '
        '_txtTesto
        '
        Me._txtTesto.ForeColor = System.Drawing.Color.Black
        Me._txtTesto.Location = New System.Drawing.Point(6, 159)
        Me._txtTesto.Name = "_txtTesto"
        Me._txtTesto.Size = New System.Drawing.Size(460, 20)
        Me._txtTesto.TabIndex = 137
        '
        '_ckbFontUnderline
        '
        Me._ckbFontUnderline.Appearance = System.Windows.Forms.Appearance.Button
        Me._ckbFontUnderline.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ckbFontUnderline.ForeColor = System.Drawing.Color.Black
        Me._ckbFontUnderline.Location = New System.Drawing.Point(84, 80)
        Me._ckbFontUnderline.Name = "_ckbFontUnderline"
        Me._ckbFontUnderline.Size = New System.Drawing.Size(30, 30)
        Me._ckbFontUnderline.TabIndex = 135
        Me._ckbFontUnderline.Text = "U"
        Me._ckbFontUnderline.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._ckbFontUnderline.UseVisualStyleBackColor = True
        '
        '_ckbFontItalic
        '
        Me._ckbFontItalic.Appearance = System.Windows.Forms.Appearance.Button
        Me._ckbFontItalic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ckbFontItalic.ForeColor = System.Drawing.Color.Black
        Me._ckbFontItalic.Location = New System.Drawing.Point(48, 80)
        Me._ckbFontItalic.Name = "_ckbFontItalic"
        Me._ckbFontItalic.Size = New System.Drawing.Size(30, 30)
        Me._ckbFontItalic.TabIndex = 134
        Me._ckbFontItalic.Text = "I"
        Me._ckbFontItalic.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._ckbFontItalic.UseVisualStyleBackColor = True
        '
        '_ckbFontBold
        '
        Me._ckbFontBold.Appearance = System.Windows.Forms.Appearance.Button
        Me._ckbFontBold.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ckbFontBold.ForeColor = System.Drawing.Color.Black
        Me._ckbFontBold.Location = New System.Drawing.Point(12, 80)
        Me._ckbFontBold.Name = "_ckbFontBold"
        Me._ckbFontBold.Size = New System.Drawing.Size(30, 30)
        Me._ckbFontBold.TabIndex = 133
        Me._ckbFontBold.Text = "B"
        Me._ckbFontBold.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._ckbFontBold.UseVisualStyleBackColor = True
        '
        '_lblX
        '
        Me._lblX.AutoSize = True
        Me._lblX.ForeColor = System.Drawing.Color.Black
        Me._lblX.Location = New System.Drawing.Point(418, 20)
        Me._lblX.Name = "_lblX"
        Me._lblX.Size = New System.Drawing.Size(14, 13)
        Me._lblX.TabIndex = 127
        Me._lblX.Text = "X"
        '
        '_lblY
        '
        Me._lblY.AutoSize = True
        Me._lblY.ForeColor = System.Drawing.Color.Black
        Me._lblY.Location = New System.Drawing.Point(418, 46)
        Me._lblY.Name = "_lblY"
        Me._lblY.Size = New System.Drawing.Size(14, 13)
        Me._lblY.TabIndex = 128
        Me._lblY.Text = "Y"
        '
        '_lblW
        '
        Me._lblW.AutoSize = True
        Me._lblW.ForeColor = System.Drawing.Color.Black
        Me._lblW.Location = New System.Drawing.Point(418, 72)
        Me._lblW.Name = "_lblW"
        Me._lblW.Size = New System.Drawing.Size(31, 13)
        Me._lblW.TabIndex = 129
        Me._lblW.Text = "Base"
        '
        '_lblH
        '
        Me._lblH.AutoSize = True
        Me._lblH.ForeColor = System.Drawing.Color.Black
        Me._lblH.Location = New System.Drawing.Point(420, 98)
        Me._lblH.Name = "_lblH"
        Me._lblH.Size = New System.Drawing.Size(41, 13)
        Me._lblH.TabIndex = 130
        Me._lblH.Text = "Altezza"
        '
        '_tbpTegola
        '
        Me._tbpTegola.Controls.Add(Me._nupTegolaNR)
        Me._tbpTegola.Controls.Add(Me._nupTegolaNC)
        Me._tbpTegola.Controls.Add(Me._nupTegolaSV)
        Me._tbpTegola.Controls.Add(Me._nupTegolaSO)
        Me._tbpTegola.Controls.Add(Me._nupTegolaH)
        Me._tbpTegola.Controls.Add(Me._nupTegolaW)
        Me._tbpTegola.Controls.Add(Me._nupTegolaY)
        Me._tbpTegola.Controls.Add(Me._nupTegolaX)
        Me._tbpTegola.Controls.Add(Me._lblTegolaNR)
        Me._tbpTegola.Controls.Add(Me._lblTegolaNC)
        Me._tbpTegola.Controls.Add(Me._lblTegolaSV)
        Me._tbpTegola.Controls.Add(Me._lblTegolaSO)
        Me._tbpTegola.Controls.Add(Me._lblTegolaH)
        Me._tbpTegola.Controls.Add(Me._lblTegolaW)
        Me._tbpTegola.Controls.Add(Me._lblTegolaY)
        Me._tbpTegola.Controls.Add(Me._lblTegolaX)
        Me._tbpTegola.Controls.Add(Me._ckbTegolaAttiva)
        Me._tbpTegola.Location = New System.Drawing.Point(4, Me._casellaFontSizeDefault)
        Me._tbpTegola.Name = "_tbpTegola"
        Me._tbpTegola.Size = New System.Drawing.Size(474, 226)
        Me._tbpTegola.TabIndex = 2
        Me._tbpTegola.Text = "Tegola"
        Me._tbpTegola.UseVisualStyleBackColor = True
        '
        '_nupTegolaNR
        '
        Me._nupTegolaNR.Location = New System.Drawing.Point(226, 133)
        Me._nupTegolaNR.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me._nupTegolaNR.Name = "_nupTegolaNR"
        Me._nupTegolaNR.Size = New System.Drawing.Size(72, 20)
        Me._nupTegolaNR.TabIndex = 151
        Me._nupTegolaNR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_nupTegolaNC
        '
        Me._nupTegolaNC.Location = New System.Drawing.Point(226, 107)
        Me._nupTegolaNC.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me._nupTegolaNC.Name = "_nupTegolaNC"
        Me._nupTegolaNC.Size = New System.Drawing.Size(72, 20)
        Me._nupTegolaNC.TabIndex = 150
        Me._nupTegolaNC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_nupTegolaSV
        '
        Me._nupTegolaSV.Location = New System.Drawing.Point(226, 81)
        Me._nupTegolaSV.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me._nupTegolaSV.Name = "_nupTegolaSV"
        Me._nupTegolaSV.Size = New System.Drawing.Size(72, 20)
        Me._nupTegolaSV.TabIndex = 149
        Me._nupTegolaSV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_nupTegolaSO
        '
        Me._nupTegolaSO.Location = New System.Drawing.Point(226, 55)
        Me._nupTegolaSO.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me._nupTegolaSO.Name = "_nupTegolaSO"
        Me._nupTegolaSO.Size = New System.Drawing.Size(72, 20)
        Me._nupTegolaSO.TabIndex = 148
        Me._nupTegolaSO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_nupTegolaH
        '
        Me._nupTegolaH.Location = New System.Drawing.Point(48, 133)
        Me._nupTegolaH.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me._nupTegolaH.Name = "_nupTegolaH"
        Me._nupTegolaH.Size = New System.Drawing.Size(72, 20)
        Me._nupTegolaH.TabIndex = 147
        Me._nupTegolaH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_nupTegolaW
        '
        Me._nupTegolaW.Location = New System.Drawing.Point(48, 107)
        Me._nupTegolaW.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me._nupTegolaW.Name = "_nupTegolaW"
        Me._nupTegolaW.Size = New System.Drawing.Size(72, 20)
        Me._nupTegolaW.TabIndex = 146
        Me._nupTegolaW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_nupTegolaY
        '
        Me._nupTegolaY.Location = New System.Drawing.Point(48, 81)
        Me._nupTegolaY.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me._nupTegolaY.Name = "_nupTegolaY"
        Me._nupTegolaY.Size = New System.Drawing.Size(72, 20)
        Me._nupTegolaY.TabIndex = 145
        Me._nupTegolaY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_nupTegolaX
        '
        Me._nupTegolaX.Location = New System.Drawing.Point(48, 55)
        Me._nupTegolaX.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me._nupTegolaX.Name = "_nupTegolaX"
        Me._nupTegolaX.Size = New System.Drawing.Size(72, 20)
        Me._nupTegolaX.TabIndex = 144
        Me._nupTegolaX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_lblTegolaNR
        '
        Me._lblTegolaNR.AutoSize = True
        Me._lblTegolaNR.ForeColor = System.Drawing.Color.Black
        Me._lblTegolaNR.Location = New System.Drawing.Point(312, 135)
        Me._lblTegolaNR.Name = "_lblTegolaNR"
        Me._lblTegolaNR.Size = New System.Drawing.Size(70, 13)
        Me._lblTegolaNR.TabIndex = 131
        Me._lblTegolaNR.Text = "Numero righe"
        '
        '_lblTegolaNC
        '
        Me._lblTegolaNC.AutoSize = True
        Me._lblTegolaNC.ForeColor = System.Drawing.Color.Black
        Me._lblTegolaNC.Location = New System.Drawing.Point(312, 109)
        Me._lblTegolaNC.Name = "_lblTegolaNC"
        Me._lblTegolaNC.Size = New System.Drawing.Size(85, 13)
        Me._lblTegolaNC.TabIndex = 130
        Me._lblTegolaNC.Text = "Numero colonne"
        '
        '_lblTegolaSV
        '
        Me._lblTegolaSV.AutoSize = True
        Me._lblTegolaSV.ForeColor = System.Drawing.Color.Black
        Me._lblTegolaSV.Location = New System.Drawing.Point(312, 83)
        Me._lblTegolaSV.Name = "_lblTegolaSV"
        Me._lblTegolaSV.Size = New System.Drawing.Size(100, 13)
        Me._lblTegolaSV.TabIndex = 129
        Me._lblTegolaSV.Text = "Spaziatura verticale"
        '
        '_lblTegolaSO
        '
        Me._lblTegolaSO.AutoSize = True
        Me._lblTegolaSO.ForeColor = System.Drawing.Color.Black
        Me._lblTegolaSO.Location = New System.Drawing.Point(310, 57)
        Me._lblTegolaSO.Name = "_lblTegolaSO"
        Me._lblTegolaSO.Size = New System.Drawing.Size(110, 13)
        Me._lblTegolaSO.TabIndex = 128
        Me._lblTegolaSO.Text = "Spaziatura orizzontale"
        '
        '_lblTegolaH
        '
        Me._lblTegolaH.AutoSize = True
        Me._lblTegolaH.ForeColor = System.Drawing.Color.Black
        Me._lblTegolaH.Location = New System.Drawing.Point(129, 135)
        Me._lblTegolaH.Name = "_lblTegolaH"
        Me._lblTegolaH.Size = New System.Drawing.Size(41, 13)
        Me._lblTegolaH.TabIndex = 127
        Me._lblTegolaH.Text = "Altezza"
        '
        '_lblTegolaW
        '
        Me._lblTegolaW.AutoSize = True
        Me._lblTegolaW.ForeColor = System.Drawing.Color.Black
        Me._lblTegolaW.Location = New System.Drawing.Point(129, 109)
        Me._lblTegolaW.Name = "_lblTegolaW"
        Me._lblTegolaW.Size = New System.Drawing.Size(56, 13)
        Me._lblTegolaW.TabIndex = 126
        Me._lblTegolaW.Text = "Larghezza"
        '
        '_lblTegolaY
        '
        Me._lblTegolaY.AutoSize = True
        Me._lblTegolaY.ForeColor = System.Drawing.Color.Black
        Me._lblTegolaY.Location = New System.Drawing.Point(129, 83)
        Me._lblTegolaY.Name = "_lblTegolaY"
        Me._lblTegolaY.Size = New System.Drawing.Size(41, 13)
        Me._lblTegolaY.TabIndex = 125
        Me._lblTegolaY.Text = "Inizio Y"
        '
        '_lblTegolaX
        '
        Me._lblTegolaX.AutoSize = True
        Me._lblTegolaX.ForeColor = System.Drawing.Color.Black
        Me._lblTegolaX.Location = New System.Drawing.Point(129, 57)
        Me._lblTegolaX.Name = "_lblTegolaX"
        Me._lblTegolaX.Size = New System.Drawing.Size(41, 13)
        Me._lblTegolaX.TabIndex = 124
        Me._lblTegolaX.Text = "Inizio X"
        '
        '_ckbTegolaAttiva
        '
        Me._ckbTegolaAttiva.ForeColor = System.Drawing.Color.Black
        Me._ckbTegolaAttiva.Location = New System.Drawing.Point(27, 15)
        Me._ckbTegolaAttiva.Name = "_ckbTegolaAttiva"
        Me._ckbTegolaAttiva.Size = New System.Drawing.Size(102, 26)
        Me._ckbTegolaAttiva.TabIndex = 110
        Me._ckbTegolaAttiva.Text = "Attiva tegola"
        Me._ckbTegolaAttiva.UseVisualStyleBackColor = True
        '
        '_tbpStampaUnione
        '
        Me._tbpStampaUnione.Controls.Add(Me._grbOrdinamento)
        Me._tbpStampaUnione.Controls.Add(Me._grbFiltro)
        Me._tbpStampaUnione.Controls.Add(Me._rdbQuery)
        Me._tbpStampaUnione.Controls.Add(Me._rdbTabella)
        Me._tbpStampaUnione.Controls.Add(Me._bnDisassocia)
        Me._tbpStampaUnione.Controls.Add(Me._bnAssocia)
        Me._tbpStampaUnione.Controls.Add(Me._lblCAMPI)
        Me._tbpStampaUnione.Controls.Add(Me._lsbCAMPI)
        Me._tbpStampaUnione.Controls.Add(Me._cmbTABELLA)
        Me._tbpStampaUnione.Location = New System.Drawing.Point(4, Me._casellaFontSizeDefault)
        Me._tbpStampaUnione.Name = "_tbpStampaUnione"
        Me._tbpStampaUnione.Size = New System.Drawing.Size(474, 226)
        Me._tbpStampaUnione.TabIndex = 3
        Me._tbpStampaUnione.Text = "Stampa unione"
        Me._tbpStampaUnione.UseVisualStyleBackColor = True
        '
        '_grbOrdinamento
        '
        Me._grbOrdinamento.Controls.Add(Me._rdbDESC)
        Me._grbOrdinamento.Controls.Add(Me._rdbASC)
        Me._grbOrdinamento.Controls.Add(Me._lblOrdinamento)
        Me._grbOrdinamento.Controls.Add(Me._chkOrdinamento)
        Me._grbOrdinamento.ForeColor = System.Drawing.Color.Black
        Me._grbOrdinamento.Location = New System.Drawing.Point(4, 146)
        Me._grbOrdinamento.Name = "_grbOrdinamento"
        Me._grbOrdinamento.Size = New System.Drawing.Size(284, 58)
        Me._grbOrdinamento.TabIndex = 133
        Me._grbOrdinamento.TabStop = False
        Me._grbOrdinamento.Text = "Ordinamento"
        '
        '_rdbDESC
        '
        Me._rdbDESC.AutoSize = True
        Me._rdbDESC.Location = New System.Drawing.Point(186, 35)
        Me._rdbDESC.Name = "_rdbDESC"
        Me._rdbDESC.Size = New System.Drawing.Size(48, 17)
        Me._rdbDESC.TabIndex = 121
        Me._rdbDESC.Text = "Z...A"
        Me._rdbDESC.UseVisualStyleBackColor = True
        '
        '_rdbASC
        '
        Me._rdbASC.AutoSize = True
        Me._rdbASC.Checked = True
        Me._rdbASC.Location = New System.Drawing.Point(80, 35)
        Me._rdbASC.Name = "_rdbASC"
        Me._rdbASC.Size = New System.Drawing.Size(48, 17)
        Me._rdbASC.TabIndex = 120
        Me._rdbASC.TabStop = True
        Me._rdbASC.Text = "A...Z"
        Me._rdbASC.UseVisualStyleBackColor = True
        '
        '_lblOrdinamento
        '
        Me._lblOrdinamento.BackColor = System.Drawing.Color.White
        Me._lblOrdinamento.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblOrdinamento.Location = New System.Drawing.Point(80, 12)
        Me._lblOrdinamento.Name = "_lblOrdinamento"
        Me._lblOrdinamento.Size = New System.Drawing.Size(145, 21)
        Me._lblOrdinamento.TabIndex = 119
        Me._lblOrdinamento.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_chkOrdinamento
        '
        Me._chkOrdinamento.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkOrdinamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOrdinamento.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._chkOrdinamento.Location = New System.Drawing.Point(6, 16)
        Me._chkOrdinamento.Name = "_chkOrdinamento"
        Me._chkOrdinamento.Size = New System.Drawing.Size(32, 32)
        Me._chkOrdinamento.TabIndex = 118
        Me._chkOrdinamento.Text = "A.Z"
        Me._chkOrdinamento.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chkOrdinamento.UseVisualStyleBackColor = True
        '
        '_grbFiltro
        '
        Me._grbFiltro.Controls.Add(Me._chkInCUSTOM)
        Me._grbFiltro.Controls.Add(Me._dtpDallaData)
        Me._grbFiltro.Controls.Add(Me._mtbOra)
        Me._grbFiltro.Controls.Add(Me._lblAlle)
        Me._grbFiltro.Controls.Add(Me._chkFiltro)
        Me._grbFiltro.Controls.Add(Me._txtA)
        Me._grbFiltro.Controls.Add(Me._lblFiltro)
        Me._grbFiltro.Controls.Add(Me._txtDa)
        Me._grbFiltro.Controls.Add(Me._lblDa)
        Me._grbFiltro.Controls.Add(Me._lblA)
        Me._grbFiltro.ForeColor = System.Drawing.Color.Black
        Me._grbFiltro.Location = New System.Drawing.Point(4, 62)
        Me._grbFiltro.Name = "_grbFiltro"
        Me._grbFiltro.Size = New System.Drawing.Size(284, 82)
        Me._grbFiltro.TabIndex = 132
        Me._grbFiltro.TabStop = False
        Me._grbFiltro.Text = "Filtro"
        '
        '_chkInCUSTOM
        '
        Me._chkInCUSTOM.AutoSize = True
        Me._chkInCUSTOM.Location = New System.Drawing.Point(217, 14)
        Me._chkInCUSTOM.Name = "_chkInCUSTOM"
        Me._chkInCUSTOM.Size = New System.Drawing.Size(61, 17)
        Me._chkInCUSTOM.TabIndex = 126
        Me._chkInCUSTOM.Text = "Custom"
        Me._chkInCUSTOM.UseVisualStyleBackColor = True
        '
        '_dtpDallaData
        '
        Me._dtpDallaData.Location = New System.Drawing.Point(80, 35)
        Me._dtpDallaData.Name = "_dtpDallaData"
        Me._dtpDallaData.Size = New System.Drawing.Size(188, 20)
        Me._dtpDallaData.TabIndex = 125
        Me._dtpDallaData.Visible = False
        '
        '_mtbOra
        '
        Me._mtbOra.Location = New System.Drawing.Point(80, 58)
        Me._mtbOra.Mask = "00:00"
        Me._mtbOra.Name = "_mtbOra"
        Me._mtbOra.Size = New System.Drawing.Size(100, 20)
        Me._mtbOra.TabIndex = 124
        Me._mtbOra.Text = "0000"
        Me._mtbOra.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._mtbOra.ValidatingType = GetType(Date)
        Me._mtbOra.Visible = False
        '
        '_lblAlle
        '
        Me._lblAlle.AutoSize = True
        Me._lblAlle.Location = New System.Drawing.Point(44, 61)
        Me._lblAlle.Name = "_lblAlle"
        Me._lblAlle.Size = New System.Drawing.Size(32, 13)
        Me._lblAlle.TabIndex = 123
        Me._lblAlle.Text = "alle..."
        Me._lblAlle.Visible = False
        '
        '_chkFiltro
        '
        Me._chkFiltro.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkFiltro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkFiltro.Location = New System.Drawing.Point(6, 19)
        Me._chkFiltro.Name = "_chkFiltro"
        Me._chkFiltro.Size = New System.Drawing.Size(32, 32)
        Me._chkFiltro.TabIndex = 117
        Me._chkFiltro.Text = "\ /"
        Me._chkFiltro.UseVisualStyleBackColor = True
        '
        '_txtA
        '
        Me._txtA.Location = New System.Drawing.Point(80, 58)
        Me._txtA.Name = "_txtA"
        Me._txtA.Size = New System.Drawing.Size(134, 20)
        Me._txtA.TabIndex = 122
        '
        '_lblFiltro
        '
        Me._lblFiltro.BackColor = System.Drawing.Color.White
        Me._lblFiltro.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblFiltro.Location = New System.Drawing.Point(80, 11)
        Me._lblFiltro.Name = "_lblFiltro"
        Me._lblFiltro.Size = New System.Drawing.Size(134, 21)
        Me._lblFiltro.TabIndex = 118
        Me._lblFiltro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_txtDa
        '
        Me._txtDa.Location = New System.Drawing.Point(80, 35)
        Me._txtDa.Name = "_txtDa"
        Me._txtDa.Size = New System.Drawing.Size(145, 20)
        Me._txtDa.TabIndex = 121
        '
        '_lblDa
        '
        Me._lblDa.AutoSize = True
        Me._lblDa.Location = New System.Drawing.Point(44, 38)
        Me._lblDa.Name = "_lblDa"
        Me._lblDa.Size = New System.Drawing.Size(30, 13)
        Me._lblDa.TabIndex = 119
        Me._lblDa.Text = "Da..."
        '
        '_lblA
        '
        Me._lblA.AutoSize = True
        Me._lblA.Location = New System.Drawing.Point(44, 61)
        Me._lblA.Name = "_lblA"
        Me._lblA.Size = New System.Drawing.Size(Me._casellaFontSizeDefault, 13)
        Me._lblA.TabIndex = 120
        Me._lblA.Text = "a..."
        '
        '_rdbQuery
        '
        Me._rdbQuery.AutoSize = True
        Me._rdbQuery.ForeColor = System.Drawing.Color.Black
        Me._rdbQuery.Location = New System.Drawing.Point(12, 35)
        Me._rdbQuery.Name = "_rdbQuery"
        Me._rdbQuery.Size = New System.Drawing.Size(53, 17)
        Me._rdbQuery.TabIndex = 131
        Me._rdbQuery.Text = "Query"
        Me._rdbQuery.UseVisualStyleBackColor = True
        '
        '_rdbTabella
        '
        Me._rdbTabella.AutoSize = True
        Me._rdbTabella.Checked = True
        Me._rdbTabella.ForeColor = System.Drawing.Color.Black
        Me._rdbTabella.Location = New System.Drawing.Point(12, 18)
        Me._rdbTabella.Name = "_rdbTabella"
        Me._rdbTabella.Size = New System.Drawing.Size(60, 17)
        Me._rdbTabella.TabIndex = 130
        Me._rdbTabella.TabStop = True
        Me._rdbTabella.Text = "Tabella"
        Me._rdbTabella.UseVisualStyleBackColor = True
        '
        '_bnDisassocia
        '
        Me._bnDisassocia.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnDisassocia.ForeColor = System.Drawing.Color.Red
        Me._bnDisassocia.Location = New System.Drawing.Point(432, 98)
        Me._bnDisassocia.Name = "_bnDisassocia"
        Me._bnDisassocia.Size = New System.Drawing.Size(32, 32)
        Me._bnDisassocia.TabIndex = 129
        Me._bnDisassocia.Text = "x"
        Me._bnDisassocia.UseVisualStyleBackColor = True
        '
        '_bnAssocia
        '
        Me._bnAssocia.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnAssocia.ForeColor = System.Drawing.Color.Black
        Me._bnAssocia.Location = New System.Drawing.Point(432, 56)
        Me._bnAssocia.Name = "_bnAssocia"
        Me._bnAssocia.Size = New System.Drawing.Size(32, 32)
        Me._bnAssocia.TabIndex = 128
        Me._bnAssocia.Text = ">"
        Me._bnAssocia.UseVisualStyleBackColor = True
        '
        '_lblCAMPI
        '
        Me._lblCAMPI.AutoSize = True
        Me._lblCAMPI.ForeColor = System.Drawing.Color.Black
        Me._lblCAMPI.Location = New System.Drawing.Point(431, 20)
        Me._lblCAMPI.Name = "_lblCAMPI"
        Me._lblCAMPI.Size = New System.Drawing.Size(36, 13)
        Me._lblCAMPI.TabIndex = 127
        Me._lblCAMPI.Text = "Campi"
        '
        '_lsbCAMPI
        '
        Me._lsbCAMPI.ForeColor = System.Drawing.Color.Black
        Me._lsbCAMPI.FormattingEnabled = True
        Me._lsbCAMPI.Location = New System.Drawing.Point(293, 20)
        Me._lsbCAMPI.Name = "_lsbCAMPI"
        Me._lsbCAMPI.Size = New System.Drawing.Size(130, 186)
        Me._lsbCAMPI.TabIndex = 126
        '
        '_cmbTABELLA
        '
        Me._cmbTABELLA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbTABELLA.ForeColor = System.Drawing.Color.Black
        Me._cmbTABELLA.FormattingEnabled = True
        Me._cmbTABELLA.Location = New System.Drawing.Point(90, 25)
        Me._cmbTABELLA.Name = "_cmbTABELLA"
        Me._cmbTABELLA.Size = New System.Drawing.Size(173, 21)
        Me._cmbTABELLA.TabIndex = 125
        '
        '_tbpCustom
        '
        Me._tbpCustom.Controls.Add(Me._btnInserisciCUSTOM)
        Me._tbpCustom.Controls.Add(Me._btnEliminaCUSTOM)
        Me._tbpCustom.Controls.Add(Me._btnClearCUSTOM)
        Me._tbpCustom.Controls.Add(Me._lblTestoCUSTOM)
        Me._tbpCustom.Controls.Add(Me._txtElencoCUSTOM)
        Me._tbpCustom.Controls.Add(Me._lsbElencoCUSTOM)
        Me._tbpCustom.Location = New System.Drawing.Point(4, Me._casellaFontSizeDefault)
        Me._tbpCustom.Name = "_tbpCustom"
        Me._tbpCustom.Size = New System.Drawing.Size(474, 226)
        Me._tbpCustom.TabIndex = 4
        Me._tbpCustom.Text = "Custom"
        Me._tbpCustom.UseVisualStyleBackColor = True
        '
        '_btnInserisciCUSTOM
        '
        Me._btnInserisciCUSTOM.ForeColor = System.Drawing.Color.Black
        Me._btnInserisciCUSTOM.Location = New System.Drawing.Point(267, 23)
        Me._btnInserisciCUSTOM.Name = "_btnInserisciCUSTOM"
        Me._btnInserisciCUSTOM.Size = New System.Drawing.Size(72, 32)
        Me._btnInserisciCUSTOM.TabIndex = 123
        Me._btnInserisciCUSTOM.Text = "Inserisci"
        Me._btnInserisciCUSTOM.UseVisualStyleBackColor = True
        '
        '_btnEliminaCUSTOM
        '
        Me._btnEliminaCUSTOM.ForeColor = System.Drawing.Color.Black
        Me._btnEliminaCUSTOM.Location = New System.Drawing.Point(267, 133)
        Me._btnEliminaCUSTOM.Name = "_btnEliminaCUSTOM"
        Me._btnEliminaCUSTOM.Size = New System.Drawing.Size(72, 32)
        Me._btnEliminaCUSTOM.TabIndex = 122
        Me._btnEliminaCUSTOM.Text = "Elimina"
        Me._btnEliminaCUSTOM.UseVisualStyleBackColor = True
        '
        '_btnClearCUSTOM
        '
        Me._btnClearCUSTOM.ForeColor = System.Drawing.Color.Black
        Me._btnClearCUSTOM.Location = New System.Drawing.Point(267, 171)
        Me._btnClearCUSTOM.Name = "_btnClearCUSTOM"
        Me._btnClearCUSTOM.Size = New System.Drawing.Size(104, 32)
        Me._btnClearCUSTOM.TabIndex = 121
        Me._btnClearCUSTOM.Text = "Elimina Tutto"
        Me._btnClearCUSTOM.UseVisualStyleBackColor = True
        '
        '_lblTestoCUSTOM
        '
        Me._lblTestoCUSTOM.AutoSize = True
        Me._lblTestoCUSTOM.ForeColor = System.Drawing.Color.Black
        Me._lblTestoCUSTOM.Location = New System.Drawing.Point(13, 11)
        Me._lblTestoCUSTOM.Name = "_lblTestoCUSTOM"
        Me._lblTestoCUSTOM.Size = New System.Drawing.Size(34, 13)
        Me._lblTestoCUSTOM.TabIndex = 120
        Me._lblTestoCUSTOM.Text = "Testo"
        '
        '_txtElencoCUSTOM
        '
        Me._txtElencoCUSTOM.ForeColor = System.Drawing.Color.Black
        Me._txtElencoCUSTOM.Location = New System.Drawing.Point(16, 30)
        Me._txtElencoCUSTOM.Name = "_txtElencoCUSTOM"
        Me._txtElencoCUSTOM.Size = New System.Drawing.Size(229, 20)
        Me._txtElencoCUSTOM.TabIndex = 119
        '
        '_lsbElencoCUSTOM
        '
        Me._lsbElencoCUSTOM.ForeColor = System.Drawing.Color.Black
        Me._lsbElencoCUSTOM.FormattingEnabled = True
        Me._lsbElencoCUSTOM.Location = New System.Drawing.Point(16, 56)
        Me._lsbElencoCUSTOM.Name = "_lsbElencoCUSTOM"
        Me._lsbElencoCUSTOM.Size = New System.Drawing.Size(229, 147)
        Me._lsbElencoCUSTOM.TabIndex = 118
        '
        '_btnSalva
        '
        Me._btnSalva.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnSalva.ForeColor = System.Drawing.Color.White
        Me._btnSalva.Location = New System.Drawing.Point(602, 229)
        Me._btnSalva.Name = "_btnSalva"
        Me._btnSalva.Size = New System.Drawing.Size(72, 32)
        Me._btnSalva.TabIndex = 122
        Me._btnSalva.Text = "Salva"
        Me._btnSalva.UseVisualStyleBackColor = False
        '
        '_btnCarica
        '
        Me._btnCarica.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnCarica.ForeColor = System.Drawing.Color.White
        Me._btnCarica.Location = New System.Drawing.Point(680, 229)
        Me._btnCarica.Name = "_btnCarica"
        Me._btnCarica.Size = New System.Drawing.Size(72, 32)
        Me._btnCarica.TabIndex = 123
        Me._btnCarica.Text = "Carica"
        Me._btnCarica.UseVisualStyleBackColor = False
        '
        '_OpenFileDialog
        '
        Me._OpenFileDialog.InitialDirectory = "C:\"
        '
        'A300_LabelSystem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(844, 626)
        Me.Controls.Add(Me._btnCarica)
        Me.Controls.Add(Me._btnSalva)
        Me.Controls.Add(Me.CONSOLE)
        Me.Controls.Add(Me._btnEliminaTutto)
        Me.Controls.Add(Me._ckbVisualizzaBordi)
        Me.Controls.Add(Me._btnEliminaCasella)
        Me.Controls.Add(Me._lsbElencoCaselle)
        Me.Controls.Add(Me._btnStampa)
        Me.Controls.Add(Me._vsbDocumento)
        Me.Controls.Add(Me._hsbDocumento)
        Me.Controls.Add(Me._panDocumento)
        Me.Controls.Add(Me._btnAnnulla)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = Me.NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._panDocumento.ResumeLayout(False)
        CType(Me._pictPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CONSOLE.ResumeLayout(False)
        Me._tbpImpostazioni.ResumeLayout(False)
        Me._tbpImpostazioni.PerformLayout()
        CType(Me._nupEtichetteDaStampare, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._nupMargineInf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._nupMargineDx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._nupMargineSx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._nupMargineSup, System.ComponentModel.ISupportInitialize).EndInit()
        Me._tbpEditor.ResumeLayout(False)
        Me._tbpEditor.PerformLayout()
        CType(Me._nupEtichettaFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._nupEtichettaH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._nupEtichettaW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._nupEtichettaY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._nupEtichettaX, System.ComponentModel.ISupportInitialize).EndInit()
        Me._tbpTegola.ResumeLayout(False)
        Me._tbpTegola.PerformLayout()
        CType(Me._nupTegolaNR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._nupTegolaNC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._nupTegolaSV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._nupTegolaSO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._nupTegolaH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._nupTegolaW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._nupTegolaY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._nupTegolaX, System.ComponentModel.ISupportInitialize).EndInit()
        Me._tbpStampaUnione.ResumeLayout(False)
        Me._tbpStampaUnione.PerformLayout()
        Me._grbOrdinamento.ResumeLayout(False)
        Me._grbOrdinamento.PerformLayout()
        Me._grbFiltro.ResumeLayout(False)
        Me._grbFiltro.PerformLayout()
        Me._tbpCustom.ResumeLayout(False)
        Me._tbpCustom.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
