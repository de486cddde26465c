Partial Class A023_Operatori
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me._tabOperatori = New System.Windows.Forms.TabControl
        Me._pgGeneral = New System.Windows.Forms.TabPage
        Me._gbScadenzaPwd = New System.Windows.Forms.GroupBox
        Me._chkPwdNoScad = New System.Windows.Forms.CheckBox
        Me._dtpFinePwd = New System.Windows.Forms.DateTimePicker
        Me._dtpInizioPwd = New System.Windows.Forms.DateTimePicker
        Me._lblInizioPwd = New System.Windows.Forms.Label
        Me._lblFinePwd = New System.Windows.Forms.Label
        Me._gbAutenticazione = New System.Windows.Forms.GroupBox
        Me._txtImpronteBiometriche = New System.Windows.Forms.TextBox
        Me._lblImpronteBiometriche = New System.Windows.Forms.Label
        Me._txtConfermaPwd = New System.Windows.Forms.TextBox
        Me._lblConfermaPwd = New System.Windows.Forms.Label
        Me._bnGeneraBc = New System.Windows.Forms.Button
        Me._txtPwd = New System.Windows.Forms.TextBox
        Me._lblPwd = New System.Windows.Forms.Label
        Me._txtBarcode = New System.Windows.Forms.TextBox
        Me._lblBarcode = New System.Windows.Forms.Label
        Me._txtUtente = New System.Windows.Forms.TextBox
        Me._lblUtente = New System.Windows.Forms.Label
        Me._gbTipoUtente = New System.Windows.Forms.GroupBox
        Me._cmbTipologiaOperatore = New System.Windows.Forms.ComboBox
        Me._lblTipologiaOperatore = New System.Windows.Forms.Label
        Me._gbDatiFisc = New System.Windows.Forms.GroupBox
        Me._txtCodFiscale = New System.Windows.Forms.TextBox
        Me._lblCodFiscale = New System.Windows.Forms.Label
        Me._txtIva = New System.Windows.Forms.TextBox
        Me._lblIva = New System.Windows.Forms.Label
        Me._gbRecapiti = New System.Windows.Forms.GroupBox
        Me._txtWeb = New System.Windows.Forms.TextBox
        Me._lblWeb = New System.Windows.Forms.Label
        Me._txtMail = New System.Windows.Forms.TextBox
        Me._txtCellulare = New System.Windows.Forms.TextBox
        Me._txtFax = New System.Windows.Forms.TextBox
        Me._txtTelefono = New System.Windows.Forms.TextBox
        Me._txtVia = New System.Windows.Forms.TextBox
        Me._lblMail = New System.Windows.Forms.Label
        Me._lblCellulare = New System.Windows.Forms.Label
        Me._lblFax = New System.Windows.Forms.Label
        Me._lblTelefono = New System.Windows.Forms.Label
        Me._lblVia = New System.Windows.Forms.Label
        Me._cmbComune = New System.Windows.Forms.ComboBox
        Me._lblComune = New System.Windows.Forms.Label
        Me._gbGeneral = New System.Windows.Forms.GroupBox
        Me._txtCodOperatore = New System.Windows.Forms.TextBox
        Me._txtNome = New System.Windows.Forms.TextBox
        Me._txtCognome = New System.Windows.Forms.TextBox
        Me._txtDenominazione = New System.Windows.Forms.TextBox
        Me._lblDenominazione = New System.Windows.Forms.Label
        Me._lblCognome = New System.Windows.Forms.Label
        Me._lblCodice = New System.Windows.Forms.Label
        Me._lblNome = New System.Windows.Forms.Label
        Me._pgMonetaria = New System.Windows.Forms.TabPage
        Me._gb_statistica = New System.Windows.Forms.GroupBox
        Me._cmbAziende = New System.Windows.Forms.ComboBox
        Me._lblAzienda = New System.Windows.Forms.Label
        Me._chkAllAziende = New System.Windows.Forms.CheckBox
        Me._chk_prodotti = New System.Windows.Forms.CheckBox
        Me._chk_annullati = New System.Windows.Forms.CheckBox
        Me._rb_dettagliata = New System.Windows.Forms.RadioButton
        Me._chk_resi = New System.Windows.Forms.CheckBox
        Me._rb_periodico = New System.Windows.Forms.RadioButton
        Me._rb_giornaliero = New System.Windows.Forms.RadioButton
        Me._lblBoxMinFi = New System.Windows.Forms.Label
        Me._lblBoxOraFi = New System.Windows.Forms.Label
        Me._lblBoxMinIn = New System.Windows.Forms.Label
        Me._lblBoxOraIn = New System.Windows.Forms.Label
        Me._txtBoxMinFi = New System.Windows.Forms.MaskedTextBox
        Me._txtBoxOraFi = New System.Windows.Forms.MaskedTextBox
        Me._txtBoxMinIn = New System.Windows.Forms.MaskedTextBox
        Me._txtBoxOraIn = New System.Windows.Forms.MaskedTextBox
        Me._dtpAlladata = New System.Windows.Forms.DateTimePicker
        Me._dtpDalladata = New System.Windows.Forms.DateTimePicker
        Me._lblAlla = New System.Windows.Forms.Label
        Me._lblAnalizzaDalla = New System.Windows.Forms.Label
        Me._bn_Anteprima = New System.Windows.Forms.Button
        Me._gbCompensi = New System.Windows.Forms.GroupBox
        Me._txtCompensoPercentuale = New System.Windows.Forms.TextBox
        Me._lblCompensoPercentuale = New System.Windows.Forms.Label
        Me._txtCompensoFisso = New System.Windows.Forms.TextBox
        Me._bnAggiungi = New System.Windows.Forms.Button
        Me._cmbCategoria = New System.Windows.Forms.ComboBox
        Me._bnArticolo = New System.Windows.Forms.Button
        Me._txtArticolo = New System.Windows.Forms.TextBox
        Me._lblArticolo = New System.Windows.Forms.Label
        Me._lblCategoria = New System.Windows.Forms.Label
        Me._lstCompensi = New System.Windows.Forms.ListBox
        Me._lblCompensoFisso = New System.Windows.Forms.Label
        Me._gbFondoCassa = New System.Windows.Forms.GroupBox
        Me._txt1E = New System.Windows.Forms.TextBox
        Me._txtTotFondo = New System.Windows.Forms.TextBox
        Me._txtTotMonete = New System.Windows.Forms.TextBox
        Me._txt01E = New System.Windows.Forms.TextBox
        Me._txtTotBanconote = New System.Windows.Forms.TextBox
        Me._lbl1E = New System.Windows.Forms.Label
        Me._txt001E = New System.Windows.Forms.TextBox
        Me._txt002E = New System.Windows.Forms.TextBox
        Me._txt005E = New System.Windows.Forms.TextBox
        Me._txt02E = New System.Windows.Forms.TextBox
        Me._txt05E = New System.Windows.Forms.TextBox
        Me._txt200E = New System.Windows.Forms.TextBox
        Me._txt100E = New System.Windows.Forms.TextBox
        Me._txt5E = New System.Windows.Forms.TextBox
        Me._txt20E = New System.Windows.Forms.TextBox
        Me._txt2E = New System.Windows.Forms.TextBox
        Me._txt10E = New System.Windows.Forms.TextBox
        Me._txt50E = New System.Windows.Forms.TextBox
        Me._txt500E = New System.Windows.Forms.TextBox
        Me._lbl500E = New System.Windows.Forms.Label
        Me._lbl200E = New System.Windows.Forms.Label
        Me._lbl100E = New System.Windows.Forms.Label
        Me._lbl50E = New System.Windows.Forms.Label
        Me._lbl10E = New System.Windows.Forms.Label
        Me._lbl20E = New System.Windows.Forms.Label
        Me._lbl5E = New System.Windows.Forms.Label
        Me._lbl2E = New System.Windows.Forms.Label
        Me._lbl02E = New System.Windows.Forms.Label
        Me._lbl05E = New System.Windows.Forms.Label
        Me._lbl005E = New System.Windows.Forms.Label
        Me._lbl002E = New System.Windows.Forms.Label
        Me._lbl001E = New System.Windows.Forms.Label
        Me._lbl01E = New System.Windows.Forms.Label
        Me._lblTotBanconote = New System.Windows.Forms.Label
        Me._lblTotMonete = New System.Windows.Forms.Label
        Me._lblTotFondo = New System.Windows.Forms.Label
        Me._pgConsumo = New System.Windows.Forms.TabPage
        Me.gbSettaggiAutoConsumo = New System.Windows.Forms.GroupBox
        Me._chkAbilitaConsumi = New System.Windows.Forms.CheckBox
        Me._chkEscludiEsenti = New System.Windows.Forms.CheckBox
        Me._rbAvviso = New System.Windows.Forms.RadioButton
        Me._rbMsg = New System.Windows.Forms.RadioButton
        Me._bnEliminaConsumo = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me._txtAllert = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me._txtImportoGiornaliero = New Retail.textBoxCustomPlus(Me.components)
        Me._chkBloccaSforamento = New System.Windows.Forms.CheckBox
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._bnRicerca = New System.Windows.Forms.Button
        Me._bnElimina = New System.Windows.Forms.Button
        Me._bnInserisce = New System.Windows.Forms.Button
        Me._tabOperatori.SuspendLayout()
        Me._pgGeneral.SuspendLayout()
        Me._gbScadenzaPwd.SuspendLayout()
        Me._gbAutenticazione.SuspendLayout()
        Me._gbTipoUtente.SuspendLayout()
        Me._gbDatiFisc.SuspendLayout()
        Me._gbRecapiti.SuspendLayout()
        Me._gbGeneral.SuspendLayout()
        Me._pgMonetaria.SuspendLayout()
        Me._gb_statistica.SuspendLayout()
        Me._gbCompensi.SuspendLayout()
        Me._gbFondoCassa.SuspendLayout()
        Me._pgConsumo.SuspendLayout()
        Me.gbSettaggiAutoConsumo.SuspendLayout()
        Me.SuspendLayout()
        '
        '_tabOperatori
        '
        Me._tabOperatori.Controls.Add(Me._pgGeneral)
        Me._tabOperatori.Controls.Add(Me._pgMonetaria)
        Me._tabOperatori.Controls.Add(Me._pgConsumo)
        Me._tabOperatori.ForeColor = System.Drawing.SystemColors.ControlText
        Me._tabOperatori.Location = New System.Drawing.Point(13, 13)
        Me._tabOperatori.Margin = New System.Windows.Forms.Padding(0)
        Me._tabOperatori.Name = "_tabOperatori"
        Me._tabOperatori.Padding = New System.Drawing.Point(65, 3)
        Me._tabOperatori.SelectedIndex = 0
        Me._tabOperatori.Size = New System.Drawing.Size(556, 562)
        Me._tabOperatori.TabIndex = 154
        '
        '_pgGeneral
        '
        Me._pgGeneral.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pgGeneral.Controls.Add(Me._gbScadenzaPwd)
        Me._pgGeneral.Controls.Add(Me._gbAutenticazione)
        Me._pgGeneral.Controls.Add(Me._gbTipoUtente)
        Me._pgGeneral.Controls.Add(Me._gbDatiFisc)
        Me._pgGeneral.Controls.Add(Me._gbRecapiti)
        Me._pgGeneral.Controls.Add(Me._gbGeneral)
        Me._pgGeneral.ForeColor = System.Drawing.Color.White
        Me._pgGeneral.Location = New System.Drawing.Point(4, 22)
        Me._pgGeneral.Name = "_pgGeneral"
        Me._pgGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me._pgGeneral.Size = New System.Drawing.Size(548, 536)
        Me._pgGeneral.TabIndex = 0
        Me._pgGeneral.Text = "Generale"
        Me._pgGeneral.UseVisualStyleBackColor = True
        '
        '_gbScadenzaPwd
        '
        Me._gbScadenzaPwd.Controls.Add(Me._chkPwdNoScad)
        Me._gbScadenzaPwd.Controls.Add(Me._dtpFinePwd)
        Me._gbScadenzaPwd.Controls.Add(Me._dtpInizioPwd)
        Me._gbScadenzaPwd.Controls.Add(Me._lblInizioPwd)
        Me._gbScadenzaPwd.Controls.Add(Me._lblFinePwd)
        Me._gbScadenzaPwd.ForeColor = System.Drawing.Color.White
        Me._gbScadenzaPwd.Location = New System.Drawing.Point(10, 476)
        Me._gbScadenzaPwd.Name = "_gbScadenzaPwd"
        Me._gbScadenzaPwd.Size = New System.Drawing.Size(528, 66)
        Me._gbScadenzaPwd.TabIndex = 52
        Me._gbScadenzaPwd.TabStop = False
        Me._gbScadenzaPwd.Text = "Scadenza Password"
        '
        '_chkPwdNoScad
        '
        Me._chkPwdNoScad.AutoSize = True
        Me._chkPwdNoScad.Checked = True
        Me._chkPwdNoScad.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkPwdNoScad.ForeColor = System.Drawing.Color.White
        Me._chkPwdNoScad.Location = New System.Drawing.Point(411, 37)
        Me._chkPwdNoScad.Name = "_chkPwdNoScad"
        Me._chkPwdNoScad.Size = New System.Drawing.Size(107, 17)
        Me._chkPwdNoScad.TabIndex = 57
        Me._chkPwdNoScad.Text = "Senza Scadenza"
        Me._chkPwdNoScad.UseVisualStyleBackColor = True
        '
        '_dtpFinePwd
        '
        Me._dtpFinePwd.ForeColor = System.Drawing.SystemColors.ControlText
        Me._dtpFinePwd.Location = New System.Drawing.Point(202, 34)
        Me._dtpFinePwd.Name = "_dtpFinePwd"
        Me._dtpFinePwd.Size = New System.Drawing.Size(187, 20)
        Me._dtpFinePwd.TabIndex = 56
        '
        '_dtpInizioPwd
        '
        Me._dtpInizioPwd.ForeColor = System.Drawing.SystemColors.ControlText
        Me._dtpInizioPwd.Location = New System.Drawing.Point(12, 34)
        Me._dtpInizioPwd.Name = "_dtpInizioPwd"
        Me._dtpInizioPwd.Size = New System.Drawing.Size(187, 20)
        Me._dtpInizioPwd.TabIndex = 54
        '
        '_lblInizioPwd
        '
        Me._lblInizioPwd.ForeColor = System.Drawing.Color.White
        Me._lblInizioPwd.Location = New System.Drawing.Point(10, 17)
        Me._lblInizioPwd.Name = "_lblInizioPwd"
        Me._lblInizioPwd.Size = New System.Drawing.Size(117, 20)
        Me._lblInizioPwd.TabIndex = 53
        Me._lblInizioPwd.Text = "Data Inizio Validità "
        '
        '_lblFinePwd
        '
        Me._lblFinePwd.ForeColor = System.Drawing.Color.White
        Me._lblFinePwd.Location = New System.Drawing.Point(200, 17)
        Me._lblFinePwd.Name = "_lblFinePwd"
        Me._lblFinePwd.Size = New System.Drawing.Size(117, 20)
        Me._lblFinePwd.TabIndex = 55
        Me._lblFinePwd.Text = "Data Fine Validità "
        '
        '_gbAutenticazione
        '
        Me._gbAutenticazione.Controls.Add(Me._txtImpronteBiometriche)
        Me._gbAutenticazione.Controls.Add(Me._lblImpronteBiometriche)
        Me._gbAutenticazione.Controls.Add(Me._txtConfermaPwd)
        Me._gbAutenticazione.Controls.Add(Me._lblConfermaPwd)
        Me._gbAutenticazione.Controls.Add(Me._bnGeneraBc)
        Me._gbAutenticazione.Controls.Add(Me._txtPwd)
        Me._gbAutenticazione.Controls.Add(Me._lblPwd)
        Me._gbAutenticazione.Controls.Add(Me._txtBarcode)
        Me._gbAutenticazione.Controls.Add(Me._lblBarcode)
        Me._gbAutenticazione.Controls.Add(Me._txtUtente)
        Me._gbAutenticazione.Controls.Add(Me._lblUtente)
        Me._gbAutenticazione.ForeColor = System.Drawing.Color.White
        Me._gbAutenticazione.Location = New System.Drawing.Point(10, 370)
        Me._gbAutenticazione.Name = "_gbAutenticazione"
        Me._gbAutenticazione.Size = New System.Drawing.Size(528, 105)
        Me._gbAutenticazione.TabIndex = 42
        Me._gbAutenticazione.TabStop = False
        Me._gbAutenticazione.Text = "Autenticazione"
        '
        '_txtImpronteBiometriche
        '
        Me._txtImpronteBiometriche.Location = New System.Drawing.Point(218, 74)
        Me._txtImpronteBiometriche.Name = "_txtImpronteBiometriche"
        Me._txtImpronteBiometriche.Size = New System.Drawing.Size(260, 20)
        Me._txtImpronteBiometriche.TabIndex = 52
        '
        '_lblImpronteBiometriche
        '
        Me._lblImpronteBiometriche.AutoSize = True
        Me._lblImpronteBiometriche.Location = New System.Drawing.Point(218, 60)
        Me._lblImpronteBiometriche.Name = "_lblImpronteBiometriche"
        Me._lblImpronteBiometriche.Size = New System.Drawing.Size(188, 13)
        Me._lblImpronteBiometriche.TabIndex = 53
        Me._lblImpronteBiometriche.Text = "Codice operatore impronte biometriche"
        '
        '_txtConfermaPwd
        '
        Me._txtConfermaPwd.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtConfermaPwd.Location = New System.Drawing.Point(328, 34)
        Me._txtConfermaPwd.MaxLength = 100
        Me._txtConfermaPwd.Name = "_txtConfermaPwd"
        Me._txtConfermaPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me._txtConfermaPwd.Size = New System.Drawing.Size(150, 20)
        Me._txtConfermaPwd.TabIndex = 48
        '
        '_lblConfermaPwd
        '
        Me._lblConfermaPwd.ForeColor = System.Drawing.Color.White
        Me._lblConfermaPwd.Location = New System.Drawing.Point(326, 17)
        Me._lblConfermaPwd.Name = "_lblConfermaPwd"
        Me._lblConfermaPwd.Size = New System.Drawing.Size(150, 20)
        Me._lblConfermaPwd.TabIndex = 47
        Me._lblConfermaPwd.Text = "Conferma Password"
        '
        '_bnGeneraBc
        '
        Me._bnGeneraBc.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnGeneraBc.ForeColor = System.Drawing.Color.White
        Me._bnGeneraBc.Location = New System.Drawing.Point(118, 73)
        Me._bnGeneraBc.Name = "_bnGeneraBc"
        Me._bnGeneraBc.Size = New System.Drawing.Size(72, 23)
        Me._bnGeneraBc.TabIndex = 51
        Me._bnGeneraBc.Text = "Genera BC"
        Me._bnGeneraBc.UseVisualStyleBackColor = False
        '
        '_txtPwd
        '
        Me._txtPwd.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtPwd.Location = New System.Drawing.Point(170, 34)
        Me._txtPwd.MaxLength = 100
        Me._txtPwd.Name = "_txtPwd"
        Me._txtPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me._txtPwd.Size = New System.Drawing.Size(150, 20)
        Me._txtPwd.TabIndex = 46
        '
        '_lblPwd
        '
        Me._lblPwd.ForeColor = System.Drawing.Color.White
        Me._lblPwd.Location = New System.Drawing.Point(168, 17)
        Me._lblPwd.Name = "_lblPwd"
        Me._lblPwd.Size = New System.Drawing.Size(100, 20)
        Me._lblPwd.TabIndex = 45
        Me._lblPwd.Text = "Password"
        '
        '_txtBarcode
        '
        Me._txtBarcode.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtBarcode.Location = New System.Drawing.Point(12, 74)
        Me._txtBarcode.MaxLength = 100
        Me._txtBarcode.Name = "_txtBarcode"
        Me._txtBarcode.Size = New System.Drawing.Size(100, 20)
        Me._txtBarcode.TabIndex = 50
        '
        '_lblBarcode
        '
        Me._lblBarcode.ForeColor = System.Drawing.Color.White
        Me._lblBarcode.Location = New System.Drawing.Point(10, 60)
        Me._lblBarcode.Name = "_lblBarcode"
        Me._lblBarcode.Size = New System.Drawing.Size(100, 20)
        Me._lblBarcode.TabIndex = 49
        Me._lblBarcode.Text = "Barcode"
        '
        '_txtUtente
        '
        Me._txtUtente.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtUtente.Location = New System.Drawing.Point(12, 34)
        Me._txtUtente.MaxLength = 100
        Me._txtUtente.Name = "_txtUtente"
        Me._txtUtente.Size = New System.Drawing.Size(150, 20)
        Me._txtUtente.TabIndex = 44
        '
        '_lblUtente
        '
        Me._lblUtente.ForeColor = System.Drawing.Color.White
        Me._lblUtente.Location = New System.Drawing.Point(10, 17)
        Me._lblUtente.Name = "_lblUtente"
        Me._lblUtente.Size = New System.Drawing.Size(100, 20)
        Me._lblUtente.TabIndex = 43
        Me._lblUtente.Text = "Nome Utente"
        '
        '_gbTipoUtente
        '
        Me._gbTipoUtente.Controls.Add(Me._cmbTipologiaOperatore)
        Me._gbTipoUtente.Controls.Add(Me._lblTipologiaOperatore)
        Me._gbTipoUtente.ForeColor = System.Drawing.Color.White
        Me._gbTipoUtente.Location = New System.Drawing.Point(350, 303)
        Me._gbTipoUtente.Name = "_gbTipoUtente"
        Me._gbTipoUtente.Size = New System.Drawing.Size(188, 66)
        Me._gbTipoUtente.TabIndex = 39
        Me._gbTipoUtente.TabStop = False
        Me._gbTipoUtente.Text = "Tipo Utenza"
        '
        '_cmbTipologiaOperatore
        '
        Me._cmbTipologiaOperatore.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbTipologiaOperatore.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbTipologiaOperatore.Location = New System.Drawing.Point(12, 34)
        Me._cmbTipologiaOperatore.Name = "_cmbTipologiaOperatore"
        Me._cmbTipologiaOperatore.Size = New System.Drawing.Size(166, 21)
        Me._cmbTipologiaOperatore.TabIndex = 41
        '
        '_lblTipologiaOperatore
        '
        Me._lblTipologiaOperatore.AutoSize = True
        Me._lblTipologiaOperatore.ForeColor = System.Drawing.Color.White
        Me._lblTipologiaOperatore.Location = New System.Drawing.Point(10, 17)
        Me._lblTipologiaOperatore.Name = "_lblTipologiaOperatore"
        Me._lblTipologiaOperatore.Size = New System.Drawing.Size(100, 13)
        Me._lblTipologiaOperatore.TabIndex = 40
        Me._lblTipologiaOperatore.Text = "Tipologia Operatore"
        '
        '_gbDatiFisc
        '
        Me._gbDatiFisc.Controls.Add(Me._txtCodFiscale)
        Me._gbDatiFisc.Controls.Add(Me._lblCodFiscale)
        Me._gbDatiFisc.Controls.Add(Me._txtIva)
        Me._gbDatiFisc.Controls.Add(Me._lblIva)
        Me._gbDatiFisc.ForeColor = System.Drawing.Color.White
        Me._gbDatiFisc.Location = New System.Drawing.Point(10, 303)
        Me._gbDatiFisc.Name = "_gbDatiFisc"
        Me._gbDatiFisc.Size = New System.Drawing.Size(334, 66)
        Me._gbDatiFisc.TabIndex = 34
        Me._gbDatiFisc.TabStop = False
        Me._gbDatiFisc.Text = "Dati Fiscali"
        '
        '_txtCodFiscale
        '
        Me._txtCodFiscale.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodFiscale.Location = New System.Drawing.Point(168, 34)
        Me._txtCodFiscale.MaxLength = 16
        Me._txtCodFiscale.Name = "_txtCodFiscale"
        Me._txtCodFiscale.Size = New System.Drawing.Size(150, 20)
        Me._txtCodFiscale.TabIndex = 38
        '
        '_lblCodFiscale
        '
        Me._lblCodFiscale.ForeColor = System.Drawing.Color.White
        Me._lblCodFiscale.Location = New System.Drawing.Point(166, 17)
        Me._lblCodFiscale.Name = "_lblCodFiscale"
        Me._lblCodFiscale.Size = New System.Drawing.Size(100, 20)
        Me._lblCodFiscale.TabIndex = 37
        Me._lblCodFiscale.Text = "Codice fiscale"
        '
        '_txtIva
        '
        Me._txtIva.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtIva.Location = New System.Drawing.Point(12, 34)
        Me._txtIva.MaxLength = 11
        Me._txtIva.Name = "_txtIva"
        Me._txtIva.Size = New System.Drawing.Size(150, 20)
        Me._txtIva.TabIndex = 36
        '
        '_lblIva
        '
        Me._lblIva.ForeColor = System.Drawing.Color.White
        Me._lblIva.Location = New System.Drawing.Point(10, 17)
        Me._lblIva.Name = "_lblIva"
        Me._lblIva.Size = New System.Drawing.Size(100, 20)
        Me._lblIva.TabIndex = 35
        Me._lblIva.Text = "Partita IVA"
        '
        '_gbRecapiti
        '
        Me._gbRecapiti.Controls.Add(Me._txtWeb)
        Me._gbRecapiti.Controls.Add(Me._lblWeb)
        Me._gbRecapiti.Controls.Add(Me._txtMail)
        Me._gbRecapiti.Controls.Add(Me._txtCellulare)
        Me._gbRecapiti.Controls.Add(Me._txtFax)
        Me._gbRecapiti.Controls.Add(Me._txtTelefono)
        Me._gbRecapiti.Controls.Add(Me._txtVia)
        Me._gbRecapiti.Controls.Add(Me._lblMail)
        Me._gbRecapiti.Controls.Add(Me._lblCellulare)
        Me._gbRecapiti.Controls.Add(Me._lblFax)
        Me._gbRecapiti.Controls.Add(Me._lblTelefono)
        Me._gbRecapiti.Controls.Add(Me._lblVia)
        Me._gbRecapiti.Controls.Add(Me._cmbComune)
        Me._gbRecapiti.Controls.Add(Me._lblComune)
        Me._gbRecapiti.ForeColor = System.Drawing.Color.White
        Me._gbRecapiti.Location = New System.Drawing.Point(10, 153)
        Me._gbRecapiti.Name = "_gbRecapiti"
        Me._gbRecapiti.Size = New System.Drawing.Size(528, 150)
        Me._gbRecapiti.TabIndex = 19
        Me._gbRecapiti.TabStop = False
        Me._gbRecapiti.Text = "Domicili e Recapiti"
        '
        '_txtWeb
        '
        Me._txtWeb.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtWeb.Location = New System.Drawing.Point(282, 118)
        Me._txtWeb.Name = "_txtWeb"
        Me._txtWeb.Size = New System.Drawing.Size(230, 20)
        Me._txtWeb.TabIndex = 33
        '
        '_lblWeb
        '
        Me._lblWeb.ForeColor = System.Drawing.Color.White
        Me._lblWeb.Location = New System.Drawing.Point(280, 101)
        Me._lblWeb.Name = "_lblWeb"
        Me._lblWeb.Size = New System.Drawing.Size(100, 20)
        Me._lblWeb.TabIndex = 32
        Me._lblWeb.Text = "Web"
        '
        '_txtMail
        '
        Me._txtMail.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtMail.Location = New System.Drawing.Point(12, 118)
        Me._txtMail.Name = "_txtMail"
        Me._txtMail.Size = New System.Drawing.Size(250, 20)
        Me._txtMail.TabIndex = 31
        '
        '_txtCellulare
        '
        Me._txtCellulare.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCellulare.Location = New System.Drawing.Point(224, 76)
        Me._txtCellulare.Name = "_txtCellulare"
        Me._txtCellulare.Size = New System.Drawing.Size(100, 20)
        Me._txtCellulare.TabIndex = 29
        '
        '_txtFax
        '
        Me._txtFax.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtFax.Location = New System.Drawing.Point(118, 76)
        Me._txtFax.Name = "_txtFax"
        Me._txtFax.Size = New System.Drawing.Size(100, 20)
        Me._txtFax.TabIndex = 27
        '
        '_txtTelefono
        '
        Me._txtTelefono.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtTelefono.Location = New System.Drawing.Point(12, 76)
        Me._txtTelefono.Name = "_txtTelefono"
        Me._txtTelefono.Size = New System.Drawing.Size(100, 20)
        Me._txtTelefono.TabIndex = 25
        '
        '_txtVia
        '
        Me._txtVia.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtVia.Location = New System.Drawing.Point(12, 34)
        Me._txtVia.MaxLength = 50
        Me._txtVia.Name = "_txtVia"
        Me._txtVia.Size = New System.Drawing.Size(250, 20)
        Me._txtVia.TabIndex = 21
        '
        '_lblMail
        '
        Me._lblMail.ForeColor = System.Drawing.Color.White
        Me._lblMail.Location = New System.Drawing.Point(10, 101)
        Me._lblMail.Name = "_lblMail"
        Me._lblMail.Size = New System.Drawing.Size(100, 20)
        Me._lblMail.TabIndex = 30
        Me._lblMail.Text = "Mail"
        '
        '_lblCellulare
        '
        Me._lblCellulare.ForeColor = System.Drawing.Color.White
        Me._lblCellulare.Location = New System.Drawing.Point(222, 59)
        Me._lblCellulare.Name = "_lblCellulare"
        Me._lblCellulare.Size = New System.Drawing.Size(79, 20)
        Me._lblCellulare.TabIndex = 28
        Me._lblCellulare.Text = "Cellulare"
        '
        '_lblFax
        '
        Me._lblFax.ForeColor = System.Drawing.Color.White
        Me._lblFax.Location = New System.Drawing.Point(116, 59)
        Me._lblFax.Name = "_lblFax"
        Me._lblFax.Size = New System.Drawing.Size(100, 20)
        Me._lblFax.TabIndex = 26
        Me._lblFax.Text = "Fax"
        '
        '_lblTelefono
        '
        Me._lblTelefono.ForeColor = System.Drawing.Color.White
        Me._lblTelefono.Location = New System.Drawing.Point(10, 59)
        Me._lblTelefono.Name = "_lblTelefono"
        Me._lblTelefono.Size = New System.Drawing.Size(100, 20)
        Me._lblTelefono.TabIndex = 24
        Me._lblTelefono.Text = "Telefono"
        '
        '_lblVia
        '
        Me._lblVia.ForeColor = System.Drawing.Color.White
        Me._lblVia.Location = New System.Drawing.Point(10, 17)
        Me._lblVia.Name = "_lblVia"
        Me._lblVia.Size = New System.Drawing.Size(100, 20)
        Me._lblVia.TabIndex = 20
        Me._lblVia.Text = "Via"
        '
        '_cmbComune
        '
        Me._cmbComune.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbComune.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbComune.Location = New System.Drawing.Point(312, 34)
        Me._cmbComune.Name = "_cmbComune"
        Me._cmbComune.Size = New System.Drawing.Size(200, 21)
        Me._cmbComune.TabIndex = 23
        '
        '_lblComune
        '
        Me._lblComune.ForeColor = System.Drawing.Color.White
        Me._lblComune.Location = New System.Drawing.Point(310, 17)
        Me._lblComune.Name = "_lblComune"
        Me._lblComune.Size = New System.Drawing.Size(100, 20)
        Me._lblComune.TabIndex = 22
        Me._lblComune.Text = "Comune"
        '
        '_gbGeneral
        '
        Me._gbGeneral.Controls.Add(Me._txtCodOperatore)
        Me._gbGeneral.Controls.Add(Me._txtNome)
        Me._gbGeneral.Controls.Add(Me._txtCognome)
        Me._gbGeneral.Controls.Add(Me._txtDenominazione)
        Me._gbGeneral.Controls.Add(Me._lblDenominazione)
        Me._gbGeneral.Controls.Add(Me._lblCognome)
        Me._gbGeneral.Controls.Add(Me._lblCodice)
        Me._gbGeneral.Controls.Add(Me._lblNome)
        Me._gbGeneral.ForeColor = System.Drawing.Color.White
        Me._gbGeneral.Location = New System.Drawing.Point(10, 2)
        Me._gbGeneral.Name = "_gbGeneral"
        Me._gbGeneral.Size = New System.Drawing.Size(528, 150)
        Me._gbGeneral.TabIndex = 10
        Me._gbGeneral.TabStop = False
        Me._gbGeneral.Text = "Dati Anagrafici"
        '
        '_txtCodOperatore
        '
        Me._txtCodOperatore.Enabled = False
        Me._txtCodOperatore.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodOperatore.Location = New System.Drawing.Point(12, 34)
        Me._txtCodOperatore.Name = "_txtCodOperatore"
        Me._txtCodOperatore.Size = New System.Drawing.Size(100, 20)
        Me._txtCodOperatore.TabIndex = 12
        '
        '_txtNome
        '
        Me._txtNome.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtNome.Location = New System.Drawing.Point(168, 118)
        Me._txtNome.MaxLength = 100
        Me._txtNome.Name = "_txtNome"
        Me._txtNome.Size = New System.Drawing.Size(150, 20)
        Me._txtNome.TabIndex = 18
        '
        '_txtCognome
        '
        Me._txtCognome.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCognome.Location = New System.Drawing.Point(12, 118)
        Me._txtCognome.MaxLength = 100
        Me._txtCognome.Name = "_txtCognome"
        Me._txtCognome.Size = New System.Drawing.Size(150, 20)
        Me._txtCognome.TabIndex = 16
        '
        '_txtDenominazione
        '
        Me._txtDenominazione.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtDenominazione.Location = New System.Drawing.Point(12, 76)
        Me._txtDenominazione.Name = "_txtDenominazione"
        Me._txtDenominazione.Size = New System.Drawing.Size(500, 20)
        Me._txtDenominazione.TabIndex = 14
        '
        '_lblDenominazione
        '
        Me._lblDenominazione.ForeColor = System.Drawing.Color.White
        Me._lblDenominazione.Location = New System.Drawing.Point(10, 59)
        Me._lblDenominazione.Name = "_lblDenominazione"
        Me._lblDenominazione.Size = New System.Drawing.Size(100, 20)
        Me._lblDenominazione.TabIndex = 13
        Me._lblDenominazione.Text = "Denominazione"
        '
        '_lblCognome
        '
        Me._lblCognome.ForeColor = System.Drawing.Color.White
        Me._lblCognome.Location = New System.Drawing.Point(10, 101)
        Me._lblCognome.Name = "_lblCognome"
        Me._lblCognome.Size = New System.Drawing.Size(100, 20)
        Me._lblCognome.TabIndex = 15
        Me._lblCognome.Text = "Cognome"
        '
        '_lblCodice
        '
        Me._lblCodice.ForeColor = System.Drawing.Color.White
        Me._lblCodice.Location = New System.Drawing.Point(10, 17)
        Me._lblCodice.Name = "_lblCodice"
        Me._lblCodice.Size = New System.Drawing.Size(100, 20)
        Me._lblCodice.TabIndex = 11
        Me._lblCodice.Text = "Codice"
        '
        '_lblNome
        '
        Me._lblNome.ForeColor = System.Drawing.Color.White
        Me._lblNome.Location = New System.Drawing.Point(166, 101)
        Me._lblNome.Name = "_lblNome"
        Me._lblNome.Size = New System.Drawing.Size(100, 20)
        Me._lblNome.TabIndex = 17
        Me._lblNome.Text = "Nome"
        '
        '_pgMonetaria
        '
        Me._pgMonetaria.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pgMonetaria.Controls.Add(Me._gb_statistica)
        Me._pgMonetaria.Controls.Add(Me._gbCompensi)
        Me._pgMonetaria.Controls.Add(Me._gbFondoCassa)
        Me._pgMonetaria.ForeColor = System.Drawing.Color.White
        Me._pgMonetaria.Location = New System.Drawing.Point(4, 22)
        Me._pgMonetaria.Name = "_pgMonetaria"
        Me._pgMonetaria.Padding = New System.Windows.Forms.Padding(3)
        Me._pgMonetaria.Size = New System.Drawing.Size(548, 536)
        Me._pgMonetaria.TabIndex = 1
        Me._pgMonetaria.Text = "Monetaria"
        Me._pgMonetaria.UseVisualStyleBackColor = True
        '
        '_gb_statistica
        '
        Me._gb_statistica.Controls.Add(Me._cmbAziende)
        Me._gb_statistica.Controls.Add(Me._lblAzienda)
        Me._gb_statistica.Controls.Add(Me._chkAllAziende)
        Me._gb_statistica.Controls.Add(Me._chk_prodotti)
        Me._gb_statistica.Controls.Add(Me._chk_annullati)
        Me._gb_statistica.Controls.Add(Me._rb_dettagliata)
        Me._gb_statistica.Controls.Add(Me._chk_resi)
        Me._gb_statistica.Controls.Add(Me._rb_periodico)
        Me._gb_statistica.Controls.Add(Me._rb_giornaliero)
        Me._gb_statistica.Controls.Add(Me._lblBoxMinFi)
        Me._gb_statistica.Controls.Add(Me._lblBoxOraFi)
        Me._gb_statistica.Controls.Add(Me._lblBoxMinIn)
        Me._gb_statistica.Controls.Add(Me._lblBoxOraIn)
        Me._gb_statistica.Controls.Add(Me._txtBoxMinFi)
        Me._gb_statistica.Controls.Add(Me._txtBoxOraFi)
        Me._gb_statistica.Controls.Add(Me._txtBoxMinIn)
        Me._gb_statistica.Controls.Add(Me._txtBoxOraIn)
        Me._gb_statistica.Controls.Add(Me._dtpAlladata)
        Me._gb_statistica.Controls.Add(Me._dtpDalladata)
        Me._gb_statistica.Controls.Add(Me._lblAlla)
        Me._gb_statistica.Controls.Add(Me._lblAnalizzaDalla)
        Me._gb_statistica.Controls.Add(Me._bn_Anteprima)
        Me._gb_statistica.ForeColor = System.Drawing.Color.White
        Me._gb_statistica.Location = New System.Drawing.Point(10, 332)
        Me._gb_statistica.Name = "_gb_statistica"
        Me._gb_statistica.Size = New System.Drawing.Size(528, 195)
        Me._gb_statistica.TabIndex = 161
        Me._gb_statistica.TabStop = False
        Me._gb_statistica.Text = "Statistica Passaggio Prodotti"
        '
        '_cmbAziende
        '
        Me._cmbAziende.BackColor = System.Drawing.Color.White
        Me._cmbAziende.FormattingEnabled = True
        Me._cmbAziende.Location = New System.Drawing.Point(134, 23)
        Me._cmbAziende.Name = "_cmbAziende"
        Me._cmbAziende.Size = New System.Drawing.Size(200, 21)
        Me._cmbAziende.TabIndex = 184
        '
        '_lblAzienda
        '
        Me._lblAzienda.AutoSize = True
        Me._lblAzienda.Location = New System.Drawing.Point(60, 26)
        Me._lblAzienda.Name = "_lblAzienda"
        Me._lblAzienda.Size = New System.Drawing.Size(51, 13)
        Me._lblAzienda.TabIndex = 183
        Me._lblAzienda.Text = "Azienda :"
        '
        '_chkAllAziende
        '
        Me._chkAllAziende.AutoSize = True
        Me._chkAllAziende.Location = New System.Drawing.Point(358, 24)
        Me._chkAllAziende.Name = "_chkAllAziende"
        Me._chkAllAziende.Size = New System.Drawing.Size(51, 17)
        Me._chkAllAziende.TabIndex = 185
        Me._chkAllAziende.Text = "Tutte"
        Me._chkAllAziende.UseVisualStyleBackColor = True
        '
        '_chk_prodotti
        '
        Me._chk_prodotti.AutoSize = True
        Me._chk_prodotti.Checked = True
        Me._chk_prodotti.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chk_prodotti.Location = New System.Drawing.Point(12, 130)
        Me._chk_prodotti.Name = "_chk_prodotti"
        Me._chk_prodotti.Size = New System.Drawing.Size(131, 17)
        Me._chk_prodotti.TabIndex = 182
        Me._chk_prodotti.Text = "Solo Prodotti Venduti  "
        Me._chk_prodotti.UseVisualStyleBackColor = True
        '
        '_chk_annullati
        '
        Me._chk_annullati.AutoSize = True
        Me._chk_annullati.Location = New System.Drawing.Point(12, 166)
        Me._chk_annullati.Name = "_chk_annullati"
        Me._chk_annullati.Size = New System.Drawing.Size(129, 17)
        Me._chk_annullati.TabIndex = 181
        Me._chk_annullati.Text = "Solo Prodotti Annullati"
        Me._chk_annullati.UseVisualStyleBackColor = True
        '
        '_rb_dettagliata
        '
        Me._rb_dettagliata.AutoSize = True
        Me._rb_dettagliata.Location = New System.Drawing.Point(267, 166)
        Me._rb_dettagliata.Name = "_rb_dettagliata"
        Me._rb_dettagliata.Size = New System.Drawing.Size(76, 17)
        Me._rb_dettagliata.TabIndex = 179
        Me._rb_dettagliata.Text = "Dettagliata"
        Me._rb_dettagliata.UseVisualStyleBackColor = True
        '
        '_chk_resi
        '
        Me._chk_resi.AutoSize = True
        Me._chk_resi.Location = New System.Drawing.Point(12, 147)
        Me._chk_resi.Name = "_chk_resi"
        Me._chk_resi.Size = New System.Drawing.Size(71, 17)
        Me._chk_resi.TabIndex = 178
        Me._chk_resi.Text = "Solo Resi"
        Me._chk_resi.UseVisualStyleBackColor = True
        '
        '_rb_periodico
        '
        Me._rb_periodico.AutoSize = True
        Me._rb_periodico.Location = New System.Drawing.Point(267, 147)
        Me._rb_periodico.Name = "_rb_periodico"
        Me._rb_periodico.Size = New System.Drawing.Size(75, 17)
        Me._rb_periodico.TabIndex = 176
        Me._rb_periodico.Text = "Solo Totali"
        Me._rb_periodico.UseVisualStyleBackColor = True
        '
        '_rb_giornaliero
        '
        Me._rb_giornaliero.AutoSize = True
        Me._rb_giornaliero.Checked = True
        Me._rb_giornaliero.Location = New System.Drawing.Point(267, 129)
        Me._rb_giornaliero.Name = "_rb_giornaliero"
        Me._rb_giornaliero.Size = New System.Drawing.Size(100, 17)
        Me._rb_giornaliero.TabIndex = 175
        Me._rb_giornaliero.TabStop = True
        Me._rb_giornaliero.Text = "Totali Giornalieri"
        Me._rb_giornaliero.UseVisualStyleBackColor = True
        '
        '_lblBoxMinFi
        '
        Me._lblBoxMinFi.AutoSize = True
        Me._lblBoxMinFi.Location = New System.Drawing.Point(420, 99)
        Me._lblBoxMinFi.Name = "_lblBoxMinFi"
        Me._lblBoxMinFi.Size = New System.Drawing.Size(23, 13)
        Me._lblBoxMinFi.TabIndex = 171
        Me._lblBoxMinFi.Text = "min"
        '
        '_lblBoxOraFi
        '
        Me._lblBoxOraFi.AutoSize = True
        Me._lblBoxOraFi.Location = New System.Drawing.Point(340, 99)
        Me._lblBoxOraFi.Name = "_lblBoxOraFi"
        Me._lblBoxOraFi.Size = New System.Drawing.Size(22, 13)
        Me._lblBoxOraFi.TabIndex = 169
        Me._lblBoxOraFi.Text = "ora"
        '
        '_lblBoxMinIn
        '
        Me._lblBoxMinIn.AutoSize = True
        Me._lblBoxMinIn.Location = New System.Drawing.Point(420, 68)
        Me._lblBoxMinIn.Name = "_lblBoxMinIn"
        Me._lblBoxMinIn.Size = New System.Drawing.Size(23, 13)
        Me._lblBoxMinIn.TabIndex = 165
        Me._lblBoxMinIn.Text = "min"
        '
        '_lblBoxOraIn
        '
        Me._lblBoxOraIn.AutoSize = True
        Me._lblBoxOraIn.Location = New System.Drawing.Point(340, 68)
        Me._lblBoxOraIn.Name = "_lblBoxOraIn"
        Me._lblBoxOraIn.Size = New System.Drawing.Size(22, 13)
        Me._lblBoxOraIn.TabIndex = 163
        Me._lblBoxOraIn.Text = "ora"
        '
        '_txtBoxMinFi
        '
        Me._txtBoxMinFi.Location = New System.Drawing.Point(449, 94)
        Me._txtBoxMinFi.Mask = "99"
        Me._txtBoxMinFi.Name = "_txtBoxMinFi"
        Me._txtBoxMinFi.Size = New System.Drawing.Size(46, 20)
        Me._txtBoxMinFi.TabIndex = 172
        Me._txtBoxMinFi.Text = "59"
        Me._txtBoxMinFi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtBoxOraFi
        '
        Me._txtBoxOraFi.Location = New System.Drawing.Point(368, 95)
        Me._txtBoxOraFi.Mask = "99"
        Me._txtBoxOraFi.Name = "_txtBoxOraFi"
        Me._txtBoxOraFi.Size = New System.Drawing.Size(46, 20)
        Me._txtBoxOraFi.TabIndex = 170
        Me._txtBoxOraFi.Text = "23"
        Me._txtBoxOraFi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtBoxMinIn
        '
        Me._txtBoxMinIn.Location = New System.Drawing.Point(449, 64)
        Me._txtBoxMinIn.Mask = "99"
        Me._txtBoxMinIn.Name = "_txtBoxMinIn"
        Me._txtBoxMinIn.Size = New System.Drawing.Size(46, 20)
        Me._txtBoxMinIn.TabIndex = 166
        Me._txtBoxMinIn.Text = "00"
        Me._txtBoxMinIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtBoxOraIn
        '
        Me._txtBoxOraIn.Location = New System.Drawing.Point(368, 64)
        Me._txtBoxOraIn.Mask = "99"
        Me._txtBoxOraIn.Name = "_txtBoxOraIn"
        Me._txtBoxOraIn.Size = New System.Drawing.Size(46, 20)
        Me._txtBoxOraIn.TabIndex = 164
        Me._txtBoxOraIn.Text = "00"
        Me._txtBoxOraIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_dtpAlladata
        '
        Me._dtpAlladata.Location = New System.Drawing.Point(134, 94)
        Me._dtpAlladata.Name = "_dtpAlladata"
        Me._dtpAlladata.Size = New System.Drawing.Size(200, 20)
        Me._dtpAlladata.TabIndex = 168
        '
        '_dtpDalladata
        '
        Me._dtpDalladata.Location = New System.Drawing.Point(134, 64)
        Me._dtpDalladata.Name = "_dtpDalladata"
        Me._dtpDalladata.Size = New System.Drawing.Size(200, 20)
        Me._dtpDalladata.TabIndex = 162
        '
        '_lblAlla
        '
        Me._lblAlla.AutoSize = True
        Me._lblAlla.Location = New System.Drawing.Point(10, 98)
        Me._lblAlla.Name = "_lblAlla"
        Me._lblAlla.Size = New System.Drawing.Size(54, 13)
        Me._lblAlla.TabIndex = 167
        Me._lblAlla.Text = "Alla data :"
        '
        '_lblAnalizzaDalla
        '
        Me._lblAnalizzaDalla.AutoSize = True
        Me._lblAnalizzaDalla.Location = New System.Drawing.Point(10, 68)
        Me._lblAnalizzaDalla.Name = "_lblAnalizzaDalla"
        Me._lblAnalizzaDalla.Size = New System.Drawing.Size(101, 13)
        Me._lblAnalizzaDalla.TabIndex = 161
        Me._lblAnalizzaDalla.Text = "Analizza dalla data :"
        '
        '_bn_Anteprima
        '
        Me._bn_Anteprima.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_Anteprima.ForeColor = System.Drawing.Color.White
        Me._bn_Anteprima.Location = New System.Drawing.Point(443, 158)
        Me._bn_Anteprima.Name = "_bn_Anteprima"
        Me._bn_Anteprima.Size = New System.Drawing.Size(72, 32)
        Me._bn_Anteprima.TabIndex = 160
        Me._bn_Anteprima.Text = "Anteprima"
        Me._bn_Anteprima.UseVisualStyleBackColor = False
        '
        '_gbCompensi
        '
        Me._gbCompensi.Controls.Add(Me._txtCompensoPercentuale)
        Me._gbCompensi.Controls.Add(Me._lblCompensoPercentuale)
        Me._gbCompensi.Controls.Add(Me._txtCompensoFisso)
        Me._gbCompensi.Controls.Add(Me._bnAggiungi)
        Me._gbCompensi.Controls.Add(Me._cmbCategoria)
        Me._gbCompensi.Controls.Add(Me._bnArticolo)
        Me._gbCompensi.Controls.Add(Me._txtArticolo)
        Me._gbCompensi.Controls.Add(Me._lblArticolo)
        Me._gbCompensi.Controls.Add(Me._lblCategoria)
        Me._gbCompensi.Controls.Add(Me._lstCompensi)
        Me._gbCompensi.Controls.Add(Me._lblCompensoFisso)
        Me._gbCompensi.ForeColor = System.Drawing.Color.White
        Me._gbCompensi.Location = New System.Drawing.Point(10, 118)
        Me._gbCompensi.Name = "_gbCompensi"
        Me._gbCompensi.Size = New System.Drawing.Size(528, 208)
        Me._gbCompensi.TabIndex = 100
        Me._gbCompensi.TabStop = False
        Me._gbCompensi.Text = "Compensi Sul Venduto"
        '
        '_txtCompensoPercentuale
        '
        Me._txtCompensoPercentuale.Enabled = False
        Me._txtCompensoPercentuale.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCompensoPercentuale.Location = New System.Drawing.Point(312, 47)
        Me._txtCompensoPercentuale.Name = "_txtCompensoPercentuale"
        Me._txtCompensoPercentuale.Size = New System.Drawing.Size(100, 20)
        Me._txtCompensoPercentuale.TabIndex = 107
        '
        '_lblCompensoPercentuale
        '
        Me._lblCompensoPercentuale.ForeColor = System.Drawing.Color.White
        Me._lblCompensoPercentuale.Location = New System.Drawing.Point(310, 30)
        Me._lblCompensoPercentuale.Name = "_lblCompensoPercentuale"
        Me._lblCompensoPercentuale.Size = New System.Drawing.Size(100, 20)
        Me._lblCompensoPercentuale.TabIndex = 106
        Me._lblCompensoPercentuale.Text = "Percentuale"
        '
        '_txtCompensoFisso
        '
        Me._txtCompensoFisso.Enabled = False
        Me._txtCompensoFisso.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCompensoFisso.Location = New System.Drawing.Point(417, 47)
        Me._txtCompensoFisso.Name = "_txtCompensoFisso"
        Me._txtCompensoFisso.Size = New System.Drawing.Size(100, 20)
        Me._txtCompensoFisso.TabIndex = 109
        '
        '_bnAggiungi
        '
        Me._bnAggiungi.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAggiungi.ForeColor = System.Drawing.Color.White
        Me._bnAggiungi.Location = New System.Drawing.Point(70, 87)
        Me._bnAggiungi.Name = "_bnAggiungi"
        Me._bnAggiungi.Size = New System.Drawing.Size(72, 32)
        Me._bnAggiungi.TabIndex = 110
        Me._bnAggiungi.Text = "Aggiungi"
        Me._bnAggiungi.UseVisualStyleBackColor = False
        '
        '_cmbCategoria
        '
        Me._cmbCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbCategoria.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbCategoria.FormattingEnabled = True
        Me._cmbCategoria.Location = New System.Drawing.Point(70, 47)
        Me._cmbCategoria.Name = "_cmbCategoria"
        Me._cmbCategoria.Size = New System.Drawing.Size(175, 21)
        Me._cmbCategoria.TabIndex = 105
        '
        '_bnArticolo
        '
        Me._bnArticolo.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnArticolo.ForeColor = System.Drawing.Color.White
        Me._bnArticolo.Location = New System.Drawing.Point(254, 15)
        Me._bnArticolo.Name = "_bnArticolo"
        Me._bnArticolo.Size = New System.Drawing.Size(40, 24)
        Me._bnArticolo.TabIndex = 103
        Me._bnArticolo.Text = "..."
        Me._bnArticolo.UseVisualStyleBackColor = False
        '
        '_txtArticolo
        '
        Me._txtArticolo.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtArticolo.Location = New System.Drawing.Point(70, 17)
        Me._txtArticolo.MaxLength = 100
        Me._txtArticolo.Name = "_txtArticolo"
        Me._txtArticolo.Size = New System.Drawing.Size(175, 20)
        Me._txtArticolo.TabIndex = 102
        '
        '_lblArticolo
        '
        Me._lblArticolo.ForeColor = System.Drawing.Color.White
        Me._lblArticolo.Location = New System.Drawing.Point(10, 17)
        Me._lblArticolo.Name = "_lblArticolo"
        Me._lblArticolo.Size = New System.Drawing.Size(80, 20)
        Me._lblArticolo.TabIndex = 101
        Me._lblArticolo.Text = "Articolo"
        '
        '_lblCategoria
        '
        Me._lblCategoria.ForeColor = System.Drawing.Color.White
        Me._lblCategoria.Location = New System.Drawing.Point(10, 50)
        Me._lblCategoria.Name = "_lblCategoria"
        Me._lblCategoria.Size = New System.Drawing.Size(80, 20)
        Me._lblCategoria.TabIndex = 104
        Me._lblCategoria.Text = "Categoria"
        '
        '_lstCompensi
        '
        Me._lstCompensi.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lstCompensi.FormattingEnabled = True
        Me._lstCompensi.Location = New System.Drawing.Point(178, 87)
        Me._lstCompensi.Name = "_lstCompensi"
        Me._lstCompensi.Size = New System.Drawing.Size(339, 108)
        Me._lstCompensi.TabIndex = 111
        '
        '_lblCompensoFisso
        '
        Me._lblCompensoFisso.ForeColor = System.Drawing.Color.White
        Me._lblCompensoFisso.Location = New System.Drawing.Point(415, 30)
        Me._lblCompensoFisso.Name = "_lblCompensoFisso"
        Me._lblCompensoFisso.Size = New System.Drawing.Size(100, 20)
        Me._lblCompensoFisso.TabIndex = 108
        Me._lblCompensoFisso.Text = "Compenso Fisso"
        '
        '_gbFondoCassa
        '
        Me._gbFondoCassa.Controls.Add(Me._txt1E)
        Me._gbFondoCassa.Controls.Add(Me._txtTotFondo)
        Me._gbFondoCassa.Controls.Add(Me._txtTotMonete)
        Me._gbFondoCassa.Controls.Add(Me._txt01E)
        Me._gbFondoCassa.Controls.Add(Me._txtTotBanconote)
        Me._gbFondoCassa.Controls.Add(Me._lbl1E)
        Me._gbFondoCassa.Controls.Add(Me._txt001E)
        Me._gbFondoCassa.Controls.Add(Me._txt002E)
        Me._gbFondoCassa.Controls.Add(Me._txt005E)
        Me._gbFondoCassa.Controls.Add(Me._txt02E)
        Me._gbFondoCassa.Controls.Add(Me._txt05E)
        Me._gbFondoCassa.Controls.Add(Me._txt200E)
        Me._gbFondoCassa.Controls.Add(Me._txt100E)
        Me._gbFondoCassa.Controls.Add(Me._txt5E)
        Me._gbFondoCassa.Controls.Add(Me._txt20E)
        Me._gbFondoCassa.Controls.Add(Me._txt2E)
        Me._gbFondoCassa.Controls.Add(Me._txt10E)
        Me._gbFondoCassa.Controls.Add(Me._txt50E)
        Me._gbFondoCassa.Controls.Add(Me._txt500E)
        Me._gbFondoCassa.Controls.Add(Me._lbl500E)
        Me._gbFondoCassa.Controls.Add(Me._lbl200E)
        Me._gbFondoCassa.Controls.Add(Me._lbl100E)
        Me._gbFondoCassa.Controls.Add(Me._lbl50E)
        Me._gbFondoCassa.Controls.Add(Me._lbl10E)
        Me._gbFondoCassa.Controls.Add(Me._lbl20E)
        Me._gbFondoCassa.Controls.Add(Me._lbl5E)
        Me._gbFondoCassa.Controls.Add(Me._lbl2E)
        Me._gbFondoCassa.Controls.Add(Me._lbl02E)
        Me._gbFondoCassa.Controls.Add(Me._lbl05E)
        Me._gbFondoCassa.Controls.Add(Me._lbl005E)
        Me._gbFondoCassa.Controls.Add(Me._lbl002E)
        Me._gbFondoCassa.Controls.Add(Me._lbl001E)
        Me._gbFondoCassa.Controls.Add(Me._lbl01E)
        Me._gbFondoCassa.Controls.Add(Me._lblTotBanconote)
        Me._gbFondoCassa.Controls.Add(Me._lblTotMonete)
        Me._gbFondoCassa.Controls.Add(Me._lblTotFondo)
        Me._gbFondoCassa.ForeColor = System.Drawing.Color.White
        Me._gbFondoCassa.Location = New System.Drawing.Point(10, 2)
        Me._gbFondoCassa.Name = "_gbFondoCassa"
        Me._gbFondoCassa.Size = New System.Drawing.Size(528, 115)
        Me._gbFondoCassa.TabIndex = 60
        Me._gbFondoCassa.TabStop = False
        Me._gbFondoCassa.Text = "Fondo Cassa"
        '
        '_txt1E
        '
        Me._txt1E.ForeColor = System.Drawing.Color.Black
        Me._txt1E.Location = New System.Drawing.Point(48, 76)
        Me._txt1E.Name = "_txt1E"
        Me._txt1E.Size = New System.Drawing.Size(30, 20)
        Me._txt1E.TabIndex = 78
        '
        '_txtTotFondo
        '
        Me._txtTotFondo.ForeColor = System.Drawing.Color.Black
        Me._txtTotFondo.Location = New System.Drawing.Point(417, 76)
        Me._txtTotFondo.Name = "_txtTotFondo"
        Me._txtTotFondo.ReadOnly = True
        Me._txtTotFondo.Size = New System.Drawing.Size(100, 20)
        Me._txtTotFondo.TabIndex = 96
        '
        '_txtTotMonete
        '
        Me._txtTotMonete.ForeColor = System.Drawing.Color.Black
        Me._txtTotMonete.Location = New System.Drawing.Point(311, 76)
        Me._txtTotMonete.Name = "_txtTotMonete"
        Me._txtTotMonete.ReadOnly = True
        Me._txtTotMonete.Size = New System.Drawing.Size(100, 20)
        Me._txtTotMonete.TabIndex = 94
        '
        '_txt01E
        '
        Me._txt01E.ForeColor = System.Drawing.Color.Black
        Me._txt01E.Location = New System.Drawing.Point(156, 76)
        Me._txt01E.Name = "_txt01E"
        Me._txt01E.Size = New System.Drawing.Size(30, 20)
        Me._txt01E.TabIndex = 84
        '
        '_txtTotBanconote
        '
        Me._txtTotBanconote.ForeColor = System.Drawing.Color.Black
        Me._txtTotBanconote.Location = New System.Drawing.Point(311, 34)
        Me._txtTotBanconote.Name = "_txtTotBanconote"
        Me._txtTotBanconote.ReadOnly = True
        Me._txtTotBanconote.Size = New System.Drawing.Size(100, 20)
        Me._txtTotBanconote.TabIndex = 92
        '
        '_lbl1E
        '
        Me._lbl1E.AutoSize = True
        Me._lbl1E.ForeColor = System.Drawing.Color.White
        Me._lbl1E.Location = New System.Drawing.Point(46, 59)
        Me._lbl1E.Name = "_lbl1E"
        Me._lbl1E.Size = New System.Drawing.Size(22, 13)
        Me._lbl1E.TabIndex = 77
        Me._lbl1E.Text = "1 €"
        '
        '_txt001E
        '
        Me._txt001E.ForeColor = System.Drawing.Color.Black
        Me._txt001E.Location = New System.Drawing.Point(264, 76)
        Me._txt001E.Name = "_txt001E"
        Me._txt001E.Size = New System.Drawing.Size(30, 20)
        Me._txt001E.TabIndex = 90
        '
        '_txt002E
        '
        Me._txt002E.ForeColor = System.Drawing.Color.Black
        Me._txt002E.Location = New System.Drawing.Point(228, 76)
        Me._txt002E.Name = "_txt002E"
        Me._txt002E.Size = New System.Drawing.Size(30, 20)
        Me._txt002E.TabIndex = 88
        '
        '_txt005E
        '
        Me._txt005E.ForeColor = System.Drawing.Color.Black
        Me._txt005E.Location = New System.Drawing.Point(192, 76)
        Me._txt005E.Name = "_txt005E"
        Me._txt005E.Size = New System.Drawing.Size(30, 20)
        Me._txt005E.TabIndex = 86
        '
        '_txt02E
        '
        Me._txt02E.ForeColor = System.Drawing.Color.Black
        Me._txt02E.Location = New System.Drawing.Point(120, 76)
        Me._txt02E.Name = "_txt02E"
        Me._txt02E.Size = New System.Drawing.Size(30, 20)
        Me._txt02E.TabIndex = 82
        '
        '_txt05E
        '
        Me._txt05E.ForeColor = System.Drawing.Color.Black
        Me._txt05E.Location = New System.Drawing.Point(84, 76)
        Me._txt05E.Name = "_txt05E"
        Me._txt05E.Size = New System.Drawing.Size(30, 20)
        Me._txt05E.TabIndex = 80
        '
        '_txt200E
        '
        Me._txt200E.ForeColor = System.Drawing.Color.Black
        Me._txt200E.Location = New System.Drawing.Point(48, 34)
        Me._txt200E.Name = "_txt200E"
        Me._txt200E.Size = New System.Drawing.Size(30, 20)
        Me._txt200E.TabIndex = 64
        '
        '_txt100E
        '
        Me._txt100E.ForeColor = System.Drawing.Color.Black
        Me._txt100E.Location = New System.Drawing.Point(84, 34)
        Me._txt100E.Name = "_txt100E"
        Me._txt100E.Size = New System.Drawing.Size(30, 20)
        Me._txt100E.TabIndex = 66
        '
        '_txt5E
        '
        Me._txt5E.ForeColor = System.Drawing.Color.Black
        Me._txt5E.Location = New System.Drawing.Point(228, 34)
        Me._txt5E.Name = "_txt5E"
        Me._txt5E.Size = New System.Drawing.Size(30, 20)
        Me._txt5E.TabIndex = 74
        '
        '_txt20E
        '
        Me._txt20E.ForeColor = System.Drawing.Color.Black
        Me._txt20E.Location = New System.Drawing.Point(156, 34)
        Me._txt20E.Name = "_txt20E"
        Me._txt20E.Size = New System.Drawing.Size(30, 20)
        Me._txt20E.TabIndex = 70
        '
        '_txt2E
        '
        Me._txt2E.ForeColor = System.Drawing.Color.Black
        Me._txt2E.Location = New System.Drawing.Point(12, 76)
        Me._txt2E.Name = "_txt2E"
        Me._txt2E.Size = New System.Drawing.Size(30, 20)
        Me._txt2E.TabIndex = 76
        '
        '_txt10E
        '
        Me._txt10E.ForeColor = System.Drawing.Color.Black
        Me._txt10E.Location = New System.Drawing.Point(192, 34)
        Me._txt10E.Name = "_txt10E"
        Me._txt10E.Size = New System.Drawing.Size(30, 20)
        Me._txt10E.TabIndex = 72
        '
        '_txt50E
        '
        Me._txt50E.ForeColor = System.Drawing.Color.Black
        Me._txt50E.Location = New System.Drawing.Point(120, 34)
        Me._txt50E.Name = "_txt50E"
        Me._txt50E.Size = New System.Drawing.Size(30, 20)
        Me._txt50E.TabIndex = 68
        '
        '_txt500E
        '
        Me._txt500E.ForeColor = System.Drawing.Color.Black
        Me._txt500E.Location = New System.Drawing.Point(12, 34)
        Me._txt500E.Name = "_txt500E"
        Me._txt500E.Size = New System.Drawing.Size(30, 20)
        Me._txt500E.TabIndex = 62
        '
        '_lbl500E
        '
        Me._lbl500E.AutoSize = True
        Me._lbl500E.Location = New System.Drawing.Point(10, 17)
        Me._lbl500E.Name = "_lbl500E"
        Me._lbl500E.Size = New System.Drawing.Size(34, 13)
        Me._lbl500E.TabIndex = 61
        Me._lbl500E.Text = "500 €"
        '
        '_lbl200E
        '
        Me._lbl200E.AutoSize = True
        Me._lbl200E.Location = New System.Drawing.Point(46, 17)
        Me._lbl200E.Name = "_lbl200E"
        Me._lbl200E.Size = New System.Drawing.Size(34, 13)
        Me._lbl200E.TabIndex = 63
        Me._lbl200E.Text = "200 €"
        '
        '_lbl100E
        '
        Me._lbl100E.AutoSize = True
        Me._lbl100E.Location = New System.Drawing.Point(82, 17)
        Me._lbl100E.Name = "_lbl100E"
        Me._lbl100E.Size = New System.Drawing.Size(34, 13)
        Me._lbl100E.TabIndex = 65
        Me._lbl100E.Text = "100 €"
        '
        '_lbl50E
        '
        Me._lbl50E.AutoSize = True
        Me._lbl50E.Location = New System.Drawing.Point(118, 17)
        Me._lbl50E.Name = "_lbl50E"
        Me._lbl50E.Size = New System.Drawing.Size(28, 13)
        Me._lbl50E.TabIndex = 67
        Me._lbl50E.Text = "50 €"
        '
        '_lbl10E
        '
        Me._lbl10E.AutoSize = True
        Me._lbl10E.Location = New System.Drawing.Point(190, 17)
        Me._lbl10E.Name = "_lbl10E"
        Me._lbl10E.Size = New System.Drawing.Size(28, 13)
        Me._lbl10E.TabIndex = 71
        Me._lbl10E.Text = "10 €"
        '
        '_lbl20E
        '
        Me._lbl20E.AutoSize = True
        Me._lbl20E.Location = New System.Drawing.Point(154, 17)
        Me._lbl20E.Name = "_lbl20E"
        Me._lbl20E.Size = New System.Drawing.Size(28, 13)
        Me._lbl20E.TabIndex = 69
        Me._lbl20E.Text = "20 €"
        '
        '_lbl5E
        '
        Me._lbl5E.AutoSize = True
        Me._lbl5E.Location = New System.Drawing.Point(226, 17)
        Me._lbl5E.Name = "_lbl5E"
        Me._lbl5E.Size = New System.Drawing.Size(22, 13)
        Me._lbl5E.TabIndex = 73
        Me._lbl5E.Text = "5 €"
        '
        '_lbl2E
        '
        Me._lbl2E.AutoSize = True
        Me._lbl2E.ForeColor = System.Drawing.Color.White
        Me._lbl2E.Location = New System.Drawing.Point(10, 59)
        Me._lbl2E.Name = "_lbl2E"
        Me._lbl2E.Size = New System.Drawing.Size(22, 13)
        Me._lbl2E.TabIndex = 75
        Me._lbl2E.Text = "2 €"
        '
        '_lbl02E
        '
        Me._lbl02E.AutoSize = True
        Me._lbl02E.Location = New System.Drawing.Point(118, 59)
        Me._lbl02E.Name = "_lbl02E"
        Me._lbl02E.Size = New System.Drawing.Size(37, 13)
        Me._lbl02E.TabIndex = 81
        Me._lbl02E.Text = "0.20 €"
        '
        '_lbl05E
        '
        Me._lbl05E.AutoSize = True
        Me._lbl05E.Location = New System.Drawing.Point(82, 59)
        Me._lbl05E.Name = "_lbl05E"
        Me._lbl05E.Size = New System.Drawing.Size(37, 13)
        Me._lbl05E.TabIndex = 79
        Me._lbl05E.Text = "0.50 €"
        '
        '_lbl005E
        '
        Me._lbl005E.AutoSize = True
        Me._lbl005E.Location = New System.Drawing.Point(190, 59)
        Me._lbl005E.Name = "_lbl005E"
        Me._lbl005E.Size = New System.Drawing.Size(37, 13)
        Me._lbl005E.TabIndex = 85
        Me._lbl005E.Text = "0.05 €"
        '
        '_lbl002E
        '
        Me._lbl002E.AutoSize = True
        Me._lbl002E.Location = New System.Drawing.Point(226, 59)
        Me._lbl002E.Name = "_lbl002E"
        Me._lbl002E.Size = New System.Drawing.Size(34, 13)
        Me._lbl002E.TabIndex = 87
        Me._lbl002E.Text = "0.02€"
        '
        '_lbl001E
        '
        Me._lbl001E.AutoSize = True
        Me._lbl001E.Location = New System.Drawing.Point(262, 59)
        Me._lbl001E.Name = "_lbl001E"
        Me._lbl001E.Size = New System.Drawing.Size(37, 13)
        Me._lbl001E.TabIndex = 89
        Me._lbl001E.Text = "0.01 €"
        '
        '_lbl01E
        '
        Me._lbl01E.AutoSize = True
        Me._lbl01E.Location = New System.Drawing.Point(154, 59)
        Me._lbl01E.Name = "_lbl01E"
        Me._lbl01E.Size = New System.Drawing.Size(37, 13)
        Me._lbl01E.TabIndex = 83
        Me._lbl01E.Text = "0.10 €"
        '
        '_lblTotBanconote
        '
        Me._lblTotBanconote.Location = New System.Drawing.Point(309, 17)
        Me._lblTotBanconote.Name = "_lblTotBanconote"
        Me._lblTotBanconote.Size = New System.Drawing.Size(100, 20)
        Me._lblTotBanconote.TabIndex = 91
        Me._lblTotBanconote.Text = "Totale Banconote"
        '
        '_lblTotMonete
        '
        Me._lblTotMonete.Location = New System.Drawing.Point(309, 59)
        Me._lblTotMonete.Name = "_lblTotMonete"
        Me._lblTotMonete.Size = New System.Drawing.Size(100, 20)
        Me._lblTotMonete.TabIndex = 93
        Me._lblTotMonete.Text = "Totale Monete"
        '
        '_lblTotFondo
        '
        Me._lblTotFondo.Location = New System.Drawing.Point(415, 59)
        Me._lblTotFondo.Name = "_lblTotFondo"
        Me._lblTotFondo.Size = New System.Drawing.Size(110, 20)
        Me._lblTotFondo.TabIndex = 95
        Me._lblTotFondo.Text = "Totale Fondo Cassa"
        '
        '_pgConsumo
        '
        Me._pgConsumo.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pgConsumo.Controls.Add(Me.gbSettaggiAutoConsumo)
        Me._pgConsumo.Location = New System.Drawing.Point(4, 22)
        Me._pgConsumo.Name = "_pgConsumo"
        Me._pgConsumo.Padding = New System.Windows.Forms.Padding(3)
        Me._pgConsumo.Size = New System.Drawing.Size(548, 536)
        Me._pgConsumo.TabIndex = 2
        Me._pgConsumo.Text = "Consumo"
        '
        'gbSettaggiAutoConsumo
        '
        Me.gbSettaggiAutoConsumo.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.gbSettaggiAutoConsumo.Controls.Add(Me._chkAbilitaConsumi)
        Me.gbSettaggiAutoConsumo.Controls.Add(Me._chkEscludiEsenti)
        Me.gbSettaggiAutoConsumo.Controls.Add(Me._rbAvviso)
        Me.gbSettaggiAutoConsumo.Controls.Add(Me._rbMsg)
        Me.gbSettaggiAutoConsumo.Controls.Add(Me._bnEliminaConsumo)
        Me.gbSettaggiAutoConsumo.Controls.Add(Me.Label2)
        Me.gbSettaggiAutoConsumo.Controls.Add(Me._txtAllert)
        Me.gbSettaggiAutoConsumo.Controls.Add(Me.Label1)
        Me.gbSettaggiAutoConsumo.Controls.Add(Me._txtImportoGiornaliero)
        Me.gbSettaggiAutoConsumo.Controls.Add(Me._chkBloccaSforamento)
        Me.gbSettaggiAutoConsumo.ForeColor = System.Drawing.Color.White
        Me.gbSettaggiAutoConsumo.Location = New System.Drawing.Point(13, 11)
        Me.gbSettaggiAutoConsumo.Name = "gbSettaggiAutoConsumo"
        Me.gbSettaggiAutoConsumo.Size = New System.Drawing.Size(519, 260)
        Me.gbSettaggiAutoConsumo.TabIndex = 162
        Me.gbSettaggiAutoConsumo.TabStop = False
        '
        '_chkAbilitaConsumi
        '
        Me._chkAbilitaConsumi.AutoSize = True
        Me._chkAbilitaConsumi.ForeColor = System.Drawing.Color.Yellow
        Me._chkAbilitaConsumi.Location = New System.Drawing.Point(6, -1)
        Me._chkAbilitaConsumi.Name = "_chkAbilitaConsumi"
        Me._chkAbilitaConsumi.Size = New System.Drawing.Size(138, 17)
        Me._chkAbilitaConsumi.TabIndex = 163
        Me._chkAbilitaConsumi.Text = "Attiva Settaggi Consumi"
        Me._chkAbilitaConsumi.UseVisualStyleBackColor = True
        '
        '_chkEscludiEsenti
        '
        Me._chkEscludiEsenti.AutoSize = True
        Me._chkEscludiEsenti.Location = New System.Drawing.Point(332, 45)
        Me._chkEscludiEsenti.Name = "_chkEscludiEsenti"
        Me._chkEscludiEsenti.Size = New System.Drawing.Size(175, 30)
        Me._chkEscludiEsenti.TabIndex = 188
        Me._chkEscludiEsenti.Text = "Escudi Prodotti con Aliq. Iva '0' " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dal conteggio"
        Me._chkEscludiEsenti.UseVisualStyleBackColor = True
        '
        '_rbAvviso
        '
        Me._rbAvviso.AutoSize = True
        Me._rbAvviso.Checked = True
        Me._rbAvviso.Location = New System.Drawing.Point(12, 216)
        Me._rbAvviso.Name = "_rbAvviso"
        Me._rbAvviso.Size = New System.Drawing.Size(131, 30)
        Me._rbAvviso.TabIndex = 187
        Me._rbAvviso.TabStop = True
        Me._rbAvviso.Text = "Avviso su Intestazione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Maschera in Vendita"
        Me._rbAvviso.UseVisualStyleBackColor = True
        '
        '_rbMsg
        '
        Me._rbMsg.AutoSize = True
        Me._rbMsg.Location = New System.Drawing.Point(160, 223)
        Me._rbMsg.Name = "_rbMsg"
        Me._rbMsg.Size = New System.Drawing.Size(146, 17)
        Me._rbMsg.TabIndex = 186
        Me._rbMsg.Text = "Messaggio in Primo Piano"
        Me._rbMsg.UseVisualStyleBackColor = True
        '
        '_bnEliminaConsumo
        '
        Me._bnEliminaConsumo.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEliminaConsumo.ForeColor = System.Drawing.Color.White
        Me._bnEliminaConsumo.Location = New System.Drawing.Point(379, 216)
        Me._bnEliminaConsumo.Name = "_bnEliminaConsumo"
        Me._bnEliminaConsumo.Size = New System.Drawing.Size(126, 32)
        Me._bnEliminaConsumo.TabIndex = 159
        Me._bnEliminaConsumo.Text = "Elimina Settaggio"
        Me._bnEliminaConsumo.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(10, 93)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(355, 15)
        Me.Label2.TabIndex = 185
        Me.Label2.Text = "Messaggio Superamento Importo Max. Giornaliero in vendita"
        '
        '_txtAllert
        '
        Me._txtAllert.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtAllert.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtAllert.Location = New System.Drawing.Point(12, 111)
        Me._txtAllert.MaxLength = 4000
        Me._txtAllert.Multiline = True
        Me._txtAllert.Name = "_txtAllert"
        Me._txtAllert.Size = New System.Drawing.Size(493, 99)
        Me._txtAllert.TabIndex = 184
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(13, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 15)
        Me.Label1.TabIndex = 183
        Me.Label1.Text = "Importo Max. Giornaliero"
        '
        '_txtImportoGiornaliero
        '
        Me._txtImportoGiornaliero.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtImportoGiornaliero.ForeColor = System.Drawing.Color.Black
        Me._txtImportoGiornaliero.Location = New System.Drawing.Point(13, 49)
        Me._txtImportoGiornaliero.Name = "_txtImportoGiornaliero"
        Me._txtImportoGiornaliero.Size = New System.Drawing.Size(124, 20)
        Me._txtImportoGiornaliero.TabIndex = 163
        Me._txtImportoGiornaliero.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtImportoGiornaliero.BELNEZA_caratteriConsentiti = "D"c
        Me._txtImportoGiornaliero.BELNEZA_consentiZeroIniziale = True
        Me._txtImportoGiornaliero.BELNEZA_ConvalidaTestoEditato = False
        Me._txtImportoGiornaliero.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txtImportoGiornaliero.BELNEZA_limiteImmissionePosizioniDecimali = 2
        Me._txtImportoGiornaliero.BELNEZA_RossoSeNegativo = True
        Me._txtImportoGiornaliero.BELNEZA_Segno = False
        '
        '_chkBloccaSforamento
        '
        Me._chkBloccaSforamento.AutoSize = True
        Me._chkBloccaSforamento.Checked = True
        Me._chkBloccaSforamento.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkBloccaSforamento.Location = New System.Drawing.Point(143, 45)
        Me._chkBloccaSforamento.Name = "_chkBloccaSforamento"
        Me._chkBloccaSforamento.Size = New System.Drawing.Size(176, 30)
        Me._chkBloccaSforamento.TabIndex = 182
        Me._chkBloccaSforamento.Text = "Blocca Vendita al superamento " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dell' Importo Max. Giornaliero"
        Me._chkBloccaSforamento.UseVisualStyleBackColor = True
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(497, 578)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 158
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnRicerca
        '
        Me._bnRicerca.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRicerca.ForeColor = System.Drawing.Color.White
        Me._bnRicerca.Location = New System.Drawing.Point(169, 578)
        Me._bnRicerca.Name = "_bnRicerca"
        Me._bnRicerca.Size = New System.Drawing.Size(72, 32)
        Me._bnRicerca.TabIndex = 157
        Me._bnRicerca.Text = "Ricerca"
        Me._bnRicerca.UseVisualStyleBackColor = False
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(91, 578)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 156
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisce.ForeColor = System.Drawing.Color.White
        Me._bnInserisce.Location = New System.Drawing.Point(13, 578)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 155
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        'A023_Operatori
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(586, 616)
        Me.Controls.Add(Me._tabOperatori)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnRicerca)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnInserisce)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = Me.NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._tabOperatori.ResumeLayout(False)
        Me._pgGeneral.ResumeLayout(False)
        Me._gbScadenzaPwd.ResumeLayout(False)
        Me._gbScadenzaPwd.PerformLayout()
        Me._gbAutenticazione.ResumeLayout(False)
        Me._gbAutenticazione.PerformLayout()
        Me._gbTipoUtente.ResumeLayout(False)
        Me._gbTipoUtente.PerformLayout()
        Me._gbDatiFisc.ResumeLayout(False)
        Me._gbDatiFisc.PerformLayout()
        Me._gbRecapiti.ResumeLayout(False)
        Me._gbRecapiti.PerformLayout()
        Me._gbGeneral.ResumeLayout(False)
        Me._gbGeneral.PerformLayout()
        Me._pgMonetaria.ResumeLayout(False)
        Me._gb_statistica.ResumeLayout(False)
        Me._gb_statistica.PerformLayout()
        Me._gbCompensi.ResumeLayout(False)
        Me._gbCompensi.PerformLayout()
        Me._gbFondoCassa.ResumeLayout(False)
        Me._gbFondoCassa.PerformLayout()
        Me._pgConsumo.ResumeLayout(False)
        Me.gbSettaggiAutoConsumo.ResumeLayout(False)
        Me.gbSettaggiAutoConsumo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
